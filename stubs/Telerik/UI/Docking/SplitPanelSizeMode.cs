// Stands in for Telerik.WinControls.UI.Docking.SplitPanelSizeMode.
namespace Telerik.WinControls.UI.Docking
{
    public enum SplitPanelSizeMode
    {
        Fill
    }
}
