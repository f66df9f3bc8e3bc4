// Stand-in for System.Windows.Forms.DataVisualization.Charting.Series: its type, the columns it is
// bound to and the points the chart's DataBind read.
using System.Collections.ObjectModel;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public class Series
    {
        public string Name { get; set; } = "";
        public string ChartArea { get; set; } = "";
        public string Legend { get; set; } = "";
        public SeriesChartType ChartType { get; set; } = SeriesChartType.Column;
        public string XValueMember { get; set; } = "";
        public string YValueMembers { get; set; } = "";
        public Collection<DataPoint> Points { get; } = new Collection<DataPoint>();
    }
}
