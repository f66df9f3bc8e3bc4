// Stand-in for DevExpress.XtraPrinting.PageHeaderArea: the left, centre and right texts of a page
// header or footer, with their font.
using System.Collections.Specialized;
using System.Drawing;

namespace DevExpress.XtraPrinting
{
    public class PageHeaderArea
    {
        public StringCollection Content { get; } = new StringCollection();
        public Font Font { get; set; } = new Font("Tahoma", 8F);
        public BrickAlignment LineAlignment { get; set; }
    }
}
