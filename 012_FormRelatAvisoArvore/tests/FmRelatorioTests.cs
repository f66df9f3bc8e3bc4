/*
 * Drives FmRelatorio through the Tela helper: each test opens the form, may pick a tab of
 * TbRelatorio through Aba, sets filter editors, clicks buttons and then checks grid rows, exported
 * sheet rows or recorded messages. The expected texts come from seeded database rows, so the tests
 * depend on that seed data. Expected rows are written as cell texts joined by "|".
 */
using System;
using System.Reflection;
using Belvebex.Telas.Tests;
using DevExpress.XtraEditors;
using DevExpress.XtraTab;
using Xunit;

namespace FormRelatAvisoArvore.Tests
{
    /// <summary>2430, entries of purchases, on the notices of db/pending/004_seed.sql.</summary>
    public class FmRelatorioTests
    {
        /// <summary>
        /// Tela is returned without being disposed, so each caller wraps the result in a using
        /// block.
        /// </summary>
        private static Tela Aba(int aba)
        {
            var tela = new Tela(new FmRelatorio());
            tela.Campo<XtraTabControl>("TbRelatorio").SelectedTabPageIndex = aba;
            return tela;
        }

        [Fact]
        public void LoadShowsCompanyAndUserAndTheCurrentMonth()
        {
            using (var tela = new Tela(new FmRelatorio()))
            {
                Assert.EndsWith("Empresa: Belvebex     Usuário: ADMIN", tela.Form.Text);
                // The initial date is expected to be the first day of the current month, with no
                // time part.
                Assert.Equal(new DateTime(DateTime.Today.Year, DateTime.Today.Month, 1), tela.Campo<DateEdit>("EdDataInicial").DateTime);
            }
        }

        [Fact]
        public void ConsultarListsTheItemsOfTheMonthsNotices()
        {
            using (var tela = Aba(0))
            {
                tela.Clica("BtConsultar");
                var linhas = tela.Linhas("GdNotas");
                // Group rows carry their caption in the first cell and leave the other six cells
                // empty, which gives the trailing separators.
                Assert.Contains("Fornecedor: João Motorista||||||", linhas);
                Assert.Contains("Ordem Compra: OC-10||||||", linhas);
                Assert.Contains("Ordem Compra: OC-11||||||", linhas);
                Assert.Contains(linhas, l => l.Contains("|P2334A|Café Torrado 500g|20.00"));
                // No message may be recorded, so the query must finish without any warning or
                // error box.
                Assert.Empty(tela.Mensagens);
            }
        }

        [Fact]
        public void SituationFourKeepsOnlyClosedOrCheckedNotices()
        {
            using (var tela = Aba(0))
            {
                // Situation 4 must drop every row carrying an order number.
                tela.Campo<LookUpEdit>("CbSituacao").EditValue = 4;
                tela.Clica("BtConsultar");
                Assert.DoesNotContain(tela.Linhas("GdNotas"), l => l.Contains("OC-"));
            }
        }

        [Fact]
        public void OrderFilterKeepsThatOrderAndTheQueryIsRestoredAfterwards()
        {
            using (var tela = Aba(0))
            {
                tela.Campo<TextEdit>("TxtOC").EditValue = "OC-11";
                tela.Clica("BtConsultar");
                var linhas = tela.Linhas("GdNotas");
                Assert.Contains(linhas, l => l.Contains("OC-11"));
                Assert.DoesNotContain(linhas, l => l.Contains("OC-10"));
                // Clearing the order filter and querying again must bring OC-10 back, so an empty
                // filter must not keep restricting the query.
                tela.Campo<TextEdit>("TxtOC").EditValue = "";
                tela.Clica("BtConsultar");
                Assert.Contains(tela.Linhas("GdNotas"), l => l.Contains("OC-10"));
            }
        }

        /// <summary>
        /// Each case pairs a tab index with the grid that tab fills and a text expected from the
        /// seeded rows.
        /// </summary>
        [Theory]
        [InlineData(2, "GdCurvaProd", "Café Torrado 500g")]
        [InlineData(8, "GdSituacao", "Nota devolvida")]
        [InlineData(11, "GdTransportadora", "Transportes Teste")]
        public void EachTabFillsItsOwnGrid(int aba, string grade, string texto)
        {
            using (var tela = Aba(aba))
            {
                tela.Clica("BtConsultar");
                Assert.Contains(tela.Linhas(grade), l => l.Contains(texto));
                Assert.Empty(tela.Mensagens);
            }
        }

        [Fact]
        public void ExcelExportsTheTabsGrid()
        {
            using (var tela = Aba(0))
            {
                tela.Clica("BtConsultar");
                var planilha = tela.Excel();
                Assert.Contains(planilha, l => l.Contains("OC-10"));
                // The export must record exactly one message, the success notice.
                Assert.Equal(new[] { "Relatório exportado com sucesso" }, tela.Mensagens);
            }
        }

        [Fact]
        public void ExcelKeepsTheMonthAsItsText()
        {
            using (var tela = Aba(1))
            {
                tela.Clica("BtConsultar");
                // The month cell must reach the sheet as MM/yyyy text between separators.
                Assert.Contains(tela.Excel(), l => l.Contains("|" + DateTime.Today.ToString("MM/yyyy") + "|"));
            }
        }

        [Fact]
        public void WithoutTheLauncherArgumentsItWarnsAndStops()
        {
            // Empty user, company and branch with abrir false, then Load invoked by name, must
            // yield only the inactive-program warning.
            using (var tela = new Tela(new FmRelatorio(), usuario: "", empresa: "", filial: "", abrir: false))
            {
                tela.Chama("FmRelatorio_Load");
                Assert.Equal(new[] { "O programa Belvebex não está ativo!" }, tela.Mensagens);
            }
        }
    }
}
