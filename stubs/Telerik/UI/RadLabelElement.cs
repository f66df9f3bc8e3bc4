// Stands in for Telerik.WinControls.UI.RadLabelElement: the root element of a RadLabel; its text
// and alignment are the label's. Child 2 is the layout panel of image and text.
using System.Drawing;
using Telerik.WinControls.Layouts;

namespace Telerik.WinControls.UI
{
    public class RadLabelElement : RadElement
    {
        private readonly RadLabel owner;

        internal RadLabelElement(RadLabel owner)
        {
            this.owner = owner;
            Children.Add(new RadElement());
            Children.Add(new RadElement());
            Children.Add(new ImageAndTextLayoutPanel());
        }

        public string Text
        {
            get { return owner.Text; }
            set { owner.Text = value; }
        }

        public ContentAlignment TextAlignment
        {
            get { return owner.TextAlign; }
            set { owner.TextAlign = value; }
        }
    }
}
