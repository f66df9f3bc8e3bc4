// Stands in for Telerik.WinControls.UI.Docking.SplitPanelSizeInfo: how a split panel takes its
// size.
namespace Telerik.WinControls.UI.Docking
{
    public class SplitPanelSizeInfo
    {
        public SplitPanelSizeMode SizeMode { get; set; }
    }
}
