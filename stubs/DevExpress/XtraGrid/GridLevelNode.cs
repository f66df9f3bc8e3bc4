// Stand-in for DevExpress.XtraGrid.GridLevelNode: a detail level of a master-detail grid, named by
// the data relation it shows; kept as set (the stand-in grid shows the master level).
namespace DevExpress.XtraGrid
{
    public class GridLevelNode
    {
        public string RelationName { get; set; }
        public DevExpress.XtraGrid.Views.Base.BaseView LevelTemplate { get; set; }
        public System.Collections.Generic.List<GridLevelNode> Nodes { get; } = new System.Collections.Generic.List<GridLevelNode>();
    }
}
