// Stands in for Telerik.WinControls.UI.RadSortOrder: how a column is sorted.
namespace Telerik.WinControls.UI
{
    public enum RadSortOrder
    {
        None,
        Ascending,
        Descending
    }
}
