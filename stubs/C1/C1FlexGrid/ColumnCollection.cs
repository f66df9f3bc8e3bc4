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

        /// <summary>The width a column has when none is given.</summary>
        public int DefaultSize { get; set; } = 100;

        public Column this[int index] => new Column(grid.Columns[index]);

        public System.Collections.Generic.IEnumerator<Column> GetEnumerator()
        {
            foreach (DataGridViewColumn coluna in grid.Columns)
                yield return new Column(coluna);
        }

        /// <summary>The column of that name (a data source's column name), in any case.</summary>
        public Column this[string name] => new Column(grid.Columns[name]
            ?? System.Linq.Enumerable.FirstOrDefault(System.Linq.Enumerable.Cast<DataGridViewColumn>(grid.Columns),
                c => string.Equals(c.Name, name, System.StringComparison.OrdinalIgnoreCase)));
    }
}
