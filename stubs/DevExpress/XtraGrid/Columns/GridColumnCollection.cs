// Stand-in for DevExpress.XtraGrid.Columns.GridColumnCollection: a view's columns.
using System.Collections.Generic;

namespace DevExpress.XtraGrid.Columns
{
    public class GridColumnCollection : List<GridColumn>
    {
        /// <summary>The column of that field, or null.</summary>
        public GridColumn this[string fieldName] => Find(c => c.FieldName == fieldName);
    }
}
