// Stand-in for C1.Win.C1Ribbon.RibbonItemCollection: the items of one pane of a status bar.
using System.Windows.Forms;

namespace C1.Win.C1Ribbon
{
    public class RibbonItemCollection
    {
        private readonly ToolStrip dono;
        private readonly ToolStripItemAlignment lado;

        internal RibbonItemCollection(ToolStrip dono, ToolStripItemAlignment lado)
        {
            this.dono = dono;
            this.lado = lado;
        }

        public void Add(ToolStripItem item)
        {
            item.Alignment = lado;
            dono.Items.Add(item);
        }
    }
}
