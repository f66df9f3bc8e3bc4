using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Belvebex.Tests;
using Xunit;

namespace QuavoVex.Tests
{
    /// <summary>
    /// Boleto.exe for company 1/1, user 1: the account is picked in the main program's FormGrade
    /// (shown modal), then the main program's FormBoleto prints the title's slip to PDF.
    /// </summary>
    public class BoletoTests
    {
        [Fact]
        public void WithoutItsArgumentsTheProgramRefusesToRun()
        {
            Assert.Equal("Houve Violação nos Parâmetros.", Tela.Roda<Boleto>(new[] { "-sBELVEBEX", "-t101/1" }).First());
        }

        [Fact]
        public void TheSlipOfTheTitleIsPrintedWithTheAccountPicked()
        {
            Boleto boleto = null;
            string listadas = null;
            Tela.Roda<Boleto>(new[] { "-sBELVEBEX", "-u1", "-e1", "-f1", "-t101/1" }, dialogo: grade =>
            {
                listadas = Tela.Campo<string>(grade, "sql");
                grade.GetType().GetField("_codigoSelecionado").SetValue(grade, "7");
                grade.GetType().GetField("_filialSelecionada").SetValue(grade, 1);
                grade.DialogResult = DialogResult.OK;
            }, prepara: form => boleto = form);
            Assert.Contains("from cont_conta_banco where empresa = 1 and cnb <> 0", listadas);
            Form slip = Tela.Campo<Form>(boleto, "FormBoleto");
            Assert.Equal(7, Tela.Campo<int>(slip, "_contaCorrente"));
            Assert.Equal("101/1", Tela.Campo<string>(slip, "tituloAvulso"));
            Assert.True(Tela.Campo<bool>(slip, "gerarPDF"));
            Assert.Equal("\"C:\\belvebex\\Boleto.pdf\"", Tela.Campo<string>(slip, "localPDF"));
        }
    }
}
