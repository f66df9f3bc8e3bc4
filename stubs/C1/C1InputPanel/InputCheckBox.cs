// Stand-in for C1.Win.C1InputPanel.InputCheckBox: a check box of an input panel.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1InputPanel
{
    public class InputCheckBox : InputComponent
    {
        public InputCheckBox() : base(new CheckBox { AutoSize = true })
        {
        }

        public bool Checked
        {
            get => ((CheckBox)Control).Checked;
            set => ((CheckBox)Control).Checked = value;
        }

        /// <summary>The side of the text on which the box stands.</summary>
        public System.Windows.Forms.HorizontalAlignment CheckAlign
        {
            get => ((CheckBox)Control).CheckAlign == System.Drawing.ContentAlignment.MiddleRight ? System.Windows.Forms.HorizontalAlignment.Right : System.Windows.Forms.HorizontalAlignment.Left;
            set => ((CheckBox)Control).CheckAlign = value == System.Windows.Forms.HorizontalAlignment.Right ? System.Drawing.ContentAlignment.MiddleRight : System.Drawing.ContentAlignment.MiddleLeft;
        }

        public ContentAlignment HorizontalAlignment
        {
            get => (ContentAlignment)((CheckBox)Control).TextAlign;
            set => ((CheckBox)Control).TextAlign = (System.Drawing.ContentAlignment)value;
        }

        public Font Font
        {
            get => Control.Font;
            set => Control.Font = value;
        }

        public event EventHandler CheckedChanged
        {
            add => ((CheckBox)Control).CheckedChanged += value;
            remove => ((CheckBox)Control).CheckedChanged -= value;
        }
    }
}
