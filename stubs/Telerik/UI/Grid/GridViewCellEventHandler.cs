// Stands in for Telerik.WinControls.UI.GridViewCellEventHandler.
namespace Telerik.WinControls.UI
{
    public delegate void GridViewCellEventHandler(object sender, GridViewCellEventArgs e);
}
