// Stand-in for DevExpress.XtraEditors.TileItem: one tile, shown by its TileControl as a button that
// raises ItemClick on a click and ItemDoubleClick on a double click.
using DevExpress.Utils;

namespace DevExpress.XtraEditors
{
    public class TileItem
    {
        public string Text { get; set; } = "";
        public string Name { get; set; } = "";
        public object Tag { get; set; }
        public TileItemContentAlignment TextAlignment { get; set; }
        public AppearanceObject Appearance { get; } = new AppearanceObject();

        public event TileItemClickEventHandler ItemClick;
        public event TileItemClickEventHandler ItemDoubleClick;

        public void PerformItemClick()
        {
            ItemClick?.Invoke(this, new TileItemEventArgs(this));
        }

        public void PerformItemDoubleClick()
        {
            ItemDoubleClick?.Invoke(this, new TileItemEventArgs(this));
        }
    }
}
