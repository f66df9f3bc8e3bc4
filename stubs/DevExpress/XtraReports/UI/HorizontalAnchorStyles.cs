// Stand-in for DevExpress.XtraReports.UI.HorizontalAnchorStyles: which sides of its band a control keeps its distance to.
namespace DevExpress.XtraReports.UI
{
    public enum HorizontalAnchorStyles
    {
        None = 0, Left = 1, Right = 2, Both = 3
    }
}
