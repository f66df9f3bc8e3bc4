// Stand-in for DevExpress.XtraEditors.LabelControl: a Label that sizes itself to its text.
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class LabelControl : Label
    {
        public LabelControl()
        {
            AutoSize = true;
        }

        /// <summary>Whether a line is drawn beside the text; kept as set.</summary>
        public bool LineVisible { get; set; }
    }
}
