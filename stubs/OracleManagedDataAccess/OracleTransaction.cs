// Stand-in for Oracle.ManagedDataAccess.Client.OracleTransaction: hands on to the
// System.Data.OracleClient stand-in's transaction.
using System.Data;
using System.Data.Common;

namespace Oracle.ManagedDataAccess.Client
{
    /// <summary>
    /// Commit and Rollback pass to an inner System.Data.OracleClient transaction, not to the
    /// managed driver.
    /// </summary>
    public sealed class OracleTransaction : DbTransaction
    {
        private readonly OracleConnection connection;
        internal readonly System.Data.OracleClient.OracleTransaction Inner;

        internal OracleTransaction(OracleConnection connection, System.Data.OracleClient.OracleTransaction inner)
        {
            this.connection = connection;
            Inner = inner;
        }

        protected override DbConnection DbConnection => connection;

        public override IsolationLevel IsolationLevel => Inner.IsolationLevel;

        public override void Commit() => Inner.Commit();

        public override void Rollback() => Inner.Rollback();
    }
}
