// Stand-in for DevExpress.XtraReports.UI.XRLabel: a text, given or bound to a field (see XRControl).
namespace DevExpress.XtraReports.UI
{
    public class XRLabel : XRControl
    {
    }
}
