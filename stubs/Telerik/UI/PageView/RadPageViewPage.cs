// Stands in for Telerik.WinControls.UI.RadPageViewPage: a TabPage of a RadPageView.
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class RadPageViewPage : TabPage
    {
    }
}
