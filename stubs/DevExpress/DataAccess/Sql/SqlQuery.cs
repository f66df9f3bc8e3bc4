// Stand-in for DevExpress.DataAccess.Sql.SqlQuery: a named query of a SqlDataSource, with its
// parameters.
using System.Collections.Generic;

namespace DevExpress.DataAccess.Sql
{
    public abstract class SqlQuery
    {
        public string Name { get; set; }
        public List<QueryParameter> Parameters { get; } = new List<QueryParameter>();
    }
}
