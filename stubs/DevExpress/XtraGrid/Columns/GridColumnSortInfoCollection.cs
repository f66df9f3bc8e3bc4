// Stand-in for DevExpress.XtraGrid.Columns.GridColumnSortInfoCollection.
using System.Collections.Generic;

namespace DevExpress.XtraGrid.Columns
{
    /// <summary>
    /// A plain list that raises nothing when changed, unlike DevExpress's collection, whose changes
    /// re-sort the view.
    /// </summary>
    public class GridColumnSortInfoCollection : List<GridColumnSortInfo>
    {
    }
}
