/*
 * Checks the three statements of the accounting statements screen against the 2022 entries. Each
 * test drives one button through Gera and compares every grid row with its expected text. A row is
 * its cells joined by "|", with values in Brazilian number format, and Meses fills out a row's
 * twelve months.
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
    /// <summary>
    /// The accounting statements of program 9522 over branch 1's entries of 2022 (db/pending/043dre_seed.sql):
    /// 500 of cash carried in from December 2021, a sale of 1000 and labour of 300 and 50 (on 31 January) in
    /// January, energy of 200 owed in February and paid in March; branch 2's sale of 9999 stays out.
    /// </summary>
    [Collection("Belvebex")]
    public class DREContabilTests
    {
        /// <summary>
        /// Opens the screen, sets the year to 2022 and, when given, the groups field, then runs the
        /// handler named by botao. It reads the grid from row 1 and column 1, so the header row and
        /// the first column are left out, and closes the form before returning.
        /// </summary>
        private static string[] Gera(string botao, string grupos = null)
        {
            FormDREContabil tela = Tela.Abre<FormDREContabil>("9522");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Tela.Campo<TextBox>(tela, "tbAno").Text = "2022";
            if (grupos != null)
                Tela.Campo<TextBox>(tela, "tbGrupos").Text = grupos;
            Tela.Clica(tela, botao);
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            C1FlexGrid grade = Tela.Campo<C1FlexGrid>(tela, "fg");
            string[] linhas = Enumerable.Range(1, grade.Rows.Count - 1)
                .Select(i => string.Join("|", Enumerable.Range(1, grade.Cols.Count - 1).Select(c => Convert.ToString(grade[i, c]).Trim()))).ToArray();
            Tela.Responde(tela.Close);
            // A row whose cells are all blank becomes "", so separator rows compare as empty
            // strings.
            return linhas.Select(l => l.Trim('|').Length == 0 ? "" : l).ToArray();
        }

        /// <summary>
        /// Meses("0,00", "200,00") gives those two values followed by ten more "0,00".
        /// </summary>
        private static string Meses(params string[] valores) =>
            string.Join("|", valores.Concat(Enumerable.Repeat("0,00", 12 - valores.Length)));

        [Fact]
        public void BalanceSheetCarriesEachMonthsBalanceAndShowsLiabilitiesPositive()
        {
            string[] linhas = Gera("btBalanco_Click");
            // Cash of 500 carried in, plus 1000, less 300 and 50, gives 1.150,00 in January and
            // February. Paying the 200 of energy in March leaves 950,00 for the rest of the year.
            string caixa = "1.150,00|1.150,00|" + string.Join("|", Enumerable.Repeat("950,00", 10));
            Assert.Equal(new[]
            {
                "1|Ativo|S|" + caixa,
                "101|Caixa|A|" + caixa,
                "",
                "2|Passivo|S|" + Meses("0,00", "200,00"),
                "201|Fornecedores|A|" + Meses("0,00", "200,00"),
            }, linhas);
        }

        [Fact]
        public void StatementListsTheGroupsInTheirOrderAndSumsTheirSyntheticAccounts()
        {
            // Energy counts in February, when it was owed. The result adds each month: -350,00 in
            // January, -200,00 in February, -550,00 in all.
            string[] linhas = Gera("BtGerarConsulta_1_Click");
            Assert.Equal(new[]
            {
                "5|Despesas gerenciais|S|" + Meses("0,00", "-200,00") + "|-200,00",
                "501|Energia|A|" + Meses("0,00", "-200,00") + "|-200,00",
                "",
                "4|Custos dos serviços|S|" + Meses("-350,00") + "|-350,00",
                "401|Mão de obra|A|" + Meses("-350,00") + "|-350,00",
                "",
                "|RESULTADO|S|" + Meses("-350,00", "-200,00") + "|-550,00",
            }, linhas);
        }

        [Fact]
        public void SecondModelShowsTheChosenFirstDigitsWithTheirResult()
        {
            // Groups "3,4" choose revenue and costs, so 1000 less 350 gives a result of 650,00.
            // The extra first column holds the code on analytic rows only.
            string[] linhas = Gera("btDREcontabilmodelo2_Click", "3,4");
            Assert.Equal(new[]
            {
                "|3|Receitas|S|" + Meses("1.000,00") + "|1.000,00",
                "301|301|Vendas de serviços|A|" + Meses("1.000,00") + "|1.000,00",
                "|4|Custos dos serviços|S|" + Meses("-350,00") + "|-350,00",
                "401|401|Mão de obra|A|" + Meses("-350,00") + "|-350,00",
                "",
                "|RESULTADO|||" + Meses("650,00") + "|650,00",
            }, linhas);
        }
    }
}
