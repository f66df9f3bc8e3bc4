// Stands in for Telerik.WinControls.UI.GridViewCellEventArgs: the cell of a grid event (row -1 for
// the header or the new row) and the editor open on it.
using System;

namespace Telerik.WinControls.UI
{
    public class GridViewCellEventArgs : EventArgs
    {
        public GridViewCellEventArgs(GridViewRowInfo row, GridViewDataColumn column, IInputEditor editor)
        {
            Row = row;
            Column = column;
            ActiveEditor = editor;
        }

        public GridViewRowInfo Row { get; }

        public GridViewDataColumn Column { get; }

        public IInputEditor ActiveEditor { get; }

        public int RowIndex => Row == null ? -1 : Row.Index;

        public int ColumnIndex => Column == null ? -1 : Column.Index;

        public object Value => Row == null || Column == null ? null : Row.Cells[Column.Index].Value;
    }
}
