// Stands in for Telerik.WinControls.UI.RadCommandBarBaseItem: an item of a command bar strip,
// shown as the ToolStrip item it holds.
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public abstract class RadCommandBarBaseItem : RadElement
    {
        internal abstract ToolStripItem ToolItem { get; }

        public string DisplayName { get; set; }

        public ElementVisibility Visibility { get; set; }
    }
}
