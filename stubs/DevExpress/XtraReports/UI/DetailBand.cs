// Stand-in for DevExpress.XtraReports.UI.DetailBand: the band printed once per row of the report's data member (or DetailCountOnEmptyDataSource times with no rows).
namespace DevExpress.XtraReports.UI
{
    public class DetailBand : Band
    {
        public MultiColumn MultiColumn { get; } = new MultiColumn();
    }
}
