// Stand-in for System.Data.OracleClient.OracleException: the error a MariaDB statement raised,
// with the Oracle error code where one maps (a duplicate key is ORA-00001).
using System.Data.Common;
using MySqlConnector;

namespace System.Data.OracleClient
{
    [Serializable]
    public sealed class OracleException : DbException
    {
        internal OracleException(MySqlException inner)
            : base(inner.Message, inner)
        {
            Code = inner.Number == 1062 ? 1 : inner.Number;
        }

        public int Code { get; }

        public override int ErrorCode => Code;
    }
}
