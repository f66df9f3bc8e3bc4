// Stand-in for DevExpress.XtraReports.UI.MultiColumn: a detail band's column settings, kept; the
// stand-in's text document prints the band in one column.
using DevExpress.XtraPrinting;

namespace DevExpress.XtraReports.UI
{
    public class MultiColumn
    {
        public float ColumnSpacing { get; set; }
        public float ColumnWidth { get; set; }
        public ColumnLayout Layout { get; set; }
    }
}
