/*
 * Runs FormBoleto through Tela.Roda with the session, user, company and branch arguments, pointing
 * it through NoFocus at a local Focus NF-e server. The constructor refills that server with two
 * NF-e and one CT-e dated today and empties nfe_compras, so every test starts from the same three
 * keys and no stored rows. Tests click handlers by name and then check the server's manifestations
 * and requests, the grid _gridResumo2, the database through ClasseBelvebex, or files the program
 * writes. Message boxes get Yes unless a test answers otherwise.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using FocusNFe;
using Newtonsoft.Json.Linq;
using Xunit;

namespace Belvebex.Tests
{
    /// <summary>
    /// BelvebexCompras as the main program starts it (-s -u -e -f, -m1 from its timer) for company
    /// 1/1 (CNPJ 00000000000191, token token-belvebex), against the Focus NF-e stand-in on this
    /// machine holding two NF-e of a supplier and one CT-e issued to the company.
    /// </summary>
    public class FormBoletoTests
    {
        /// <summary>
        /// Access keys of the documents the server holds; grid rows and stored rows are looked up
        /// by these exact strings.
        /// </summary>
        private const string Nfe1 = "42240511222333000181550010000001011000001011";
        private const string Nfe2 = "42240511222333000181550010000001021000001020";
        private const string Cte = "42240544555666000199570010000000071000000070";
        /// <summary>
        /// The four required arguments; the timer test adds -m1.
        /// </summary>
        private static readonly string[] Argumentos = { "-sBELVEBEX", "-u1", "-e1", "-f1" };
        /// <summary>
        /// A separate session used to check and clean nfe_compras outside the form.
        /// </summary>
        private readonly ClasseBelvebex.ClasseBelvebex classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };
        // One server for the whole run: the program's HTTP connections outlive each test.
        private static readonly ServidorFocusNFe focus = new ServidorFocusNFe("http://127.0.0.1:18431/v2/");

        /// <summary>
        /// xUnit builds an instance per test, so this resets the shared server's manifestations and
        /// received list and adds the three documents again each time.
        /// </summary>
        public FormBoletoTests()
        {
            focus.Manifestos.Clear();
            focus.Recebidos.Clear();
            // Today's date at 10:00 with a -03:00 offset, so every document is always issued
            // today.
            string hoje = DateTime.Now.ToString("yyyy-MM-dd") + "T10:00:00-03:00";
            // Both NF-e share one issuer and the CT-e has another, so the grid shows two different
            // formatted CNPJs.
            foreach (var (tipo, chave, emitente) in new[] { ("nfe", Nfe1, "11222333000181"), ("nfe", Nfe2, "11222333000181"), ("cte", Cte, "44555666000199") })
                focus.Recebidos.Add(new JObject
                {
                    ["tipo"] = tipo, ["chave"] = chave, ["cnpj_destinatario"] = "00000000000191", ["nome_emitente"] = "FORNECEDOR " + emitente,
                    ["documento_emitente"] = emitente, ["valor_total"] = "1234.50", ["data_emissao"] = hoje
                });
            // Empties the stored documents so counts and lookups see only what the current test
            // stores.
            Assert.True(classe.DBdml("delete from nfe_compras"));
        }

        /// <summary>
        /// Points the program at the stand-in as its setting UrlFocusNFe does (Mono's settings of
        /// the test process can't be relied on after the first form).
        /// </summary>
        private static void NoFocus(FormBoleto form) =>
            typeof(FormBoleto).GetField("url_focus", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).SetValue(form, "http://127.0.0.1:18431/v2/");

        /// <summary>
        /// The summary grid filled by Consultar; column 0 holds the key.
        /// </summary>
        private static C1.Win.C1FlexGrid.C1FlexGrid Grade(Form form) => Tela.Campo<C1.Win.C1FlexGrid.C1FlexGrid>(form, "_gridResumo2");

        [Fact]
        public void WithoutSessionOrUserTheProgramRefusesToRun()
        {
            // Without -s and -u the form refuses to start, and the first captured message is that
            // refusal.
            var mensagens = Tela.Roda<FormBoleto>(new[] { "-e1", "-f1" });
            Assert.Equal("Houve Violação nos Parâmetros.", mensagens.First());
        }

        [Fact]
        public void StartedByTheTimerItAcknowledgesEveryNoteStillPending()
        {
            // With -m1 the form acts on its own, and both NF-e must end up with "ciencia" on the
            // server.
            Tela.Roda<FormBoleto>(Argumentos.Concat(new[] { "-m1" }).ToArray(), prepara: NoFocus);
            Assert.Equal("ciencia", focus.Manifestos[Nfe1]);
            Assert.Equal("ciencia", focus.Manifestos[Nfe2]);
        }

        [Fact]
        public void ConsultarStoresTheReceivedDocumentsAndListsThem()
        {
            // Nfe2 already has "ciencia", so it is listed as Completo while Nfe1 stays Parcial.
            focus.Manifestos[Nfe2] = "ciencia";
            Tela.Roda<FormBoleto>(Argumentos, form =>
            {
                Tela.Clica(form, "btConsultaNSU_Click2");
                var grade = Grade(form);
                // Each row joins columns 0, 2, 8 and 9: key, formatted issuer CNPJ, status and
                // type.
                var linhas = Enumerable.Range(1, grade.Rows.Count - 1).Select(l => grade.GetData(l, 0) + " " + grade.GetData(l, 2) + " " + grade.GetData(l, 8) + " " + grade.GetData(l, 9)).ToList();
                Assert.Contains(Nfe1 + " 11.222.333/0001-81 Parcial NFE", linhas);
                Assert.Contains(Nfe2 + " 11.222.333/0001-81 Completo NFE", linhas);
                Assert.Contains(Cte + " 44.555.666/0001-99 Completo CTE", linhas);
            }, m => DialogResult.No, prepara: NoFocus);
            // All three documents are stored for company 1 branch 1, and answering No leaves Nfe1
            // without a manifestation.
            Assert.Equal("3", classe.DBRetornaValor("select to_char(count(*)) from nfe_compras where empresa = 1 and filial = 1"));
            Assert.False(focus.Manifestos.ContainsKey(Nfe1));
        }

        [Fact]
        public void ConsultarGoesOnAfterAStoredVersionAbove65535()
        {
            // Stores Nfe1 with version 70000, above 65535, the largest unsigned 16-bit value; the
            // query must still go on and store the CT-e.
            Assert.True(classe.DBdml("insert into nfe_compras (empresa, filial, chave, versao, tipo) values (1, 1, '" + Nfe1 + "', 70000, 'NFE')"));
            Tela.Roda<FormBoleto>(Argumentos, form => Tela.Clica(form, "btConsultaNSU_Click2"), m => DialogResult.No, prepara: NoFocus);
            Assert.Equal(Cte, classe.DBRetornaValor("select chave from nfe_compras where tipo = 'CTE'"));
        }

        [Fact]
        public void ChoosingAKeyAcknowledgesAPartialNoteAndOpensTheEntryOfACompleteOne()
        {
            focus.Manifestos[Nfe2] = "ciencia";
            // Deleting the log first means the wait below can only find the log written by this
            // run.
            File.Delete("ifrun60.log");
            Tela.Roda<FormBoleto>(Argumentos, form =>
            {
                Tela.Clica(form, "btConsultaNSU_Click2");
                var grade = Grade(form);
                foreach (string chave in new[] { Nfe1, Nfe2 })
                {
                    // Finds each key's row, selects it and clicks the grid as a user would.
                    int linha = Enumerable.Range(1, grade.Rows.Count - 1).First(l => (string)grade.GetData(l, 0) == chave);
                    grade.Select(linha, 0);
                    Tela.Clica(form, "_gridResumo2_Click");
                }
            }, m => m.StartsWith("Efetivar a manifestação de Ciência da operação das notas parciais") ? DialogResult.No : DialogResult.Yes, prepara: NoFocus);
            // Clicking the partial Nfe1 sends "ciencia" even though the prompt for all partial
            // notes was declined.
            Assert.Equal("ciencia", focus.Manifestos[Nfe1]);
            // Polls up to 50 times at 200 ms, about ten seconds, because the log can appear after
            // the click returns.
            for (int espera = 0; espera < 50 && !File.Exists("ifrun60.log"); espera++)
                System.Threading.Thread.Sleep(200);
            string log = File.ReadAllText("ifrun60.log");
            // The log must name form_transicao.fmx with program 832 and the complete Nfe2's key,
            // and never Nfe1's.
            Assert.Contains("form_transicao.fmx", log);
            Assert.Contains("P_PROGRAMA=832", log);
            Assert.Contains("p_chave=" + Nfe2, log);
            Assert.DoesNotContain("p_chave=" + Nfe1, log);
        }

        [Fact]
        public void EfetivarManifestoSendsTheChosenKind()
        {
            Tela.Roda<FormBoleto>(Argumentos, form =>
            {
                // Nfe1 gets "nao_realizada" and Nfe2 "confirmacao"; a request containing
                // "Desconhecemos a emissão" is also expected on the server.
                Tela.Campo<Control>(form, "tbChaveManifesta").Text = Nfe1;
                Tela.Campo<ComboBox>(form, "cbTipoManifesta").SelectedValue = "nao_realizada";
                Tela.Clica(form, "btManifesta_Click");
                Tela.Campo<Control>(form, "tbChaveManifesta").Text = Nfe2;
                Tela.Campo<ComboBox>(form, "cbTipoManifesta").SelectedValue = "confirmacao";
                Tela.Clica(form, "btManifesta_Click");
            }, prepara: NoFocus);
            Assert.Equal("nao_realizada", focus.Manifestos[Nfe1]);
            Assert.Equal("confirmacao", focus.Manifestos[Nfe2]);
            Assert.Contains(focus.Requisicoes, r => r.Contains("Desconhecemos a emissão"));
        }

        [Fact]
        public void AbrirDanfeDownloadsTheNotesPdfAndDescartarHidesItsXml()
        {
            // The DANFE is saved in the fixed NF-e folder under the key's name; deleting it first
            // proves this run downloads it.
            string pdf = "c:\\Belvebex\\NFe\\" + Nfe1 + ".pdf";
            File.Delete(pdf);
            var mensagens = Tela.Roda<FormBoleto>(Argumentos, form =>
            {
                Tela.Clica(form, "btConsultaNSU_Click2");
                var grade = Grade(form);
                grade.Select(Enumerable.Range(1, grade.Rows.Count - 1).First(l => (string)grade.GetData(l, 0) == Nfe1), 0);
                // Replacing "1020" with "1029" yields a key the server lacks, which must produce
                // the not-found message.
                Tela.Campo<Control>(form, "tbChaveManifesta").Text = Nfe2.Replace("1020", "1029");
                Tela.Clica(form, "btDanfe_Click");
                Tela.Campo<Control>(form, "tbChaveManifesta").Text = Nfe1;
                Tela.Clica(form, "btDanfe_Click");
                // When Descartar runs, both the selected grid row and the key field hold Nfe1; its
                // stored row is then expected to have descartado 'S'.
                Tela.Clica(form, "btDescartar_Click");
            }, prepara: NoFocus);
            Assert.Contains("Arquivo não encontrado no servidor", mensagens);
            // The file must start with the PDF signature and contain the note's DANFE text.
            Assert.StartsWith("%PDF", File.ReadAllText(pdf));
            Assert.Contains("DANFE " + Nfe1, File.ReadAllText(pdf));
            Assert.Equal("S", classe.DBRetornaValor("select descartado from nfe_compras where chave = '" + Nfe1 + "'"));
        }
    }
}
