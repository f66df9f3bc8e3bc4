// Stand-in for C1.Win.C1Ribbon.RibbonButton: a button of a status bar pane.
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1Ribbon
{
    public class RibbonButton : ToolStripButton
    {
        public string ID
        {
            get => Name;
            set => Name = value;
        }

        public Image SmallImage
        {
            get => Image;
            set => Image = value;
        }

        public string ToolTip
        {
            get => ToolTipText;
            set => ToolTipText = value;
        }
    }
}
