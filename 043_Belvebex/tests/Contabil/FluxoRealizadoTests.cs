using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using Belvebex.View;
using C1.Win.C1FlexGrid;
using Xunit;

namespace Belvebex.Contabil.Tests
{
    /// <summary>The realised cash flow (program 9524) over the bank movements seeded for March and April 2019.</summary>
    [Collection("Belvebex")]
    public class FluxoRealizadoTests
    {
        internal static string[] Linhas(C1FlexGrid grade, params int[] colunas) =>
            Enumerable.Range(1, grade.Rows.Count - 1)
                .Select(i => string.Join("|", colunas.Select(c => Convert.ToString(grade[i, c]).Trim()))).ToArray();

        /// <summary>Double-clicks a row of the realised flow (by its code or title) and reads the detail window it opens.</summary>
        private static string[] Detalhe(FormFluxoRealizado tela, C1FlexGrid grade, string codigo, int coluna)
        {
            int linha = Enumerable.Range(1, grade.Rows.Count - 1).First(i => Convert.ToString(grade[i, 1]) == codigo || Convert.ToString(grade[i, 2]) == codigo);
            ((DataGridView)grade).CurrentCell = ((DataGridView)grade).Rows[linha - 1].Cells[coluna];
            string[] lido = null;
            var leitor = new Timer { Interval = 100 };
            leitor.Tick += (s, e) =>
            {
                var detalhe = Application.OpenForms.OfType<FormFluxoRealizadoDetails>().FirstOrDefault(f => f.Visible);
                if (detalhe == null)
                    return;
                lido = Linhas(Tela.Campo<C1FlexGrid>(detalhe, "fg"), 1, 2, 4, 5);
                detalhe.Close();
            };
            leitor.Start();
            Tela.Responde(() => Tela.Chama(tela, "FluxoRealizado_BeforeDoubleClick", grade, null));
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            leitor.Stop();
            leitor.Dispose();
            return lido;
        }

        [Fact]
        public void PeriodFlowSumsEachCostAccountAndOpensItsMovements()
        {
            FormFluxoRealizado tela = Tela.Abre<FormFluxoRealizado>("9524");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Tela.Campo<DateTimePicker>(tela, "data_inicial").Value = new DateTime(2019, 3, 1);
            Tela.Campo<DateTimePicker>(tela, "data_final").Value = new DateTime(2019, 3, 31);
            Tela.Clica(tela, "btFluxoPeriodo_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            var grade = Tela.Campo<C1FlexGrid>(tela, "fg");
            string[] linhas = Linhas(grade, 1, 2, 4);
            // Revenue accounts first, then expenses, then what has no cost account; the result sums the first level.
            Assert.Equal(new[] { "2|Receitas|305,00", "21|Vendas|305,00", "1|Despesas|-120,00", "11|Energia|-120,00" }, linhas.Take(4));
            Assert.Equal(new[] { "0|Movimentos sem Conta de Custos|-10,00", "0|Títulos sem Conta de Custos|-30,00" }, linhas.Skip(4).Take(2).OrderBy(l => l));
            Assert.Contains("|RESULTADO|145,00", linhas);

            // The detail of a cost account lists its share of each movement of the period.
            Assert.Equal(new[] { "2 - Itaú Movimento|12/03/2019|-120,00|CT-P1", "|TOTAL|-120,00|" }, Detalhe(tela, grade, "11", 2));
            Assert.Equal(new[] { "2 - Itaú Movimento|15/03/2019|-30,00|CT-P2", "|TOTAL|-30,00|" }, Detalhe(tela, grade, "Títulos sem Conta de Custos", 2));
            Assert.Equal(new[] { "2 - Itaú Movimento|20/03/2019|-10,00|", "|TOTAL|-10,00|" }, Detalhe(tela, grade, "Movimentos sem Conta de Custos", 2));
            tela.Close();
        }

        [Fact]
        public void YearFlowSplitsTheMonthsAndDrillsDownByMonth()
        {
            FormFluxoRealizado tela = Tela.Abre<FormFluxoRealizado>("9524");
            Tela.Campo<TextBox>(tela, "tbAno").Text = "2019";
            Tela.Clica(tela, "btDREFinanceiro_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            var grade = Tela.Campo<C1FlexGrid>(tela, "fg");
            // Code, title, March, April and the year.
            Assert.Equal("11|Energia|-120,00|-5,00|-125,00", Linhas(grade, 1, 2, 6, 7, 16).Single(l => l.StartsWith("11|")));
            // April (column 7) of the account holds only the fee booked to it.
            Assert.Equal(new[] { "2 - Itaú Movimento|02/04/2019|-5,00|", "|TOTAL|-5,00|" }, Detalhe(tela, grade, "11", 7));
            tela.Close();
        }
    }
}
