// Stand-in for DevExpress.XtraCharts.ChartControl, a chart renderer: a plain control that keeps
// the data source it is bound to and draws no chart.
using System.Windows.Forms;

namespace DevExpress.XtraCharts
{
    public class ChartControl : Control
    {
        public object DataSource { get; set; }
    }
}
