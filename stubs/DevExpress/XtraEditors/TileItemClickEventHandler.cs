// Stand-in for DevExpress.XtraEditors.TileItemClickEventHandler.
namespace DevExpress.XtraEditors
{
    public delegate void TileItemClickEventHandler(object sender, TileItemEventArgs e);
}
