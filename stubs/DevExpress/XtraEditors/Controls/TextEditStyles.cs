// Stand-in for DevExpress.XtraEditors.Controls.TextEditStyles: whether an editor's text may be
// typed; the stand-in's editors always take typed text.
namespace DevExpress.XtraEditors.Controls
{
    public enum TextEditStyles { Standard, DisableTextEditor, HideTextEditor }
}
