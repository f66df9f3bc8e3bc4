/*
 * Drives the payroll tree report screen through its dates, report type and employee filters, and
 * checks the visible grid rows after each generation and expansion. Linhas turns the grid's
 * visible rows into strings of chosen columns joined by '|', so a whole expansion level compares
 * as one list; the other report tests reuse it.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using C1.Win.C1FlexGrid;
using Xunit;

namespace Belvebex.Arvores.Tests
{
    /// <summary>The payroll tree report (program 2218) over the payrolls seeded for March and April 2031.</summary>
    [Collection("Belvebex")]
    public class RelatFolhaPagtoTests
    {
        /// <summary>
        /// Grid row 0 is skipped, and grid row i is checked against DataGridView row i - 1, so only
        /// the rows the tree leaves shown are counted. Each row becomes its cells in the given
        /// columns joined by '|', with an empty cell giving an empty field, as in "Total
        /// Geral|||6000|480|5520".
        /// </summary>
        internal static string[] Linhas(C1FlexGrid grade, params int[] colunas) =>
            Enumerable.Range(1, grade.Rows.Count - 1).Where(i => ((DataGridView)grade).Rows[i - 1].Visible)
                .Select(i => string.Join("|", colunas.Select(c => Convert.ToString(grade[i, c])))).ToArray();

        [Fact]
        public void PayrollTreeTotalsTheEventsPerEmployee()
        {
            FormRelatFolhaPagtoArvore tela = Tela.Abre<FormRelatFolhaPagtoArvore>("2218");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Tela.Campo<DateTimePicker>(tela, "data_inicial").Value = new DateTime(2031, 3, 1);
            Tela.Campo<DateTimePicker>(tela, "data_final").Value = new DateTime(2031, 4, 30);
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            var grade = Tela.Campo<C1FlexGrid>(tela, "fg");
            // The tree opens on its grand total; each click shows one level more.
            Assert.Equal(new[] { "Total Geral|||6000|480|5520" }, Linhas(grade, 1, 2, 6, 9, 10, 11));
            Tela.Clica(tela, "bt_expandir_Click");
            // Each employee row is column 9 less column 10: 2000 - 160 = 1840 and 4000 - 320 =
            // 3680. The grand total adds them: 6000 - 480 = 5520.
            Assert.Equal(new[] { "Total Geral|||6000|480|5520", "101 - ANA|||2000|160|1840", "102 - BRUNO|||4000|320|3680" }, Linhas(grade, 1, 2, 6, 9, 10, 11));
            Tela.Clica(tela, "bt_expandir_Click");
            Assert.Equal(new[]
            {
                "Total Geral|||6000|480|5520",
                "101 - ANA|||2000|160|1840", "|101 - ANA|1|2000||2000", "|101 - ANA|2||160|-160",
                "102 - BRUNO|||4000|320|3680", "|102 - BRUNO|1|4000||4000", "|102 - BRUNO|2||320|-320",
            }, Linhas(grade, 1, 2, 6, 9, 10, 11));

            // Monthly view of one employee, from March only: the events of each month it covers.
            Tela.Campo<ComboBox>(tela, "cbTipoRel").SelectedValue = 1m;
            Tela.Campo<ComboBox>(tela, "cbCliente").SelectedValue = 101m;
            // Ending on 31 March halves ANA's figures to 1000 and 80, and column 5 then carries
            // the month, 03/2031.
            Tela.Campo<DateTimePicker>(tela, "data_final").Value = new DateTime(2031, 3, 31);
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            Tela.Clica(tela, "bt_expandir_Click");
            Tela.Clica(tela, "bt_expandir_Click");
            Assert.Equal(new[] { "Total Geral||||1000|80|920", "101 - ANA||||1000|80|920", "|101 - ANA|03/2031|1|1000||1000", "|101 - ANA|03/2031|2||80|-80" },
                Linhas(grade, 1, 2, 5, 6, 9, 10, 11));
            tela.Close();
        }
    }
}
