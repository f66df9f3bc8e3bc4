/*
 * Tests for the yearly cost and expense report, program 1097, over titles of 2017 seeded once in
 * the static constructor. The seed is a receivable of 900 in March and two payables, 200 on 10/03
 * and 300 on 15/04, each split 100% to cost account 11; only the first payable is settled. Gera
 * opens the screen on a given tab, sets the period to the whole of 2017 and a date filter, and
 * runs the query. Each test then reads that tab's grid: monthly totals, grouped totals,
 * settlements, and the entry-by-entry analysis with its double-click.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using C1.Win.C1Command;
using C1.Win.C1FlexGrid;
using Xunit;

namespace Belvebex.Caixa.Tests
{
    /// <summary>Cost and expense for the year (program 1097) over titles of 2017.</summary>
    [Collection("Belvebex")]
    public class ReceitaDespesaTests
    {
        static ReceitaDespesaTests()
        {
            // The settlements and cost-account splits are cleared before their titles, and every
            // table is keyed by the RD- prefix.
            Tela.Executa("delete from cpag_titulo_pagto where titulo like 'RD-%'");
            Tela.Executa("delete from cpag_titulo_conta_custo where titulo like 'RD-%'");
            Tela.Executa("delete from cpag_titulo where titulo like 'RD-%'");
            Tela.Executa("delete from crec_titulo where titulo like 'RD-%'");
            Tela.Executa("insert into crec_titulo (empresa, filial, titulo, cliente, emissao, vencto, valor, saldo) values (1, 1, 'RD-R1', 10, to_date('01/03/2017','dd/mm/yyyy'), to_date('12/03/2017','dd/mm/yyyy'), 900, 900)");
            // Each tuple gives a title, its issue and due date, and its value. The value is
            // concatenated into the SQL as an integer.
            foreach (var (titulo, dia, valor) in new[] { ("RD-P1", "10/03/2017", 200), ("RD-P2", "15/04/2017", 300) })
            {
                Tela.Executa("insert into cpag_titulo (empresa, filial, titulo, titulo_padrao, fornecedor, emissao, vencto, situacao, valor, saldo, moeda, total_nota) values (1, 1, '" + titulo + "', '" + titulo + "', 20, to_date('" + dia + "','dd/mm/yyyy'), to_date('" + dia + "','dd/mm/yyyy'), 0, " + valor + ", " + valor + ", 1, " + valor + ")");
                // A 100% share gives account 11 the whole value of each payable.
                Tela.Executa("insert into cpag_titulo_conta_custo (empresa, filial, titulo, conta_custo, percentual) values (1, 1, '" + titulo + "', 11, 100)");
            }
            // Only RD-P1 gets a settlement, so only its 200 can show on the financial tab.
            Tela.Executa("insert into cpag_titulo_pagto (empresa, filial, titulo, fornecedor, data_baixa, data_sistema, valor_pago, juros, multa, descontos, despesas, cartorio, filial_conta, conta, tipo_baixa, login) values (1, 1, 'RD-P1', 20, to_date('10/03/2017','dd/mm/yyyy'), sysdate, 200, 0, 0, 0, 0, 0, 1, 2, 1, 1)");
        }

        /// <summary>
        /// Selects the tab, sets the period to 01/01/2017–31/12/2017, sets the date filter (1
        /// unless given), runs the query and fails on any message.
        /// </summary>
        private static FormReceitaDespesa Gera(string guia, decimal filtrarData = 1)
        {
            var tela = Tela.Abre<FormReceitaDespesa>("1097");
            Tela.Campo<C1DockingTab>(tela, "c1DockingTab1").SelectedTab = Tela.Campo<C1DockingTabPage>(tela, guia);
            Tela.Campo<DateTimePicker>(tela, "data_inicial").Value = new DateTime(2017, 1, 1);
            Tela.Campo<DateTimePicker>(tela, "data_final").Value = new DateTime(2017, 12, 31);
            Tela.Campo<ComboBox>(tela, "cbFiltrarData").SelectedValue = filtrarData;
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            return tela;
        }

        [Fact]
        public void TheYearSumsEachCostAccountByMonth()
        {
            var tela = Gera("GuiaSintetico");
            var fg = Tela.Campo<C1FlexGrid>(tela, "fg");
            // Single requires exactly one row for account 11.
            int energia = Enumerable.Range(1, fg.Rows.Count - 1).Single(i => Convert.ToString(fg[i, 5]) == "11 - Energia");
            // Month m of the period is in column 4 + 2m, its share of the month in the column after it.
            Assert.Equal(new[] { 0m, 200m, 300m }, new[] { 8, 10, 12 }.Select(c => Convert.ToDecimal(fg[energia, c])));

            // From mid-March to March of the next year the twelve months show, April second.
            Tela.Campo<DateTimePicker>(tela, "data_inicial").Value = new DateTime(2017, 3, 15);
            // This period runs from 15/03/2017 to 10/03/2018. March becomes month 1 (column 6) and
            // April month 2, so April's 300 moves into column 8.
            Tela.Campo<DateTimePicker>(tela, "data_final").Value = new DateTime(2018, 3, 10);
            // The query runs again on the same open screen and grid, so the account's row is
            // looked up again afterwards.
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            energia = Enumerable.Range(1, fg.Rows.Count - 1).Single(i => Convert.ToString(fg[i, 5]) == "11 - Energia");
            Assert.Equal(300m, Convert.ToDecimal(fg[energia, 8]));
            // Range(6, 24) covers columns 6 to 29: two columns for each of the twelve months, and
            // all of them must be visible.
            Assert.All(Enumerable.Range(6, 24), c => Assert.True(fg.Cols[c].Visible));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void TheGroupedTabSumsTheEntriesOfEachAccount()
        {
            var tela = Gera("GuiaAgrupador");
            var grade = Tela.Campo<C1FlexGrid>(tela, "fgAgrupador");
            // Column 6 holds the account and column 7 its sum: 200 + 300 = 500.
            Assert.Contains("11 - Energia|500,00", Enumerable.Range(1, grade.Rows.Count - 1).Select(i => grade[i, 6] + "|" + grade[i, 7]));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void TheFinancialTabSumsTheSettlementsByAccount()
        {
            // The settlements are read by their date only.
            var tela = Gera("GuiaFinanceiro", 6);
            // Filter value 6 reads settlements by their date. Only RD-P1 has one, so account 11
            // shows 200.
            var grade = Tela.Campo<C1FlexGrid>(tela, "fgFinanceiro");
            // Range(3, 6) joins columns 3 to 8 of each row.
            Assert.Contains("Despesa|11|Energia|2|Itaú Movimento|200,00",
                Enumerable.Range(1, grade.Rows.Count - 1).Select(i => string.Join("|", Enumerable.Range(3, 6).Select(c => Convert.ToString(grade[i, c])))));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void TheAnalysisListsTheEntriesUnderTheirAccountsAndOpensThem()
        {
            var tela = Gera("GuiaAnalitico");
            var flex = Tela.Campo<C1FlexGrid>(tela, "_flex");
            // Column 8 holds the document number. Single requires exactly one row for RD-P1.
            int linha = Enumerable.Range(1, flex.Rows.Count - 1).Single(i => Convert.ToString(flex[i, 8]) == "RD-P1");
            Assert.Equal("11 - Energia|11 - Energia|Transportes Teste|10/03/2017|200,00|1|1",
                string.Join("|", new[] { 2, 6, 7, 9, 11, 13, 14 }.Select(c => Convert.ToString(flex[linha, c]))));
            // Selects the document cell of RD-P1 before the double-click handler runs.
            flex.Select(linha, 8);
            Tela.Responde(() => Tela.Chama(tela, "ReceitaDespesa_BeforeDoubleClick", flex, null));
            // Single requires exactly one payable query form to be open, filtered on RD-P1.
            var pagar = Application.OpenForms.OfType<FormConsultaTituloPagar>().Single();
            Assert.Equal("RD-P1", Tela.Campo<Control>(pagar, "TxtFiltroTitulo").Text);
            Tela.Responde(pagar.Close);
            // With revenue shown, the totals close the grid under Valor (column 11), not under Docto (8).
            Tela.Responde(() => Tela.Campo<CheckBox>(tela, "Check_receitas").Checked = true);
            // Checking the revenue box must not show any message.
            Assert.Empty(Tela.Mensagens);
            // The grid's last three rows are the revenue total, the expense total and the result,
            // in that order.
            var totais = new[] { flex.Rows.Count - 3, flex.Rows.Count - 2, flex.Rows.Count - 1 };
            Assert.Equal(new[] { "Total receitas|", "Total despesas|", "Resultado|" }, totais.Select(i => flex[i, 1] + "|" + flex[i, 8]));
            // The result in column 11 must equal revenue minus expenses from the two rows above
            // it.
            Assert.Equal(Convert.ToDecimal(flex[totais[0], 11]) - Convert.ToDecimal(flex[totais[1], 11]), Convert.ToDecimal(flex[totais[2], 11]));
            Tela.Responde(tela.Close);
        }
    }
}
