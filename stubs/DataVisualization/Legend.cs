// Stand-in for System.Windows.Forms.DataVisualization.Charting.Legend: a named legend.
namespace System.Windows.Forms.DataVisualization.Charting
{
    public class Legend
    {
        public string Name { get; set; } = "";
    }
}
