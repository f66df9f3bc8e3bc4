// Stand-in for DevExpress.XtraGrid.Views.Grid.GridOptionsView: what a view shows (footer, even
// row colour, column widths).
namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridOptionsView
    {
        public bool ColumnAutoWidth { get; set; } = true;
        public bool EnableAppearanceEvenRow { get; set; }
        public bool EnableAppearanceOddRow { get; set; }
        public NewItemRowPosition NewItemRowPosition { get; set; }
        public bool RowAutoHeight { get; set; }
        public GroupFooterShowMode GroupFooterShowMode { get; set; } = GroupFooterShowMode.VisibleIfExpanded;
        public bool ShowFooter { get; set; }
        public bool ShowGroupPanel { get; set; } = true;
    }
}
