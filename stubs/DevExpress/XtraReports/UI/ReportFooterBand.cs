// Stand-in for DevExpress.XtraReports.UI.ReportFooterBand: the band printed once, after the last detail, with the last row.
namespace DevExpress.XtraReports.UI
{
    public class ReportFooterBand : Band
    {
    }
}
