// Stands in for Telerik.WinControls.UI.RadButton: a Button.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    /// <summary>
    /// Maps both alignment properties onto the Button's ImageAlign and TextAlign.
    /// </summary>
    public class RadButton : Button, ISupportInitialize
    {
        public ContentAlignment ImageAlignment
        {
            get { return ImageAlign; }
            set { ImageAlign = value; }
        }

        public ContentAlignment TextAlignment
        {
            get { return TextAlign; }
            set { TextAlign = value; }
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
