// Stand-in for DevExpress.XtraReports.UI.XRSubreport: prints its ReportSource in its place, after
// giving the source's parameters the values its parameter bindings name.
using System.Collections.Generic;
using System.Linq;

namespace DevExpress.XtraReports.UI
{
    public class XRSubreport : XRControl
    {
        public XtraReport ReportSource { get; set; }
        public List<ParameterBinding> ParameterBindings { get; } = new List<ParameterBinding>();

        internal override List<string> Print(XtraReport report, object row)
        {
            if (ReportSource == null)
                return new List<string>();
            foreach (ParameterBinding binding in ParameterBindings)
            {
                var target = ReportSource.Parameters.FirstOrDefault(p => p.Name == binding.ParameterName);
                if (target != null)
                    target.Value = binding.Parameter != null ? binding.Parameter.Value : new XRBinding("Text", null, binding.DataMember).Value(row);
            }
            return ReportSource.Document();
        }
    }
}
