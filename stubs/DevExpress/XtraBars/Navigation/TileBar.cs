// Stand-in for DevExpress.XtraBars.Navigation.TileBar: a tile control in one strip.
using DevExpress.XtraEditors;

namespace DevExpress.XtraBars.Navigation
{
    public class TileBar : TileControl
    {
        public TileBarDropDownOptions DropDownOptions { get; } = new TileBarDropDownOptions();
        public ShowDirection DropDownShowDirection { get; set; }
    }
}
