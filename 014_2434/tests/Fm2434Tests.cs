/*
 * Checks Fm2434 after BtConsulta: the note grid must show three nested group rows, two note rows
 * and a grand total. The two summary grids must carry the same totals per seller.
 */
using Belvebex.Telas.Tests;
using Xunit;

namespace _2434.Tests
{
    /// <summary>2434, the supervisor's commission on the invoicing, on the rows of db/pending/007_seed.sql.</summary>
    public class Fm2434Tests
    {
        [Fact]
        public void ConsultarFillsTheNotesAndBothSummaries()
        {
            using (var tela = new Tela(new Fm2434()))
            {
                tela.Clica("BtConsulta");
                Assert.Empty(tela.Mensagens);
                // The two notes add up to every group total: 80 + 150 = 230, 75 + 140 = 215, and
                // 1.5 + 2.8 = 4.30.
                Assert.Equal(new[]
                {
                    "Supervisor: Carlos Supervisor|||||¤230.00|¤215.00|¤215.00||¤4.30",
                    "Vendedor: Ana Vendedora|||||¤230.00|¤215.00|¤215.00||¤4.30",
                    "Nome Filial: Belvebex|||||¤230.00|¤215.00|¤215.00||¤4.30",
                    "1|" + System.DateTime.Today + "|2334002|5102|Padaria Central ME|80|75|75|2|1.5",
                    "1|" + System.DateTime.Today + "|2334001|5102|Mercado Bom Preço Ltda|150|140|140|2|2.8",
                    "|||||¤230.00|¤215.00|¤215.00||¤4.30"
                }, tela.Linhas("GdMargemContrib"));
                // gridControl1 holds one seller group, its single summary row and the total, so
                // the group and total lines repeat the same sums.
                Assert.Equal(new[] { "Vendedor: Ana Vendedora|¤230.00|¤215.00|¤215.00|¤4.30", "1|230|215|215|4.3", "|¤230.00|¤215.00|¤215.00|¤4.30" }, tela.Linhas("gridControl1"));
                Assert.Contains("1|230|215|215|4.3", tela.Linhas("gridControl2"));
            }
        }
    }
}
