// Stand-in for C1.Win.C1InputPanel.C1InputPanel: a panel that lays its input items out in a row,
// each item a Windows Forms control; its look keeps what is set.
using System.ComponentModel;
using System.Windows.Forms;

namespace C1.Win.C1InputPanel
{
    public class C1InputPanel : FlowLayoutPanel, ISupportInitialize
    {
        public C1InputPanel()
        {
            Items = new InputComponentCollection(this);
            WrapContents = false;
        }

        public InputComponentCollection Items { get; }

        public VisualStyle VisualStyle { get; set; }

        public int BorderThickness { get; set; }

        private bool filling;

        /// <summary>A control docked to fill the panel (a grid the code puts in it) takes the room
        /// below the panel's items: the flow layout alone would give it the items' row height.</summary>
        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            if (filling)
                return;
            filling = true;
            try
            {
                int top = 0;
                foreach (Control c in Controls)
                    if (c.Dock != DockStyle.Fill && c.Visible)
                        top = System.Math.Max(top, c.Bottom + c.Margin.Bottom);
                System.Drawing.Rectangle room = DisplayRectangle;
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
