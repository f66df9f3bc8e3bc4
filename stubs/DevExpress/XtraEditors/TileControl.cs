// Stand-in for DevExpress.XtraEditors.TileControl: a scrolling panel that shows each group as its
// title followed by one button per tile; the look settings are kept as set.
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraEditors
{
    public class TileControl : FlowLayoutPanel
    {
        public TileControl()
        {
            Groups = new TileGroupCollection(this);
            AutoScroll = true;
        }

        public TileGroupCollection Groups { get; }
        /// <summary>
        /// AllowDrag, AllowSelectedItem, the content alignments and ScrollMode are only stored,
        /// whereas DevExpress applies them to dragging, selection, layout and scrolling.
        /// </summary>
        public bool AllowDrag { get; set; }
        public bool AllowSelectedItem { get; set; }
        public AppearanceObject AppearanceGroupText { get; } = new AppearanceObject();
        public HorzAlignment HorizontalContentAlignment { get; set; }
        public VertAlignment VerticalContentAlignment { get; set; }
        public int MaxId { get; set; }
        public TileControlScrollMode ScrollMode { get; set; }
        public int ItemSize { get; set; } = 60;
        public int WideTileWidth { get; set; } = 120;

        internal void Redraw()
        {
            SuspendLayout();
            Controls.Clear();
            foreach (TileGroup group in Groups)
            {
                if (group.Text.Length > 0)
                {
                    var title = new Label { Text = group.Text, AutoSize = true, BackColor = Color.Transparent };
                    if (AppearanceGroupText.Options.UseFont && AppearanceGroupText.Font != null)
                    {
                        title.Font = AppearanceGroupText.Font;
                    }
                    if (AppearanceGroupText.Options.UseForeColor)
                    {
                        title.ForeColor = AppearanceGroupText.ForeColor;
                    }
                    Controls.Add(title);
                }
                foreach (TileItem item in group.Items)
                {
                    // Every tile becomes a button WideTileWidth wide and ItemSize high, whereas
                    // DevExpress sizes each tile by that tile's own size setting.
                    Controls.Add(new TileButton(item, WideTileWidth, ItemSize));
                }
            }
            ResumeLayout();
        }

        /// <summary>A tile's button: a click raises ItemClick, the second click of a double click
        /// ItemDoubleClick (the button raises one Click a press; the control's own StandardClick would
        /// raise a second one under Mono).</summary>
        private sealed class TileButton : Button
        {
            private readonly TileItem item;
            private bool second;

            public TileButton(TileItem item, int width, int height)
            {
                this.item = item;
                Text = item.Text;
                Size = new Size(width, height);
                if (item.Appearance.BackColor != Color.Empty)
                {
                    BackColor = item.Appearance.BackColor;
                }
                if (item.Appearance.Options.UseFont && item.Appearance.Font != null)
                {
                    Font = item.Appearance.Font;
                }
            }

            protected override void OnMouseDown(MouseEventArgs e)
            {
                second = e.Clicks > 1;
                base.OnMouseDown(e);
            }

            protected override void OnClick(System.EventArgs e)
            {
                base.OnClick(e);
                bool doubled = second;
                second = false;
                if (doubled)
                    item.PerformItemDoubleClick();
                else
                    item.PerformItemClick();
            }
        }
    }
}
