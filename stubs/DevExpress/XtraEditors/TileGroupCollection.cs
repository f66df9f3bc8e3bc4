// Stand-in for DevExpress.XtraEditors.TileGroupCollection: the groups of a tile control.
using System.Collections.ObjectModel;

namespace DevExpress.XtraEditors
{
    /// <summary>
    /// Attaches added groups to the owner control, detaches removed or cleared ones, and redraws
    /// after each change.
    /// </summary>
    public class TileGroupCollection : Collection<TileGroup>
    {
        private readonly TileControl owner;

        internal TileGroupCollection(TileControl owner)
        {
            this.owner = owner;
        }

        protected override void InsertItem(int index, TileGroup item)
        {
            base.InsertItem(index, item);
            item.Control = owner;
            owner.Redraw();
        }

        protected override void RemoveItem(int index)
        {
            this[index].Control = null;
            base.RemoveItem(index);
            owner.Redraw();
        }

        protected override void ClearItems()
        {
            foreach (TileGroup group in this)
            {
                group.Control = null;
            }
            base.ClearItems();
            owner.Redraw();
        }
    }
}
