// Stand-in for DevExpress.DataAccess.Sql.SqlDataSource: runs its custom SQL queries through the
// Oracle client (System.Data.OracleClient) on the connection its CustomStringConnectionParameters
// give, binding each query parameter to its :NAME placeholder. Each query's rows land in a table
// of that name, which list controls bind to as the data member.
using System;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using DevExpress.DataAccess.ConnectionParameters;

namespace DevExpress.DataAccess.Sql
{
    public class SqlDataSource : Component, IListSource
    {
        private readonly DataSet result = new DataSet();

        public SqlDataSource()
        {
            Queries = new SqlQueryCollection(this);
        }

        public SqlDataSource(IContainer container) : this()
        {
            container.Add(this);
        }

        public string Name { get; set; }
        public string ConnectionName { get; set; }
        public DataConnectionParametersBase ConnectionParameters { get; set; }
        public SqlQueryCollection Queries { get; }

        /// <summary>The designer's saved result schema; the stand-in learns the schema from each fill.</summary>
        public string ResultSchemaSerializable { get; set; }

        /// <summary>Raised after Fill, once every query's table holds its new rows.</summary>
        internal event EventHandler Filled;

        internal void AddResult(string name)
        {
            if (!result.Tables.Contains(name))
                result.Tables.Add(name);
        }

        internal System.Collections.Generic.IEnumerable<string> ResultNames() => result.Tables.Cast<DataTable>().Select(t => t.TableName);

        /// <summary>The table that holds a query's rows.</summary>
        internal DataTable Result(string name) => name != null && result.Tables.Contains(name) ? result.Tables[name] : null;

        /// <summary>The SqlDataSource a control's data source reads from, directly or through BindingSources.</summary>
        internal static SqlDataSource Behind(object source)
        {
            while (source is BindingSource binding)
                source = binding.DataSource;
            return source as SqlDataSource;
        }

        /// <summary>The rows a data source and member stand for: a query's table where a
        /// SqlDataSource is behind them (a BindingSource brings its own member), else the list the
        /// framework resolves.</summary>
        internal static IList Rows(object source, string member)
        {
            if (source is BindingSource binding && Behind(binding) != null)
                return Rows(binding.DataSource, binding.DataMember);
            if (source is SqlDataSource sql)
                return sql.Result(member)?.DefaultView;
            try
            {
                return source == null ? null : ListBindingHelper.GetList(source, member) as IList;
            }
            catch (ArgumentException)
            {
                return null;
            }
        }

        public void Fill()
        {
            if (!(ConnectionParameters is CustomStringConnectionParameters custom))
                throw new InvalidOperationException("A conexão do SqlDataSource '" + Name + "' não foi informada.");
            string connectionString = Regex.Replace(custom.ConnectionString, @"^\s*XpoProvider\s*=[^;]*;", "", RegexOptions.IgnoreCase);
            using (var connection = new OracleConnection(connectionString))
            {
                connection.Open();
                foreach (SqlQuery query in Queries)
                {
                    var command = new OracleCommand(((CustomSqlQuery)query).Sql, connection);
                    foreach (QueryParameter parameter in query.Parameters)
                        command.Parameters.Add(new OracleParameter(parameter.Name, parameter.Value ?? DBNull.Value));
                    var rows = new DataTable();
                    new OracleDataAdapter(command).Fill(rows);
                    Load(result.Tables[query.Name], rows);
                }
            }
            Filled?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>Puts the new rows in the query's table, which keeps its identity for the controls bound to it.</summary>
        private static void Load(DataTable table, DataTable rows)
        {
            table.Clear();
            foreach (DataColumn column in rows.Columns)
                if (!table.Columns.Contains(column.ColumnName))
                    table.Columns.Add(column.ColumnName, column.DataType);
            table.BeginLoadData();
            foreach (DataRow row in rows.Rows)
            {
                DataRow copy = table.NewRow();
                foreach (DataColumn column in rows.Columns)
                    copy[column.ColumnName] = row[column];
                table.Rows.Add(copy);
            }
            table.EndLoadData();
        }

        bool IListSource.ContainsListCollection => true;

        IList IListSource.GetList() => new QueryResults(this);
    }
}
