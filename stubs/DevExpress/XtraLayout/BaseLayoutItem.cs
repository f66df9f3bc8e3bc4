// Stand-in for DevExpress.XtraLayout.BaseLayoutItem: a cell of a layout, with its place and size
// in the layout control.
using System.ComponentModel;
using System.Drawing;

namespace DevExpress.XtraLayout
{
    public class BaseLayoutItem : Component, ISupportInitialize
    {
        public string Name { get; set; }
        public Point Location { get; set; }
        public Size Size { get; set; }
        public Size TextSize { get; set; }
        public bool TextVisible { get; set; } = true;
        public bool AllowHotTrack { get; set; } = true;
        public string CustomizationFormText { get; set; }

        public void BeginInit() { }

        public void EndInit() { }
    }
}
