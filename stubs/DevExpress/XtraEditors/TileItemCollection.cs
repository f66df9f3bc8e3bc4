// Stand-in for DevExpress.XtraEditors.TileItemCollection: the tiles of a group; every change
// redraws the control that shows the group.
using System.Collections.ObjectModel;

namespace DevExpress.XtraEditors
{
    public class TileItemCollection : Collection<TileItem>
    {
        private readonly TileGroup owner;

        internal TileItemCollection(TileGroup owner)
        {
            this.owner = owner;
        }

        protected override void InsertItem(int index, TileItem item)
        {
            base.InsertItem(index, item);
            owner.Changed();
        }

        protected override void RemoveItem(int index)
        {
            base.RemoveItem(index);
            owner.Changed();
        }

        protected override void ClearItems()
        {
            base.ClearItems();
            owner.Changed();
        }
    }
}
