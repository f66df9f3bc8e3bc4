/*
 * Runs FormEnvioNF through Tela.Roda with the program arguments, drives its buttons and dialogs,
 * and then checks the messages Roda returns together with the coml_mdfe and coml_nota rows left
 * behind. xUnit builds a new instance for each fact, so the constructor's reset runs before every
 * test, and each test starts with unsent manifests whatever ran before it.
 */
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Tests;
using Xunit;

namespace QuavoVex.Tests
{
    /// <summary>
    /// The MDF-e sender as the main program starts it (program 3001: -s -u -e -f) for company 1/1,
    /// in the test ambiente, with the seed's manifests 1 and 2 (valid keys) and 3 (a key whose
    /// check digit is wrong), sent through the MDF-e stand-in.
    /// </summary>
    public class FormEnvioNFTests
    {
        /// <summary>
        /// The -e1 and -f1 values match the empresa = 1 and filial = 1 filters that every query in
        /// this class uses.
        /// </summary>
        private static readonly string[] Argumentos = { "-sBELVEBEX", "-p3001", "-e1", "-f1", "-u1" };
        /// <summary>
        /// Sessao is the same name as the -s argument, so the assertions read the same session the
        /// form uses.
        /// </summary>
        private readonly ClasseBelvebex.ClasseBelvebex classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };

        public FormEnvioNFTests()
        {
            // This clears authorisation, protocol, receipt and XML for every manifest of 1/1, and
            // the test stops at once if DBdml reports failure.
            Assert.True(classe.DBdml("update coml_mdfe set mdfe_autorizada = 'N', protocolo = null, numero_protocolo = null, recibo = null, " +
                                     "xml_assinado = null, xml_procmdfe = null, codigo_barras_mdfe = null where empresa = 1 and filial = 1"));
        }

        /// <summary>
        /// The column text is concatenated into the query, so it can also be an expression, as the
        /// to_char check further down shows.
        /// </summary>
        private string Coluna(string coluna, int manifesto) =>
            classe.DBRetornaValor("select " + coluna + " from coml_mdfe where empresa = 1 and filial = 1 and manifesto = " + manifesto);

        [Fact]
        public void WithoutItsArgumentsTheProgramRefusesToRun()
        {
            // With -p, -e and -f missing, the first message collected is the parameter violation.
            Assert.Equal("Houve Violação nos Parâmetros.", Tela.Roda<FormEnvioNF>(new[] { "-sBELVEBEX", "-u1" }).First());
        }

        [Fact]
        public void EnviarLoteAuthorisesTheValidManifestsAndListsTheRefusedOne()
        {
            var mensagens = Tela.Roda<FormEnvioNF>(Argumentos, form =>
            {
                // The range fields come prefilled with 1 to 3, the seed's manifests, before the
                // lot is sent.
                Assert.Equal("1", Tela.Campo<TextBox>(form, "txtNFinicial").Text);
                Assert.Equal("3", Tela.Campo<TextBox>(form, "txtNFfinal").Text);
                Tela.Clica(form, "btGerarNFeLote_Click");
            });
            Assert.Contains(mensagens, m => m.Contains("ambiente de TESTES"));
            Assert.Contains("MDFE: 1 validado com sucesso!", mensagens);
            // Manifest 3 fails validation while the other two go through in the same lot.
            Assert.Contains("Erro ao validar manifesto.", mensagens);
            Assert.Equal("S", Coluna("mdfe_autorizada", 1));
            Assert.Equal("S", Coluna("mdfe_autorizada", 2));
            Assert.StartsWith("942", Coluna("numero_protocolo", 1));
            Assert.Contains("<mdfeProc", Coluna("xml_procmdfe", 2));
            // The expression yields "1" only when a barcode was stored for manifest 1.
            Assert.Equal("1", Coluna("to_char(length(codigo_barras_mdfe) > 0)", 1));
            // The refused manifest keeps 'N', so one failure does not mark it as authorised.
            Assert.Equal("N", Coluna("mdfe_autorizada", 3));
        }

        [Fact]
        public void TheLotStaysInsideItsRangeAndTheTestAmbienteAsksFirst()
        {
            var mensagens = Tela.Roda<FormEnvioNF>(Argumentos, form =>
            {
                // A final number of 0 falls below the initial one and brings the "não pode ser
                // menor" message.
                Tela.Campo<TextBox>(form, "txtNFfinal").Text = "0";
                Tela.Clica(form, "btGerarNFeLote_Click");
                // A final number of 51 is past the manifests that exist and brings the "excede"
                // message.
                Tela.Campo<TextBox>(form, "txtNFfinal").Text = "51";
                Tela.Clica(form, "btGerarNFeLote_Click");
                // The range 1 to 2 is valid, but answering No to the test-ambiente question stops
                // the send, so manifest 1 stays 'N'.
                Tela.Campo<TextBox>(form, "txtNFfinal").Text = "2";
                Tela.Clica(form, "btGerarNFeLote_Click");
            }, m => DialogResult.No);
            Assert.Contains(mensagens, m => m.Contains("não pode ser menor"));
            Assert.Contains(mensagens, m => m.Contains("excede o número de Manifestos"));
            Assert.Contains(mensagens, m => m.Contains("ambiente de TESTES"));
            Assert.Equal("N", Coluna("mdfe_autorizada", 1));
        }

        [Fact]
        public void ConsultarFetchesTheAnswerOfAManifestSentUnderAReceipt()
        {
            // The stored key is reused as the Id of the signed XML, so the stored XML carries
            // manifest 2's own key.
            string chave = Coluna("chave_mdfe", 2);
            // Only manifest 2 gets a receipt and a signed XML, so the consultation has exactly one
            // manifest to look up.
            Assert.True(classe.DBdml("update coml_mdfe set recibo = '421000000000001', xml_assinado = '<MDFe xmlns=\"http://www.portalfiscal.inf.br/mdfe\">" +
                                     "<infMDFe Id=\"MDFe" + chave + "\" versao=\"3.00\"><emit><CNPJ>00000000000191</CNPJ></emit></infMDFe></MDFe>' " +
                                     "where empresa = 1 and filial = 1 and manifesto = 2"));
            Tela.Roda<FormEnvioNF>(Argumentos, form => Tela.Clica(form, "btConsultaLote_Click"));
            Assert.Equal("S", Coluna("mdfe_autorizada", 2));
            Assert.Contains("<nProt>", Coluna("protocolo", 2));
            Assert.Equal("N", Coluna("mdfe_autorizada", 1));
        }

        [Fact]
        public void XmlDeCancelamentoWritesTheStoredCancellationOfTheNote()
        {
            // Note 101 is marked authorised and given a stored cancellation XML for the button to
            // write out.
            Assert.True(classe.DBdml("update coml_nota set nfe_autorizada = 'S', situacao = 1, xml_cancelamento = '<procCancNFe>101</procCancNFe>' " +
                                     "where empresa = 1 and filial = 1 and nota_fiscal = 101"));
            string arquivo = "c:\\Belvebex\\NFe\\XML de Cancelamento\\Canc_101_1.xml";
            // The old file is removed first so that the read below sees only what this run writes.
            File.Delete(arquivo);
            Tela.Roda<FormEnvioNF>(Argumentos, form => Tela.Clica(form, "btGerarXMLCancelamento_Click"), dialogo: dialogo =>
            {
                var campos = dialogo.Controls.OfType<TextBox>().ToList();
                // The first two text boxes, in control order, receive the note 101 and the series
                // 1.
                campos[0].Text = "101";
                campos[1].Text = "1";
                dialogo.DialogResult = DialogResult.OK;
            });
            // A leading byte order mark is trimmed before the file text is compared.
            Assert.Equal("<procCancNFe>101</procCancNFe>", File.ReadAllText(arquivo).Trim('\uFEFF'));
            // The constructor resets only coml_mdfe, so note 101 is put back here.
            Assert.True(classe.DBdml("update coml_nota set nfe_autorizada = 'N', situacao = 0, xml_cancelamento = null where empresa = 1 and filial = 1 and nota_fiscal = 101"));
        }
    }
}
