// Stand-in for DevExpress.XtraGrid.GridLevelNode: a detail level of a master-detail grid, named by
// the data relation it shows, with the view its detail rows open in.
namespace DevExpress.XtraGrid
{
    public class GridLevelNode
    {
        public string RelationName { get; set; }
        public DevExpress.XtraGrid.Views.Base.BaseView LevelTemplate { get; set; }
        public System.Collections.Generic.List<GridLevelNode> Nodes { get; } = new System.Collections.Generic.List<GridLevelNode>();
    }
}
