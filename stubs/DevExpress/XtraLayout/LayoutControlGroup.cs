// Stand-in for DevExpress.XtraLayout.LayoutControlGroup: the cells of a layout.
using System.Collections.Generic;
using DevExpress.Utils;

namespace DevExpress.XtraLayout
{
    /// <summary>
    /// A layout group; LayoutControl.EndInit places its Items' controls.
    /// </summary>
    public class LayoutControlGroup : BaseLayoutItem
    {
        public List<BaseLayoutItem> Items { get; } = new List<BaseLayoutItem>();
        public DefaultBoolean EnableIndentsWithoutBorders { get; set; }
        public bool GroupBordersVisible { get; set; } = true;
    }
}
