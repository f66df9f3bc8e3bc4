// Stand-in for DevExpress.XtraGrid.Views.Grid.GridOptionsPrint: how a view prints, kept as set.
namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridOptionsPrint
    {
        public bool EnableAppearanceEvenRow { get; set; }
        public bool EnableAppearanceOddRow { get; set; }
        public bool ExpandAllDetails { get; set; }
        public bool UsePrintStyles { get; set; } = true;
        public string RtfPageHeader { get; set; } = "";
        public string RtfPageFooter { get; set; } = "";
    }
}
