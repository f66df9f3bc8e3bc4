// Stand-in for DevExpress.XtraReports.UI.XRControl: a report element placed in its band; it keeps
// what the designer sets, and prints as lines of text (its Text, or its bound field's value), its
// children below it. DevExpress's renderer is not rebuilt: the stand-in's document is plain text.
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using DevExpress.Utils;
using DevExpress.XtraPrinting;

namespace DevExpress.XtraReports.UI
{
    public class XRControl : Component
    {
        public string Name { get; set; }
        public float Dpi { get; set; } = 100F;
        public PointFloat LocationFloat { get; set; }
        public SizeF SizeF { get; set; }
        public BorderSide Borders { get; set; }
        public bool CanGrow { get; set; } = true;
        public HorizontalAnchorStyles AnchorHorizontal { get; set; }
        public PaddingInfo Padding { get; set; }
        public TextAlignment TextAlignment { get; set; }
        public Font Font { get; set; }
        public virtual string Text { get; set; } = "";
        public List<XRControl> Controls { get; } = new List<XRControl>();
        public List<XRBinding> DataBindings { get; } = new List<XRBinding>();
        public XRControlScripts Scripts { get; } = new XRControlScripts();

        /// <summary>The printed lines: the Text binding's value of the current row, else the Text,
        /// then the children's lines; children on one row (the same top) share a line.</summary>
        internal virtual List<string> Print(XtraReport report, object row)
        {
            var lines = new List<string>();
            XRBinding text = DataBindings.FirstOrDefault(b => b.PropertyName == "Text");
            string own = text != null ? text.Value(row) : Text;
            if (!string.IsNullOrEmpty(own))
                lines.Add(own);
            foreach (var top in Controls.GroupBy(c => c.LocationFloat.Y).OrderBy(g => g.Key))
            {
                var printed = top.OrderBy(c => c.LocationFloat.X).Select(c => c.Print(report, row)).Where(l => l.Count > 0).ToList();
                if (printed.All(l => l.Count == 1))
                    lines.Add(string.Join("  ", printed.Select(l => l[0])));
                else
                    lines.AddRange(printed.SelectMany(l => l));
            }
            return lines.Where(l => l.Length > 0).ToList();
        }
    }
}
