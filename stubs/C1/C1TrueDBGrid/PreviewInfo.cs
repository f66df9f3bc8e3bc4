// Stand-in for C1.Win.C1TrueDBGrid.PreviewInfo: the print-preview window's placement, kept as set.
using System.Drawing;

namespace C1.Win.C1TrueDBGrid
{
    public class PreviewInfo
    {
        public Point Location { get; set; }
        public Size Size { get; set; }
        public double ZoomFactor { get; set; } = 100.0;
        public string Caption { get; set; } = "";
    }
}
