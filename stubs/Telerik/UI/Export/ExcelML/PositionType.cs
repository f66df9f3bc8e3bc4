// Stands in for Telerik.WinControls.UI.Export.ExcelML.PositionType: the side of a cell a border is on.
namespace Telerik.WinControls.UI.Export.ExcelML
{
    public enum PositionType
    {
        Left,
        Top,
        Right,
        Bottom
    }
}
