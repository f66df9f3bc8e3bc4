// Stand-in for Oracle.ManagedDataAccess.Client.OracleDbType: the parameter types the callers name.
namespace Oracle.ManagedDataAccess.Client
{
    public enum OracleDbType
    {
        Date,
        Decimal,
        Double,
        Int32,
        Varchar2
    }
}
