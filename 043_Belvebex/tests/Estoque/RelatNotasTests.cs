/*
 * Tests two note reports over March 2024, both opened through the generic AbreMarco, which sets
 * data_inicial and data_final. Each test reads the note grid radGridCfop by fixed cell indices and
 * the totals grid radGridParametros through Total. A filter, either the CFOP text or the consumer
 * type, is then changed and the same query runs again on the open screen.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml;
using C1.Win.C1Input;
using Telerik.WinControls.UI;
using Xunit;

namespace Belvebex.Estoque.Tests
{
    /// <summary>The fiscal register notes (program 2295) and the notes with withholdings (9863), over March 2024.</summary>
    [Collection("Belvebex")]
    public class RelatNotasTests
    {
        private static string Celula(RadGridView grade, int linha, int coluna) => Convert.ToString(grade.Rows[linha].Cells[coluna].Value);

        /// <summary>
        /// Finds the one totals row whose first cell equals tipo and checks its third cell; Single
        /// throws when no row, or more than one row, has that name.
        /// </summary>
        private static void Total(RadGridView totais, string tipo, decimal valor) =>
            Assert.Equal(valor, Convert.ToDecimal(totais.Rows[Enumerable.Range(0, totais.Rows.Count).Single(i => Celula(totais, i, 0) == tipo)].Cells[2].Value));

        /// <summary>
        /// The Form constraint lets both report forms share this setup, as both use the same date
        /// picker names.
        /// </summary>
        private static T AbreMarco<T>(string programa) where T : Form
        {
            T tela = Tela.Abre<T>(programa);
            Tela.Campo<DateTimePicker>(tela, "data_inicial").Value = new DateTime(2024, 3, 1);
            Tela.Campo<DateTimePicker>(tela, "data_final").Value = new DateTime(2024, 3, 31);
            return tela;
        }

        [Fact]
        public void WithholdingsGoToCreditWhereTheNoticeDoesNotComputeThem()
        {
            FormRelatNFretem tela = AbreMarco<FormRelatNFretem>("9863");
            var notas = Tela.Campo<RadGridView>(tela, "radGridCfop");
            Tela.Clica(tela, "BtConsultar_Click");

            // Note 4303 is row 0 and 4304 is row 1 in the checks below.
            Assert.Equal(new[] { "4303", "4304" }, Enumerable.Range(0, notas.Rows.Count).Select(i => Celula(notas, i, 1)));
            // 4303's notice computes COFINS, IR and the PIS/COFINS/CSLL sum, but not PIS or CSLL.
            Assert.Equal(new[] { 0m, 6.5m, 0m, 10m, 46.5m, 0m }, Enumerable.Range(5, 6).Select(c => Convert.ToDecimal(notas.Rows[0].Cells[c].Value)));
            Assert.Equal(new[] { 30m, 0m, 15m, 0m }, Enumerable.Range(21, 4).Select(c => Convert.ToDecimal(notas.Rows[0].Cells[c].Value)));
            // 4304 has no notice: its PIS is a credit.
            Assert.Equal(new[] { 0m, 1.3m }, Enumerable.Range(5, 2).Select(c => Convert.ToDecimal(notas.Rows[1].Cells[c].Value)));

            var totais = Tela.Campo<RadGridView>(tela, "radGridParametros");
            Total(totais, "ENTRADA RESUMO", 1200m);

            // No March note has CFOP 6102, so the rerun leaves the grid with no rows.
            Tela.Campo<C1TextBox>(tela, "txtCfop").Text = "6102";
            Tela.Clica(tela, "BtConsultar_Click");
            Assert.Equal(0, notas.Rows.Count);
            tela.Close();
        }

        [Fact]
        public void FiscalRegisterListsEntriesOrProductsWithTheConsumerType()
        {
            FormRelatNFfiscal tela = AbreMarco<FormRelatNFfiscal>("2295");
            var notas = Tela.Campo<RadGridView>(tela, "radGridCfop");
            Tela.Clica(tela, "BtConsultar_Click");

            Assert.Equal(new[] { "4303-1", "4304-1", "4305-1" }, Enumerable.Range(0, notas.Rows.Count).Select(i => Celula(notas, i, 3)));
            Assert.Equal("Entrada Terceiros", Celula(notas, 0, 7));
            Assert.Equal("Consumidor Final", Celula(notas, 2, 7));

            var totais = Tela.Campo<RadGridView>(tela, "radGridParametros");
            // The names are sorted before comparing because the grid's row order is not checked.
            Assert.Equal(new[] { "ENTRADA", "ENTRADA RESUMO", "SAIDA", "SAIDA RESUMO" }, Enumerable.Range(0, totais.Rows.Count).Select(i => Celula(totais, i, 0)).OrderBy(t => t));
            Total(totais, "ENTRADA RESUMO", 1200m);

            // The value is given as a decimal so it matches the combo's item values by equality; a
            // boxed int 2 is not equal to a decimal 2.
            Tela.Campo<ComboBox>(tela, "cbTipo").SelectedValue = 2m;
            Tela.Clica(tela, "BtConsultar_Click");
            Assert.Equal(1, notas.Rows.Count);
            // With this type, the single row shows the product, code and name, in column 39.
            Assert.Equal("E4301-Tinta acrílica branca 18L", Celula(notas, 0, 39));
            tela.Close();
        }

        [Fact]
        public void FiscalRegisterExportWritesTheEntriesSheet()
        {
            FormRelatNFfiscal tela = AbreMarco<FormRelatNFfiscal>("2295");
            Tela.Clica(tela, "BtConsultar_Click");
            Tela.Arquivo = Path.Combine(Path.GetTempPath(), "fiscal-" + Guid.NewGuid().ToString("N") + ".xls");

            Tela.Clica(tela, "c1Button1_Click");

            Assert.Contains("Planilha exportada com sucesso", Tela.Mensagens);
            var planilha = new XmlDocument();
            planilha.Load(Tela.Arquivo);
            var ns = new XmlNamespaceManager(planilha.NameTable);
            ns.AddNamespace("ss", "urn:schemas-microsoft-com:office:spreadsheet");
            // //ss:Row counts rows across the whole document, so rows of every worksheet in the
            // file add up to this number.
            Assert.Equal(4, planilha.SelectNodes("//ss:Row", ns).Count);
            tela.Close();
        }
    }
}
