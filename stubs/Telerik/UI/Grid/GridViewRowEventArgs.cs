// Stands in for Telerik.WinControls.UI.GridViewRowEventArgs: the row the user added or deleted.
using System;

namespace Telerik.WinControls.UI
{
    public class GridViewRowEventArgs : EventArgs
    {
        public GridViewRowEventArgs(GridViewRowInfo row)
        {
            Row = row;
        }

        public GridViewRowInfo Row { get; }
    }
}
