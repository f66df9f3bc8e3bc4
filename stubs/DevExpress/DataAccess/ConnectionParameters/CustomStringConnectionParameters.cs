// Stand-in for DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters: a
// connection given as one string, "XpoProvider=NAME;" followed by the provider's own string.
namespace DevExpress.DataAccess.ConnectionParameters
{
    public class CustomStringConnectionParameters : DataConnectionParametersBase
    {
        public string ConnectionString { get; set; } = "";
    }
}
