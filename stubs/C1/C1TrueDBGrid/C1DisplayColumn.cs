// Stand-in for C1.Win.C1TrueDBGrid.C1DisplayColumn: how a split shows a column; width and
// visibility go to the DataGridView column beneath where there is one.
namespace C1.Win.C1TrueDBGrid
{
    public class C1DisplayColumn
    {
        private int width = 100;
        private bool visible = true;

        internal C1DisplayColumn(C1DataColumn column)
        {
            DataColumn = column;
            column.Display = this;
        }

        internal void Apply()
        {
            Width = width;
            Visible = visible;
        }

        public C1DataColumn DataColumn { get; }

        public Style Style { get; } = new Style();

        public Style HeadingStyle { get; } = new Style();

        public bool Locked { get; set; }

        public bool AllowFocus { get; set; } = true;

        public bool ButtonAlways { get; set; }

        public bool AutoComplete { get; set; }

        public bool AutoDropDown { get; set; }

        /// <summary>Whether the grid raises FetchCellStyle for this column's cells.</summary>
        public bool FetchStyle { get; set; }

        /// <summary>Whether a click on the column's cells raises the grid's ButtonClick.</summary>
        public bool Button { get; set; }

        public bool ButtonText { get; set; }

        public int Width
        {
            get => DataColumn.GridColumn?.Width ?? width;
            set
            {
                width = value;
                if (DataColumn.GridColumn != null)
                    DataColumn.GridColumn.Width = value;
            }
        }

        public bool Visible
        {
            get => DataColumn.GridColumn?.Visible ?? visible;
            set
            {
                visible = value;
                if (DataColumn.GridColumn != null)
                    DataColumn.GridColumn.Visible = value;
            }
        }
    }
}
