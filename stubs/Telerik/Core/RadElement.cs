// Stands in for Telerik.WinControls.RadElement: a node of a control's element tree, reached with
// GetChildAt; it keeps what is set on it.
using System.Collections.Generic;
using System.Drawing;

namespace Telerik.WinControls
{
    public class RadElement
    {
        internal readonly List<RadElement> Children = new List<RadElement>();

        public string Name { get; set; }

        public Size MinSize { get; set; }

        public Font Font { get; set; }

        public RadElement GetChildAt(int index)
        {
            return Children[index];
        }
    }
}
