// Stand-in for Oracle.ManagedDataAccess.Client.OracleCommand: each execution builds a
// System.Data.OracleClient stand-in command with the same text and parameters and runs it,
// so the SQL rewriting for MariaDB is that stand-in's.
using System.Data;
using System.Data.Common;

namespace Oracle.ManagedDataAccess.Client
{
    public sealed class OracleCommand : DbCommand
    {
        private readonly OracleParameterCollection parameters = new OracleParameterCollection();

        public OracleCommand() { }

        public OracleCommand(string commandText, OracleConnection connection)
        {
            CommandText = commandText;
            Connection = connection;
        }

        public override string CommandText { get; set; } = "";

        /// <summary>
        /// Oracle's client defaults to 0, no limit.
        /// </summary>
        public override int CommandTimeout { get; set; } = 120;

        public override CommandType CommandType { get; set; } = CommandType.Text;

        public new OracleConnection Connection { get; set; }

        protected override DbConnection DbConnection
        {
            get => Connection;
            set => Connection = (OracleConnection)value;
        }

        public new OracleParameterCollection Parameters => parameters;

        protected override DbParameterCollection DbParameterCollection => parameters;

        public new OracleTransaction Transaction { get; set; }

        protected override DbTransaction DbTransaction
        {
            get => Transaction;
            set => Transaction = (OracleTransaction)value;
        }

        /// <summary>Oracle's client binds by position unless this is set; this stand-in always binds by name,
        /// as the System.Data.OracleClient stand-in it hands on to does.</summary>
        public bool BindByName { get; set; }

        public override bool DesignTimeVisible { get; set; } = true;

        public override UpdateRowSource UpdatedRowSource { get; set; } = UpdateRowSource.Both;

        /// <summary>
        /// Does nothing here, whereas Oracle's client asks the server to stop the running command.
        /// </summary>
        public override void Cancel() { }

        public override void Prepare() { }

        protected override DbParameter CreateDbParameter() => new OracleParameter();

        private System.Data.OracleClient.OracleCommand Inner()
        {
            var inner = new System.Data.OracleClient.OracleCommand(CommandText, Connection?.Inner)
            {
                CommandType = CommandType,
                CommandTimeout = CommandTimeout,
                Transaction = Transaction?.Inner
            };
            // No value is ever copied back from these copies, so output parameters are not filled
            // in after execution, unlike in Oracle's client.
            foreach (OracleParameter p in parameters.All)
                inner.Parameters.Add(new System.Data.OracleClient.OracleParameter(p.ParameterName, p.Value ?? System.DBNull.Value) { Direction = p.Direction });
            return inner;
        }

        public override int ExecuteNonQuery() => Inner().ExecuteNonQuery();

        public override object ExecuteScalar() => Inner().ExecuteScalar();

        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) => Inner().ExecuteReader(behavior);
    }
}
