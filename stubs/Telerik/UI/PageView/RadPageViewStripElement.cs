// Stands in for Telerik.WinControls.UI.RadPageViewStripElement: the tab strip of a RadPageView; it
// keeps the strip buttons set on it.
namespace Telerik.WinControls.UI
{
    public class RadPageViewStripElement : RadElement
    {
        public StripViewButtons StripButtons { get; set; }
    }
}
