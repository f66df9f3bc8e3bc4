// Stand-in for DevExpress.XtraEditors.Controls.BorderStyles: how an editor's border is drawn.
namespace DevExpress.XtraEditors.Controls
{
    public enum BorderStyles { Default, NoBorder, Simple, Flat, HotFlat, UltraFlat, Style3D, Office2003 }
}
