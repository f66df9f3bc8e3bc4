/*
 * Drives form Fm2357 through the Tela helper, which finds controls by name, clicks buttons, calls
 * methods, reads grid rows as '|'-joined strings and keeps the messages shown. DoisMeses sets the
 * start date to the first day of the previous month and runs the query, leaving the end date as
 * the form sets it. The tests check the pivot's columns and values, grouping and ungrouping, the
 * Excel export, a missing date, and a start without the launcher's arguments.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Telas.Tests;
using DevExpress.XtraEditors;
using Xunit;

namespace _2357.Tests
{
    /// <summary>2357, monthly sales by product, on the notes of db/seed.sql and db/pending/025_seed.sql.</summary>
    public class Fm2357Tests
    {
        private static Tela DoisMeses()
        {
            var tela = new Tela(new Fm2357());
            // In any March, for example, this gives 1 February.
            tela.Campo<DateEdit>("EdDataIni").DateTime = new DateTime(DateTime.Today.Year, DateTime.Today.Month, 1).AddMonths(-1);
            tela.Clica("BtConsulta");
            return tela;
        }

        [Fact]
        public void ConsultarSumsEachProductByMonthInTheMonthsOrder()
        {
            using (var tela = DoisMeses())
            {
                var grade = tela.Campo<DataGridView>("pivotGridControl1");
                var titulos = grade.Columns.Cast<DataGridViewColumn>().Select(c => c.HeaderText).ToList();
                DateTime anterior = new DateTime(DateTime.Today.Year, DateTime.Today.Month, 1).AddMonths(-1);
                Assert.Equal("Produto", titulos[0]);
                // The first month column is headed by the last day of the previous month in short
                // date format.
                Assert.StartsWith(anterior.AddMonths(1).AddDays(-1).ToString("d") + " | Vl. Unitário", titulos[1]);
                Assert.Equal("Total | Vl. Total", titulos.Last());
                var linhas = tela.Linhas("pivotGridControl1");
                // Two product rows plus the Total Geral row.
                Assert.Equal(3, linhas.Count);
                Assert.StartsWith("Açúcar Cristal 1kg|||", linhas[0]);
                // Café: 12 × 4 gives 48 in the first month and 14 × 10 gives 140 in the second,
                // formatted in the current culture's currency and number styles.
                Assert.Equal(new[] { "Café Torrado 500g", (12m).ToString("c2"), (4m).ToString("n2"), (48m).ToString("c2"), (14m).ToString("c2"), (10m).ToString("n2"), (140m).ToString("c2") },
                    linhas[1].Split('|').Take(7));
                Assert.EndsWith("|" + (263m).ToString("c2"), linhas[2]);
                Assert.StartsWith("Total Geral|", linhas[2]);
                Assert.Empty(tela.Mensagens);
            }
        }

        [Fact]
        public void AgruparLeavesTheTotalsAndDesagruparShowsTheProductsAgain()
        {
            using (var tela = DoisMeses())
            {
                tela.Clica("BtAgrupar");
                // Grouping leaves only the totals row.
                Assert.Single(tela.Linhas("pivotGridControl1"));
                tela.Clica("BtDesagrupar");
                Assert.Equal(3, tela.Linhas("pivotGridControl1").Count);
            }
        }

        [Fact]
        public void ExcelWritesThePivotAsShown()
        {
            using (var tela = DoisMeses())
            {
                var planilha = tela.Excel();
                Assert.StartsWith("Produto|", planilha[0]);
                Assert.StartsWith("Café Torrado 500g|", planilha[2]);
                // The header line plus the three rows shown on screen.
                Assert.Equal(4, planilha.Count);
                Assert.Equal(new[] { "Relatório exportado com sucesso" }, tela.Mensagens);
            }
        }

        [Fact]
        public void ConsultarWithoutADateOnlyWarns()
        {
            using (var tela = new Tela(new Fm2357()))
            {
                // Only the end date is cleared; the start date keeps its value.
                tela.Campo<DateEdit>("EdDataFim").EditValue = null;
                tela.Clica("BtConsulta");
                Assert.Equal(new[] { "Favor informar as datas!" }, tela.Mensagens);
                Assert.Empty(tela.Linhas("pivotGridControl1"));
            }
        }

        [Fact]
        public void WithoutTheLauncherArgumentsItWarnsAndStops()
        {
            // Empty user, company and branch, with abrir false so that Load runs only when called
            // below.
            using (var tela = new Tela(new Fm2357(), usuario: "", empresa: "", filial: "", abrir: false))
            {
                // Invokes the form's Load handler by name.
                tela.Chama("Fm2333_Load");
                Assert.Equal(new[] { "O programa Belvebex não está ativo!" }, tela.Mensagens);
            }
        }
    }
}
