// Stand-in for C1.Win.C1FlexGrid.ColumnCollection: the grid's columns, by index.
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    public class ColumnCollection
    {
        private readonly C1FlexGrid grid;

        internal ColumnCollection(C1FlexGrid grid)
        {
            this.grid = grid;
        }

        public int Count
        {
            get => grid.ColumnCount;
            set => grid.ColumnCount = value;
        }

        /// <summary>The columns before the scrolling ones; they stay in place.</summary>
        public int Fixed { get; set; } = 1;

        public Column this[int index] => new Column(grid.Columns[index]);
    }
}
