// Stands in for Telerik.WinControls.UI.GridViewColumnCollection: a grid's columns, by position or
// by name.
using System.Collections.ObjectModel;
using System.Linq;

namespace Telerik.WinControls.UI
{
    public class GridViewColumnCollection : Collection<GridViewDataColumn>
    {
        private readonly GridViewTemplate template;

        internal GridViewColumnCollection(GridViewTemplate template)
        {
            this.template = template;
        }

        public GridViewDataColumn this[string name] => this.FirstOrDefault(c => c.Name == name);

        public void AddRange(params GridViewDataColumn[] columns)
        {
            foreach (GridViewDataColumn column in columns)
                Add(column);
        }

        internal int IndexOfName(string name)
        {
            for (int i = 0; i < Count; i++)
                if (this[i].Name == name)
                    return i;
            return -1;
        }

        protected override void InsertItem(int index, GridViewDataColumn item)
        {
            // This stub always appends the column, even when Insert is given an earlier index;
            // Telerik places the column at that index.
            base.InsertItem(Count, item);
            item.Owner = template;
            template.Owner.ColumnAdded(item);
        }
    }
}
