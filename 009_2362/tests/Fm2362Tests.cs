/*
 * Drives the report form end to end through the Tela harness. Each test builds its own Fm2362,
 * opens a report tab, sets filter editors and clicks buttons by control name. It then compares
 * grid rows, shown messages, and exported or printed text. Rows are compared as pipe-separated
 * cell text. Money values are built with the "c2" format, so the expected text follows the current
 * culture.
 */
using System;
using System.Linq;
using Belvebex.Telas.Tests;
using DevExpress.XtraEditors;
using DevExpress.XtraTab;
using Xunit;

namespace _2362.Tests
{
    /// <summary>2362, sales of the period by contract, on the contracts 2362001 (active, Mercado Bom
    /// Preço, billed to Padaria Central, paid) and 2362002 (inactive, Construtora Sul of Grupo Sul)
    /// of db/pending/009_seed.sql, each with a revenue and an expense of this month.</summary>
    public class Fm2362Tests
    {
        /// <summary>
        /// Selecting the tab page decides which grid BtConsulta fills and which grid simpleButton1
        /// previews. The caller owns the returned Tela and disposes it with using.
        /// </summary>
        private static Tela Aba(string aba)
        {
            var tela = new Tela(new Fm2362());
            tela.Campo<XtraTabControl>("tcRelatorio").SelectedTabPage = tela.Campo<XtraTabPage>(aba);
            return tela;
        }

        /// <summary>
        /// Reflection lets one helper set EditValue on any editor type. The control is fetched
        /// twice: once to read its type, and once as the target of SetValue.
        /// </summary>
        private static void Define(Tela tela, string campo, object valor) =>
            tela.Campo<object>(campo).GetType().GetProperty("EditValue").SetValue(tela.Campo<object>(campo), valor);

        /// <summary>The Contratos grid's entry rows, without its group and total rows.</summary>
        private static string[] Lancamentos(Tela tela) => tela.Linhas("GdMargemContrib").Where(l => l.StartsWith("1|1|")).ToArray();

        /// <summary>
        /// Clicks nothing: it checks that loading alone sets the title's company and user text and
        /// lists lookup items as "name (code)".
        /// </summary>
        [Fact]
        public void LoadShowsCompanyAndUserAndFillsTheFilterLists()
        {
            using (var tela = new Tela(new Fm2362()))
            {
                Assert.EndsWith("Empresa: Belvebex     Usuário: ADMIN", tela.Form.Text);
                Assert.Contains("Construtora Sul Ltda (2362100)", tela.Campo<LookUpEdit>("CbCliente").Items.Cast<object>().Select(i => i.ToString()));
                Assert.Contains("Café Torrado 500g (P2334A)", tela.Campo<LookUpEdit>("CbProduto").Items.Cast<object>().Select(i => i.ToString()));
            }
        }

        /// <summary>
        /// The expected prefix is a format string in which {0} takes valor and {1} takes
        /// percentual, both as decimal. For example, valor 3000 with "{0:c2}" gives the culture's
        /// currency text for 3000.00, while percentual 75 under plain "{1}" gives "75".
        /// </summary>
        [Theory]
        [InlineData("tbRelatorio", "GdMargemContrib", "1|1|2362002|2362100|502|", 3000, 0)]
        [InlineData("tbRelatorio2", "gridControl1", "PR|Construtora Sul Ltda|Curitiba|{0:c2}|{1}", 3000, 75)]
        [InlineData("tbRelatorio3", "gridControl2", "PR|Construtora Sul Ltda|Curitiba|{0:c2}|{1}", 3000, 75)]
        [InlineData("tbRelatorio4", "gridControl3", "Açúcar Cristal 1kg|{0:c2}|{1}", 3000, 75)]
        [InlineData("tbRelatorio5", "gridControl4", "Grupo Sul|{0:c2}|{1}", 3000, 100)]
        [InlineData("tbRelatorio6", "gridControl5", "FIXO|{0:c2}|{1:c2}|60", 600, 0)]
        [InlineData("tbRelatorio7", "gridControl6", "2362100|Construtora Sul Ltda|Curitiba|{0:c2}|{1}", 600, 60)]
        [InlineData("tbRelatorio8", "gridControl7", "SP|Mercado Bom Preço Ltda|São Paulo|{0}|{1}", 1000, 100)]
        public void ConsultarFillsTheGridOfTheTab(string aba, string grade, string linha, double valor, double percentual)
        {
            using (var tela = Aba(aba))
            {
                tela.Clica("BtConsulta");
                // Only the row's start is compared, so columns after the listed ones may hold
                // anything.
                Assert.Contains(tela.Linhas(grade), l => l.StartsWith(string.Format(linha, (decimal)valor, (decimal)percentual)));
                // An empty message list shows that the query ran without a warning such as the
                // missing-dates one.
                Assert.Empty(tela.Mensagens);
            }
        }

        [Fact]
        public void ContratosShowsEachEntryAsPurchaseOrRevenue()
        {
            using (var tela = Aba("tbRelatorio"))
            {
                tela.Clica("BtConsulta");
                var linhas = Lancamentos(tela);
                // Two contracts with one revenue and one expense each give four entry rows.
                Assert.Equal(4, linhas.Length);
                // The last column is R or D. A revenue row has zero in the first money column and
                // the amount in the second, e.g. 0 and 1000. An expense row has the reverse, e.g.
                // 400 and 0.
                Assert.Contains(linhas, l => l.StartsWith("1|1|2362001|2334100|501|") && l.EndsWith("|Café Torrado 500g|" + 0m.ToString("c2") + "|" + 1000m.ToString("c2") + "|R"));
                Assert.Contains(linhas, l => l.EndsWith("|Café Torrado 500g|" + 400m.ToString("c2") + "|" + 0m.ToString("c2") + "|D"));
            }
        }

        [Theory]
        [InlineData("CbSituacao", 2, "2362002")]
        [InlineData("CbCliente", 2334100, "2362001")]
        [InlineData("CbProduto", "P2334B", "2362002")]
        [InlineData("edContrato", "2362001", "2362001")]
        [InlineData("edPedido", "502", "2362002")]
        [InlineData("edNexxus", "2334100", "2362001")]
        public void EachFilterKeepsOnlyTheMatchingContract(string campo, object valor, string contrato)
        {
            using (var tela = Aba("tbRelatorio"))
            {
                // C# attribute arguments cannot be decimal, so integer cases are cast to decimal
                // here, while string cases pass through unchanged.
                Define(tela, campo, valor is int numero ? (object)(decimal)numero : valor);
                tela.Clica("BtConsulta");
                // Exactly two rows mean one contract's revenue and expense both survived the
                // filter.
                Assert.Equal(2, Lancamentos(tela).Length);
                Assert.All(Lancamentos(tela), l => Assert.StartsWith("1|1|" + contrato + "|", l));
            }
        }

        [Fact]
        public void TipoContratoAndTipoCustoKeepOnlyThatKindOfEntry()
        {
            using (var tela = Aba("tbRelatorio"))
            {
                // With "D", only expense entries remain, and every one of them ends in "|D".
                Define(tela, "CbTipo", "D");
                tela.Clica("BtConsulta");
                Assert.Equal(2, Lancamentos(tela).Length);
                Assert.All(Lancamentos(tela), l => Assert.EndsWith("|D", l));
            }
            // A separate form checks the cost-type filter on the costs tab, where each row starts
            // with the cost kind.
            using (var tela = Aba("tbRelatorio6"))
            {
                Define(tela, "CbTipoCusto", "V");
                tela.Clica("BtConsulta");
                var linhas = tela.Linhas("gridControl5");
                Assert.Contains(linhas, l => l.StartsWith("VARIAVEL|"));
                Assert.DoesNotContain(linhas, l => l.StartsWith("FIXO|"));
            }
        }

        [Fact]
        public void FiltrarPorClienteFaturadoBillsAndFiltersTheInvoicedCustomer()
        {
            using (var tela = Aba("tbRelatorio2"))
            {
                // With "S", the report works on the billed customer, so the client code set next
                // selects the billed customer's row.
                Define(tela, "CbClienteFaturar", "S");
                Define(tela, "CbCliente", 2334101m);
                tela.Clica("BtConsulta");
                // Keeping only rows that name one of the three seed cities drops the group and
                // total rows. A single row should remain, with the full amount and 100.
                var linhas = tela.Linhas("gridControl1").Where(l => l.Contains("|Campinas|") || l.Contains("|São Paulo|") || l.Contains("|Curitiba|")).ToArray();
                Assert.Equal(new[] { "SP|Padaria Central ME|Campinas|" + 1000m.ToString("c2") + "|100" }, linhas);
            }
        }

        [Fact]
        public void ConsultarWithoutDatesOnlyWarns()
        {
            using (var tela = Aba("tbRelatorio"))
            {
                // With both dates cleared, BtConsulta shows exactly one warning and the grid has
                // no entry rows.
                tela.Campo<DateEdit>("EdDataIni").EditValue = null;
                tela.Campo<DateEdit>("EdDataFim").EditValue = null;
                tela.Clica("BtConsulta");
                Assert.Equal(new[] { "Favor informar as datas!" }, tela.Mensagens);
                Assert.Empty(Lancamentos(tela));
            }
        }

        [Fact]
        public void ContrairLeavesTheGroupsAndExpandirShowsTheEntriesAgain()
        {
            using (var tela = Aba("tbRelatorio"))
            {
                tela.Clica("BtConsulta");
                // After BtAgrupar, no entry row starting with "1|1|" is visible but the client
                // group row is. BtDesagrupar then brings all four entries back.
                tela.Clica("BtAgrupar");
                Assert.Empty(Lancamentos(tela));
                Assert.Contains(tela.Linhas("GdMargemContrib"), l => l.StartsWith("Nome Cliente: Construtora Sul Ltda|"));
                tela.Clica("BtDesagrupar");
                Assert.Equal(4, Lancamentos(tela).Length);
            }
        }

        [Fact]
        public void ExcelAndPrintTakeTheGridOfTheTab()
        {
            using (var tela = Aba("tbRelatorio4"))
            {
                tela.Clica("BtConsulta");
                // The export yields rows of the current tab's grid plus one success message.
                Assert.Contains(tela.Excel(), l => l.StartsWith("Açúcar Cristal 1kg|"));
                Assert.Equal(new[] { "Relatório exportado com sucesso" }, tela.Mensagens);
                // The preview comes from the same tab's grid, and its text holds both the grid
                // content and the footer's right-hand text.
                tela.Clica("simpleButton1");
                Assert.Contains("Açúcar Cristal 1kg", tela.Impressao);
                Assert.Contains("© belvebex.com.br", tela.Impressao);
            }
        }

        [Fact]
        public void WithoutTheLauncherArgumentsItWarnsAndStops()
        {
            // Empty user, company and branch, with abrir false, leave the form without its
            // launcher arguments.
            using (var tela = new Tela(new Fm2362(), usuario: "", empresa: "", filial: "", abrir: false))
            {
                // Calling the load handler directly then shows only the not-active warning.
                tela.Chama("Fm2333_Load");
                Assert.Equal(new[] { "O programa Belvebex não está ativo!" }, tela.Mensagens);
            }
        }
    }
}
