// Stands in for Telerik.WinControls.UI.Export.ExcelML.ExcelCellFormattingEventArgs: one cell being
// written by ExportToExcelML, whose style the handler may change.
using System;

namespace Telerik.WinControls.UI.Export.ExcelML
{
    public delegate void ExcelCellFormattingEventHandler(object sender, ExcelCellFormattingEventArgs e);

    public class ExcelCellFormattingEventArgs : EventArgs
    {
        internal ExcelCellFormattingEventArgs(Type rowType, int rowIndex, int columnIndex)
        {
            GridRowInfoType = rowType;
            GridRowIndex = rowIndex;
            GridColumnIndex = columnIndex;
        }

        /// <summary>GridViewTableHeaderRowInfo for the header row, GridViewRowInfo for a data row.</summary>
        public Type GridRowInfoType { get; }

        /// <summary>The row in the sheet: 0 is the header row, the grid's rows follow from 1.</summary>
        public int GridRowIndex { get; }

        public int GridColumnIndex { get; }

        public ExcelStyleElement ExcelStyleElement { get; } = new ExcelStyleElement();
    }
}
