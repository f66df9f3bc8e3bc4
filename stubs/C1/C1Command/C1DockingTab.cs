// Stand-in for C1.Win.C1Command.C1DockingTab: a tab control holding C1DockingTabPage pages; its
// look (tab style, spacing, visual style) keeps what is set.
using System.ComponentModel;
using System.Windows.Forms;

namespace C1.Win.C1Command
{
    public class C1DockingTab : TabControl, ISupportInitialize
    {
        public TabStyleEnum TabStyle { get; set; }

        public int TabsSpacing { get; set; }

        public int Indent { get; set; }

        public bool SelectedTabBold { get; set; }

        public bool MultiLine
        {
            get => Multiline;
            set => Multiline = value;
        }

        public VisualStyle VisualStyle { get; set; }

        public VisualStyle VisualStyleBase { get; set; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
