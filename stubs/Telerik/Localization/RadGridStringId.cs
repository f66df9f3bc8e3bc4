// Stands in for Telerik.WinControls.UI.Localization.RadGridStringId: the ids of the texts a grid
// shows.
namespace Telerik.WinControls.UI.Localization
{
    public static class RadGridStringId
    {
        public const string NoDataText = "NoDataText";
    }
}
