/*
 * Logs in once through Tela.Entra and starts each program number from the main form, checking that
 * no message box comes up and that a visible form of the expected type is left open.
 */
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace Belvebex.Administracao.Tests
{
    [Collection("Belvebex")]
    public class AbreTelasTests
    {
        [Theory]
        [InlineData("1", typeof(Form0001))]
        [InlineData("555", typeof(Form0555))]
        [InlineData("1585", typeof(Form1585))]
        [InlineData("1791", typeof(Form1791))]
        [InlineData("9801", typeof(Form2259))]
        [InlineData("9802", typeof(FormAgendaEvvanor))]
        [InlineData("9803", typeof(FormSACEmail))]
        public void EachScreenOpensFromTheMainFormByItsNumber(string programa, System.Type tipo)
        {
            Tela.Entra();
            Tela.Responde(() => Belvebex.Default.ExecutaPrograma(programa));
            Assert.Empty(Tela.Mensagens);
            Assert.Contains(Application.OpenForms.Cast<Form>(), f => f.GetType() == tipo && f.Visible);
        }
    }
}
