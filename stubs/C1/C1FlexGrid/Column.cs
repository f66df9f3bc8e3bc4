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

        public bool AllowDragging { get; set; }

        public bool Visible
        {
            get => coluna.Visible;
            set => coluna.Visible = value;
        }
    }
}
