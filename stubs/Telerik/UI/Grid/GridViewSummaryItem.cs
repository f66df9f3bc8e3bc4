// Stands in for Telerik.WinControls.UI.GridViewSummaryItem: a total of one column, as the forms
// declare it; the grid keeps it.
namespace Telerik.WinControls.UI
{
    public class GridViewSummaryItem
    {
        public GridViewSummaryItem(string name, string formatString, GridAggregateFunction aggregate)
        {
            Name = name;
            FormatString = formatString;
            Aggregate = aggregate;
        }

        public string Name { get; set; }

        public string FormatString { get; set; }

        public GridAggregateFunction Aggregate { get; set; }
    }
}
