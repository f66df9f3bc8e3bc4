// Stand-in for DevExpress.XtraGrid.Views.Grid.GridOptionsDetail: how a master row's details open;
// the stand-in keeps one detail open a view.
namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridOptionsDetail
    {
        public bool AllowOnlyOneMasterRowExpanded { get; set; }
    }
}
