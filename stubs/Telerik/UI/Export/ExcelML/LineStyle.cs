// Stands in for Telerik.WinControls.UI.Export.ExcelML.LineStyle: the line of a cell border.
namespace Telerik.WinControls.UI.Export.ExcelML
{
    public enum LineStyle
    {
        None,
        Continuous,
        Dash,
        Dot,
        Double
    }
}
