// Stands in for Telerik.WinControls.UI.GridViewTemplate: a grid's columns, rows and what the user
// may do with them.
using System.ComponentModel;

namespace Telerik.WinControls.UI
{
    public class GridViewTemplate : ISupportInitialize
    {
        internal readonly RadGridView Owner;
        private bool allowAddNewRow = true, allowColumnReorder = true, showRowHeaderColumn = true;

        internal GridViewTemplate(RadGridView owner)
        {
            Owner = owner;
            Columns = new GridViewColumnCollection(this);
            Rows = new GridViewRowCollection(this);
        }

        public GridViewColumnCollection Columns { get; }

        public GridViewRowCollection Rows { get; }

        public bool AllowAddNewRow
        {
            get { return allowAddNewRow; }
            set { allowAddNewRow = value; Owner.ApplyTemplate(); }
        }

        public bool AllowColumnReorder
        {
            get { return allowColumnReorder; }
            set { allowColumnReorder = value; Owner.ApplyTemplate(); }
        }

        public bool ShowRowHeaderColumn
        {
            get { return showRowHeaderColumn; }
            set { showRowHeaderColumn = value; Owner.ApplyTemplate(); }
        }

        /// <summary>False keeps the rows already in the grid from being edited; new rows still can be.</summary>
        public bool AllowEditRow { get; set; } = true;

        public bool EnableFiltering { get; set; }

        public bool ShowFilteringRow { get; set; }

        public bool EnableCustomFiltering { get; set; }

        public bool EnableCustomGrouping { get; set; }

        public bool ShowHeaderCellButtons { get; set; }

        public bool AutoGenerateColumns { get; set; }

        public bool ShowTotals { get; set; }

        public System.Collections.Generic.List<Telerik.WinControls.Data.SortDescriptor> SortDescriptors { get; } = new System.Collections.Generic.List<Telerik.WinControls.Data.SortDescriptor>();

        /// <summary>
        /// BeginInit and EndInit are empty in this stub, so nothing is deferred; Telerik holds back
        /// the grid's updates until EndInit.
        /// </summary>
        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
