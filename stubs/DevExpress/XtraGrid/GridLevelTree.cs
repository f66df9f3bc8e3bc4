// Stand-in for DevExpress.XtraGrid.GridLevelTree: a grid's detail levels.
using System.Collections.Generic;

namespace DevExpress.XtraGrid
{
    public class GridLevelTree
    {
        public List<GridLevelNode> Nodes { get; } = new List<GridLevelNode>();
    }
}
