// Stand-in for C1.Win.C1FlexGrid.RowColEventArgs and its handler: the cell (grid row, with the
// fixed rows counted, and column) that an edit of the grid is about; Cancel stops the edit.
using System;

namespace C1.Win.C1FlexGrid
{
    public delegate void RowColEventHandler(object sender, RowColEventArgs e);

    public class RowColEventArgs : EventArgs
    {
        public RowColEventArgs(int row, int col)
        {
            Row = row;
            Col = col;
        }

        public int Row { get; }

        public int Col { get; }

        public bool Cancel { get; set; }
    }
}
