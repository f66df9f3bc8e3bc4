// Stand-in for C1.Win.C1TrueDBGrid.SplitCollection: a grid shows one split.
namespace C1.Win.C1TrueDBGrid
{
    public class SplitCollection
    {
        private readonly Split split;

        internal SplitCollection(C1DataColumnCollection columns)
        {
            split = new Split(columns);
        }

        /// <summary>
        /// Any index returns the one split; ComponentOne grids may hold several.
        /// </summary>
        public Split this[int index] => split;

        public Split this[int row, int column] => split;

        public int Count => 1;
    }
}
