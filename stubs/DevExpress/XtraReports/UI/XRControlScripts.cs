// Stand-in for DevExpress.XtraReports.UI.XRControlScripts: the names of a control's script
// handlers. The stand-in keeps them; it has no script engine and runs no report script.
namespace DevExpress.XtraReports.UI
{
    public class XRControlScripts
    {
        public string OnBeforePrint { get; set; }
    }
}
