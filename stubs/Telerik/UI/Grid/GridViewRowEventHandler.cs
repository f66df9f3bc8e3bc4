// Stands in for Telerik.WinControls.UI.GridViewRowEventHandler.
namespace Telerik.WinControls.UI
{
    public delegate void GridViewRowEventHandler(object sender, GridViewRowEventArgs e);
}
