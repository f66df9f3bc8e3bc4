/*
 * Runs the export to accounting for March 2019 for one entry type and checks the lines it builds.
 * Consulta opens the screen, sets the period and the type, and generates. Each test then reads
 * chosen columns with FluxoRealizadoTests.Linhas.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using Belvebex.View;
using C1.Win.C1FlexGrid;
using Xunit;

namespace Belvebex.Contabil.Tests
{
    /// <summary>The export to accounting (program 9523) over the payments and receipts seeded for March 2019.</summary>
    [Collection("Belvebex")]
    public class ExpContabilTests
    {
        /// <summary>
        /// The tests pass type "0" for payments and "1" for receipts.
        /// </summary>
        private static FormExpContabil Consulta(string tipo)
        {
            FormExpContabil tela = Tela.Abre<FormExpContabil>("9523");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Tela.Campo<DateTimePicker>(tela, "data_inicial").Value = new DateTime(2019, 3, 1);
            Tela.Campo<DateTimePicker>(tela, "data_final").Value = new DateTime(2019, 3, 31);
            Tela.Campo<ComboBox>(tela, "cbTipoLancamentos").SelectedValue = tipo;
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            return tela;
        }

        [Fact]
        public void PaymentsOfAccountedSettlementsAreExportedAsImportLines()
        {
            FormExpContabil tela = Consulta("0");
            var grade = Tela.Campo<C1FlexGrid>(tela, "fg");
            // Only the payment whose settlement type is accounted (CT-P2's is not); the document is its invoice.
            string[] linhas = FluxoRealizadoTests.Linhas(grade, 1, 2, 3, 4, 5, 6, 7);
            Assert.Equal(new[] { "12/03/2019|20|2|7001|Transportes Teste|120|;" }, linhas);
            // Column 8 holds a spreadsheet formula that joins the date as text, the ";" of column
            // G and the next cells into one import line.
            Assert.StartsWith("=CONCATENAR(TEXTO(A1;\"DD/MM/AAAA\");G1;B1;", Convert.ToString(grade[1, 8]));

            tela.Close();
        }

        [Fact]
        public void ReceiptsAreExportedOnTheirAccountingDate()
        {
            FormExpContabil tela = Consulta("1");
            var grade = Tela.Campo<C1FlexGrid>(tela, "fg");
            // Date, document, client, value, discounts and interest.
            string[] linhas = FluxoRealizadoTests.Linhas(grade, 1, 3, 4, 5, 6, 7);
            Assert.True(linhas.Length == 1, string.Join("\n", linhas));
            Assert.Equal("10/03/2019|8001|Cliente Teste|300|0|5", linhas[0]);
            tela.Close();
        }
    }
}
