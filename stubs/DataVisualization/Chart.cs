// Stand-in for System.Windows.Forms.DataVisualization.Charting.Chart: keeps its chart areas,
// legends and series, reads the bound table into each series' points on DataBind and paints every
// series plainly as columns with their values, beside a value axis, and the legend with each series' name.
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
            e.Graphics.DrawString(Series.Count == 0 ? "" : Series[0].ChartType.ToString(), Font, Brushes.Gray, 2, 2);
            int pontos = 0;
            Series primeira = null;
            double minimo = 0, maximo = 0;
            foreach (Series series in Series)
            {
                pontos = Math.Max(pontos, series.Points.Count);
                if (primeira == null && series.Points.Count > 0)
                    primeira = series;
                foreach (DataPoint point in series.Points)
                {
                    minimo = Math.Min(minimo, point.YValue);
                    maximo = Math.Max(maximo, point.YValue);
                }
            }
            if (maximo == minimo)
                maximo = minimo + 1;

            // The legend, at the right, names each series beside its colour; a series that names no
            // legend goes to the first one.
            float direita = Width - 10;
            if (Legends.Count > 0)
            {
                float largura = 0;
                foreach (Series series in Series)
                    largura = Math.Max(largura, e.Graphics.MeasureString(series.Name, LegendaDe(series)?.Font ?? Font).Width);
                direita -= largura + 24;
                float y = 20;
                for (int s = 0; s < Series.Count; s++)
                {
                    if (LegendaDe(Series[s]) == null)
                        continue;
                    Font fonte = LegendaDe(Series[s]).Font ?? Font;
                    using (var pincel = new SolidBrush(Cores[s % Cores.Length]))
                        e.Graphics.FillRectangle(pincel, direita + 8, y + 2, 12, 10);
                    e.Graphics.DrawString(Series[s].Name, fonte, Brushes.Black, direita + 24, y);
                    y += fonte.Height + 4;
                }
            }
            if (pontos == 0)
                return;

            // The value axis at the left with five marks, zero included, and each point's column with
            // its value; the points of the same number stand side by side, the first series' labels below.
            float esquerda = 10;
            for (int i = 0; i <= 4; i++)
                esquerda = Math.Max(esquerda, e.Graphics.MeasureString(Texto(minimo + (maximo - minimo) * i / 4), Font).Width + 6);
            float topo = 20 + Font.Height, baixo = Height - 25, altura = baixo - topo;
            Func<double, float> posicao = valor => baixo - (float)((valor - minimo) / (maximo - minimo) * altura);
            for (int i = 0; i <= 4; i++)
            {
                double valor = minimo + (maximo - minimo) * i / 4;
                e.Graphics.DrawLine(Pens.Gainsboro, esquerda, posicao(valor), direita, posicao(valor));
                e.Graphics.DrawString(Texto(valor), Font, Brushes.Black, 2, posicao(valor) - Font.Height / 2);
            }
            e.Graphics.DrawLine(Pens.Black, esquerda, topo, esquerda, baixo);
            e.Graphics.DrawLine(Pens.Black, esquerda, posicao(0), direita, posicao(0));
            float grupo = (direita - esquerda) / pontos;
            float coluna = (grupo - 8) / Math.Max(1, Series.Count);
            for (int i = 0; i < pontos; i++)
            {
                float x = esquerda + i * grupo + 4;
                for (int s = 0; s < Series.Count; s++)
                {
                    if (i >= Series[s].Points.Count)
                        continue;
                    double valor = Series[s].Points[i].YValue;
                    float y = Math.Min(posicao(valor), posicao(0));
                    using (var pincel = new SolidBrush(Cores[s % Cores.Length]))
                        e.Graphics.FillRectangle(pincel, x + s * coluna + 1, y, Math.Max(1, coluna - 2), Math.Abs(posicao(valor) - posicao(0)));
                    e.Graphics.DrawString(Texto(valor), Font, Brushes.Black, x + s * coluna, valor < 0 ? posicao(valor) : y - Font.Height);
                }
                if (i < primeira.Points.Count)
                    e.Graphics.DrawString(primeira.Points[i].XValue, Font, Brushes.Black, x, baixo + 4);
            }
        }

        private static readonly Color[] Cores = { Color.SteelBlue, Color.DarkOrange, Color.SeaGreen, Color.Firebrick, Color.MediumPurple, Color.Goldenrod };

        private Legend LegendaDe(Series series)
        {
            foreach (Legend legend in Legends)
                if (series.Legend == "" || series.Legend == legend.Name)
                    return legend;
            return null;
        }

        private static string Texto(double valor) => valor.ToString("#,##0.##");
    }
}
