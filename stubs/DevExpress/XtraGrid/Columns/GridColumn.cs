// Stand-in for DevExpress.XtraGrid.Columns.GridColumn: a grid column showing the field
// FieldName under Caption, in VisibleIndex order while Visible, formatted by DisplayFormat, with
// its footer summaries.
using DevExpress.Utils;

namespace DevExpress.XtraGrid.Columns
{
    public partial class GridColumn
    {
        public string Name { get; set; }
        public string FieldName { get; set; } = "";
        public string Caption { get; set; } = "";
        public string CustomizationCaption { get; set; }
        public bool Visible { get; set; }
        public int VisibleIndex { get; set; } = -1;
        public int Width { get; set; }
        public FormatInfo DisplayFormat { get; } = new FormatInfo();
        public OptionsColumnFilter OptionsFilter { get; } = new OptionsColumnFilter();
        public GridSummaryItemCollection Summary { get; } = new GridSummaryItemCollection();
        public DevExpress.Data.UnboundColumnType UnboundType { get; set; }
        public string UnboundExpression { get; set; }

        /// <summary>The header text: the caption, else the field name.</summary>
        internal string Header => string.IsNullOrEmpty(Caption) ? FieldName : Caption;
    }
}
