/*
 * Runs the DownloadXml form in this process through Programa.Roda with launcher-style arguments,
 * against a ServidorFocusNFe started on the configured URL, and checks the messages shown, the
 * requests the server recorded and the XML file written. xUnit builds a new instance of this class
 * for each test, so each test gets its own server, disposed in Dispose. The third test blanks the
 * token of company 1/1 and puts it back in a finally block, so that the other tests still find it.
 */
using System;
using System.Configuration;
using System.IO;
using Belvebex.Tests;
using FocusNFe;
using Xunit;

namespace DownloadXml.Tests
{
    /// <summary>
    /// Runs DownloadXml's form as its caller starts it (-s session -u user -e company -f branch -c
    /// key) against the seeded company 1/1 and the Focus NF-e stand-in.
    /// </summary>
    public class DownloadXmlTests : IDisposable
    {
        private const string Chave = "42261200000000000191550010000000011000000012";
        /// <summary>
        /// Shared by all tests for direct SQL on the session's database.
        /// </summary>
        private static readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };
        private readonly ServidorFocusNFe focus = new ServidorFocusNFe(ConfigurationManager.AppSettings["UrlFocusNFe"]);

        public void Dispose()
        {
            focus.Dispose();
        }

        [Fact]
        public void ConfirmsShowsAndSavesTheReceivedInvoice()
        {
            string arquivo = @"c:\Belvebex\NFe\" + Chave + ".xml";
            // Deleted first so that the file read at the end can only come from this run;
            // File.Delete does not throw when the file is absent.
            File.Delete(arquivo);
            var form = new Form1();

            var mensagens = Programa.Roda(form, "-sBELVEBEX", "-u1", "-e1", "-f1", "-c" + Chave);

            Assert.Contains("Ambiente: TESTES.", form.Text);
            // The confirmation answer comes first, then the invoice data, in the order the message
            // boxes were shown.
            Assert.Equal(2, mensagens.Count);
            // Each message is the key, a newline, then the JSON body the form received.
            Assert.Equal(Chave + "\n{\"chave_nfe\":\"" + Chave + "\",\"tipo\":\"confirmacao\",\"status\":\"registrado\"}", mensagens[0]);
            Assert.StartsWith(Chave + "\n{\"chave_nfe\":\"" + Chave + "\",\"cnpj_emitente\":\"00000000000191\"", mensagens[1]);
            Assert.Contains("\"manifestacao_destinatario\":\"confirmacao\"", mensagens[1]);
            // Each recorded request reads method, path, token and body; the token is the one
            // restored for company 1/1 further down.
            Assert.Equal("POST nfes_recebidas/" + Chave + "/manifesto token-belvebex {\"tipo\":\"confirmacao\"}", focus.Requisicoes[0]);
            Assert.Contains("<infNFe Id=\"NFe" + Chave + "\"", File.ReadAllText(arquivo));
        }

        [Fact]
        public void StopsWithoutSessionUserCompanyOrBranch()
        {
            // The -f branch argument is left out.
            var mensagens = Programa.Roda(new Form1(), "-sBELVEBEX", "-u1", "-e1", "-c" + Chave);

            Assert.Equal("Houve Violação nos Parâmetros.", mensagens[0]);
            Assert.Empty(focus.Requisicoes);
        }

        [Fact]
        public void StopsWithoutNFeSettingsOrToken()
        {
            // Branch 9 has no NFe settings, so the message names company 1/9.
            var semCadastro = Programa.Roda(new Form1(), "-sBELVEBEX", "-u1", "-e1", "-f9", "-c" + Chave);
            Assert.Contains("empresa 1/9. Utilize o programa 2 para cadastrar as informações para NFe", semCadastro[0]);

            Assert.True(Classe.DBdml("update sist_empresa set token_focus = null where empresa = 1 and filial = 1"));
            try
            {
                var semToken = Programa.Roda(new Form1(), "-sBELVEBEX", "-u1", "-e1", "-f1", "-c" + Chave);
                Assert.Equal(new[] { "Informe o Token no cadastro da empresa" }, semToken);
            }
            finally
            {
                Classe.DBdml("update sist_empresa set token_focus = 'token-belvebex' where empresa = 1 and filial = 1");
            }
            // Neither run got as far as calling the server.
            Assert.Empty(focus.Requisicoes);
        }
    }
}
