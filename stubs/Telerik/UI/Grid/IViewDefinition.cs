// Stands in for Telerik.WinControls.UI.IViewDefinition: how a grid lays out its columns.
namespace Telerik.WinControls.UI
{
    public interface IViewDefinition
    {
    }
}
