/*
 * Drives the contract form through Tela. The first tab's query lists the contract that has an ART,
 * and the second tab's query lists the one without it.
 */
using Belvebex.Telas.Tests;
using DevExpress.XtraTab;
using Xunit;

namespace _2520.Tests
{
    /// <summary>2520, contracts with and without ART, on the rows of db/pending/007_seed.sql and 028_seed.sql.</summary>
    public class Fm2520Tests
    {
        [Fact]
        public void ConsultarOnEachTabFillsItsGrid()
        {
            using (var tela = new Tela(new Fm2520()))
            {
                tela.Clica("BtConsulta");
                Assert.StartsWith("1|2520001|" + System.DateTime.Today + "|Mercado Bom Preço Ltda|12345678000190|Rua das Flores, 100|", tela.Linhas("GdMargemContrib")[0]);
                Assert.Contains("|ART-2520-001|¤500.00|¤6,000.00|", tela.Linhas("GdMargemContrib")[0]);
                Assert.DoesNotContain(tela.Linhas("GdMargemContrib"), l => l.Contains("2520002"));
                // With the second tab selected, the same button fills gridControl1 instead, and
                // the contract left out of the first grid appears there.
                tela.Campo<XtraTabControl>("tcRelatorio").SelectedTabPageIndex = 1;
                tela.Clica("BtConsulta");
                Assert.Equal(new[] { "1|1|2520002|" + System.DateTime.Today + "|Padaria Central ME|P2334B" }, tela.Linhas("gridControl1"));
            }
        }
    }
}
