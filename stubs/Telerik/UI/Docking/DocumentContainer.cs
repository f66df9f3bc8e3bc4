// Stands in for Telerik.WinControls.UI.Docking.DocumentContainer: a Panel holding a dock's
// documents; it keeps its size mode and splitter width.
using System.ComponentModel;
using System.Windows.Forms;

namespace Telerik.WinControls.UI.Docking
{
    public class DocumentContainer : Panel, ISupportInitialize
    {
        public RadElement RootElement { get; } = new RadElement();

        public SplitPanelSizeInfo SizeInfo { get; } = new SplitPanelSizeInfo();

        public int SplitterWidth { get; set; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
