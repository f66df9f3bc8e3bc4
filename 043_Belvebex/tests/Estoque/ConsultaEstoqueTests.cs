/*
 * Exercises the stock query screen. AbreTintas opens it with family 43 preselected, the test
 * clicks its handlers, and Linhas reads the rows they leave in the DataSet table produtos_estoque.
 * Combo selections stay on the open form, so each later click in a test runs with every earlier
 * selection still applied. The inventory test moves a date picker relative to today, so its
 * expected quantities rely on ledger entries dated relative to the current day.
 */
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using C1.Win.C1List;
using Xunit;

namespace Belvebex.Estoque.Tests
{
    /// <summary>The stock query (program 1153): the balance by stock and branch with its filters, the factor view, the
    /// SPED inventory at a date and the Excel export.</summary>
    [Collection("Belvebex")]
    public class ConsultaEstoqueTests
    {
        /// <summary>
        /// The table is looked up again on every call, so rows read after a click reflect the
        /// latest query.
        /// </summary>
        private static DataTable Linhas(Form tela) => Tela.Campo<DataSet>(tela, "ds").Tables["produtos_estoque"];

        private static FormConsultaEstoque AbreTintas()
        {
            FormConsultaEstoque tela = Tela.Abre<FormConsultaEstoque>("1153");
            Tela.Campo<C1Combo>(tela, "cbFamilia").SelectedValue = "43";
            return tela;
        }

        [Fact]
        public void QueryGivesEachProductsStockWithTotalCostAndOpenPurchases()
        {
            FormConsultaEstoque tela = AbreTintas();
            Tela.Clica(tela, "BtConsultar_Click");

            // Single throws when E4301 appears zero times or more than once, so the default
            // filters must give exactly one row for it.
            DataRow branca = Linhas(tela).Rows.Cast<DataRow>().Single(r => (string)r["produto"] == "E4301");
            Assert.Equal("Almoxarifado", branca["desc_estoque"]);
            Assert.Equal(70m, Convert.ToDecimal(branca["qtde"]));
            Assert.Equal(70m, Convert.ToDecimal(branca["total_em_estoque"]));
            Assert.Equal(10m, Convert.ToDecimal(branca["custo_compra"]));
            Assert.Equal("Cores Vivas", branca["marca"]);
            Assert.Equal(30m, Convert.ToDecimal(branca["saldo_oc"]));
            Assert.Equal("N", branca["possui_ficha"]);

            Tela.Campo<C1Combo>(tela, "cbCusto").SelectedValue = "S";
            Tela.Campo<C1Combo>(tela, "cbEstoque").SelectedValue = "-1";
            Tela.Campo<C1Combo>(tela, "cbEstoqueNegativo").SelectedValue = "N";
            // Three filters are now set together; the expected rows change from one row for E4301
            // to E4303 followed by two E4301 rows.
            Tela.Clica(tela, "BtConsultar_Click");
            var linhas = Linhas(tela).Rows.Cast<DataRow>().ToList();
            Assert.Equal(new[] { "E4303", "E4301", "E4301" }, linhas.Select(r => (string)r["produto"]));
            Assert.Equal(10.5m, Convert.ToDecimal(linhas[1]["custo_compra"]));
            // 75 matches the 70 and 5 that the stock report test finds for E4301 across its
            // stocks.
            Assert.Equal(75m, Convert.ToDecimal(linhas[1]["total_em_estoque"]));

            // Adding cbProdMin drops E4303 and keeps both E4301 rows, with the earlier filters
            // still in force.
            Tela.Campo<C1Combo>(tela, "cbProdMin").SelectedValue = "S";
            Tela.Clica(tela, "BtConsultar_Click");
            Assert.Equal(new[] { "E4301", "E4301" }, Linhas(tela).Rows.Cast<DataRow>().Select(r => (string)r["produto"]));
            tela.Close();
        }

        [Fact]
        public void InventoryAtADateListsWhatTheLedgerHeldThen()
        {
            FormConsultaEstoque tela = AbreTintas();
            var data = Tela.Campo<DateTimePicker>(tela, "DataInicial_1");

            // Fifteen days back the ledger gives 100 units worth 1000, and today 70 worth 700;
            // both give 10 a unit.
            data.Value = DateTime.Today.AddDays(-15);
            Tela.Clica(tela, "btSpedB_Click");
            DataRow branca = Linhas(tela).Rows.Cast<DataRow>().Single();
            Assert.Equal(100m, Convert.ToDecimal(branca["qtde_estoque"]));
            Assert.Equal(1000m, Convert.ToDecimal(branca["valor_estoque"]));
            Assert.Equal("1143", Convert.ToString(branca["conta_ativo"]));

            data.Value = DateTime.Today;
            // A different button from the one above, but it fills the same produtos_estoque table,
            // so Linhas reads its result.
            Tela.Clica(tela, "btSped_Click");
            branca = Linhas(tela).Rows.Cast<DataRow>().Single();
            Assert.Equal(70m, Convert.ToDecimal(branca["qtde_estoque"]));
            Assert.Equal(700m, Convert.ToDecimal(branca["valor_estoque"]));

            data.Value = DateTime.Today.AddDays(-25);
            Tela.Clica(tela, "btSped_Click");
            // Twenty-five days back there is no holding, so the query leaves the table with no
            // rows rather than a zero row.
            Assert.Empty(Linhas(tela).Rows);
            tela.Close();
        }

        [Fact]
        public void ExportWritesTheGridToAnExcelFile()
        {
            FormConsultaEstoque tela = AbreTintas();
            Tela.Clica(tela, "BtConsultar_Click");
            // The path is unique per run, so the text checked below must come from this export.
            Tela.Arquivo = Path.Combine(Path.GetTempPath(), "estoque-" + Guid.NewGuid().ToString("N") + ".xls");

            Tela.Clica(tela, "c1Button1_Click");

            Assert.Contains("Planilha exportada com sucesso", Tela.Mensagens);
            string planilha = File.ReadAllText(Tela.Arquivo);
            Assert.Contains("Tinta acrílica branca 18L", planilha);
            Assert.Contains("Qtde em todas lojas", planilha);
            tela.Close();
        }
    }
}
