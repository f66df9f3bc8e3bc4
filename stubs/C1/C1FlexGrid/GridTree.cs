// Stand-in for C1.Win.C1FlexGrid.GridTree: the outline a grid draws over its subtotal (node) rows.
// Show(level) opens the nodes above that level and closes the others, hiding the rows beneath a
// closed node.
namespace C1.Win.C1FlexGrid
{
    public class GridTree
    {
        private readonly C1FlexGrid grid;

        internal GridTree(C1FlexGrid grid)
        {
            this.grid = grid;
        }

        /// <summary>The column that holds the outline and the captions of the node rows.</summary>
        public int Column { get; set; } = -1;

        public TreeStyleFlags Style { get; set; }

        public void Show(int level) => grid.MostraNivel(level);

        /// <summary>Opens every node, so that every row shows again.</summary>
        public void Clear() => grid.MostraNivel(int.MaxValue);
    }
}
