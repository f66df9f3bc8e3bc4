// Stand-in for DevExpress.XtraEditors.TileGroup: a titled group of tiles.
namespace DevExpress.XtraEditors
{
    /// <summary>
    /// Stores a null Text as empty and redraws its attached control on each change.
    /// </summary>
    public class TileGroup
    {
        private string text = "";

        public TileGroup()
        {
            Items = new TileItemCollection(this);
        }

        public TileItemCollection Items { get; }
        public string Name { get; set; } = "";

        public string Text
        {
            get => text;
            set
            {
                text = value ?? "";
                Changed();
            }
        }

        internal TileControl Control { get; set; }

        internal void Changed()
        {
            Control?.Redraw();
        }
    }
}
