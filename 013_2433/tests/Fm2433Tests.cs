/*
 * Checks Fm2433 grouping: after BtConsulta the grid must hold a date group row, one detail row and
 * a total row. BtAgrupar must leave only the group and total rows, and BtDesagrupar must bring
 * back all three.
 */
using Belvebex.Telas.Tests;
using Xunit;

namespace _2433.Tests
{
    /// <summary>2433, the sales follow-up, on the rows of db/pending/007_seed.sql and 013_seed.sql.</summary>
    public class Fm2433Tests
    {
        [Fact]
        public void ConsultarGroupsTheFollowUpsAndContraiExpandeHideAndShowThem()
        {
            using (var tela = new Tela(new Fm2433()))
            {
                tela.Clica("BtConsulta");
                var linhas = tela.Linhas("GdMargemContrib");
                Assert.Equal(new[]
                {
                    "Data: " + System.DateTime.Today + "||||||||||||",
                    "Mercado Bom Preço Ltda|Café Torrado 500g|Cliente pediu proposta|E-10|PR-20|OP-40|PD-30|São Paulo Capital|Varejo|Em negociação|Ana Vendedora|ADMIN|¤1,200.00",
                    "||||||||||||¤1,200.00"
                }, linhas);
                tela.Clica("BtAgrupar");
                // Collapsing hides only the detail row, linhas[1].
                Assert.Equal(new[] { linhas[0], linhas[2] }, tela.Linhas("GdMargemContrib"));
                tela.Clica("BtDesagrupar");
                Assert.Equal(linhas, tela.Linhas("GdMargemContrib"));
            }
        }
    }
}
