/*
 * Drives the production-orders report screen through Tela. Each test opens the screen with a date
 * range from seven days ago to today and runs the query handler. One test then checks the grid's
 * row for order 4390. The other writes that row to a spreadsheet file and reads the file back as
 * XML.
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
    /// <summary>The orders for production (program 9867): the scheduled orders' items with their filters, and the Excel export.</summary>
    [Collection("Belvebex")]
    public class RelatPedidoOPTests
    {
        /// <summary>
        /// Convert.ToString turns a null cell value into "", so an empty cell compares as an empty
        /// string rather than throwing.
        /// </summary>
        private static string Celula(RadGridView grade, int linha, int coluna) => Convert.ToString(grade.Rows[linha].Cells[coluna].Value);

        /// <summary>
        /// Sets the date range after the screen is open. Each test then clicks the query itself, so
        /// these dates are the filter the query uses.
        /// </summary>
        private static View.FormRelatPedidoOP AbreSemana()
        {
            View.FormRelatPedidoOP tela = Tela.Abre<View.FormRelatPedidoOP>("9867");
            Tela.Campo<DateTimePicker>(tela, "data_inicial").Value = DateTime.Today.AddDays(-7);
            Tela.Campo<DateTimePicker>(tela, "data_final").Value = DateTime.Today;
            return tela;
        }

        [Fact]
        public void QueryListsTheScheduledOrdersItemsBySchedule()
        {
            View.FormRelatPedidoOP tela = AbreSemana();
            var grade = Tela.Campo<RadGridView>(tela, "radGridPedido");
            Tela.Clica(tela, "BtConsultar_Click");

            Assert.Equal(1, grade.Rows.Count);
            Assert.Equal("4390", Celula(grade, 0, 0));
            Assert.Equal("10 Cliente Teste", Celula(grade, 0, 1));
            Assert.Equal("Aberto", Celula(grade, 0, 3));
            Assert.Equal("20 Transportes Teste", Celula(grade, 0, 4));
            Assert.Equal("OP43", Celula(grade, 0, 5));
            // The expected date is built from today, so the check holds on any run. It is
            // formatted dd/MM/yyyy, the pt-BR form that Tela.Abre sets as the thread culture.
            Assert.Equal(DateTime.Today.AddDays(5).ToString("dd/MM/yyyy"), Celula(grade, 0, 7));
            // Enumerable.Range(10, 5) yields columns 10 to 14, so five cells are compared in order
            // in one assertion.
            Assert.Equal(new[] { "E43OP", "Tinta branca sob medida", "Tintas", "Branco", "30 x 20 x " },
                Enumerable.Range(10, 5).Select(c => Celula(grade, 0, c)));
            Assert.Equal(new[] { "4390-1", "Embalar em caixa", "Entregar pela manhã", "FOB" }, Enumerable.Range(17, 4).Select(c => Celula(grade, 0, c)));

            // Querying with the schedule code OP44 instead must leave the grid empty, which shows
            // the code filter narrows the result.
            Tela.Campo<C1TextBox>(tela, "txtProgramacao").Text = "OP44";
            Tela.Clica(tela, "BtConsultar_Click");
            Assert.Equal(0, grade.Rows.Count);
            tela.Close();
        }

        [Fact]
        public void ExportWritesTheOrdersSheet()
        {
            View.FormRelatPedidoOP tela = AbreSemana();
            Tela.Clica(tela, "BtConsultar_Click");
            // A new file name under the temp folder on each run means the sheet read below can
            // only come from this export. Tela's timer types this name into the save dialog.
            Tela.Arquivo = Path.Combine(Path.GetTempPath(), "pedidos-op-" + Guid.NewGuid().ToString("N") + ".xls");

            Tela.Clica(tela, "btnExcel_Click");

            Assert.Contains("Planilha exportada com sucesso", Tela.Mensagens);
            var planilha = new XmlDocument();
            planilha.Load(Tela.Arquivo);
            var ns = new XmlNamespaceManager(planilha.NameTable);
            // The export is an XML Spreadsheet, so its elements are found with XPath under the
            // Office spreadsheet namespace, bound to the ss prefix.
            ns.AddNamespace("ss", "urn:schemas-microsoft-com:office:spreadsheet");
            Assert.Equal("Pedidos", planilha.SelectSingleNode("//ss:Worksheet/@ss:Name", ns).Value);
            // Index 1 skips the sheet's first row, so the next row's first cell must hold 4390,
            // the order shown in grid column 0.
            Assert.Equal("4390", planilha.SelectNodes("//ss:Row", ns)[1].SelectSingleNode("ss:Cell[1]/ss:Data", ns).InnerText);
            tela.Close();
        }
    }
}
