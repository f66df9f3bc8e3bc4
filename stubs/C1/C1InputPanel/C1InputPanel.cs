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

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
