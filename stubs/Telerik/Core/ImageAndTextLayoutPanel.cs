// Stands in for Telerik.WinControls.Layouts.ImageAndTextLayoutPanel: the node that lays out an
// element's image and text (child 1 is the text); it keeps the alignment set on it.
using System.Drawing;
using Telerik.WinControls.Primitives;

namespace Telerik.WinControls.Layouts
{
    public class ImageAndTextLayoutPanel : RadElement
    {
        public ImageAndTextLayoutPanel()
        {
            Children.Add(new RadElement());
            Children.Add(new TextPrimitive());
        }

        public ContentAlignment TextAlignment { get; set; }
    }
}
