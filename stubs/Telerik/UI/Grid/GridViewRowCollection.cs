// Stands in for Telerik.WinControls.UI.GridViewRowCollection: a grid's rows; adding, removing and
// clearing show at once in the grid.
using System.Collections;
using System.Collections.Generic;

namespace Telerik.WinControls.UI
{
    /// <summary>
    /// Keeps the rows in a list and tells the template's owner of each insert, removal or clear,
    /// while Attach and Detach change only the list, for rows the grid already shows.
    /// </summary>
    public class GridViewRowCollection : IEnumerable<GridViewRowInfo>
    {
        private readonly GridViewTemplate template;
        private readonly List<GridViewRowInfo> rows = new List<GridViewRowInfo>();

        internal GridViewRowCollection(GridViewTemplate template)
        {
            this.template = template;
        }

        public int Count => rows.Count;

        public GridViewRowInfo this[int index] => rows[index];

        /// <summary>The values fill the cells in column order.</summary>
        public GridViewRowInfo Add(params object[] values)
        {
            var row = new GridViewRowInfo(template);
            for (int i = 0; i < values.Length; i++)
                row.Cells[i].Store(values[i]);
            rows.Add(row);
            template.Owner.RowInserted(rows.Count - 1, row);
            return row;
        }

        public void RemoveAt(int index)
        {
            rows.RemoveAt(index);
            template.Owner.RowRemoved(index);
        }

        public bool Remove(GridViewRowInfo row)
        {
            int index = rows.IndexOf(row);
            if (index < 0)
                return false;
            RemoveAt(index);
            return true;
        }

        public void Clear()
        {
            rows.Clear();
            template.Owner.RowsCleared();
        }

        public int IndexOf(GridViewRowInfo row) => rows.IndexOf(row);

        internal void AddBound(object item)
        {
            var row = new GridViewRowInfo(template) { DataBoundItem = item };
            rows.Add(row);
            template.Owner.RowInserted(rows.Count - 1, row);
        }

        /// <summary>A row the user added or deleted in the grid itself, which already shows it so.</summary>
        internal void Attach(GridViewRowInfo row) => rows.Add(row);

        internal void Detach(GridViewRowInfo row) => rows.Remove(row);

        public IEnumerator<GridViewRowInfo> GetEnumerator() => rows.GetEnumerator();

        IEnumerator IEnumerable.GetEnumerator() => rows.GetEnumerator();
    }
}
