// Stand-in for C1.Win.C1TrueDBGrid.C1DataColumn: a column of the data a grid or combo shows.
// In a grid it is the DataGridView column beneath; its Value is the current row's cell. In a combo
// its cells are the fields of the combo's items.
using System.ComponentModel;
using System.Windows.Forms;

namespace C1.Win.C1TrueDBGrid
{
    public class C1DataColumn
    {
        private string caption;
        internal DataGridViewColumn GridColumn;
        internal DataGridView Grid;
        internal ListControl List;

        public C1DataColumn() { }

        public C1DataColumn(string caption, string dataField)
        {
            this.caption = caption;
            DataField = dataField;
        }

        internal C1DisplayColumn Display;

        /// <summary>Puts the column on a grid column, with the caption and look set so far.</summary>
        internal void Attach(DataGridViewColumn gridColumn, DataGridView grid)
        {
            bool again = GridColumn != null;
            GridColumn = gridColumn;
            Grid = grid;
            if (again)
            {
                gridColumn.HeaderText = caption;
                Display?.Apply();
            }
        }

        /// <summary>The data column that a grid event's column shows: this one.</summary>
        public C1DataColumn DataColumn => this;

        public string DataField { get; set; } = "";

        /// <summary>The format of the column's numbers, put on the grid column's cell style.</summary>
        public string NumberFormat
        {
            get => numberFormat;
            set
            {
                numberFormat = value;
                if (GridColumn != null)
                    GridColumn.DefaultCellStyle.Format = value;
            }
        }

        private string numberFormat;

        /// <summary>The comparison of the filter bar for this column, kept as set.</summary>
        public string FilterOperator { get; set; } = "";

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
                if (row != null && row.IsNewRow && Grid is C1TrueDBGrid grid)
                    row = Grid.Rows[grid.RowFor(row.Index)];
                if (row != null && GridColumn != null)
                    row.Cells[GridColumn.Index].Value = value;
            }
        }

        public ValueItems ValueItems { get; } = new ValueItems();

        /// <summary>The text of the column's filter bar cell, kept as set: this grid draws no filter bar.</summary>
        public string FilterText { get; set; } = "";

        /// <summary>The list that the column's cells drop down in a grid.</summary>
        public C1TrueDBDropdown DropDown { get; set; }

        /// <summary>The text the cell of that row shows.</summary>
        public string CellText(int row) => System.Convert.ToString(Grid != null && GridColumn != null ? Grid.Rows[row].Cells[GridColumn.Index].FormattedValue : CellValue(row));

        public object CellValue(int row)
        {
            if (Grid != null && GridColumn != null)
                return Grid.Rows[row].Cells[GridColumn.Index].Value;
            object item = ((ComboBox)List).Items[row];
            return TypeDescriptor.GetProperties(item).Find(DataField, true)?.GetValue(item);
        }

        public string Text
        {
            get => System.Convert.ToString(Value);
            set => Value = value;
        }
    }
}
