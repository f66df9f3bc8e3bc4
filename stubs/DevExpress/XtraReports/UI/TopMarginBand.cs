// Stand-in for DevExpress.XtraReports.UI.TopMarginBand: the page's top margin.
namespace DevExpress.XtraReports.UI
{
    public class TopMarginBand : Band
    {
    }
}
