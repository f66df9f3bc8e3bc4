// Stands in for Telerik.WinControls.UI.RadPageView: a TabControl whose pages are RadPageViewPages;
// GetChildAt(0) is its strip element.
using System.ComponentModel;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class RadPageView : TabControl, ISupportInitialize
    {
        private readonly RadPageViewStripElement stripElement = new RadPageViewStripElement();

        public RadPageViewPage SelectedPage
        {
            get { return SelectedTab as RadPageViewPage; }
            set { SelectedTab = value; }
        }

        public RadElement GetChildAt(int index)
        {
            return index == 0 ? stripElement : null;
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
