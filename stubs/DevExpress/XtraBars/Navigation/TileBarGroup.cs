// Stand-in for DevExpress.XtraBars.Navigation.TileBarGroup: a group of a tile bar.
using DevExpress.XtraEditors;

namespace DevExpress.XtraBars.Navigation
{
    public class TileBarGroup : TileGroup
    {
    }
}
