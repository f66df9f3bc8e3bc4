// Stands in for Telerik.WinControls.UI.GridViewSummaryRowItem: the summary items of one totals row.
using System.Collections.Generic;

namespace Telerik.WinControls.UI
{
    public class GridViewSummaryRowItem : List<GridViewSummaryItem>
    {
        public GridViewSummaryRowItem(GridViewSummaryItem[] items) : base(items)
        {
        }
    }
}
