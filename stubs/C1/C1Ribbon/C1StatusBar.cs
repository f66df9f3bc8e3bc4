// Stand-in for C1.Win.C1Ribbon.C1StatusBar: a status strip with a left and a right pane of items.
using System.ComponentModel;
using System.Windows.Forms;

namespace C1.Win.C1Ribbon
{
    public class C1StatusBar : StatusStrip, ISupportInitialize
    {
        public C1StatusBar()
        {
            LeftPaneItems = new RibbonItemCollection(this, ToolStripItemAlignment.Left);
            RightPaneItems = new RibbonItemCollection(this, ToolStripItemAlignment.Right);
        }

        public RibbonItemCollection LeftPaneItems { get; }

        public RibbonItemCollection RightPaneItems { get; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
