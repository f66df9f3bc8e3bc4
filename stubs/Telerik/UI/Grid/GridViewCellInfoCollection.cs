// Stands in for Telerik.WinControls.UI.GridViewCellInfoCollection: the cells of a row, by column
// position or column name.
using System.Collections.Generic;

namespace Telerik.WinControls.UI
{
    public class GridViewCellInfoCollection
    {
        private readonly GridViewRowInfo row;
        private readonly List<GridViewCellInfo> cells = new List<GridViewCellInfo>();

        internal GridViewCellInfoCollection(GridViewRowInfo row)
        {
            this.row = row;
        }

        public GridViewCellInfo this[int index]
        {
            get
            {
                while (cells.Count <= index)
                    cells.Add(new GridViewCellInfo(row, cells.Count));
                return cells[index];
            }
        }

        /// <summary>Null where no column has that name.</summary>
        public GridViewCellInfo this[string name]
        {
            get
            {
                int index = row.Template.Columns.IndexOfName(name);
                return index < 0 ? null : this[index];
            }
        }
    }
}
