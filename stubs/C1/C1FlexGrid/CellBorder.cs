// Stand-in for C1.Win.C1FlexGrid.CellBorder: the border of a style's cells, kept as set.
namespace C1.Win.C1FlexGrid
{
    public class CellBorder
    {
        public BorderStyleEnum Style { get; set; }

        public System.Drawing.Color Color { get; set; }
    }
}
