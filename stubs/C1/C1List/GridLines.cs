// Stand-in for C1.Win.C1List.GridLines: the look of the lines between a combo's rows, kept as set.
namespace C1.Win.C1List
{
    public class GridLines
    {
        public System.Drawing.Color Color { get; set; }
        public LineStyleEnum Style { get; set; }
    }
}
