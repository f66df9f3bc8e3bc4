// Stand-in for DevExpress.XtraGrid.Columns.OptionsColumn: whether a column's cells may be edited
// and its caption shown, kept as set.
namespace DevExpress.XtraGrid.Columns
{
    public class OptionsColumn
    {
        public bool AllowEdit { get; set; } = true;
        public bool ReadOnly { get; set; }
        public bool ShowCaption { get; set; } = true;
    }
}
