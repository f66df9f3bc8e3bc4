// Stand-in for DevExpress.XtraGrid.Columns.OptionsColumnEditForm: a column's place in the edit form, kept as set.
using DevExpress.XtraGrid.EditForm;

namespace DevExpress.XtraGrid.Columns
{
    public class OptionsColumnEditForm
    {
        public EditFormColumnCaptionLocation CaptionLocation { get; set; }
    }
}
