// Stands in for Telerik.WinControls.Primitives.TextPrimitive: the text node of an element tree; it
// keeps the alignment set on it.
using System.Drawing;

namespace Telerik.WinControls.Primitives
{
    public class TextPrimitive : RadElement
    {
        public ContentAlignment TextAlignment { get; set; }
    }
}
