// Stands in for Telerik.WinControls.UI.GridViewTableHeaderRowInfo: the type of a grid's header row.
namespace Telerik.WinControls.UI
{
    public class GridViewTableHeaderRowInfo : GridViewRowInfo
    {
        internal GridViewTableHeaderRowInfo(GridViewTemplate template) : base(template)
        {
        }
    }
}
