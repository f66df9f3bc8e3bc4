// Stand-in for C1.Win.C1TrueDBGrid.GridLines: a divider line's colour and style, kept as set.
using System.Drawing;

namespace C1.Win.C1TrueDBGrid
{
    public class GridLines
    {
        public Color Color { get; set; } = SystemColors.ControlDark;
        public LineStyleEnum Style { get; set; } = LineStyleEnum.Single;
    }
}
