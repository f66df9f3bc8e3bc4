// Stands in for Telerik.WinControls.UI.RadGroupBox: a framed group of controls whose header is
// the box's text.
using System.ComponentModel;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class RadGroupBox : GroupBox, ISupportInitialize
    {
        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        public string HeaderText
        {
            get { return Text; }
            set { Text = value; }
        }
    }
}
