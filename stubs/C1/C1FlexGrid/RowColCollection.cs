// Stand-in for C1.Win.C1FlexGrid.RowColCollection: what the grid's row and column collections share.
namespace C1.Win.C1FlexGrid
{
    public abstract class RowColCollection
    {
        public abstract int Count { get; set; }
    }
}
