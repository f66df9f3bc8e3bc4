// Stand-in for System.Windows.Forms.DataVisualization.Charting.Chart: keeps its chart areas,
// legends and series, reads the bound table into each series' points on DataBind and paints the
// points of the first series plainly as bars with their labels.
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Data;
using System.Drawing;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public class Chart : Control, ISupportInitialize
    {
        public Collection<ChartArea> ChartAreas { get; } = new Collection<ChartArea>();
        public Collection<Legend> Legends { get; } = new Collection<Legend>();
        public SeriesCollection Series { get; } = new SeriesCollection();
        public object DataSource { get; set; }

        public Chart()
        {
            DoubleBuffered = true;
            BackColor = Color.White;
        }

        public void BeginInit() { }

        public void EndInit() { }

        /// <summary>Reads each row of the data source into the series: X from XValueMember (else the row's number), Y from YValueMembers.</summary>
        public void DataBind()
        {
            DataView view = DataSource as DataView ?? (DataSource as DataTable)?.DefaultView;
            foreach (Series series in Series)
            {
                series.Points.Clear();
                if (view == null)
                    continue;
                foreach (DataRowView row in view)
                {
                    object y = row[series.YValueMembers];
                    // A series with no X member numbers its points from 1, as the chart does.
                    series.Points.Add(new DataPoint(series.XValueMember == "" ? Convert.ToString(series.Points.Count + 1) : Convert.ToString(row[series.XValueMember]),
                        y == DBNull.Value ? 0 : Convert.ToDouble(y)));
                }
            }
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (Series.Count == 0 || Series[0].Points.Count == 0)
                return;
            Collection<DataPoint> points = Series[0].Points;
            double maximo = 0;
            foreach (DataPoint point in points)
                maximo = Math.Max(maximo, Math.Abs(point.YValue));
            float largura = (float)(Width - 20) / points.Count;
            float altura = Height - 40;
            for (int i = 0; i < points.Count; i++)
            {
                float barra = maximo == 0 ? 0 : (float)(Math.Abs(points[i].YValue) / maximo * altura);
                float x = 10 + i * largura;
                e.Graphics.FillRectangle(Brushes.SteelBlue, x + 2, 10 + altura - barra, Math.Max(1, largura - 4), barra);
                e.Graphics.DrawString(points[i].XValue, Font, Brushes.Black, x, Height - 25);
            }
            e.Graphics.DrawString(Series[0].ChartType.ToString(), Font, Brushes.Gray, 2, 2);
        }
    }
}
