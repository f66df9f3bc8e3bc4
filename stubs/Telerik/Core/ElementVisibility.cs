// Stands in for Telerik.WinControls.ElementVisibility: whether an element shows.
namespace Telerik.WinControls
{
    public enum ElementVisibility
    {
        Visible
    }
}
