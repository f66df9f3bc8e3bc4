// Stand-in for DevExpress.DataAccess.ConnectionParameters.DataConnectionParametersBase: what a
// SqlDataSource connects with; the stand-in connects through a custom string only.
namespace DevExpress.DataAccess.ConnectionParameters
{
    public abstract class DataConnectionParametersBase
    {
    }
}
