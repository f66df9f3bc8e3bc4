// Stand-in for C1.Win.C1TrueDBGrid.RowColChangeEventArgs: the row and column the current cell
// of a grid has left.
using System;

namespace C1.Win.C1TrueDBGrid
{
    public delegate void RowColChangeEventHandler(object sender, RowColChangeEventArgs e);

    public class RowColChangeEventArgs : EventArgs
    {
        public RowColChangeEventArgs(int lastRow, int lastCol)
        {
            LastRow = lastRow;
            LastCol = lastCol;
        }

        public int LastRow { get; }

        public int LastCol { get; }
    }
}
