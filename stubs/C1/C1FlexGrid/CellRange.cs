// Stand-in for C1.Win.C1FlexGrid.CellRange: a block of cells, from row r1, column c1 to row r2,
// column c2.
namespace C1.Win.C1FlexGrid
{
    public struct CellRange
    {
        public int r1;
        public int c1;
        public int r2;
        public int c2;
    }
}
