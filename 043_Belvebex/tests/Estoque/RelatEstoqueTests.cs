/*
 * Opens the stock report filtered to product E4301 and reads the Telerik grid radGridCfop through
 * Celula, by fixed row and cell indices. One test compares quantities under two stock filters; the
 * other exports the sheet and parses the file as SpreadsheetML XML. Because columns are read by
 * position, moving a grid column changes what these checks read.
 */
using System;
using System.IO;
using System.Linq;
using System.Xml;
using C1.Win.C1List;
using Telerik.WinControls.UI;
using Xunit;

namespace Belvebex.Estoque.Tests
{
    /// <summary>The stock report (program 9866): each product's quantity by location with its filters, and the Excel export.</summary>
    [Collection("Belvebex")]
    public class RelatEstoqueTests
    {
        private static string Celula(RadGridView grade, int linha, int coluna) => Convert.ToString(grade.Rows[linha].Cells[coluna].Value);

        [Fact]
        public void QueryGivesEachLocationsQuantityByStock()
        {
            View.FormRelatEstoque tela = Tela.Abre<View.FormRelatEstoque>("9866");
            var grade = Tela.Campo<RadGridView>(tela, "radGridCfop");
            Tela.Campo<C1Combo>(tela, "cbProduto").SelectedValue = "E4301";
            Tela.Clica(tela, "BtConsultar_Click");

            // The default stock filter gives a single row for the product.
            Assert.Equal(1, grade.Rows.Count);
            Assert.Equal("Tinta acrílica branca 18L", Celula(grade, 0, 1));
            Assert.Equal("43", Celula(grade, 0, 7));
            Assert.Equal(new[] { 70m, 70m, 70m }, new[] { 10, 11, 12 }.Select(c => Convert.ToDecimal(grade.Rows[0].Cells[c].Value)));

            Tela.Campo<C1Combo>(tela, "cbEstoque").SelectedValue = "-1";
            Tela.Clica(tela, "BtConsultar_Click");
            // One row per stock; column 11 is sorted before comparing because the grid's row order
            // is not checked, and 5 + 70 gives the 75 read from column 12.
            Assert.Equal(new[] { 5m, 70m }, Enumerable.Range(0, grade.Rows.Count).Select(l => Convert.ToDecimal(grade.Rows[l].Cells[11].Value)).OrderBy(q => q));
            Assert.Equal(75m, Convert.ToDecimal(grade.Rows[0].Cells[12].Value));
            tela.Close();
        }

        [Fact]
        public void ExportWritesTheStockSheet()
        {
            View.FormRelatEstoque tela = Tela.Abre<View.FormRelatEstoque>("9866");
            Tela.Campo<C1Combo>(tela, "cbProduto").SelectedValue = "E4301";
            Tela.Clica(tela, "BtConsultar_Click");
            Tela.Arquivo = Path.Combine(Path.GetTempPath(), "estoque-" + Guid.NewGuid().ToString("N") + ".xls");

            Tela.Clica(tela, "c1Button1_Click");

            Assert.Contains("Planilha exportada com sucesso", Tela.Mensagens);
            var planilha = new XmlDocument();
            planilha.Load(Tela.Arquivo);
            var ns = new XmlNamespaceManager(planilha.NameTable);
            // SpreadsheetML elements and attributes are in this namespace, so XPath without the ss
            // prefix would match nothing.
            ns.AddNamespace("ss", "urn:schemas-microsoft-com:office:spreadsheet");
            Assert.Equal("Estoque", planilha.SelectSingleNode("//ss:Worksheet/@ss:Name", ns).Value);
            // Row index 1 is read because row 0 holds the captions; its first cell's Data holds
            // the product code.
            Assert.Equal("E4301", planilha.SelectNodes("//ss:Row", ns)[1].SelectSingleNode("ss:Cell[1]/ss:Data", ns).InnerText);
            tela.Close();
        }
    }
}
