// Stand-in for DevExpress.XtraReports.UI.BottomMarginBand: the page's bottom margin.
namespace DevExpress.XtraReports.UI
{
    public class BottomMarginBand : Band
    {
    }
}
