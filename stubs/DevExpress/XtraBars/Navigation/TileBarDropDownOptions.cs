// Stand-in for DevExpress.XtraBars.Navigation.TileBarDropDownOptions: kept as set.
using System.Drawing;

namespace DevExpress.XtraBars.Navigation
{
    public class TileBarDropDownOptions
    {
        public Color BeakColor { get; set; }
    }
}
