// Stands in for Telerik.WinControls.UI.Localization.RadGridLocalizationProvider: the texts a grid
// shows (RadGridStringId ids).
using Telerik.WinControls.Localization;

namespace Telerik.WinControls.UI.Localization
{
    public class RadGridLocalizationProvider : LocalizationProvider<RadGridLocalizationProvider>
    {
    }
}
