// Stands in for Telerik.WinControls.UI.GridViewInfo: the view of a grid's template, with its row
// for new entries.
namespace Telerik.WinControls.UI
{
    public class GridViewInfo
    {
        public GridViewNewRowInfo TableAddNewRow { get; } = new GridViewNewRowInfo();
    }
}
