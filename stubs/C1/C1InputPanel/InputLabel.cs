// Stand-in for C1.Win.C1InputPanel.InputLabel: a label of an input panel.
using System.Windows.Forms;

namespace C1.Win.C1InputPanel
{
    public class InputLabel : InputComponent
    {
        public InputLabel() : base(new Label { AutoSize = false, TextAlign = System.Drawing.ContentAlignment.MiddleLeft })
        {
        }

        public System.Drawing.Font Font
        {
            get => Control.Font;
            set => Control.Font = value;
        }

        public ContentAlignment HorizontalAlignment
        {
            get => (ContentAlignment)((Label)Control).TextAlign;
            set => ((Label)Control).TextAlign = (System.Drawing.ContentAlignment)value;
        }
    }
}
