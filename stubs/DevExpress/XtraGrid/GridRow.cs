// Part of the DevExpress grid stand-in, no DevExpress type: one row the grid lays out, a group
// row, a data row, the footer, the row an open detail lies over or the new item row, with its row
// handle (data rows: the record's index in the data source; group rows: -1, -2, ...).
using System.Collections.Generic;
using DevExpress.XtraGrid.Columns;

namespace DevExpress.XtraGrid
{
    internal enum GridRowKind { Data, Group, Footer, Detail, NewItem }

    internal class GridRow
    {
        public GridRowKind Kind;
        public int Handle;
        public int Level;
        public object Record;
        public string Text = "";
        public readonly Dictionary<GridColumn, string> Cells = new Dictionary<GridColumn, string>();

        public string Cell(GridColumn column) => Cells.TryGetValue(column, out string text) ? text : null;
    }
}
