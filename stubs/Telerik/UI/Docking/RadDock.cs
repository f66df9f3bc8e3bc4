// Stands in for Telerik.WinControls.UI.Docking.RadDock: a Panel holding a document container and
// tool window strips docked beside it.
using System.ComponentModel;
using System.Windows.Forms;

namespace Telerik.WinControls.UI.Docking
{
    public class RadDock : Panel, ISupportInitialize
    {
        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
