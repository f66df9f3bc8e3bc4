// Stands in for Telerik.WinControls.UI.GridViewColumnGroup: a titled group of column rows.
using System.Collections.Generic;

namespace Telerik.WinControls.UI
{
    public class GridViewColumnGroup
    {
        public GridViewColumnGroup(string text)
        {
            Text = text;
        }

        public string Text { get; }

        public bool ShowHeader { get; set; } = true;

        public List<GridViewColumnGroupRow> Rows { get; } = new List<GridViewColumnGroupRow>();
    }
}
