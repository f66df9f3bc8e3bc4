// Stands in for Telerik.WinControls.UI.RowValidatingEventArgs: the row the user leaves; Cancel
// keeps the user on it.
using System.ComponentModel;

namespace Telerik.WinControls.UI
{
    public class RowValidatingEventArgs : CancelEventArgs
    {
        public RowValidatingEventArgs(GridViewRowInfo row)
        {
            Row = row;
        }

        public GridViewRowInfo Row { get; }
    }
}
