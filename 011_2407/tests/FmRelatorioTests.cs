/*
 * Drives the report form through the Tela harness against seeded data. Each test builds a fresh
 * form inside a using block, so it is disposed even when an assertion fails. It then reads lookup
 * items, sets editor values, clicks buttons and inspects grid rows, Excel lines, printed text and
 * Mensagens. Controls are found by name strings, so renaming one on the form breaks these tests at
 * run time, not at compile time.
 */
using System.Linq;
using Belvebex.Telas.Tests;
using DevExpress.XtraEditors;
using DevExpress.XtraTab;
using Xunit;

namespace _2407.Tests
{
    /// <summary>2407, the service-order report, on the service order 2417001 of db/seed.sql.</summary>
    public class FmRelatorioTests
    {
        /// <summary>
        /// Reads the named LookUpEdit's Items and maps each to its ToString text, giving the
        /// display names the assertions compare against.
        /// </summary>
        private static string[] Itens(Tela tela, string combo) =>
            tela.Campo<LookUpEdit>(combo).Items.Cast<object>().Select(i => i.ToString()).ToArray();

        [Fact]
        public void LoadShowsCompanyAndUserAndFillsTheFilterLists()
        {
            using (var tela = new Tela(new FmRelatorio()))
            {
                Assert.EndsWith("Empresa: Belvebex     Usuário: ADMIN", tela.Form.Text);
                Assert.Contains("Técnico João", Itens(tela, "CbTecnico"));
                Assert.Contains("Belvebex", Itens(tela, "CbFilial"));
                Assert.Contains("Corretiva", Itens(tela, "CbTipoOS"));
            }
        }

        [Fact]
        public void ChoosingAGroupListsItsSubgroups()
        {
            using (var tela = new Tela(new FmRelatorio()))
            {
                Assert.Empty(Itens(tela, "CbSubGrupo"));
                // The subgroup list is empty until a group is chosen; the group value is set as
                // the string "1".
                tela.Campo<LookUpEdit>("CbGrupo").EditValue = "1";
                Assert.Contains("Porcelanato", Itens(tela, "CbSubGrupo"));
            }
        }

        /// <summary>
        /// Each case pairs a tab index with the grid on that tab and the start of one expected row.
        /// For example, index 1 expects gridControl1 to hold a row beginning S2480|Frete.
        /// </summary>
        [Theory]
        [InlineData(0, "GdMargemContrib", "2417001|")]
        [InlineData(1, "gridControl1", "S2480|Frete|Técnico João|2")]
        [InlineData(2, "gridControl2", "Técnico João|")]
        [InlineData(3, "gridControl3", "Frete|2")]
        public void ConsultarFillsTheGridOfTheTab(int aba, string grade, string inicio)
        {
            using (var tela = new Tela(new FmRelatorio()))
            {
                tela.Campo<XtraTabControl>("tcRelatorio").SelectedTabPageIndex = aba;
                tela.Clica("BtConsulta");
                Assert.Contains(tela.Linhas(grade), l => l.StartsWith(inicio));
                Assert.Empty(tela.Mensagens);
            }
        }

        [Fact]
        public void OrderNumberFilterKeepsOnlyThatOrder()
        {
            using (var tela = new Tela(new FmRelatorio()))
            {
                tela.Campo<TextEdit>("TxtOS").EditValue = "999";
                tela.Clica("BtConsulta");
                Assert.Empty(tela.Linhas("GdMargemContrib"));
            }
        }

        [Fact]
        public void ExcelAndPrintTakeTheShownRows()
        {
            using (var tela = new Tela(new FmRelatorio()))
            {
                tela.Clica("BtConsulta");
                Assert.Contains(tela.Excel(), l => l.Contains("Frete"));
                // Print is reached through the control named simpleButton1, and its output must
                // carry the footer text.
                tela.Clica("simpleButton1");
                Assert.Contains("© belvebex.example", tela.Impressao);
            }
        }
    }
}
