// Stand-in for C1.Win.C1SuperTooltip.C1SuperTooltip: the tips shown over a form's controls, as a
// plain tool tip (the tip's markup shows as text).
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1SuperTooltip
{
    public class C1SuperTooltip : ToolTip
    {
        public C1SuperTooltip()
        {
        }

        public C1SuperTooltip(IContainer container) : base(container)
        {
        }

        public Font Font { get; set; }
    }
}
