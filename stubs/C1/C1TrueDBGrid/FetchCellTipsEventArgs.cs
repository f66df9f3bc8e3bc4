// Stand-in for C1.Win.C1TrueDBGrid.FetchCellTipsEventArgs: the cell whose tip the grid is about
// to show; the handler puts the tip's text in CellTip.
using System;

namespace C1.Win.C1TrueDBGrid
{
    public delegate void FetchCellTipsEventHandler(object sender, FetchCellTipsEventArgs e);

    public class FetchCellTipsEventArgs : EventArgs
    {
        public FetchCellTipsEventArgs(int row, int colIndex, string cellTip)
        {
            Row = row;
            ColIndex = colIndex;
            CellTip = cellTip;
        }

        public int Row { get; }

        public int ColIndex { get; }

        public string CellTip { get; set; }
    }
}
