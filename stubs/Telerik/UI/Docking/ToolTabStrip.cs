// Stands in for Telerik.WinControls.UI.Docking.ToolTabStrip: a Panel docked in a RadDock holding
// tool windows.
using System.ComponentModel;
using System.Windows.Forms;

namespace Telerik.WinControls.UI.Docking
{
    public class ToolTabStrip : Panel, ISupportInitialize
    {
        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
