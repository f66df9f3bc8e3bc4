// Stand-in for System.Windows.Forms.DataVisualization.Charting.ChartArea: a named area with its 3D setting and its Y axis.
namespace System.Windows.Forms.DataVisualization.Charting
{
    public class ChartArea
    {
        public string Name { get; set; } = "";
        public ChartArea3DStyle Area3DStyle { get; } = new ChartArea3DStyle();
        public Axis AxisY { get; } = new Axis();
    }
}
