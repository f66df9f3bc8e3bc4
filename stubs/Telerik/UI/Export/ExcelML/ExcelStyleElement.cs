// Stands in for Telerik.WinControls.UI.Export.ExcelML.ExcelStyleElement: the style of one exported
// cell (borders, fill colour, wrapping), written into the sheet as the cell's ss:Style.
using System.Collections.Generic;
using System.Drawing;

namespace Telerik.WinControls.UI.Export.ExcelML
{
    public class ExcelStyleElement
    {
        public List<BorderStyles> Borders { get; } = new List<BorderStyles>();

        public InteriorStyles InteriorStyle { get; } = new InteriorStyles();

        public AlignmentStyles AlignmentElement { get; } = new AlignmentStyles();

        internal bool IsEmpty => Borders.Count == 0 && InteriorStyle.Color.IsEmpty && !AlignmentElement.WrapText;
    }

    public class InteriorStyles
    {
        public Color Color { get; set; }
    }

    public class AlignmentStyles
    {
        public bool WrapText { get; set; }
    }
}
