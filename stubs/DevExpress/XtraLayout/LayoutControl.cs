// Stand-in for DevExpress.XtraLayout.LayoutControl: a panel that places each control of its root
// group's items at the item's location and size once its initialisation ends.
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.XtraEditors;

namespace DevExpress.XtraLayout
{
    public class LayoutControl : Panel, ISupportInitialize, IStyleController
    {
        public OptionsCustomizationForm OptionsCustomizationForm { get; } = new OptionsCustomizationForm();

        public LayoutControlGroup Root { get; set; }

        public void BeginInit() { }

        public void EndInit()
        {
            foreach (BaseLayoutItem item in Root?.Items ?? new System.Collections.Generic.List<BaseLayoutItem>())
            {
                if (item is LayoutControlItem controlItem && controlItem.Control != null)
                {
                    controlItem.Control.Bounds = new System.Drawing.Rectangle(item.Location, item.Size);
                    controlItem.Control.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
                }
            }
        }
    }
}
