// Stand-in for DevExpress.XtraEditors.TileItemContentAlignment.
namespace DevExpress.XtraEditors
{
    public enum TileItemContentAlignment
    {
        Default, TopLeft, TopCenter, TopRight, MiddleLeft, MiddleCenter, MiddleRight, BottomLeft, BottomCenter, BottomRight, Manual
    }
}
