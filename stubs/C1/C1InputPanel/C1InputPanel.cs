// Stand-in for C1.Win.C1InputPanel.C1InputPanel: a panel that lays its input items out in rows
// within its width, each item a Windows Forms control (an item that breaks ends its row, one that
// does not fit starts a new one); a control the code adds itself keeps its place. Its look keeps
// what is set.
using System.ComponentModel;
using System.Windows.Forms;

namespace C1.Win.C1InputPanel
{
    public class C1InputPanel : Panel, ISupportInitialize
    {
        public C1InputPanel()
        {
            Items = new InputComponentCollection(this);
        }

        public InputComponentCollection Items { get; }

        public VisualStyle VisualStyle { get; set; }

        public int BorderThickness { get; set; }

        private bool filling;

        /// <summary>Lays the items in rows; a control docked to fill the panel (a grid the code puts
        /// in it) takes the room below them.</summary>
        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            if (filling)
                return;
            filling = true;
            try
            {
                System.Drawing.Rectangle room = DisplayRectangle;
                int x = room.X, y = room.Y, top = room.Y;
                foreach (InputComponent item in Items)
                {
                    Control c = item.Control;
                    if (!item.Visible)
                        continue;
                    if (x > room.X && x + c.Margin.Horizontal + c.Width > room.Right)
                    {
                        x = room.X;
                        y = top;
                    }
                    c.Location = new System.Drawing.Point(x + c.Margin.Left, y + c.Margin.Top);
                    x = c.Right + c.Margin.Right;
                    top = System.Math.Max(top, c.Bottom + c.Margin.Bottom);
                    if (item.Break != BreakType.None)
                        x = room.X;
                    if (x == room.X)
                        y = top;
                }
                top -= room.Y;
                foreach (Control c in Controls)
                    if (c.Dock == DockStyle.Fill)
                        c.SetBounds(room.X, room.Y + top, room.Width, System.Math.Max(0, room.Height - top));
            }
            finally
            {
                filling = false;
            }
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
