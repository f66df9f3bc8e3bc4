/*
 * Checks the stock report form through the Tela harness. One test filters by a product and
 * compares its single grid row of stock and price columns. The other previews the printout and
 * compares its first and last lines.
 */
using System.Linq;
using Belvebex.Telas.Tests;
using DevExpress.XtraEditors;
using Xunit;

namespace _2389.Tests
{
    /// <summary>2389, products with stock and sale price, on the rows of db/pending/007_seed.sql and 010_seed.sql.</summary>
    public class FmRelatorioTests
    {
        [Fact]
        public void ConsultarListsTheChosenProductWithItsStockAndPrices()
        {
            using (var tela = new Tela(new FmRelatorio()))
            {
                Assert.Contains("Café Torrado 500g (P2334A)", tela.Campo<LookUpEdit>("CbProduto").Items.Cast<object>().Select(i => i.ToString()));
                tela.Campo<LookUpEdit>("CbProduto").EditValue = "P2334A";
                tela.Clica("BtConsulta");
                Assert.Equal(new[] { "P2334A|Café Torrado 500g|UN|50|200|40|¤9.50|¤14.00|" + System.DateTime.Today + "|¤9.80" }, tela.Linhas("GdMargemContrib"));
            }
        }

        [Fact]
        public void ImprimirPreviewsTheGridUnderTheFormTitle()
        {
            using (var tela = new Tela(new FmRelatorio()))
            {
                tela.Clica("BtConsulta");
                tela.Clica("simpleButton1");
                // Splitting on NewLine gives the page's lines: the first holds the form title and
                // the print date, and the last holds the page counter and the footer text.
                string[] pagina = tela.Impressao.Split(new[] { System.Environment.NewLine }, System.StringSplitOptions.None);
                Assert.Equal(tela.Form.Text + "    Data: " + System.DateTime.Today.ToShortDateString(), pagina[0]);
                Assert.Contains("Café Torrado 500g", tela.Impressao);
                Assert.Equal("Pág. 1 / 1    © belvebex.example", pagina.Last());
            }
        }
    }
}
