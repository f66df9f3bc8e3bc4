// Stands in for Telerik.WinControls.UI.RadLabel: a Label whose element tree (GetChildAt(0) is its
// RadLabelElement) reaches the same text and alignment.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class RadLabel : Label, ISupportInitialize
    {
        private readonly RadLabelElement labelElement;

        public RadLabel()
        {
            AutoSize = true;
            labelElement = new RadLabelElement(this);
        }

        public ContentAlignment TextAlignment
        {
            get { return TextAlign; }
            set { TextAlign = value; }
        }

        public RadElement GetChildAt(int index)
        {
            return index == 0 ? labelElement : null;
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
