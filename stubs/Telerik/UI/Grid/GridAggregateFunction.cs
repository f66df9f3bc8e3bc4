// Stands in for Telerik.WinControls.UI.GridAggregateFunction: what a summary item computes.
namespace Telerik.WinControls.UI
{
    public enum GridAggregateFunction
    {
        None,
        Sum,
        Count,
        Avg,
        Min,
        Max
    }
}
