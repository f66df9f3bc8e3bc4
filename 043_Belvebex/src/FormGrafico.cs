/*
 * Charts one column of a caller-supplied DataTable against another, letting the user switch the
 * chart type and the 3D mode. The caller sets dt, CampoX and CampoY before showing the form;
 * FormGrafico_Load fills the type list, binds the single series once and only then attaches the
 * list's change handler. The handler maps the list value to a SeriesChartType, and both radio
 * buttons route to Habilita3D2D, which rereads RB3D.
 */
using System;
using System.Data;
using System.Windows.Forms;
using System.Windows.Forms.DataVisualization.Charting;

namespace Belvebex
{
    public partial class FormGrafico : Form
    {
        public DataTable dt = new DataTable();
        /// <summary>
        /// Column names in dt for the X and Y values; they are read only once, when the form loads.
        /// </summary>
        public string CampoX = "";
        public string CampoY = "";

        public FormGrafico()
        {
            InitializeComponent();
        }

        private void FormGrafico_Load(object sender, EventArgs e)
        {
            string Cbo1SQL;
            // Fourteen rows from dual give the code and name pairs. "order by 2" sorts the list by
            // name, so list position and code differ, and cbTipoGrafico_SelectedValueChanged maps
            // by code.
            Cbo1SQL = "select 1 codigo, 'Pontos' nome from dual union all "
                        + "select 2 codigo, 'Linha' nome from dual union all "
                        + "select 3 codigo, 'Linhas espaçadas' nome from dual union all "
                        + "select 4 codigo, 'Barras' nome from dual union all "
                        + "select 5 codigo, 'Coluna' nome from dual union all "
                        + "select 6 codigo, 'Área' nome from dual union all "
                        + "select 7 codigo, 'Área empilhados' nome from dual union all "
                        + "select 8 codigo, 'Pizza' nome from dual union all "
                        + "select 9 codigo, 'Donuts' nome from dual union all "
                        + "select 10 codigo, 'Série' nome from dual union all "
                        + "select 11 codigo, 'Radar' nome from dual union all "
                        + "select 12 codigo, 'Polar' nome from dual union all "
                        + "select 13 codigo, 'Funil' nome from dual union all "
                        + "select 14 codigo, 'Pirâmide' nome from dual  order by 2";

            Belvebex.Default.PreencherCbo(cbTipoGrafico, "codigo", "nome", Cbo1SQL);

            // Code 14 is Pyramid, the series type the designer already sets, so the list and the
            // chart agree at start.
            cbTipoGrafico.SelectedValue = 14;

            Grafico.DataSource = dt;
            Grafico.Series[0].XValueMember = CampoX;
            Grafico.Series[0].YValueMembers = CampoY;
            Grafico.DataBind();

            // Attached after the preset selection, so setting 14 above does not run the handler.
            cbTipoGrafico.SelectedValueChanged += new EventHandler(cbTipoGrafico_SelectedValueChanged);
        }

        private void cbTipoGrafico_SelectedValueChanged(object sender, EventArgs e)
        {
            // The value is compared as text, so the match holds whatever numeric type the list
            // carries; a value outside 1 to 14 leaves the chart type unchanged.
            if (cbTipoGrafico.SelectedValue.ToString() == "1")
                Grafico.Series[0].ChartType = SeriesChartType.Point;
            else if (cbTipoGrafico.SelectedValue.ToString() == "2")
                Grafico.Series[0].ChartType = SeriesChartType.Line;
            else if (cbTipoGrafico.SelectedValue.ToString() == "3")
                Grafico.Series[0].ChartType = SeriesChartType.StepLine;
            else if (cbTipoGrafico.SelectedValue.ToString() == "4")
                Grafico.Series[0].ChartType = SeriesChartType.Bar;
            else if (cbTipoGrafico.SelectedValue.ToString() == "5")
                Grafico.Series[0].ChartType = SeriesChartType.Column;
            else if (cbTipoGrafico.SelectedValue.ToString() == "6")
                Grafico.Series[0].ChartType = SeriesChartType.Area;
            else if (cbTipoGrafico.SelectedValue.ToString() == "7")
                Grafico.Series[0].ChartType = SeriesChartType.StackedArea;
            else if (cbTipoGrafico.SelectedValue.ToString() == "8")
                Grafico.Series[0].ChartType = SeriesChartType.Pie;
            else if (cbTipoGrafico.SelectedValue.ToString() == "9")
                Grafico.Series[0].ChartType = SeriesChartType.Doughnut;
            else if (cbTipoGrafico.SelectedValue.ToString() == "10")
                Grafico.Series[0].ChartType = SeriesChartType.Range;
            else if (cbTipoGrafico.SelectedValue.ToString() == "11")
                Grafico.Series[0].ChartType = SeriesChartType.Radar;
            else if (cbTipoGrafico.SelectedValue.ToString() == "12")
                Grafico.Series[0].ChartType = SeriesChartType.Polar;
            else if (cbTipoGrafico.SelectedValue.ToString() == "13")
                Grafico.Series[0].ChartType = SeriesChartType.Funnel;
            else if (cbTipoGrafico.SelectedValue.ToString() == "14")
                Grafico.Series[0].ChartType = SeriesChartType.Pyramid;
        }

        private void Habilita3D2D()
        {
            // Both radio buttons call this, and one switch raises CheckedChanged on each of them;
            // reading only RB3D gives the same result both times.
            if (RB3D.Checked == true)
                Grafico.ChartAreas[0].Area3DStyle.Enable3D = true;
            else
                Grafico.ChartAreas[0].Area3DStyle.Enable3D = false;
        }

        private void RB2D_CheckedChanged(object sender, EventArgs e)
        {
            Habilita3D2D();
        }

        private void RB3D_CheckedChanged(object sender, EventArgs e)
        {
            Habilita3D2D();
        }
    }
}
