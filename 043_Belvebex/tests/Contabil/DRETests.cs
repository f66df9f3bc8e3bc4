/*
 * Opens the income statement by cost plan for March 2019 and checks the gross revenue line and the
 * sector row that carries the seeded title of 500. It then shows that the same title drops out
 * when the period is taken by issue date.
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
    /// <summary>The income statement by cost plan (program 9521) over the receivable due in March 2019.</summary>
    [Collection("Belvebex")]
    public class DRETests
    {
        /// <summary>
        /// Reads the grid through its DataGridView rows, joining each row's cells after the first
        /// with "|".
        /// </summary>
        private static string[] Linhas(C1FlexGrid grade) =>
            ((DataGridView)grade).Rows.Cast<DataGridViewRow>()
                .Select(l => string.Join("|", l.Cells.Cast<DataGridViewCell>().Skip(1).Select(c => Convert.ToString(c.Value)))).ToArray();

        [Fact]
        public void StatementPutsTheTitlesOfThePeriodOnTheirSectorAccounts()
        {
            FormDRE tela = Tela.Abre<FormDRE>("9521");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Tela.Campo<DateTimePicker>(tela, "pdBaixaIni").Value = new DateTime(2019, 3, 1);
            Tela.Campo<DateTimePicker>(tela, "pdBaixaFin").Value = new DateTime(2019, 3, 31);
            Tela.Clica(tela, "btTitulosEmitidos_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            string[] linhas = Linhas(Tela.Campo<C1FlexGrid>(tela, "fg"));
            Assert.Contains("|RECEITA BRUTA (+)|RECEITA BRUTA (+)|R$ 500,00", linhas);
            Assert.Contains(linhas, l => l.StartsWith("Comercial|") && l.Contains("Venda de tintas") && l.EndsWith("500,00"));

            // By issue date the title falls in February, outside the period.
            Tela.Campo<ComboBox>(tela, "cbTipoPeriodo").SelectedValue = "2";
            Tela.Clica(tela, "btTitulosEmitidos_Click");
            // Rerun with period type "2", gross revenue is now R$ 0,00.
            Assert.Contains("|RECEITA BRUTA (+)|RECEITA BRUTA (+)|R$ 0,00", Linhas(Tela.Campo<C1FlexGrid>(tela, "fg")));
            tela.Close();
        }
    }
}
