// Stand-in for DevExpress.XtraPrinting.BrickAlignment: where a header or footer line sits.
namespace DevExpress.XtraPrinting
{
    public enum BrickAlignment { None, Near, Center, Far }
}
