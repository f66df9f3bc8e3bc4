// Stand-in for DevExpress.XtraGrid.EditForm.EditFormColumnCaptionLocation: where the edit form puts a column's caption.
namespace DevExpress.XtraGrid.EditForm
{
    public enum EditFormColumnCaptionLocation { Default, Near, Top, None }
}
