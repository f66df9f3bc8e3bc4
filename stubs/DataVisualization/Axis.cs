// Stand-in for System.Windows.Forms.DataVisualization.Charting.Axis: keeps the orientation of its title text.
namespace System.Windows.Forms.DataVisualization.Charting
{
    public class Axis
    {
        public TextOrientation TextOrientation { get; set; } = TextOrientation.Auto;
    }
}
