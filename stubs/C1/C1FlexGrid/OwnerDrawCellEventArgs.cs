// Stand-in for C1.Win.C1FlexGrid.OwnerDrawCellEventArgs and its handler: a cell about to be drawn
// by a grid whose DrawMode is OwnerDraw; the style the handler gives it is the one drawn.
using System;

namespace C1.Win.C1FlexGrid
{
    public delegate void OwnerDrawCellEventHandler(object sender, OwnerDrawCellEventArgs e);

    public class OwnerDrawCellEventArgs : EventArgs
    {
        internal OwnerDrawCellEventArgs(int row, int col, CellStyle style)
        {
            Row = row;
            Col = col;
            Style = style;
        }

        public int Row { get; }

        public int Col { get; }

        public CellStyle Style { get; set; }
    }
}
