// Stand-in for DevExpress.Data.SummaryItemType: the kinds of summary a grid computes.
namespace DevExpress.Data
{
    public enum SummaryItemType { Sum, Min, Max, Count, Average, Custom, None }
}
