// Stand-in for Oracle.ManagedDataAccess.Client.OracleConnection: hands on to the
// System.Data.OracleClient stand-in's connection.
using System.Data;
using System.Data.Common;

namespace Oracle.ManagedDataAccess.Client
{
    /// <summary>
    /// Every member passes to an inner System.Data.OracleClient connection, not to the managed
    /// driver's own Oracle network code.
    /// </summary>
    public sealed class OracleConnection : DbConnection
    {
        internal readonly System.Data.OracleClient.OracleConnection Inner = new System.Data.OracleClient.OracleConnection();

        public OracleConnection() { }

        public OracleConnection(string connectionString)
        {
            Inner.ConnectionString = connectionString;
        }

        public override string ConnectionString
        {
            get => Inner.ConnectionString;
            set => Inner.ConnectionString = value;
        }

        public override string Database => Inner.Database;

        public override string DataSource => Inner.DataSource;

        public override string ServerVersion => Inner.ServerVersion;

        public override ConnectionState State => Inner.State;

        public override void Open() => Inner.Open();

        public override void Close() => Inner.Close();

        public override void ChangeDatabase(string databaseName) => Inner.ChangeDatabase(databaseName);

        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel) =>
            new OracleTransaction(this, Inner.BeginTransaction(isolationLevel));

        protected override DbCommand CreateDbCommand() => new OracleCommand { Connection = this };

        protected override void Dispose(bool disposing)
        {
            if (disposing)
                Inner.Dispose();
            base.Dispose(disposing);
        }
    }
}
