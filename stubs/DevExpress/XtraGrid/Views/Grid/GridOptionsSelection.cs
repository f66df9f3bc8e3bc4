// Stand-in for DevExpress.XtraGrid.Views.Grid.GridOptionsSelection.
namespace DevExpress.XtraGrid.Views.Grid
{
    /// <summary>
    /// Selection options, stored as set.
    /// </summary>
    public class GridOptionsSelection
    {
        public bool EnableAppearanceFocusedCell { get; set; } = true;
        public bool EnableAppearanceFocusedRow { get; set; } = true;
        public bool MultiSelect { get; set; }
    }
}
