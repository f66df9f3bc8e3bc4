// Stand-in for ODP.NET's Oracle.DataAccess.Client.OracleTransaction: hands on to the
// System.Data.OracleClient stand-in's transaction.
namespace Oracle.DataAccess.Client
{
    public sealed class OracleTransaction
    {
        internal readonly System.Data.OracleClient.OracleTransaction Inner;

        internal OracleTransaction(System.Data.OracleClient.OracleTransaction inner)
        {
            Inner = inner;
        }

        public void Commit() => Inner.Commit();

        public void Rollback() => Inner.Rollback();
    }
}
