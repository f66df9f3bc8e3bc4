// Stands in for Telerik.WinControls.UI.Export.ExcelML.BorderStyles: one border of an exported cell.
using System.Drawing;

namespace Telerik.WinControls.UI.Export.ExcelML
{
    public class BorderStyles
    {
        public Color Color { get; set; } = Color.Black;

        public double Weight { get; set; } = 1;

        public LineStyle LineStyle { get; set; } = LineStyle.Continuous;

        public PositionType PositionType { get; set; }
    }
}
