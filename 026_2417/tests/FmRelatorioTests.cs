/*
 * Opens FmRelatorio through Tela, clicks its query button and checks the rows of GdMargemContrib
 * against the seeded data, with no message shown on the way.
 */
using Belvebex.Telas.Tests;
using Xunit;

namespace _2417.Tests
{
    /// <summary>2417, service calls by technician, on the rows of db/pending/007_seed.sql and 026_seed.sql.</summary>
    public class FmRelatorioTests
    {
        [Fact]
        public void ConsultarGroupsTheCallsByTechnician()
        {
            using (var tela = new Tela(new FmRelatorio()))
            {
                tela.Clica("BtConsulta");
                Assert.Empty(tela.Mensagens);
                // The type and technician group rows carry only their label and the 150 shown in
                // the call row's column.
                Assert.Equal(new[]
                {
                    "TIPO: Corretiva|||||||150|",
                    "TÉCNICO: Técnico João|||||||150|",
                    "1|Mercado Bom Preço Ltda|PD-77|2417001|Frete|300|2|150|ABERTA"
                }, tela.Linhas("GdMargemContrib"));
            }
        }
    }
}
