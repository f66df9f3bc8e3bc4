// Stand-in for DevExpress.XtraBars.Navigation.TileBarItem: a tile of a tile bar.
using DevExpress.XtraEditors;

namespace DevExpress.XtraBars.Navigation
{
    public class TileBarItem : TileItem
    {
        public TileBarItemSize ItemSize { get; set; }
    }
}
