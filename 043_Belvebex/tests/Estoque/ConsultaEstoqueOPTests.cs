/*
 * Drives the production-order materials screen through its click handlers and checks the
 * C1FlexGrid it fills. Each test opens the screen through AbreMarco, so every query starts over 1
 * to 31 March 2024, and reads grid columns through Coluna. One test inserts an extra order for
 * branch 2 and deletes it both before and after, so a rerun starts from the same rows. The export
 * test points Tela.Arquivo at a fresh temporary path and reads the written file back as text.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using C1.Win.C1Input;
using C1.Win.C1List;
using Xunit;

namespace Belvebex.Estoque.Tests
{
    /// <summary>Materials for production orders (program 2552): the orders' materials, the stock they need, the
    /// materials recorded on the orders by status, and the Excel export; over March 2024.</summary>
    [Collection("Belvebex")]
    public class ConsultaEstoqueOPTests
    {
        /// <summary>
        /// Row 0 of the grid holds the captions, so the range starts at 1 and takes Rows.Count - 1
        /// rows; with only the caption row the count is 0 and the array is empty.
        /// </summary>
        private static string[] Coluna(C1FlexGrid fg, int coluna) =>
            Enumerable.Range(1, fg.Rows.Count - 1).Select(l => Convert.ToString(fg[l, coluna])).ToArray();

        private static FormConsultaEstoqueOP AbreMarco()
        {
            FormConsultaEstoqueOP tela = Tela.Abre<FormConsultaEstoqueOP>("2552");
            // Both bounds are set before any query button is clicked, so every query in these
            // tests runs over the March range unless a test moves a bound afterwards.
            Tela.Campo<DateTimePicker>(tela, "DataInicial_1").Value = new DateTime(2024, 3, 1);
            Tela.Campo<DateTimePicker>(tela, "dataFinal1").Value = new DateTime(2024, 3, 31);
            return tela;
        }

        [Fact]
        public void OrdersListTheMaterialTheirStandardSheetNeeds()
        {
            FormConsultaEstoqueOP tela = AbreMarco();
            var fg = Tela.Campo<C1FlexGrid>(tela, "fg");
            Tela.Clica(tela, "btOPs_Click");
            // Order 4311 comes before 4310, so Coluna(fg, 6)[1] and row 2 of the grid below refer
            // to order 4310.
            Assert.Equal(new[] { "4311", "4310" }, Coluna(fg, 1));
            Assert.Equal("E4303 - Resina acrílica", Coluna(fg, 6)[1]);
            // 200 to make at 25 of resin per 100: 50 planned, 80 made used 20, 30 still to use.
            Assert.Equal(new[] { 50m, 20m, 30m }, new[] { 8, 9, 10 }.Select(c => Convert.ToDecimal(fg[2, c])));

            // The same handler now also filters by order number; the March range set by AbreMarco
            // still applies.
            Tela.Campo<C1TextBox>(tela, "tbOP").Text = "4310";
            Tela.Clica(tela, "btOPs_Click");
            Assert.Equal(new[] { "4310" }, Coluna(fg, 1));
            tela.Close();
        }

        [Fact]
        public void StockSetsWhatTheOrdersStillNeedAgainstTheBalance()
        {
            // An order of branch 2 needs 100 more, which branch 1's query leaves out.
            Tela.Executa("delete from enge_ordem_producao where ordem = 4312");
            // The order is dated 20 March, inside the queried range, with 400 planned and 0
            // produced. The delete just above clears a 4312 left by a run that stopped before its
            // finally, so the insert does not add a second row.
            Tela.Executa("insert into enge_ordem_producao (empresa, filial, ordem, codigo, produto, qtde, qtde_prevista, qtde_produzida, situacao, data_inicio) values (1, 2, 4312, 4312, 'E4301', 400, 400, 0, 0, to_date('20/03/2024','dd/mm/yyyy'))");
            try
            {
                FormConsultaEstoqueOP tela = AbreMarco();
                var fg = Tela.Campo<C1FlexGrid>(tela, "fg");
                // The stock and branch combos are set before btEstoque_Click, which reads them for
                // this query.
                Tela.Campo<C1Combo>(tela, "cbEstoque").SelectedValue = "-2";
                Tela.Campo<C1Combo>(tela, "cbFilial").SelectedValue = "001001";
                Tela.Clica(tela, "btEstoque_Click");
                Assert.Equal(new[] { "E4303" }, Coluna(fg, 1));
                // Columns 3 to 7 of the single row are compared in order; the figures are
                // consistent, since 75 - 45 = 30 and 40 - 30 = 10.
                Assert.Equal(new[] { 75m, 45m, 30m, 40m, 10m }, Enumerable.Range(3, 5).Select(c => Convert.ToDecimal(fg[1, c])));
                tela.Close();
            }
            finally
            {
                // This runs even when an assertion fails, so other tests in the collection see
                // only the seeded orders.
                Tela.Executa("delete from enge_ordem_producao where ordem = 4312");
            }
        }

        [Fact]
        public void RecordedMaterialsFollowTheOrdersStatus()
        {
            FormConsultaEstoqueOP tela = AbreMarco();
            var fg = Tela.Campo<C1FlexGrid>(tela, "fg");
            var situacao = Tela.Campo<C1Combo>(tela, "cbSituacao");
            Tela.Clica(tela, "btApontamentoCosmeticos_Click");
            Assert.Equal(new[] { "4311", "4310" }, Coluna(fg, 1));
            Assert.Equal("R-76", Coluna(fg, 15)[0]);

            situacao.SelectedValue = "2";
            Tela.Clica(tela, "btApontamentoCosmeticos_Click");
            Assert.Equal(new[] { "4310" }, Coluna(fg, 1));
            Assert.Equal("500 - Cliente Exemplo Ltda", Coluna(fg, 14)[0]);

            situacao.SelectedValue = "3";
            Tela.Campo<DateTimePicker>(tela, "DataInicial_1").Value = new DateTime(2024, 3, 11);
            Tela.Clica(tela, "btApontamentoCosmeticos_Click");
            Assert.Equal(new[] { "4311" }, Coluna(fg, 1));
            tela.Close();
        }

        [Fact]
        public void ExportWritesTheOrdersToAnExcelFile()
        {
            FormConsultaEstoqueOP tela = AbreMarco();
            Tela.Clica(tela, "btOPs_Click");
            // A new GUID in the name means a file left by an earlier run cannot satisfy the read
            // below.
            Tela.Arquivo = Path.Combine(Path.GetTempPath(), "ops-" + Guid.NewGuid().ToString("N") + ".xls");

            Tela.Clica(tela, "c1Button1_Click");

            Assert.Contains("Planilha exportada com sucesso", Tela.Mensagens);
            // The file is read as plain text, so only the presence of the caption and the material
            // text is checked, not the cell layout.
            string planilha = File.ReadAllText(Tela.Arquivo);
            Assert.Contains("Qtde a Utilizar", planilha);
            Assert.Contains("E4303 - Resina acrílica", planilha);
            tela.Close();
        }
    }
}
