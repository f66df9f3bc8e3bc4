// Stands in for Telerik.WinControls.UI.StripViewButtons: which buttons a tab strip shows.
namespace Telerik.WinControls.UI
{
    public enum StripViewButtons
    {
        All
    }
}
