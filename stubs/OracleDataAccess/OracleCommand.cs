// Stand-in for ODP.NET's Oracle.DataAccess.Client.OracleCommand: hands on to the
// System.Data.OracleClient stand-in's command, which rewrites the Oracle SQL for MariaDB.
namespace Oracle.DataAccess.Client
{
    /// <summary>
    /// Unlike ODP.NET's OracleCommand, this is no DbCommand: it offers only text, connection,
    /// transaction, parameters and ExecuteNonQuery.
    /// </summary>
    public sealed class OracleCommand
    {
        internal readonly System.Data.OracleClient.OracleCommand Inner = new System.Data.OracleClient.OracleCommand();
        private OracleConnection connection;
        private OracleTransaction transaction;

        public OracleCommand()
        {
            Parameters = new OracleParameterCollection(Inner.Parameters);
        }

        public OracleCommand(string commandText, OracleConnection connection) : this()
        {
            CommandText = commandText;
            Connection = connection;
        }

        public string CommandText
        {
            get => Inner.CommandText;
            set => Inner.CommandText = value;
        }

        public OracleConnection Connection
        {
            get => connection;
            set
            {
                connection = value;
                Inner.Connection = value?.Inner;
            }
        }

        public OracleTransaction Transaction
        {
            get => transaction;
            set
            {
                transaction = value;
                Inner.Transaction = value?.Inner;
            }
        }

        public OracleParameterCollection Parameters { get; }

        public int ExecuteNonQuery() => Inner.ExecuteNonQuery();
    }
}
