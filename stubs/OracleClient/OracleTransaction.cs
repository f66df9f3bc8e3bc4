// Stand-in for System.Data.OracleClient.OracleTransaction over a MariaDB transaction.
using System.Data.Common;
using MySqlConnector;

namespace System.Data.OracleClient
{
    /// <summary>
    /// Commit, rollback and isolation level are those of the wrapped MariaDB transaction, so any
    /// level MariaDB accepts is kept, not just the two that Oracle supports.
    /// </summary>
    public sealed class OracleTransaction : DbTransaction
    {
        private OracleConnection connection;
        internal readonly MySqlTransaction Inner;

        internal OracleTransaction(OracleConnection connection, MySqlTransaction inner)
        {
            this.connection = connection;
            Inner = inner;
        }

        /// <summary>Null once the transaction is committed or rolled back, as in the real client.</summary>
        public new OracleConnection Connection => connection;

        protected override DbConnection DbConnection => connection;

        public override IsolationLevel IsolationLevel => Inner.IsolationLevel;

        public override void Commit()
        {
            Inner.Commit();
            connection = null;
        }

        public override void Rollback()
        {
            Inner.Rollback();
            connection = null;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
                Inner.Dispose();
            base.Dispose(disposing);
        }
    }
}
