// Stand-in for the C1.Win.C1FlexGrid enumerations the project sets.
namespace C1.Win.C1FlexGrid
{
    /// <summary>
    /// Enumerations the grid's settings take: members without a given value count up from zero, and
    /// those given powers of two combine bitwise, as TreeStyleFlags.Simple, 3, is Lines (1) with
    /// Symbols (2).
    /// </summary>
    public enum CheckEnum { None, Checked, Unchecked, TSChecked, TSUnchecked, TSGrayed }

    public enum VisualStyle { Custom, System, Office2007Blue, Office2007Silver, Office2007Black, Office2010Blue, Office2010Silver, Office2010Black, Standard }

    public enum FocusRectEnum { None, Light, Heavy, Solid, Raised, Inset }

    public enum HighLightEnum { Never, Always, WithFocus }

    public enum ImageAlignEnum { LeftTop, LeftCenter, LeftBottom, CenterTop, CenterCenter, CenterBottom, RightTop, RightCenter, RightBottom, Scale, Stretch, Tile, Hide, TileStretch }

    public enum SortFlags { None = 0, Ascending = 1, Descending = 2, AsDisplayed = 4, IgnoreCase = 8, UseColSort = 16 }

    public enum AggregateEnum { None, Clear, Sum, Percent, Count, Average, Max, Min, Std, Var, StdPop, VarPop }

    public enum AllowMergingEnum { None, Free, RestrictRows, RestrictCols, RestrictAll, Fixed, Spill, Nodes, FixedOnly, Custom, All }

    public enum AllowSortingEnum { None, Free, SingleColumn, MultiColumn, MultiColumnLeftToRight, Custom }

    public enum TreeStyleFlags { None = 0, Lines = 1, Symbols = 2, ButtonBar = 4, Leaf = 8, Simple = 3, Complete = 7, SimpleLeaf = 11, CompleteLeaf = 15 }

    public enum AllowResizingEnum { None, Columns, Rows, Both }

    public enum AllowDraggingEnum { None, Columns, Rows, Both }

    public enum TextEffectEnum { Flat, Raised, Inset }

    public enum DrawModeEnum { Normal, OwnerDraw }

    public enum FileFlags { None = 0, IncludeFixedCells = 1, ExcludeEmptyRows = 2, SaveMergedRanges = 4, AsDisplayed = 8, VisibleOnly = 16, SelectedRowsOnly = 32, LoadMergedRanges = 64, IncludeMergedRanges = 128, NoFreezing = 256, OpenXml = 512, VisualStyles = 1024 }

    public enum PrintGridFlags { None = 0, ActualSize = 1, FitToPageWidth = 2, FitToPage = 3, ShowPreviewDialog = 4, ShowPageSetupDialog = 8, ShowPrintDialog = 16, ExtendLastCol = 32, FitToPageHeight = 64, GridStyle = 128, ExportDataMap = 256 }

    public enum TextAlignEnum { LeftTop, LeftCenter, LeftBottom, CenterTop, CenterCenter, CenterBottom, RightTop, RightCenter, RightBottom, GeneralTop, GeneralCenter, GeneralBottom }

    public enum CellStyleEnum { Normal, Alternate, Fixed, Highlight, Focus, Editor, Search, Frozen, NewRow, EmptyArea, SelectedColumnHeader, SelectedRowHeader, GrandTotal, Subtotal0, Subtotal1, Subtotal2, Subtotal3, Subtotal4, Subtotal5 }

    public enum BorderStyleEnum { None, Flat, Double, Raised, Inset, Groove, Fillet, Dotted }

    public enum SelectionModeEnum { Default, Cell, CellRange, Row, RowRange, Column, ColumnRange, ListBox, MultiRange, Free, ByRow }
}
