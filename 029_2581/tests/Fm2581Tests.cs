/*
 * Drives the stock turnover form through Tela and checks the stock, sales and production figures
 * that one query returns for a single product.
 */
using Belvebex.Telas.Tests;
using DevExpress.XtraEditors;
using Xunit;

namespace _2581.Tests
{
    /// <summary>2581, stock turnover, on the rows of db/pending/007_seed.sql, 010_seed.sql and 029_seed.sql.</summary>
    public class Fm2581Tests
    {
        [Fact]
        public void ConsultarGivesStockSalesAndProductionOfEachProduct()
        {
            using (var tela = new Tela(new Fm2581()))
            {
                // The product filter is set before the query, so the grid holds only that
                // product's row.
                tela.Campo<LookUpEdit>("CbProduto").EditValue = "P2334A";
                tela.Clica("BtConsulta");
                Assert.Equal(new[] { "P2334A|Café Torrado 500g|UN|40|14|14|4.67|1.08|200|5.6|40|0|0|" + System.DateTime.Today }, tela.Linhas("GdMargemContrib"));
            }
        }
    }
}
