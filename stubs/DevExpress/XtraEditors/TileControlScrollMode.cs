// Stand-in for DevExpress.XtraEditors.TileControlScrollMode.
namespace DevExpress.XtraEditors
{
    public enum TileControlScrollMode { Default, None, ScrollBar, ScrollButtons }
}
