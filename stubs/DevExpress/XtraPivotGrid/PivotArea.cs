// Stand-in for DevExpress.XtraPivotGrid.PivotArea: where a pivot field is shown.
namespace DevExpress.XtraPivotGrid
{
    public enum PivotArea
    {
        RowArea,
        ColumnArea,
        FilterArea,
        DataArea
    }
}
