// Stand-in for DevExpress.XtraGrid.Columns.GridColumnSortInfo: a column the view sorts by; the
// first GroupCount of a view's sort columns are the columns it groups by.
using DevExpress.Data;

namespace DevExpress.XtraGrid.Columns
{
    public class GridColumnSortInfo
    {
        public GridColumnSortInfo(GridColumn column, ColumnSortOrder sortOrder)
        {
            Column = column;
            SortOrder = sortOrder;
        }

        public GridColumn Column { get; }
        public ColumnSortOrder SortOrder { get; }
    }
}
