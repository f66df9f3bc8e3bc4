// Stand-in for DevExpress.XtraGrid.Columns.OptionsColumnFilter: whether a column offers its
// filter, kept as set.
namespace DevExpress.XtraGrid.Columns
{
    public class OptionsColumnFilter
    {
        public bool AllowFilter { get; set; } = true;
    }
}
