// Stand-in for DevExpress.XtraReports.UI.LineDirection: how an XRLine is drawn across its box.
namespace DevExpress.XtraReports.UI
{
    public enum LineDirection
    {
        Horizontal, Vertical, Slant, BackSlant
    }
}
