// Stand-in for DevExpress.XtraGrid.GridSummaryItemCollection: a column's or a view's summaries.
using System.Collections.Generic;

namespace DevExpress.XtraGrid
{
    public class GridSummaryItemCollection : List<GridSummaryItem>
    {
    }
}
