// Stands in for Telerik.WinControls.UI.CommandBarButton: a button of a command bar strip, shown as
// a ToolStripButton whose click is the button's Click.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    /// <summary>
    /// The button is a plain ToolStripButton. DrawBorder, FlipText and RightToLeft are only stored
    /// and change nothing that is drawn, unlike the library, where they affect how the button is
    /// painted.
    /// </summary>
    public class CommandBarButton : RadCommandBarBaseItem
    {
        private readonly ToolStripButton button = new ToolStripButton();

        public CommandBarButton()
        {
            button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            button.Click += (sender, e) => Click?.Invoke(this, e);
        }

        public event EventHandler Click;

        internal override ToolStripItem ToolItem => button;

        public new string Name
        {
            get { return button.Name; }
            set { button.Name = value; base.Name = value; }
        }

        public string Text
        {
            get { return button.Text; }
            set { button.Text = value; }
        }

        public Image Image
        {
            get { return button.Image; }
            set { button.Image = value; }
        }

        public bool Enabled
        {
            get { return button.Enabled; }
            set { button.Enabled = value; }
        }

        public bool DrawText
        {
            get { return button.DisplayStyle == ToolStripItemDisplayStyle.ImageAndText; }
            set { button.DisplayStyle = value ? ToolStripItemDisplayStyle.ImageAndText : ToolStripItemDisplayStyle.Image; }
        }

        public bool DrawBorder { get; set; }

        public bool FlipText { get; set; }

        public bool RightToLeft { get; set; }

        public string AccessibleName
        {
            get { return button.AccessibleName; }
            set { button.AccessibleName = value; }
        }

        public string AccessibleDescription
        {
            get { return button.AccessibleDescription; }
            set { button.AccessibleDescription = value; }
        }

        public ContentAlignment ImageAlignment
        {
            get { return button.ImageAlign; }
            set { button.ImageAlign = value; }
        }

        public ContentAlignment TextAlignment
        {
            get { return button.TextAlign; }
            set { button.TextAlign = value; }
        }

        public TextImageRelation TextImageRelation
        {
            get { return button.TextImageRelation; }
            set { button.TextImageRelation = value; }
        }
    }
}
