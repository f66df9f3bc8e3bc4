/*
 * Opens each listed cash screen by its program number and requires it to be visible with no
 * message. The generic Tela.Abre is called through reflection because the form type arrives from
 * InlineData as a runtime Type.
 */
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using Xunit;

namespace Belvebex.Caixa.Tests
{
    [Collection("Belvebex")]
    public class AbreTelasTests
    {
        [Theory]
        [InlineData("4616", typeof(FormPracaCobranca))]
        [InlineData("4602", typeof(FormBanco))]
        [InlineData("2524", typeof(FormRecPag))]
        [InlineData("9520", typeof(FormIndicadores))]
        [InlineData("1097", typeof(FormReceitaDespesa))]
        [InlineData("4610", typeof(FormFluxoCaixa))]
        public void OpensFromTheMainForm(string programa, System.Type tipo)
        {
            Form tela = (Form)typeof(Tela).GetMethod("Abre").MakeGenericMethod(tipo).Invoke(null, new object[] { programa });
            Assert.True(tela.Visible && Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            tela.Close();
        }
    }
}
