// Stand-in for DevExpress.XtraGrid.Columns.OptionsColumn: whether a column's cells may be edited
// (the grid opens no editor where not) and its caption shown.
namespace DevExpress.XtraGrid.Columns
{
    public class OptionsColumn
    {
        public bool AllowEdit { get; set; } = true;
        public bool ReadOnly { get; set; }
        public bool ShowCaption { get; set; } = true;
    }
}
