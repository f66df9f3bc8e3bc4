// Stands in for Telerik.WinControls.UI.Docking.ToolWindow: a captioned GroupBox inside a tool tab
// strip.
using System.Windows.Forms;

namespace Telerik.WinControls.UI.Docking
{
    public class ToolWindow : GroupBox
    {
    }
}
