/*
 * Tests the notice-tree purchase report screen inside the test process through Tela, which sets
 * the launcher fields, shows the form and records every message box text. Most tests pick a tab
 * with Aba, set filters on the form's editors, click BtConsultar and compare the grid's visible
 * rows, each row's cells joined by "|". Other tests cover the Excel export, read back from the
 * saved sheet, and the load handler run without launcher values.
 */
using System;
using System.Reflection;
using Belvebex.Telas.Tests;
using DevExpress.XtraEditors;
using DevExpress.XtraTab;
using Xunit;

namespace FormRelatAvisoArvore.Tests
{
    /// <summary>2326, entries of purchases, on the notices of db/pending/004_seed.sql.</summary>
    public class FmRelatorioTests
    {
        /// <summary>
        /// Tela shows the form before it returns, so the Load handler has already run when the tab
        /// index is set; the next BtConsultar click works on that tab.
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
            // Tela passes company 1 and user 1 as the launcher values, and Load turns them into
            // the names the title ends with.
            using (var tela = new Tela(new FmRelatorio()))
            {
                Assert.EndsWith("Empresa: Belvebex     Usuário: ADMIN", tela.Form.Text);
                // The start date defaults to the first day of the current month: on any day of a
                // given month, the expected value is day 1 of that month.
                Assert.Equal(new DateTime(DateTime.Today.Year, DateTime.Today.Month, 1), tela.Campo<DateEdit>("EdDataInicial").DateTime);
            }
        }

        [Fact]
        public void ConsultarListsTheItemsOfTheMonthsNotices()
        {
            using (var tela = Aba(0))
            {
                // The tab page index stays at its default of 0 here.
                tela.Clica("BtConsultar");
                var linhas = tela.Linhas("GdNotas");
                // Linhas joins all of a row's cells with "|", so a group row has text only in its
                // first cell and eight empty cells after it, which gives this text followed by
                // eight separators.
                Assert.Contains("Fornecedor: João Motorista||||||||", linhas);
                Assert.Contains("Aviso: 5501||||||||", linhas);
                Assert.Contains("Aviso: 5502||||||||", linhas);
                // An item row carries the product code, description and unit, then a value printed
                // with two decimals.
                Assert.Contains(linhas, l => l.Contains("|P2334A|Café Torrado 500g|UN|20.00"));
                // No message box was shown, because Tela adds every message box text it closes to
                // Mensagens.
                Assert.Empty(tela.Mensagens);
            }
        }

        [Fact]
        public void SituationFourKeepsOnlyClosedOrCheckedNotices()
        {
            using (var tela = Aba(0))
            {
                // The situation lookup is given an int value here.
                tela.Campo<LookUpEdit>("CbSituacao").EditValue = 4;
                tela.Clica("BtConsultar");
                Assert.DoesNotContain(tela.Linhas("GdNotas"), l => l.StartsWith("Aviso:"));
            }
        }

        [Fact]
        public void OrderFilterKeepsThatOrderAndTheQueryIsRestoredAfterwards()
        {
            using (var tela = Aba(0))
            {
                // The order filter is applied, then cleared and the query is run again. The second
                // query must bring back notice 5501, so the narrowed query must not carry over to
                // the next click.
                tela.Campo<TextEdit>("TxtOC").EditValue = "OC-11";
                tela.Clica("BtConsultar");
                var linhas = tela.Linhas("GdNotas");
                Assert.Contains(linhas, l => l.Contains("Aviso: 5502"));
                Assert.DoesNotContain(linhas, l => l.Contains("Aviso: 5501"));
                tela.Campo<TextEdit>("TxtOC").EditValue = "";
                tela.Clica("BtConsultar");
                Assert.Contains(tela.Linhas("GdNotas"), l => l.Contains("Aviso: 5501"));
            }
        }

        /// <summary>
        /// Each case names a tab index, the grid that tab fills and a text that one of its rows
        /// must contain.
        /// </summary>
        [Theory]
        [InlineData(2, "GdCurvaProd", "Café Torrado 500g")]
        [InlineData(8, "GdSituacao", "Nota devolvida")]
        [InlineData(10, "GdCFOP", "COMPRAS")]
        [InlineData(13, "GdCredito", "João Motorista")]
        [InlineData(12, "GdTransportadora", "Transportes Teste")]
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
        public void NoteTypeKeepsOnlyThatKindOfEntry()
        {
            using (var tela = Aba(0))
            {
                // The note-type lookup is given a decimal value here, unlike the int given to the
                // situation lookup.
                tela.Campo<LookUpEdit>("CbTipoNotas").EditValue = 2m;
                tela.Clica("BtConsultar");
                var linhas = tela.Linhas("GdNotas");
                Assert.Contains("Aviso: 5502||||||||", linhas);
                Assert.DoesNotContain("Aviso: 5501||||||||", linhas);
            }
        }

        [Fact]
        public void ExcelExportsTheTabsGrid()
        {
            using (var tela = Aba(0))
            {
                tela.Clica("BtConsultar");
                // Excel saves to a new temporary .xlsx through BtExcel, with Tela's timer typing
                // the path into the save dialog, and then reads the first sheet back one row per
                // line.
                var planilha = tela.Excel();
                Assert.Contains(planilha, l => l.Contains("Aviso: 5501"));
                Assert.Equal(new[] { "Relatório exportado com sucesso" }, tela.Mensagens);
            }
        }

        [Fact]
        public void WithoutTheLauncherArgumentsItWarnsAndStops()
        {
            // Empty launcher values and abrir: false keep the form hidden, so Load runs only
            // through the direct handler call below.
            using (var tela = new Tela(new FmRelatorio(), usuario: "", empresa: "", filial: "", abrir: false))
            {
                tela.Chama("FmRelatorio_Load");
                Assert.Equal(new[] { "O programa Belvebex não está ativo!" }, tela.Mensagens);
            }
        }
    }
}
