// Stand-in for C1.Win.C1TrueDBGrid.ColEventArgs: the column an event of the grid is about.
using System;

namespace C1.Win.C1TrueDBGrid
{
    public class ColEventArgs : EventArgs
    {
        public ColEventArgs(int colIndex, C1DataColumn column)
        {
            ColIndex = colIndex;
            Column = column;
        }

        public int ColIndex { get; }

        public C1DataColumn Column { get; }
    }
}
