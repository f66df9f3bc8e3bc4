// Stand-in for DevExpress.Data.IParameter: a named value handed to a query.
namespace DevExpress.Data
{
    public interface IParameter
    {
        string Name { get; }
        object Value { get; set; }
    }
}
