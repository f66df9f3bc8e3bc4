// Stand-in for System.Windows.Forms.DataVisualization.Charting.TextOrientation: how an axis title is turned.
namespace System.Windows.Forms.DataVisualization.Charting
{
    public enum TextOrientation
    {
        Auto,
        Horizontal,
        Rotated90,
        Rotated270,
        Stacked
    }
}
