// Stand-in for DevExpress.XtraReports.UI.XtraReportScripts: a report's script handler names, kept and not run.
namespace DevExpress.XtraReports.UI
{
    public class XtraReportScripts : XRControlScripts
    {
        public string OnParametersRequestSubmit { get; set; }
    }
}
