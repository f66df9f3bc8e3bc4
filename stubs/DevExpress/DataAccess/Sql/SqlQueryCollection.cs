// Stand-in for DevExpress.DataAccess.Sql.SqlQueryCollection: a data source's queries, found by
// name; each added query gets its result table in the source's data set.
using System.Collections.ObjectModel;
using System.Linq;

namespace DevExpress.DataAccess.Sql
{
    public class SqlQueryCollection : Collection<SqlQuery>
    {
        private readonly SqlDataSource owner;

        internal SqlQueryCollection(SqlDataSource owner)
        {
            this.owner = owner;
        }

        public SqlQuery this[string name] => this.FirstOrDefault(q => q.Name == name);

        public void AddRange(SqlQuery[] queries)
        {
            foreach (SqlQuery query in queries)
                Add(query);
        }

        protected override void InsertItem(int index, SqlQuery item)
        {
            base.InsertItem(index, item);
            owner.AddResult(item.Name);
        }
    }
}
