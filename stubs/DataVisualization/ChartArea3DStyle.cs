// Stand-in for System.Windows.Forms.DataVisualization.Charting.ChartArea3DStyle: keeps whether 3D is on.
namespace System.Windows.Forms.DataVisualization.Charting
{
    public class ChartArea3DStyle
    {
        public bool Enable3D { get; set; }
    }
}
