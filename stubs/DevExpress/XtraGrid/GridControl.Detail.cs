// Stand-in for DevExpress.XtraGrid.GridControl (continued): the records its main view shows,
// the columns it makes for a view that has none (one a field of the data), and the event raised
// when a detail view takes the focus.
using System.Collections;
using System.ComponentModel;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid
{
    public partial class GridControl
    {
        public event ViewFocusEventHandler FocusedViewChanged;

        internal void RaiseFocusedViewChanged(ViewFocusEventArgs e) => FocusedViewChanged?.Invoke(this, e);

        internal IList Records => List();

        private void PopulateColumns(GridView view)
        {
            int index = 0;
            foreach (PropertyDescriptor field in fields)
                view.Columns.Add(new GridColumn { Name = "col" + field.Name, FieldName = field.Name, Caption = field.Name, Visible = true, VisibleIndex = index++ });
        }
    }
}
