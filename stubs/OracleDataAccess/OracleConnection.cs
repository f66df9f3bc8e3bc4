// Stand-in for ODP.NET's Oracle.DataAccess.Client.OracleConnection: hands on to the
// System.Data.OracleClient stand-in's connection (MariaDB through MySqlConnector).
using System;
using System.Data;

namespace Oracle.DataAccess.Client
{
    /// <summary>
    /// Unlike ODP.NET's, this connection is no DbConnection and starts transactions only with an
    /// explicit isolation level.
    /// </summary>
    public sealed class OracleConnection : IDisposable
    {
        internal readonly System.Data.OracleClient.OracleConnection Inner;

        public OracleConnection(string connectionString)
        {
            Inner = new System.Data.OracleClient.OracleConnection(connectionString);
        }

        public void Open() => Inner.Open();

        public void Close() => Inner.Close();

        public void Dispose() => Inner.Dispose();

        public OracleCommand CreateCommand() => new OracleCommand { Connection = this };

        public OracleTransaction BeginTransaction(IsolationLevel isolationLevel) => new OracleTransaction(Inner.BeginTransaction(isolationLevel));
    }
}
