// Stand-in for System.Data.OracleClient.OracleLobOpenMode.
namespace System.Data.OracleClient
{
    public enum OracleLobOpenMode
    {
        ReadOnly = 1,
        ReadWrite = 2
    }
}
