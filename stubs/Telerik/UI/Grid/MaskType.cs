// Stands in for Telerik.WinControls.UI.MaskType: the kind of mask of a mask box column.
namespace Telerik.WinControls.UI
{
    public enum MaskType
    {
        DateTime
    }
}
