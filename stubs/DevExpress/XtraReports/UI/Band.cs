// Stand-in for DevExpress.XtraReports.UI.Band: a horizontal strip of a report holding its controls.
namespace DevExpress.XtraReports.UI
{
    public abstract class Band : XRControl
    {
        public float HeightF { get; set; }
    }
}
