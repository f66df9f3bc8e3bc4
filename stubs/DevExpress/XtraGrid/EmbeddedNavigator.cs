// Stand-in for DevExpress.XtraGrid.ControlNavigator, the record navigator a grid can show; kept
// as set, not shown.
using System.Windows.Forms;

namespace DevExpress.XtraGrid
{
    public class EmbeddedNavigator
    {
        public Padding Margin { get; set; }
    }
}
