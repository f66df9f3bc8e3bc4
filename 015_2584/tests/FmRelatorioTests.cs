/*
 * Drives the FmRelatorio report form through the Tela harness. Each test builds a fresh form and
 * may switch tcRelatorio to a tab. It then sets filter editors, clicks BtConsulta and checks
 * grids, chart data sources, messages, Excel rows or print text. Expected values such as "Técnico
 * João", "Frete" and "Porcelanato" come from the seeded data named in the class summary. The tab
 * must be selected before the click, since the query runs on the active tab.
 */
using System.Linq;
using System.Windows.Forms;
using Belvebex.Telas.Tests;
using DevExpress.XtraCharts;
using DevExpress.XtraEditors;
using DevExpress.XtraTab;
using Xunit;

namespace _2584.Tests
{
    /// <summary>2584, the service-order report with charts, on the service order 2417001 of db/seed.sql.</summary>
    public class FmRelatorioTests
    {
        /// <summary>
        /// The tab is chosen before any click, so a later BtConsulta queries that tab; callers
        /// dispose the returned Tela with using.
        /// </summary>
        private static Tela Aba(int aba)
        {
            var tela = new Tela(new FmRelatorio());
            tela.Campo<XtraTabControl>("tcRelatorio").SelectedTabPageIndex = aba;
            return tela;
        }

        [Fact]
        public void LoadShowsCompanyAndUserAndFillsTheFilterLists()
        {
            using (var tela = new Tela(new FmRelatorio()))
            {
                Assert.EndsWith("Empresa: Belvebex     Usuário: ADMIN", tela.Form.Text);
                Assert.Contains("Técnico João", tela.Campo<LookUpEdit>("CbTecnico").Items.Cast<object>().Select(i => i.ToString()));
                // Changing the group should refill CbSubGrupo, so the next assert checks that
                // dependent list rather than the initial load.
                tela.Campo<LookUpEdit>("CbGrupo").EditValue = "1";
                Assert.Contains("Porcelanato", tela.Campo<LookUpEdit>("CbSubGrupo").Items.Cast<object>().Select(i => i.ToString()));
            }
        }

        [Theory]
        [InlineData(0, "GdMargemContrib", "1|")]
        [InlineData(1, "gridControl1", "S2480|Frete|Técnico João|2")]
        [InlineData(3, "gridControl3", "Frete|2")]
        public void ConsultarFillsTheGridOfTheTab(int aba, string grade, string inicio)
        {
            using (var tela = Aba(aba))
            {
                tela.Clica("BtConsulta");
                // Rows are matched by prefix: for tab 3, any row starting "Frete|2" passes, so
                // trailing columns can change freely.
                Assert.Contains(tela.Linhas(grade), l => l.StartsWith(inicio));
                Assert.Empty(tela.Mensagens);
            }
        }

        [Fact]
        public void ConsultarOnAChartTabFillsTheChartsAndTheReport()
        {
            using (var tela = Aba(4))
            {
                tela.Clica("BtConsulta");
                var grafico = (BindingSource)tela.Campo<ChartControl>("chartControl1").DataSource;
                Assert.Contains(grafico.Cast<System.Data.DataRowView>(), r => (string)r["TECNICO"] == "Técnico João");
                Assert.NotEmpty((BindingSource)tela.Campo<ChartControl>("chartControl2").DataSource);
                Assert.NotEmpty(tela.Linhas("GdMargemContrib"));
            }
        }

        [Fact]
        public void SituationFilterLeavesOutOpenOrders()
        {
            using (var tela = Aba(0))
            {
                tela.Campo<LookUpEdit>("CbSituacao").EditValue = 1m;
                tela.Clica("BtConsulta");
                Assert.Empty(tela.Linhas("GdMargemContrib"));
            }
        }

        [Fact]
        public void ExcelAndPrintTakeTheShownRows()
        {
            using (var tela = Aba(0))
            {
                tela.Clica("BtConsulta");
                Assert.Contains(tela.Excel(), l => l.Contains("Frete"));
                // The print assert checks for the footer text after simpleButton1 is clicked.
                tela.Clica("simpleButton1");
                Assert.Contains("© belvebex.example", tela.Impressao);
            }
        }
    }
}
