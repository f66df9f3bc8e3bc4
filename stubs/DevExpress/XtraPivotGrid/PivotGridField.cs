// Stand-in for DevExpress.XtraPivotGrid.PivotGridField: a field of the pivot's data shown in an
// area (rows, columns or data, in AreaIndex order) under Caption, formatted by CellFormat.
using DevExpress.Utils;

namespace DevExpress.XtraPivotGrid
{
    public class PivotGridField
    {
        public string Name { get; set; }
        public string FieldName { get; set; } = "";
        public string Caption { get; set; } = "";
        public PivotArea Area { get; set; }
        public int AreaIndex { get; set; }
        public bool Visible { get; set; } = true;
        public int Width { get; set; }
        public PivotSortMode SortMode { get; set; }
        public FormatInfo CellFormat { get; } = new FormatInfo();

        internal string Header => string.IsNullOrEmpty(Caption) ? FieldName : Caption;
    }
}
