// Stands in for Telerik.WinControls.UI.GridViewColumnGroupRow: the columns of one row of a column
// group.
using System.Collections.Generic;

namespace Telerik.WinControls.UI
{
    public class GridViewColumnGroupRow
    {
        public List<GridViewDataColumn> Columns { get; } = new List<GridViewDataColumn>();
    }
}
