// Stand-in for C1.Win.C1Ribbon.RibbonLabel: a text of a status bar pane.
using System.Windows.Forms;

namespace C1.Win.C1Ribbon
{
    public class RibbonLabel : ToolStripStatusLabel
    {
        public string ID
        {
            get => Name;
            set => Name = value;
        }
    }
}
