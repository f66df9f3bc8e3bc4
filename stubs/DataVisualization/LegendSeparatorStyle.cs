// Stand-in for System.Windows.Forms.DataVisualization.Charting.LegendSeparatorStyle: the line under a legend's title.
namespace System.Windows.Forms.DataVisualization.Charting
{
    public enum LegendSeparatorStyle
    {
        None,
        Line,
        ThickLine,
        DoubleLine,
        DashLine,
        DotLine,
        GradientLine,
        ThickGradientLine
    }
}
