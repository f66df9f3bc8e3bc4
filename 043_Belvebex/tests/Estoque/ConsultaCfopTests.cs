/*
 * Opens the CFOP list, runs its query under different filters and reads the Telerik grids back
 * cell by cell. A second test exports the default result and parses the written file as
 * SpreadsheetML XML. The default query shows only 6102/1. Status T also brings in 2102/1, and a
 * code filter narrows the list to that one CFOP and empties the parameters grid.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml;
using C1.Win.C1Input;
using C1.Win.C1List;
using Telerik.WinControls.UI;
using Xunit;

namespace Belvebex.Estoque.Tests
{
    /// <summary>The CFOP list (program 2261): its query with its filters, and its Excel export.</summary>
    [Collection("Belvebex")]
    public class ConsultaCfopTests
    {
        /// <summary>
        /// Convert.ToString turns a null cell into an empty string, so blank cells compare as text.
        /// </summary>
        private static string Celula(RadGridView grade, int linha, int coluna) => Convert.ToString(grade.Rows[linha].Cells[coluna].Value);

        [Fact]
        public void QueryListsTheBranchsCfopsByStatusAndCode()
        {
            FormConsultaCFOP tela = Tela.Abre<FormConsultaCFOP>("2261");
            var cfop = Tela.Campo<RadGridView>(tela, "radGridCfop");
            var parametros = Tela.Campo<RadGridView>(tela, "radGridParametros");

            Tela.Clica(tela, "BtConsultar_Click");
            Assert.Equal(1, cfop.Rows.Count);
            Assert.Equal("6102/1", Celula(cfop, 0, 0));
            Assert.Equal("3101 - Receita de vendas", Celula(cfop, 0, 3));
            Assert.Equal("Faz Base", Celula(cfop, 0, 4));
            Assert.Equal("Outras", Celula(cfop, 0, 6));
            Assert.Equal("Faz Base", Celula(cfop, 0, 15));
            Assert.Equal("Não Faz Base", Celula(cfop, 0, 16));
            Assert.Equal("18", Celula(parametros, 0, 3));

            // Status T adds 2102/1, whose blank code and description still join into " - ".
            Tela.Campo<C1Combo>(tela, "cbAtivos").SelectedValue = "T";
            Tela.Clica(tela, "BtConsultar_Click");
            Assert.Equal(new[] { "2102/1", "6102/1" }, Enumerable.Range(0, cfop.Rows.Count).Select(i => Celula(cfop, i, 0)));
            Assert.Equal(" - ", Celula(cfop, 0, 3));

            Tela.Campo<C1TextBox>(tela, "txtCfop").Text = "2102";
            Tela.Clica(tela, "BtConsultar_Click");
            Assert.Equal("2102/1", Celula(cfop, 0, 0));
            Assert.Equal(1, cfop.Rows.Count);
            // With only 2102/1 listed, the parameters grid comes back empty.
            Assert.Equal(0, parametros.Rows.Count);
            tela.Close();
        }

        [Fact]
        public void ExportWritesTheCfopSheetWithTheHeaderUnderlined()
        {
            FormConsultaCFOP tela = Tela.Abre<FormConsultaCFOP>("2261");
            Tela.Clica(tela, "BtConsultar_Click");
            // The export writes to the path set in Tela.Arquivo, a new temp file for each run.
            Tela.Arquivo = Path.Combine(Path.GetTempPath(), "cfop-" + Guid.NewGuid().ToString("N") + ".xls");

            Tela.Clica(tela, "c1Button1_Click");

            var planilha = new XmlDocument();
            planilha.Load(Tela.Arquivo);
            var ns = new XmlNamespaceManager(planilha.NameTable);
            ns.AddNamespace("ss", "urn:schemas-microsoft-com:office:spreadsheet");
            Assert.Equal("CFOP", planilha.SelectSingleNode("//ss:Worksheet/@ss:Name", ns).Value);
            var linhas = planilha.SelectNodes("//ss:Row", ns).Cast<XmlNode>().ToList();
            // The sheet holds the header row and the single CFOP from the default query.
            Assert.Equal(2, linhas.Count);
            Assert.Equal("6102/1", linhas[1].SelectSingleNode("ss:Cell[1]/ss:Data", ns).InnerText);
            // The header's first cell names a style, and that style must carry a bottom border.
            string estilo = linhas[0].SelectSingleNode("ss:Cell[1]/@ss:StyleID", ns).Value;
            Assert.NotNull(planilha.SelectSingleNode("//ss:Style[@ss:ID='" + estilo + "']/ss:Borders/ss:Border[@ss:Position='Bottom']", ns));
            Assert.Contains("Planilha exportada com sucesso", Tela.Mensagens);
            tela.Close();
        }
    }
}
