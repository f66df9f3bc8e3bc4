// Stand-in for C1.Win.C1FlexGrid.GridPrinter: the fonts of a grid's printed header and footer.
using System.Drawing;

namespace C1.Win.C1FlexGrid
{
    public class GridPrinter
    {
        public Font HeaderFont { get; set; }

        public Font FooterFont { get; set; }
    }
}
