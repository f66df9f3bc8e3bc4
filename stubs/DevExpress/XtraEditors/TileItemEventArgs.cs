// Stand-in for DevExpress.XtraEditors.TileItemEventArgs: the tile that was clicked.
using System;

namespace DevExpress.XtraEditors
{
    public class TileItemEventArgs : EventArgs
    {
        public TileItemEventArgs(TileItem item)
        {
            Item = item;
        }

        public TileItem Item { get; }
    }
}
