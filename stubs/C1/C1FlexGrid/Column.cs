// Stand-in for C1.Win.C1FlexGrid.Column: one column of the grid.
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    public class Column
    {
        private readonly DataGridViewColumn coluna;

        internal Column(DataGridViewColumn coluna)
        {
            this.coluna = coluna;
        }

        public int Width
        {
            get => coluna.Width;
            set => coluna.Width = value;
        }

        public string Caption
        {
            get => coluna.HeaderText;
            set => coluna.HeaderText = value;
        }

        public bool AllowEditing
        {
            get => !coluna.ReadOnly;
            set => coluna.ReadOnly = !value;
        }

        public bool AllowSorting
        {
            get => coluna.SortMode != DataGridViewColumnSortMode.NotSortable;
            set => coluna.SortMode = value ? DataGridViewColumnSortMode.Automatic : DataGridViewColumnSortMode.NotSortable;
        }

        /// <summary>The column's index in the grid.</summary>
        public int SafeIndex => coluna.Index;

        public bool AllowDragging { get; set; }

        /// <summary>A .NET format for the column's values, such as "##,##0.00".</summary>
        public string Format
        {
            get => coluna.DefaultCellStyle.Format;
            set => coluna.DefaultCellStyle.Format = value;
        }

        /// <summary>The shown width; one narrower than the DataGridView allows is its narrowest.</summary>
        public int WidthDisplay
        {
            get => coluna.Width;
            set => coluna.Width = System.Math.Max(value, coluna.MinimumWidth);
        }

        /// <summary>Whether the column is selected; a grid that selects rows keeps its selection.</summary>
        public bool Selected
        {
            get => coluna.Selected;
            set
            {
                var modo = coluna.DataGridView?.SelectionMode;
                if (modo == DataGridViewSelectionMode.FullColumnSelect || modo == DataGridViewSelectionMode.ColumnHeaderSelect)
                    coluna.Selected = value;
            }
        }

        /// <summary>Where the column's images sit in their cells, kept as set.</summary>
        public ImageAlignEnum ImageAlign { get; set; }

        public bool Visible
        {
            get => coluna.Visible;
            set => coluna.Visible = value;
        }

        /// <summary>The column's name (its data source column's name when bound).</summary>
        public string Name => coluna.Name;

        /// <summary>The values' display texts, kept as set.</summary>
        public System.Collections.IDictionary DataMap { get; set; }

        /// <summary>How the cells' text is aligned, kept as set.</summary>
        public TextAlignEnum TextAlign { get; set; }

        /// <summary>Shows the column at that position.</summary>
        public void Move(int index) => coluna.DisplayIndex = index;
    }
}
