// Stands in for Telerik.WinControls.Data.SortDescriptor: a grid's sort order, as the forms create
// it.
namespace Telerik.WinControls.Data
{
    public class SortDescriptor
    {
        public string PropertyName { get; set; }

        public System.ComponentModel.ListSortDirection Direction { get; set; }
    }
}
