// Stand-in for DevExpress.XtraEditors.Repository.RepositoryItemDateEdit: a date editor's
// settings, with those of its time part.
namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemDateEdit : RepositoryItemTextEdit
    {
        public int WeekDayAbbreviationLength { get; set; }
        public RepositoryItemTextEdit CalendarTimeProperties { get; } = new RepositoryItemTextEdit();
    }
}
