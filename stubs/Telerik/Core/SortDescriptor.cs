// Stands in for Telerik.WinControls.Data.SortDescriptor: a grid's sort order, as the forms create
// it.
namespace Telerik.WinControls.Data
{
    public class SortDescriptor
    {
    }
}
