// Stands in for Telerik.WinControls.UI.HyperlinkOpenedEventHandler.
namespace Telerik.WinControls.UI
{
    public delegate void HyperlinkOpenedEventHandler(object sender, HyperlinkOpenedEventArgs e);
}
