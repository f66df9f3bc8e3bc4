// Stand-in for System.Windows.Forms.DataVisualization.Charting.SeriesCollection: the chart's series,
// to which a series may also be added by its name alone.
using System.Collections.ObjectModel;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public class SeriesCollection : Collection<Series>
    {
        public Series Add(string name)
        {
            Series series = new Series { Name = name };
            Add(series);
            return series;
        }
    }
}
