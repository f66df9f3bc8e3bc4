// Stand-in for System.Windows.Forms.DataVisualization.Charting.SeriesChartType: the chart types the code picks.
namespace System.Windows.Forms.DataVisualization.Charting
{
    public enum SeriesChartType
    {
        Point,
        Line,
        StepLine,
        Bar,
        Column,
        Area,
        StackedArea,
        Pie,
        Doughnut,
        Range,
        Radar,
        Polar,
        Funnel,
        Pyramid
    }
}
