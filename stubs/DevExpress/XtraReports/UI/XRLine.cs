// Stand-in for DevExpress.XtraReports.UI.XRLine: a line; a horizontal one prints as a row of
// dashes across the text document, a vertical or slanted one (a margin cut) prints nothing.
using System.Collections.Generic;
using System.Drawing.Drawing2D;

namespace DevExpress.XtraReports.UI
{
    public class XRLine : XRControl
    {
        public LineDirection LineDirection { get; set; }
        public DashStyle LineStyle { get; set; }
        public int LineWidth { get; set; } = 1;

        internal override List<string> Print(XtraReport report, object row) =>
            LineDirection == LineDirection.Horizontal ? new List<string> { new string(LineStyle == DashStyle.Solid ? '_' : '-', 48) } : new List<string>();
    }
}
