// Stand-in for the ComponentOne C1.Win.C1TrueDBGrid enumerations that the project sets.
namespace C1.Win.C1TrueDBGrid
{
    public enum VisualStyle { Custom, System, Office2007Blue, Office2007Silver, Office2007Black, Office2010Blue, Office2010Silver, Office2010Black }

    public enum LineStyleEnum { None, Single, Double, Raised, Inset }

    public enum MarqueeEnum { DottedCellBorder, SolidCellBorder, HighlightCell, HighlightRow, HighlightRowRaiseCell, NoMarquee, FloatingEditor, DottedRowBorder }

    public enum MultiSelectEnum { None, Simple, Extended }

    public enum RowSizingEnum { None, AllRows, IndividualRows }

    public enum AlignHorzEnum { General, Near, Center, Far, Justify, Left = Near, Right = Far }

    public enum PresentationEnum { Normal, RadioButton, SortedRadioButton, CheckBox, ComboBox, SortedComboBox }

    public enum CellTipEnum { NoCellTips, Anchored, Floating }

    public enum RowSelectorEnum { AllRows, SelectedRows }

    public enum TabActionEnum { ControlNavigation, ColumnNavigation, GridNavigation, GridColumnNavigation }
}
