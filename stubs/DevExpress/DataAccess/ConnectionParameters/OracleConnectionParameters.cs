// Stand-in for DevExpress.DataAccess.ConnectionParameters.OracleConnectionParameters: the
// designer's Oracle server; the programs replace it with a custom string before they fill.
namespace DevExpress.DataAccess.ConnectionParameters
{
    public class OracleConnectionParameters : DataConnectionParametersBase
    {
        public string ServerName { get; set; }
    }
}
