// Stand-in for the C1.Win.C1FlexGrid enumerations the project sets.
namespace C1.Win.C1FlexGrid
{
    public enum CheckEnum { None, Checked, Unchecked, TSChecked, TSUnchecked, TSGrayed }

    public enum VisualStyle { Custom, System, Office2007Blue, Office2007Silver, Office2007Black, Office2010Blue, Office2010Silver, Office2010Black }

    public enum FocusRectEnum { None, Light, Heavy, Solid, Raised, Inset }

    public enum SelectionModeEnum { Default, Cell, CellRange, Row, RowRange, Column, ColumnRange, ListBox, MultiRange }
}
