// Stand-in for C1.Win.C1InputPanel.InputComponent: an item of an input panel, shown by the
// Windows Forms control beneath it.
using System.Windows.Forms;

namespace C1.Win.C1InputPanel
{
    public abstract class InputComponent
    {
        protected InputComponent(Control control)
        {
            Control = control;
        }

        internal Control Control { get; }

        public string Name
        {
            get => Control.Name;
            set => Control.Name = value;
        }

        public virtual string Text
        {
            get => Control.Text;
            set => Control.Text = value;
        }

        public bool Enabled
        {
            get => Control.Enabled;
            set => Control.Enabled = value;
        }

        private bool visible = true;

        /// <summary>Whether the item shows when its panel does.</summary>
        public bool Visible
        {
            get => visible;
            set => Control.Visible = visible = value;
        }

        public int Width
        {
            get => Control.Width;
            set => Control.Width = value;
        }

        public int Height
        {
            get => Control.Height;
            set => Control.Height = value;
        }

        public Padding Padding
        {
            get => Control.Padding;
            set => Control.Padding = value;
        }

        /// <summary>The tip of the item, kept as set.</summary>
        public string ToolTipText { get; set; }

        /// <summary>Whether the item ends its row (by default it does).</summary>
        public BreakType Break { get; set; } = BreakType.Row;
    }
}
