// Stand-in for DevExpress.XtraPivotGrid.PivotSortMode: how a field's values are ordered; Custom
// asks the grid's CustomFieldSort event.
namespace DevExpress.XtraPivotGrid
{
    public enum PivotSortMode
    {
        Default,
        Value,
        Custom
    }
}
