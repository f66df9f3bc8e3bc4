// Stands in for Telerik.WinControls.UI.IInputEditor: the editor open on a grid cell.
namespace Telerik.WinControls.UI
{
    public interface IInputEditor
    {
    }
}
