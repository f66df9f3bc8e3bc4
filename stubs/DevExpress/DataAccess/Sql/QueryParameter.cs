// Stand-in for DevExpress.DataAccess.Sql.QueryParameter: a named, typed value bound to a query's
// :NAME placeholder; until the code gives it a value it holds ValueInfo, the designer's default
// as text, in its Type (see Parameter).
using DevExpress.XtraReports.Parameters;

namespace DevExpress.DataAccess.Sql
{
    public class QueryParameter : Parameter
    {
    }
}
