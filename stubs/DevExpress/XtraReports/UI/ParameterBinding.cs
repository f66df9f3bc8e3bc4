// Stand-in for DevExpress.XtraReports.UI.ParameterBinding: gives a sub-report's parameter the
// value of a parameter of the report that holds it (or of a field of its data member).
using DevExpress.XtraReports.Parameters;

namespace DevExpress.XtraReports.UI
{
    public class ParameterBinding
    {
        public ParameterBinding(string parameterName, Parameter parameter, string dataMember)
        {
            ParameterName = parameterName;
            Parameter = parameter;
            DataMember = dataMember;
        }

        public string ParameterName { get; }
        public Parameter Parameter { get; }
        public string DataMember { get; }
    }
}
