// Stand-in for DevExpress.XtraTab.XtraTabPage: a TabPage.
using System.Windows.Forms;

namespace DevExpress.XtraTab
{
    public class XtraTabPage : TabPage
    {
    }
}
