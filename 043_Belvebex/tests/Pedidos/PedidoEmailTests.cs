using System;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using Xunit;

namespace Belvebex.Pedidos.Tests
{
    /// <summary>The store order (program 4615) mailed to its customer with the PDF its report writes.</summary>
    [Collection("Belvebex")]
    public class PedidoEmailTests
    {
        [Fact]
        public void EmailDoPedidoLevaOPdfQueORelatorioGrava()
        {
            string pdf = @"C:\Belvebex\Pedidos\4615001.pdf";
            File.Delete(pdf);
            string caixa = "/tmp/belvebex-mail/new";
            var antes = Directory.GetFiles(caixa);
            FormPedidoLoja tela = Tela.Abre<FormPedidoLoja>("4615");
            Tela.Campo<Control>(tela, "pdNumero").Text = "4615001";
            Tela.Clica(tela, "button3_Click");
            Tela.Sim = true;
            try
            {
                Tela.Clica(tela, "btEnviaEmail_Click");
            }
            finally
            {
                Tela.Sim = false;
            }
            Assert.Contains("E-mail do pedido enviado com sucesso!.", Tela.Mensagens);

            // The report runtime wrote the order's PDF where the screen reads it, and the mail carries it.
            string conteudo = File.ReadAllText(pdf, System.Text.Encoding.GetEncoding("iso-8859-1"));
            Assert.StartsWith("%PDF-1.4", conteudo);
            Assert.Contains("rel1993.rep", conteudo);
            Assert.Contains("p_pedido=4615001", conteudo);
            string mensagem = "";
            for (int i = 0; i < 50 && mensagem.Length == 0; i++, Thread.Sleep(100))
                mensagem = Directory.GetFiles(caixa).Except(antes).Select(File.ReadAllText).FirstOrDefault(m => m.Contains("Pedido 4615001")) ?? "";
            Assert.Contains("compras@bompreco.example", mensagem);
            Assert.Contains(Convert.ToBase64String(File.ReadAllBytes(pdf)), mensagem.Replace("\r\n", "").Replace("\n", ""));
            // Mono's MailMessage keeps its attachments open: the file goes, so that a later order's PDF is a new one.
            File.Delete(pdf);
            tela.Close();
        }
    }
}
