// Stand-in for DevExpress.XtraGrid.Views.Grid.GridOptionsBehavior.
namespace DevExpress.XtraGrid.Views.Grid
{
    /// <summary>
    /// Behaviour options, stored as set.
    /// </summary>
    public class GridOptionsBehavior
    {
        public bool Editable { get; set; } = true;
        public bool ReadOnly { get; set; }
        public DevExpress.Utils.DefaultBoolean AlignGroupSummaryInGroupRow { get; set; }
    }
}
