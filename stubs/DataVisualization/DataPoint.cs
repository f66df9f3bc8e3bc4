// Stand-in for System.Windows.Forms.DataVisualization.Charting.DataPoint: one label and its value.
namespace System.Windows.Forms.DataVisualization.Charting
{
    public class DataPoint
    {
        public DataPoint(string xValue, double yValue)
        {
            XValue = xValue;
            YValue = yValue;
        }

        public string XValue { get; }
        public double YValue { get; }
    }
}
