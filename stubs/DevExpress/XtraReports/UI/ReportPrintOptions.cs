// Stand-in for DevExpress.XtraReports.UI.ReportPrintOptions: how often the detail band prints when
// the data member has no rows.
namespace DevExpress.XtraReports.UI
{
    public class ReportPrintOptions
    {
        public int DetailCountOnEmptyDataSource { get; set; } = 1;
    }
}
