// Stands in for Telerik.WinControls.UI.ColumnGroupsViewDefinition: columns laid out in groups;
// the grid shows the grouped columns in group order.
using System.Collections.Generic;

namespace Telerik.WinControls.UI
{
    public class ColumnGroupsViewDefinition : IViewDefinition
    {
        public List<GridViewColumnGroup> ColumnGroups { get; } = new List<GridViewColumnGroup>();
    }
}
