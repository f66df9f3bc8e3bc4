// Stand-in for DevExpress.XtraEditors.SimpleButton: a Button whose tool tip is shown by a ToolTip.
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class SimpleButton : Button
    {
        private readonly ToolTip tip = new ToolTip();
        private string toolTip = "";

        /// <summary>
        /// Stored but never applied to the button, unlike DevExpress, which uses it to place the
        /// button's image.
        /// </summary>
        public ImageLocation ImageLocation { get; set; }

        public IStyleController StyleController { get; set; }

        public string ToolTip
        {
            get => toolTip;
            set
            {
                toolTip = value ?? "";
                tip.SetToolTip(this, toolTip);
            }
        }

        public string ToolTipTitle
        {
            get => tip.ToolTipTitle;
            set => tip.ToolTipTitle = value;
        }
    }
}
