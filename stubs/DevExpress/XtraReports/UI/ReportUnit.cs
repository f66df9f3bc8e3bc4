// Stand-in for DevExpress.XtraReports.UI.ReportUnit: the unit of a report's sizes and locations.
namespace DevExpress.XtraReports.UI
{
    public enum ReportUnit
    {
        HundredthsOfAnInch, TenthsOfAMillimeter, Pixels
    }
}
