// Stand-in for DevExpress.XtraPivotGrid.PivotGridCustomFieldSortEventArgs: asks how two values of
// a field with PivotSortMode.Custom compare; each value comes with the index of a data row that
// holds it, whose other columns the handler may read.
using System;
using System.Collections;
using System.ComponentModel;

namespace DevExpress.XtraPivotGrid
{
    public delegate void PivotGridCustomFieldSortEventHandler(object sender, PivotGridCustomFieldSortEventArgs e);

    public class PivotGridCustomFieldSortEventArgs : EventArgs
    {
        private readonly IList rows;
        private readonly PropertyDescriptorCollection columns;

        internal PivotGridCustomFieldSortEventArgs(PivotGridField field, IList rows, PropertyDescriptorCollection columns, int row1, int row2)
        {
            Field = field;
            this.rows = rows;
            this.columns = columns;
            ListSourceRowIndex1 = row1;
            ListSourceRowIndex2 = row2;
        }

        public PivotGridField Field { get; }
        public int ListSourceRowIndex1 { get; }
        public int ListSourceRowIndex2 { get; }
        public int Result { get; set; }
        public bool Handled { get; set; }

        public object GetListSourceColumnValue(int listSourceRowIndex, string columnName) =>
            columns.Find(columnName, true)?.GetValue(rows[listSourceRowIndex]);
    }
}
