// Stand-in for System.Windows.Forms.DataVisualization.Charting.Legend: a named legend with its fonts and text settings.
using System.Drawing;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public class Legend
    {
        public string Name { get; set; } = "";
        public Font Font { get; set; }
        public bool IsTextAutoFit { get; set; } = true;
        public int TextWrapThreshold { get; set; } = 25;
        public Font TitleFont { get; set; }
        public LegendSeparatorStyle TitleSeparator { get; set; }
    }
}
