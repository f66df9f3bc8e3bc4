// Not a DevExpress class: the project's own helper, which its report programs call as
// DevExpress.XtraReports.Parameters.ParameterHelper.GetByName to reach a query parameter by name.
// It lives beside the DevExpress stand-in because every caller imports that namespace.
using System.Collections;
using DevExpress.Data;

namespace DevExpress.XtraReports.Parameters
{
    public static class ParameterHelper
    {
        /// <summary>The parameter of that name in the list, or null when there is none.</summary>
        public static IParameter GetByName(IEnumerable parameters, string name)
        {
            foreach (IParameter parameter in parameters)
                if (parameter.Name == name)
                    return parameter;
            return null;
        }

        /// <summary>The parameter of that name in the list, or null; also called as a method of the list.</summary>
        public static Parameter GetByName(this System.Collections.Generic.IEnumerable<IParameter> parameters, string name) =>
            GetByName((IEnumerable)parameters, name) as Parameter;
    }
}
