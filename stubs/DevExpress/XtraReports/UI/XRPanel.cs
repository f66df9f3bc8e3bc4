// Stand-in for DevExpress.XtraReports.UI.XRPanel: a bordered box whose controls print inside it (see XRControl).
namespace DevExpress.XtraReports.UI
{
    public class XRPanel : XRControl
    {
    }
}
