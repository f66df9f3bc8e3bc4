// Stands in for Telerik.WinControls.UI.RowValidatingEventHandler.
namespace Telerik.WinControls.UI
{
    public delegate void RowValidatingEventHandler(object sender, RowValidatingEventArgs e);
}
