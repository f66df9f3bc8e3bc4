/*
 * Tests for the cash-flow forecast screen, run against database rows that the static constructor
 * seeds once for all three tests. The seed is an opening balance of 1000 on account 2, a forecast
 * credit of 700, a receivable of 400 and a payable of 250, all three falling on the 20th of the
 * current month. Each test opens program 4610 with Tela.Abre and reads its grids with Tela.Campo.
 * It picks out rows by that shared date, so anything else already in the month does not change the
 * checks.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using C1.Win.C1FlexGrid;
using Xunit;

namespace Belvebex.Caixa.Tests
{
    /// <summary>The cash-flow forecast (program 4610): model 1 of the current month.</summary>
    [Collection("Belvebex")]
    public class FluxoCaixaTests
    {
        /// <summary>
        /// The 20th of the current month as dd/MM/yyyy. The same text goes into the SQL through
        /// to_date with dd/mm/yyyy and is compared with the grids' date cells, so the format has to
        /// suit both uses.
        /// </summary>
        private static readonly string Dia = new DateTime(DateTime.Today.Year, DateTime.Today.Month, 20).ToString("dd/MM/yyyy");

        /// <summary>
        /// Runs once, before the first test of the class. Each delete clears the previous run's
        /// rows by code 9701 or by title, so the inserts do not pile up. Clearing every opening
        /// balance of empresa 1 leaves only the 1000 row, which is what the 1.000,00 check in the
        /// by-date test depends on.
        /// </summary>
        static FluxoCaixaTests()
        {
            Tela.Executa("delete from finc_fluxo_caixa_previsao where codigo = 9701");
            Tela.Executa("delete from crec_titulo where titulo = 'FX-R'");
            Tela.Executa("delete from cpag_titulo where titulo = 'FX-P'");
            Tela.Executa("delete from finc_fluxo_caixa_saldo_inicial where empresa = 1");
            Tela.Executa("insert into finc_fluxo_caixa_saldo_inicial (empresa, filial, conta, descricao, saldo) values (1, 1, 2, 'Movimento', 1000)");
            Tela.Executa("insert into finc_fluxo_caixa_previsao (empresa, filial, conta, descricao, vencto, credito, debito, codigo) values (1, 1, 2, 'Aluguel recebido', to_date('" + Dia + "','dd/mm/yyyy'), 700, 0, 9701)");
            Tela.Executa("insert into crec_titulo (empresa, filial, titulo, cliente, emissao, vencto, valor, saldo) values (1, 1, 'FX-R', 10, sysdate, to_date('" + Dia + "','dd/mm/yyyy'), 400, 400)");
            Tela.Executa("insert into cpag_titulo (empresa, filial, titulo, titulo_padrao, fornecedor, emissao, vencto, situacao, valor, saldo, moeda, total_nota) values (1, 1, 'FX-P', 'FX-P', 20, sysdate, to_date('" + Dia + "','dd/mm/yyyy'), 0, 250, 250, 1, 250)");
        }

        /// <summary>
        /// Rows start at 1, so row 0 is never read. Each kept row becomes its chosen columns joined
        /// by "|", and an empty cell gives "". For example, columns 3 and 7 of the payable row give
        /// "FX-P|250,00".
        /// </summary>
        private static string[] Linhas(C1FlexGrid grade, Func<int, bool> filtro, params int[] colunas) =>
            Enumerable.Range(1, grade.Rows.Count - 1).Where(filtro).Select(i => string.Join("|", colunas.Select(c => Convert.ToString(grade[i, c])))).ToArray();

        [Fact]
        public void ModelOneListsTheMonthsForecastsReceivablesAndPayables()
        {
            var tela = Tela.Abre<FormFluxoCaixa>("4610");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            var fluxo = Tela.Campo<C1FlexGrid>(tela, "_fluxo");
            // The Replace strips "Caixa de " from the expected strings, so the first expected row
            // starts with the account's name. An empty field between two "|" is the side (credit
            // or debit) that the row does not use.
            Assert.Equal(new[] { "Caixa de Itaú Movimento|9701|Aluguel recebido|700,00||1", "Contas a receber|FX-R|Cliente Teste|400,00||2", "Contas a pagar|FX-P|Transportes Teste||250,00|3" }
                .Select(l => l.Replace("Caixa de ", "")),
                Linhas(fluxo, i => Convert.ToString(fluxo[i, 5]) == Dia, 2, 3, 4, 6, 7, 9));
            // The last row totals the credits and debits of every row above it.
            double credito = Enumerable.Range(1, fluxo.Rows.Count - 2).Sum(i => Convert.ToString(fluxo[i, 6]) == "" ? 0 : Convert.ToDouble(fluxo[i, 6]));
            // The format string is applied with the current culture, the same way the grid's total
            // is shown. If the month held only the seeded credits, 700 + 400 = 1100 would have to
            // read "1.100,00".
            Assert.Equal(credito.ToString("###,###,##0.00"), Convert.ToString(fluxo[fluxo.Rows.Count - 1, 6]));
            tela.Close();
        }

        [Fact]
        public void TheFlowByDateStartsFromTheOpeningBalance()
        {
            var tela = Tela.Abre<FormFluxoCaixa>("4610");
            // The by-date grid belongs to the GuiaFluxo tab, so that tab is selected before its
            // button's handler is called.
            Tela.Campo<C1.Win.C1Command.C1DockingTab>(tela, "c1DockingTab1").SelectedTab = Tela.Campo<C1.Win.C1Command.C1DockingTabPage>(tela, "GuiaFluxo");
            Tela.Clica(tela, "BTFluxo_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            var flex = Tela.Campo<C1FlexGrid>(tela, "_flex");
            // The last column holds each date's closing balance. The columns between 3 and this
            // one hold the movements.
            int ultima = flex.Cols.Count - 1;
            // Row 1, column 2 is the flow's starting balance, 1000 from the seeded opening
            // balance. Its cell note breaks that figure down by account.
            Assert.Equal("1.000,00", Convert.ToString(flex[1, 2]));
            Assert.Contains("2-Itaú Movimento: 1000,00", ((CellNote)flex.GetCellRange(1, 2, 1, 2).UserData).Text);
            // Each date carries the balance before it and after its movements; the next date starts from that.
            int dia = Enumerable.Range(1, flex.Rows.Count - 1).Single(i => Convert.ToString(flex[i, 1]) == Dia);
            // Range(3, ultima - 3) covers columns 3 to ultima - 1, the movement columns only.
            // Empty cells are dropped, leaving the three seeded amounts in column order.
            string[] movimentos = Enumerable.Range(3, ultima - 3).Select(c => Convert.ToString(flex[dia, c])).Where(v => v != "").ToArray();
            Assert.Equal(new[] { "700,00", "400,00", "250,00" }, movimentos);
            // The closing balance is the opening balance plus 700 + 400 − 250 = 850, compared to 2
            // decimal places.
            Assert.Equal(Convert.ToDouble(flex[dia, 2]) + 850, Convert.ToDouble(flex[dia, ultima]), 2);
            // The carry-over to the next date is checked only when the seeded date is not the last
            // row.
            if (dia + 1 < flex.Rows.Count)
                Assert.Equal(Convert.ToString(flex[dia, ultima]), Convert.ToString(flex[dia + 1, 2]));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void DoubleClickOnAPayableOpensIt()
        {
            var tela = Tela.Abre<FormFluxoCaixa>("4610");
            var fluxo = Tela.Campo<C1FlexGrid>(tela, "_fluxo");
            // Selects the payable's row in column 3, the title column, before the double-click
            // handler runs.
            fluxo.Select(Enumerable.Range(1, fluxo.Rows.Count - 1).Single(i => Convert.ToString(fluxo[i, 3]) == "FX-P"), 3);
            Tela.Responde(() => Tela.Chama(tela, "_fluxo_BeforeDoubleClick", fluxo, null));
            // Single requires the double-click to have left exactly one payable query form open.
            var pagar = Application.OpenForms.OfType<FormConsultaTituloPagar>().Single();
            Assert.Equal("FX-P", Tela.Campo<Control>(pagar, "TxtFiltroTitulo").Text);
            Tela.Responde(pagar.Close);
            Tela.Responde(tela.Close);
        }
    }
}
