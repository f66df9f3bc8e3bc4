// Stand-in for C1.Win.C1TrueDBGrid.C1DataColumn: a column of the data a grid or combo shows.
// In a grid it is the DataGridView column beneath; its Value is the current row's cell.
using System.Windows.Forms;

namespace C1.Win.C1TrueDBGrid
{
    public class C1DataColumn
    {
        private string caption;
        internal DataGridViewColumn GridColumn;
        internal DataGridView Grid;

        public C1DataColumn() { }

        public C1DataColumn(string caption, string dataField)
        {
            this.caption = caption;
            DataField = dataField;
        }

        public string DataField { get; set; } = "";

        public string Caption
        {
            get => GridColumn?.HeaderText ?? caption;
            set
            {
                caption = value;
                if (GridColumn != null)
                    GridColumn.HeaderText = value;
            }
        }

        public object Value
        {
            get
            {
                DataGridViewRow row = Grid?.CurrentRow;
                return row == null || GridColumn == null ? null : row.Cells[GridColumn.Index].Value;
            }
            set
            {
                DataGridViewRow row = Grid?.CurrentRow;
                if (row != null && GridColumn != null)
                    row.Cells[GridColumn.Index].Value = value;
            }
        }

        public string Text
        {
            get => System.Convert.ToString(Value);
            set => Value = value;
        }
    }
}
