using System;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using C1.Win.C1Command;
using DataTree;
using Xunit;

namespace Belvebex.Relatorios.Tests
{
    /// <summary>The receivables report trees (program 952) over the titles seeded for March 2031.</summary>
    [Collection("Belvebex")]
    public class RelContasReceberTests
    {
        /// <summary>Opens the report on a tab, every filter on its "all" entry, over March and April 2031.</summary>
        internal static T Abre<T>(string programa, string guia) where T : Form
        {
            T tela = Tela.Abre<T>(programa);
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens.Select(x => x.Split(new[] { "   at" }, StringSplitOptions.None)[0])));
            Tela.Campo<DateTimePicker>(tela, "data_inicial").Value = new DateTime(2031, 3, 1);
            Tela.Campo<DateTimePicker>(tela, "data_final").Value = new DateTime(2031, 4, 30);
            var pagina = Tela.Campo<C1DockingTabPage>(tela, guia);
            ((TabControl)pagina.Parent).SelectedTab = pagina;
            return tela;
        }

        internal static string[] Linhas(C1FlexDataTree grade, params int[] colunas) =>
            Enumerable.Range(1, grade.Rows.Count - 1).Where(i => ((DataGridView)grade).Rows[i - 1].Visible)
                .Select(i => string.Join("|", colunas.Select(c => Convert.ToString(grade[i, c])))).ToArray();

        [Fact]
        public void DueDateTreeGroupsTheOpenTitlesByMonthWithTheirTotals()
        {
            FormRelContasReceber tela = Abre<FormRelContasReceber>("952", "GuiaVencto");
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens.Select(x => x.Split(new[] { "   at" }, StringSplitOptions.None)[0])));
            var grade = Tela.Campo<C1FlexDataTree>(tela, "fgVencto");
            // The cancelled title stays out; a month node totals its open balances (not yet due: no interest).
            Assert.Equal(new[]
            {
                "Total Geral|||700|700",
                "2031/March|||300|300", "|2031/March|R952-1|100|100", "|2031/March|R952-2|200|200",
                "2031/April|||400|400", "|2031/April|R952-3|400|400",
            }, Linhas(grade, 1, 2, 3, 10, 11));

            // Contracting leaves the month nodes; expanding shows the titles again.
            Tela.Clica(tela, "bt_contrair_Click");
            Assert.Equal(new[] { "Total Geral|700", "2031/March|300", "2031/April|400" }, Linhas(grade, 1, 10));
            Tela.Clica(tela, "bt_expandir_Click");
            Assert.Equal(6, Linhas(grade, 1).Length);
            tela.Close();
        }
    }
}
