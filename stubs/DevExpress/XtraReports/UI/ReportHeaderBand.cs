// Stand-in for DevExpress.XtraReports.UI.ReportHeaderBand: the band printed once, before the first detail, with the first row.
namespace DevExpress.XtraReports.UI
{
    public class ReportHeaderBand : Band
    {
    }
}
