// Stand-in for DevExpress.XtraGrid.Columns.GridColumn (continued): a column's cell editor and its
// editing options (the grid edits a cell through them), cell looks and tool tip, kept as set.
using DevExpress.Utils;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraGrid.Columns
{
    public partial class GridColumn
    {
        public RepositoryItem ColumnEdit { get; set; }
        public OptionsColumn OptionsColumn { get; } = new OptionsColumn();
        public OptionsColumnEditForm OptionsEditForm { get; } = new OptionsColumnEditForm();
        public AppearanceObject AppearanceCell { get; } = new AppearanceObject();
        public string ToolTip { get; set; } = "";
    }
}
