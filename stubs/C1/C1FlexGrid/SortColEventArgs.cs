// Stand-in for C1.Win.C1FlexGrid.SortColEventArgs and its handler: the column the user sorted the
// grid by, and how.
using System;

namespace C1.Win.C1FlexGrid
{
    public delegate void SortColEventHandler(object sender, SortColEventArgs e);

    public class SortColEventArgs : EventArgs
    {
        internal SortColEventArgs(int col, SortFlags order)
        {
            Col = col;
            Order = order;
        }

        public int Col { get; }

        public SortFlags Order { get; }
    }
}
