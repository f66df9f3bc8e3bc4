// Stand-in for DevExpress.Data.UnboundColumnType: the type of a column computed by its
// UnboundExpression rather than read from the data.
namespace DevExpress.Data
{
    public enum UnboundColumnType
    {
        Bound,
        Integer,
        Decimal,
        DateTime,
        String,
        Boolean,
        Object
    }
}
