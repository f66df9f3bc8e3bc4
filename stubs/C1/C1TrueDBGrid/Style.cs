// Stand-in for C1.Win.C1TrueDBGrid.Style: the look of a part of the grid, kept as set.
using System.Drawing;

namespace C1.Win.C1TrueDBGrid
{
    public class Style
    {
        public Color BackColor { get; set; } = SystemColors.Window;
        public Color ForeColor { get; set; } = SystemColors.WindowText;
        public Font Font { get; set; } = System.Windows.Forms.Control.DefaultFont;
        public AlignHorzEnum HorizontalAlignment { get; set; }
    }
}
