// Stand-in for C1.Win.C1FlexGrid.RowCollection: the fixed (header) rows and the data rows.
namespace C1.Win.C1FlexGrid
{
    public class RowCollection : RowColCollection
    {
        private readonly C1FlexGrid grid;

        internal RowCollection(C1FlexGrid grid)
        {
            this.grid = grid;
        }

        public int Fixed { get; set; } = 1;

        /// <summary>The height of new rows.</summary>
        public int DefaultSize
        {
            get => ((System.Windows.Forms.DataGridView)grid).RowTemplate.Height;
            set => ((System.Windows.Forms.DataGridView)grid).RowTemplate.Height = value;
        }

        /// <summary>The least height of a row.</summary>
        public int MinSize
        {
            get => ((System.Windows.Forms.DataGridView)grid).RowTemplate.MinimumHeight;
            set => ((System.Windows.Forms.DataGridView)grid).RowTemplate.MinimumHeight = value;
        }

        public Row this[int index] => new Row(((System.Windows.Forms.DataGridView)grid).Rows[index - Fixed]);

        /// <summary>The fixed rows and the data rows; setting it adds or drops data rows at the end.</summary>
        public override int Count
        {
            get => ((System.Windows.Forms.DataGridView)grid).Rows.Count + Fixed;
            set
            {
                var linhas = ((System.Windows.Forms.DataGridView)grid).Rows;
                int dados = System.Math.Max(0, value - Fixed);
                while (linhas.Count > dados)
                    linhas.RemoveAt(linhas.Count - 1);
                if (linhas.Count < dados && grid.ColumnCount > 0)
                    linhas.Add(dados - linhas.Count);
            }
        }
    }
}
