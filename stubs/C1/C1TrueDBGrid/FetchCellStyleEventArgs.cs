// Stand-in for C1.Win.C1TrueDBGrid.FetchCellStyleEventArgs: the row and column of a cell being
// drawn and the style the handler may change for it.
using System;

namespace C1.Win.C1TrueDBGrid
{
    public delegate void FetchCellStyleEventHandler(object sender, FetchCellStyleEventArgs e);

    public class FetchCellStyleEventArgs : EventArgs
    {
        public FetchCellStyleEventArgs(int row, int col, Style cellStyle)
        {
            Row = row;
            Col = col;
            CellStyle = cellStyle;
        }

        public int Row { get; }

        public int Col { get; }

        public Style CellStyle { get; }
    }
}
