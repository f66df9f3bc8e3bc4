/*
 * Drives the management report form through its private handlers. Each test opens program 1957,
 * sets or selects controls, clicks the generate button and reads the grid cells into pipe-joined
 * strings, which it compares with the seeded February 2029 figures. The first test checks the
 * daily financial sheet with and without a customer filter. The second selects the stock tab,
 * checks its rows and price columns and exports the grid to a temporary file. After each
 * generation the test asserts that no message was collected.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using C1.Win.C1FlexGrid;
using Xunit;

namespace Belvebex.Relatorios.Tests
{
    /// <summary>The management report (program 1957) over the movements seeded for February 2029.</summary>
    [Collection("Belvebex")]
    public class RelatorioGerencialTests
    {
        /// <summary>
        /// Sets the period to the whole of February 2029, generates the sheet and returns every
        /// grid row after header row 0 (hence Rows.Count - 1 items). Each row is columns 1 to 6
        /// joined by |, so a day row reads like "3|100,00|80,00|0,00|0,00|0,00".
        /// </summary>
        private static string[] Planilha(FormRelatorioGerencial_1 tela)
        {
            Tela.Campo<DateTimePicker>(tela, "data_inicial").Value = new DateTime(2029, 2, 1);
            Tela.Campo<DateTimePicker>(tela, "data_final").Value = new DateTime(2029, 2, 28);
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            // The collected messages become the assertion text, so a dialog raised during
            // generation shows up in the test output.
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            var grade = Tela.Campo<C1FlexGrid>(tela, "_flex");
            return Enumerable.Range(1, grade.Rows.Count - 1)
                .Select(i => string.Join("|", Enumerable.Range(1, 6).Select(c => Convert.ToString(grade[i, c])))).ToArray();
        }

        [Fact]
        public void FinancialSheetHasOneRowPerDayAndTheMonthTotals()
        {
            var tela = Tela.Abre<FormRelatorioGerencial_1>("1957");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            // The cancelled invoice and the March one stay out.
            Assert.Equal(new[]
            {
                "3|100,00|80,00|0,00|0,00|0,00",
                "10|200,00|0,00|300,00|40,00|0,00",
                "20|0,00|0,00|0,00|0,00|75,00",
                "Acumulado mensal|300,00|80,00|300,00|40,00|75,00",
            }, Planilha(tela));

            // A customer's code keeps its invoices, orders and receipts; purchases and payments stay.
            Tela.Campo<C1.Win.C1Input.C1TextBox>(tela, "TxtCodigoCliente").Text = "10";
            // Applies the customer code by invoking the text box's Validating handler directly
            // with a fresh CancelEventArgs; Planilha then regenerates the sheet with the filter in
            // place.
            Tela.Responde(() => Tela.Chama(tela, "TxtCodigoCliente_Validating", tela, new System.ComponentModel.CancelEventArgs()));
            Assert.Equal(new[]
            {
                "3|100,00|80,00|0,00|0,00|0,00",
                "10|0,00|0,00|300,00|40,00|0,00",
                "20|0,00|0,00|0,00|0,00|70,00",
                "Acumulado mensal|100,00|80,00|300,00|40,00|70,00",
            }, Planilha(tela));
            Tela.Responde(tela.Close);
        }
            /// <summary>
            /// The stock grid is read as columns 1, 4 and 7. Column 4 holds the product code, and
            /// column 9 must equal column 7 times the price in column 8.
            /// </summary>
            [Fact]
        public void StockTabTotalsTheSellableStockByFamilyAndExportsIt()
        {
            var tela = Tela.Abre<FormRelatorioGerencial_1>("1957");
            var pagina = Tela.Campo<C1.Win.C1Command.C1DockingTabPage>(tela, "GuiaValorEstoqueVenda");
            ((TabControl)pagina.Parent).SelectedTab = pagina;
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            var grade = Tela.Campo<C1FlexGrid>(tela, "fg");
            string[] linhas = Enumerable.Range(1, grade.Rows.Count - 1)
                .Select(i => string.Join("|", new[] { 1, 4, 7 }.Select(c => Convert.ToString(grade[i, c])))).ToArray();
            // The first row must be the grand total, whose column 1 reads "Total Geral". Product
            // rows leave column 1 empty, hence the leading | in "|E4301|".
            Assert.True(linhas.Length > 0 && linhas[0].StartsWith("Total Geral|"), string.Join("\n", linhas));
            Assert.Contains(linhas, l => l.StartsWith("|E4301|"));
            // Its price is the one of no price table (seeded 25): value and total are shown.
            int tinta = Enumerable.Range(1, grade.Rows.Count - 1).Single(i => Convert.ToString(grade[i, 4]) == "E4301");
            // Single throws if E4301 is on more than one row. With the price 25, a column 7 of 4
            // would need a column 9 of 100.
            Assert.Equal(25m, Convert.ToDecimal(grade[tinta, 8]));
            Assert.Equal(Convert.ToDecimal(grade[tinta, 7]) * 25m, Convert.ToDecimal(grade[tinta, 9]));

            // A new GUID in the name keeps the assertion from reading an older export.
            // Tela.Arquivo is set before the click and is the path read back after it.
            Tela.Arquivo = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "gerencial-" + Guid.NewGuid().ToString("N") + ".xls");
            Tela.Clica(tela, "BtExportarExcel_1_Click");
            // Exactly one message, the success text, must follow the export.
            Assert.Equal("Relatório exportado com sucesso", Tela.Mensagens.Single());
            Assert.Contains("E4301", System.IO.File.ReadAllText(Tela.Arquivo));
            Tela.Responde(tela.Close);
        }
    }
}
