// Stands in for Telerik.WinControls.UI.Export.DisplayFormatType: how an exported column's values
// are formatted in the sheet.
namespace Telerik.WinControls.UI.Export
{
    public enum DisplayFormatType
    {
        None,
        GeneralDate,
        ShortDate,
        LongDate,
        Text
    }
}
