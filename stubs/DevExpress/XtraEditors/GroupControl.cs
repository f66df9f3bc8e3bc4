// Stand-in for DevExpress.XtraEditors.GroupControl: a GroupBox with its caption.
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class GroupControl : GroupBox, ISupportInitialize
    {
        public DevExpress.Utils.AppearanceObject AppearanceCaption { get; } = new DevExpress.Utils.AppearanceObject();

        public void BeginInit() { }
        public void EndInit() { }
    }
}
