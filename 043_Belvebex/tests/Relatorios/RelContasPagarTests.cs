/*
 * Checks the payables report of program 2425 over the seeded titles P2425-1 to P2425-3. Each test
 * opens the form through the receivables tests' Abre, generates it with Gera and compares the
 * visible tree rows, read with Linhas, against expected pipe-joined columns.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using DataTree;
using Xunit;

namespace Belvebex.Relatorios.Tests
{
    /// <summary>The payables report trees (program 2425) over the titles seeded for March and April 2031.</summary>
    [Collection("Belvebex")]
    public class RelContasPagarTests
    {
        private static void Gera(FormRelContasPagar tela)
        {
            // Generating must raise no message. Each message is cut at its first "   at", so a
            // stack trace does not swamp the failure text.
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens.Select(x => x.Split(new[] { "   at" }, StringSplitOptions.None)[0])));
        }

        [Fact]
        public void DueDateTreeGroupsTheOpenPayablesByMonthWithTheirTotals()
        {
            FormRelContasPagar tela = RelContasReceberTests.Abre<FormRelContasPagar>("2425", "GuiaVencto");
            Gera(tela);
            var grade = Tela.Campo<C1FlexDataTree>(tela, "fgVencto");
            // The cancelled title stays out; a month node totals its open balances (not yet due: no interest).
            Assert.Equal(new[]
            {
                "Total Geral|||700|700",
                "2031/March|||300|300", "|2031/March|P2425-1|100|100", "|2031/March|P2425-2|200|200",
                "2031/April|||400|400", "|2031/April|P2425-3|400|400",
            }, RelContasReceberTests.Linhas(grade, 1, 2, 3, 10, 11));
            // Visible row index 2 is title P2425-1, the first under the March node; columns 6 and
            // 8 give the supplier and the description.
            Assert.Equal("Transportes Teste|Frete de fevereiro", RelContasReceberTests.Linhas(grade, 6, 8)[2]);

            Tela.Clica(tela, "bt_contrair_Click");
            // Contracting hides the titles and leaves the total and month nodes; expanding brings
            // back all six rows.
            Assert.Equal(new[] { "Total Geral|700", "2031/March|300", "2031/April|400" }, RelContasReceberTests.Linhas(grade, 1, 10));
            Tela.Clica(tela, "bt_expandir_Click");
            Assert.Equal(6, RelContasReceberTests.Linhas(grade, 1).Length);
            tela.Close();
        }

        [Fact]
        public void SupplierTreeTakesThePeriodFromTheIssueDateWhenAsked()
        {
            FormRelContasPagar tela = RelContasReceberTests.Abre<FormRelContasPagar>("2425", "GuiaCliente");
            // Issued in February: the two titles due in March, whatever their due date.
            Tela.Campo<RadioButton>(tela, "RBEmissao").Checked = true;
            Tela.Campo<DateTimePicker>(tela, "data_inicial").Value = new DateTime(2031, 2, 1);
            Tela.Campo<DateTimePicker>(tela, "data_final").Value = new DateTime(2031, 2, 28);
            Gera(tela);
            var grade = Tela.Campo<C1FlexDataTree>(tela, "fgCliente");
            Assert.Equal(new[]
            {
                "Total Geral||300", "Transportes Teste||300", "|P2425-1|100", "|P2425-2|200",
            }, RelContasReceberTests.Linhas(grade, 1, 3, 9));
            tela.Close();
        }
    }
}
