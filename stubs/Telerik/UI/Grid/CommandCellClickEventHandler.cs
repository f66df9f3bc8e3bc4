// Stands in for Telerik.WinControls.UI.CommandCellClickEventHandler: a click on a command column's
// button.
namespace Telerik.WinControls.UI
{
    public delegate void CommandCellClickEventHandler(object sender, GridViewCellEventArgs e);
}
