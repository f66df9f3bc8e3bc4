// Stand-in for DevExpress.XtraBars.Navigation.TileBarItemSize.
namespace DevExpress.XtraBars.Navigation
{
    public enum TileBarItemSize { Default, Small, Medium, Wide, Large }
}
