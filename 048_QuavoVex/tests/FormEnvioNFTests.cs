/*
 * End-to-end tests that drive the sender form through reflection. A test prepares rows of
 * coml_nota with a shared database helper, opens the form with command-line style arguments, and
 * invokes its private click handlers. It then checks the database, the files written and the
 * messages collected. Most tests begin with Reinicia (101 and 102 unsent), Autoriza (101
 * authorised) or EnviaLote (101 sent as lot 1), so changes earlier tests made to the same rows
 * don't carry over. Dialogs the form opens are answered by the callback passed to NoFormulario.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Belvebex.Tests;
using Xunit;

namespace QuavoVex.Tests
{
    /// <summary>
    /// The sender as the main program starts it for company 1/1 (session BELVEBEX, user 1), in the
    /// test ambiente: the seed's notes 101 (complete) and 102 (no items) of series 1. Every message
    /// box is answered (Yes for the test-environment question unless told otherwise).
    /// </summary>
    public class FormEnvioNFTests
    {
        /// <summary>
        /// Shared database handle for setup and assertions, on the same session name the form
        /// receives through its -s argument.
        /// </summary>
        private static readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };

        /// <summary>
        /// Reads a public or private instance field by name. For an unknown name GetField returns
        /// null, and the GetValue call then throws NullReferenceException.
        /// </summary>
        private static object Le(object objeto, string nome) =>
            objeto.GetType().GetField(nome, BindingFlags.NonPublic | BindingFlags.Instance | BindingFlags.Public).GetValue(objeto);

        /// <summary>Runs the action on the sender as the main program starts it (program 3000); returns the messages shown.</summary>
        private static List<string> NoFormulario(Action<FormEnvioNF> acao, DialogResult resposta = DialogResult.Yes, Action<Form> dialogo = null, string usuario = "1") =>
            Tela.Roda<FormEnvioNF>(new[] { "-sBELVEBEX", "-p3000", "-e1", "-f1", "-u" + usuario }, acao, m => resposta, dialogo);

        /// <summary>Note 101 authorised under a DPEC receipt, as a sent lot leaves it.</summary>
        private static void Autoriza()
        {
            // Resets first so keys or DPEC lot data left by other tests are cleared before 101 is
            // marked authorised.
            Reinicia();
            // Sets only what the authorised-note paths read: the flag, not printed, no e-mail
            // date, a DPEC receipt, and a minimal NFe XML. The XML export tests compare their
            // output files against this XML.
            Assert.True(Classe.DBdml("update coml_nota set nfe_autorizada = 'S', impressa = 'N', envio_email = null, lote_recibo_id_dpec = '900000000000001', " +
                                     "xml_nfe = '<NFe><infNFe Id=\"NFe101\"/></NFe>' where empresa = 1 and filial = 1 and nota_fiscal = 101"));
        }

        /// <summary>"Consultar NFs Aut." for notes 101 to 102, then the first row checked.</summary>
        private static void CarregaAutorizadas(FormEnvioNF form)
        {
            // Opens the range dialog. The test's dialog callback must answer it with Faixa, or the
            // grid below won't hold the expected rows.
            Clica(form, "btBuscarNFautorizadas");
            var grade = (C1.Win.C1FlexGrid.C1FlexGrid)Le(form, "_gridResumo");
            // Two rows means the header row plus note 101 alone, since 102 is never authorised
            // here.
            Assert.Equal(2, grade.Rows.Count);
            Assert.Equal("101", grade.GetData(1, 0).ToString());
            // Ticks the column-6 box of note 101's row so the output buttons clicked next have a
            // checked note to work on.
            grade.SetCellCheck(1, 6, C1.Win.C1FlexGrid.CheckEnum.Checked);
        }

        /// <summary>
        /// Answers a range dialog: the first text box gets the initial note and the second the
        /// final one. Setting DialogResult to OK closes the modal dialog as confirmed.
        /// </summary>
        private static void Faixa(Form dialogo)
        {
            var caixas = dialogo.Controls.OfType<TextBox>().ToList();
            caixas[0].Text = "101";
            caixas[1].Text = "102";
            dialogo.DialogResult = DialogResult.OK;
        }

        /// <summary>
        /// Calls the control's private Click handler directly. This skips the Enabled and Visible
        /// checks a real click respects, so a disabled button's handler still runs.
        /// </summary>
        private static void Clica(FormEnvioNF form, string botao) =>
            typeof(FormEnvioNF).GetMethod(botao + "_Click", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(form, new object[] { form, EventArgs.Empty });

        private static void Texto(FormEnvioNF form, string caixa, string valor) => ((Control)Le(form, caixa)).Text = valor;

        /// <summary>
        /// Clears everything a lot send writes for notes 101 and 102 (key, DPEC lot and receipt,
        /// signed XMLs, authorised flag). It leaves impressa, envio_email, xml_nfe and
        /// protocolo_nfe as they are. Assert.True fails the test if the update reports failure.
        /// </summary>
        private static void Reinicia() =>
            Assert.True(Classe.DBdml("update coml_nota set chave_nfe = null, lote_numero_dpec = null, lote_recibo_id_dpec = null, lote_recibo_data_dpec = null, " +
                                     "xml_protocolo_nfe = null, xml_dpec_assinado = null, nfe_autorizada = 'N' where empresa = 1 and filial = 1 and nota_fiscal in (101, 102)"));

        [Fact]
        public void WithoutItsArgumentsTheProgramRefusesToRun()
        {
            // Program, company and branch arguments are missing, so the first message shown must
            // be the parameter refusal.
            Assert.Equal("Houve Violação nos Parâmetros.", Tela.Roda<FormEnvioNF>(new[] { "-sBELVEBEX", "-u1" }).First());
        }

        [Fact]
        public void GerarNFeLoteSignsTheValidNotesAndRegistersTheirDpec()
        {
            Reinicia();
            var mensagens = NoFormulario(form =>
            {
                // The form opens with 101 as the initial note, so only the final note has to be
                // set.
                Assert.Equal("101", ((Control)Le(form, "txtNFinicial")).Text);
                Texto(form, "txtNFfinal", "102");
                Clica(form, "btGerarNFeLote");
            });

            string chave = Classe.DBRetornaValor("select chave_nfe from coml_nota where empresa = 1 and filial = 1 and nota_fiscal = 101");
            // A 44-character access key shows note 101 was keyed and signed.
            Assert.Equal(44, chave.Length);
            Assert.StartsWith("42", chave);
            // The send records lot 1 and a DPEC receipt beginning with 9 for the note.
            Assert.Equal("1", Classe.DBRetornaValor("select lote_numero_dpec from coml_nota where nota_fiscal = 101"));
            Assert.StartsWith("9", Classe.DBRetornaValor("select lote_recibo_id_dpec from coml_nota where nota_fiscal = 101"));
            Assert.Contains("<Signature", Classe.DBRetornaValor("select xml_protocolo_nfe from coml_nota where nota_fiscal = 101"));
            Assert.Contains("infDPEC", Classe.DBRetornaValor("select xml_dpec_assinado from coml_nota where nota_fiscal = 101"));
            // Note 102 has no items: the check refuses it, it gets no key and is listed among the errors.
            Assert.Equal("", Classe.DBRetornaValor("select chave_nfe from coml_nota where nota_fiscal = 102"));
            // The default Yes answer to the test-environment question lets the send proceed.
            Assert.Contains(mensagens, m => m.Contains("ambiente de TESTES"));
            Assert.Contains(mensagens, m => m.Contains("Falha na Validação do lote"));
        }

        /// <summary>
        /// Invoices 103 and 104 as the ERP writes them, in coml_nota and coml_nota_itens alone: the
        /// lot signs them with their customer and item.
        /// </summary>
        [Fact]
        public void GerarNFeLoteSendsTheInvoicesWrittenThroughComlNota()
        {
            Reinicia();
            try
            {
                Assert.True(Classe.DBdml("insert into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, nat_operacao, situacao, valor_nota, nfe_autorizada) " +
                                         "select 1, 1, n, '1', sysdate, 1, '5102', 0, 100, 'N' from (select 103 n from dual union all select 104 from dual) t"));
                // One item per note: 2 units at 50 give a valor_item of 100, matching the notes'
                // valor_nota of 100.
                Assert.True(Classe.DBdml("insert into coml_nota_itens (empresa, filial, nota_fiscal, serie, produto, qtde, preco_unitario, valor_item, unidade, cfop) " +
                                         "select 1, 1, n, '1', '1001', 2, 50, 100, 'M2', '5102' from (select 103 n from dual union all select 104 from dual) t"));
                // The initial note is left at its 101 default, so the range 101–104 also includes
                // the new notes.
                NoFormulario(form =>
                {
                    Texto(form, "txtNFfinal", "104");
                    Clica(form, "btGerarNFeLote");
                });
                Assert.Equal(44, Classe.DBRetornaValor("select chave_nfe from coml_nota where empresa = 1 and filial = 1 and nota_fiscal = 104").Length);
                string xml = Classe.DBRetornaValor("select xml_protocolo_nfe from coml_nota where empresa = 1 and filial = 1 and nota_fiscal = 103");
                Assert.Contains("<Signature", xml);
                // Neither the CNPJ nor the product description is in the inserted rows, so the lot
                // must look up customer 1 and product 1001 to fill them.
                Assert.Contains("<CNPJ>11222333000181</CNPJ>", xml);
                Assert.Contains("<cProd>1001</cProd>", xml);
                Assert.Contains("<xProd>Piso 60x60</xProd>", xml);
            }
            finally
            {
                // Cleanup runs even when an assertion fails. Items are deleted before their notes,
                // and the nfe_nota tables are cleared too for any rows the send left there.
                Classe.DBdml("delete from coml_nota_itens where empresa = 1 and filial = 1 and nota_fiscal in (103, 104)");
                Classe.DBdml("delete from coml_nota where empresa = 1 and filial = 1 and nota_fiscal in (103, 104)");
                Classe.DBdml("delete from nfe_nota_item where empresa = 1 and filial = 1 and nota_fiscal in (103, 104)");
                Classe.DBdml("delete from nfe_nota where empresa = 1 and filial = 1 and nota_fiscal in (103, 104)");
            }
        }

        [Fact]
        public void TestEnvironmentSendsNothingWhenTheUserSaysNo()
        {
            Reinicia();
            // No answers every message box, the test-environment question included, so note 101
            // must stay without a key.
            var mensagens = NoFormulario(form => Clica(form, "btGerarNFeLote"), DialogResult.No);
            Assert.Contains(mensagens, m => m.Contains("ambiente de TESTES"));
            Assert.Equal("", Classe.DBRetornaValor("select chave_nfe from coml_nota where nota_fiscal = 101"));
        }

        [Fact]
        public void RangeMustStayInsideTheLot()
        {
            Reinicia();
            var mensagens = NoFormulario(form =>
            {
                // 100 lies below the first note and 999 beyond the last. Each click must be
                // refused with its own message, leaving 101 unkeyed.
                Texto(form, "txtNFfinal", "100");
                Clica(form, "btGerarNFeLote");
                Texto(form, "txtNFfinal", "999");
                Clica(form, "btGerarNFeLote");
            });
            Assert.Contains(mensagens, m => m.Contains("não pode ser menor"));
            Assert.Contains(mensagens, m => m.Contains("excede o número de Notas Fiscais"));
            Assert.Equal("", Classe.DBRetornaValor("select chave_nfe from coml_nota where nota_fiscal = 101"));
        }
    
        [Fact]
        public void GerarXmlDanfeWritesTheCheckedAuthorisedNoteIntoTheFolder()
        {
            Autoriza();
            string arquivo = @"c:\Belvebex\NFe\101_1.xml";
            // Deleted first so the read below proves this run wrote the file. File.Delete does not
            // throw when the file is absent.
            File.Delete(arquivo);
            var mensagens = NoFormulario(form =>
            {
                CarregaAutorizadas(form);
                Clica(form, "btXMLDanfe");
            }, dialogo: Faixa);
            Assert.Contains(mensagens, m => m.StartsWith("Arquivo XML gerado na pasta"));
            // The file must hold exactly the xml_nfe set by Autoriza, unchanged.
            Assert.Equal("<NFe><infNFe Id=\"NFe101\"/></NFe>", File.ReadAllText(arquivo));
        }
    
        [Fact]
        public void ImprimirMarksTheCheckedNotePrintedAndMakesItsDanfe()
        {
            Reinicia();
            var mensagens = NoFormulario(form =>
            {
                // Sends 101 alone so the note has a key and a DPEC receipt before it is printed.
                Texto(form, "txtNFfinal", "101");
                Clica(form, "btGerarNFeLote");
                ((C1.Win.C1FlexGrid.C1FlexGrid)Le(form, "_gridResumo")).SetCellCheck(1, 6, C1.Win.C1FlexGrid.CheckEnum.Checked);
                Clica(form, "btImprimir");
            });
            string chave = Classe.DBRetornaValor("select chave_nfe from coml_nota where nota_fiscal = 101");
            Assert.Equal("S", Classe.DBRetornaValor("select impressa from coml_nota where nota_fiscal = 101"));
            // The message carries the key just generated and the DPEC receipt, which begins with
            // 9.
            Assert.Contains(mensagens, m => m.StartsWith("DANFE da NF-e " + chave + " (DPEC 9"));
        }
    
        /// <summary>The DANFE's PDF is the one Gerar PDF has the report runtime write; the XML the one the XML export writes.</summary>
        [Fact]
        public void EnviarEmailZipsTheNoteAndMailsItToTheCustomer()
        {
            Autoriza();
            string pasta = @"c:\Belvebex\NFe\";
            File.Delete(pasta + "101_1.pdf");
            string caixa = "/tmp/belvebex-mail/new";
            // The mail drop folder's current files are listed so the new message can be picked out
            // afterwards.
            var antes = Directory.GetFiles(caixa);
            // Gives the sending contact a password for this send. The finally block clears it
            // again.
            Assert.True(Classe.DBdml("update sist_chat_contatos set senha_email = 'admin' where contato = 'admin@localhost'"));
            string planilha = Path.Combine(Path.GetTempPath(), "resumo-email-101.xls");
            File.Delete(planilha);
            List<string> mensagens;
            try
            {
                // Captured so the dialog callback, which only receives the dialog, can reach the
                // form's save dialog.
                FormEnvioNF aberto = null;
                mensagens = NoFormulario(form =>
                {
                    aberto = form;
                    CarregaAutorizadas(form);
                    // The XML and the PDF are produced before the e-mail, which attaches them as a
                    // zip.
                    Clica(form, "btXMLDanfe");
                    Clica(form, "btGerarPDFlote");
                    Clica(form, "btEnviarEmail");
                    var resumo = (C1.Win.C1FlexGrid.C1FlexGrid)Le(form, "gridEmail");
                    // Row 1, column 2 of the e-mail summary grid holds the send status of note
                    // 101.
                    Assert.Equal("E-mail enviado com Sucesso!", resumo.GetData(1, 2));
                    Clica(form, "btSalvarResumoEmail");
                    Clica(form, "btFecharResumoEmail");
                    Assert.False(((Control)Le(form, "panelResumoEmail")).Visible);
                }, dialogo: d =>
                {
                    // Two dialogs appear: the range query, answered by Faixa, and the save dialog
                    // for the summary, answered by Salva.
                    if (d is FormConsultaNFautorizada)
                        Faixa(d);
                    else
                        Salva(aberto, planilha);
                });
            }
            finally
            {
                Classe.DBdml("update sist_chat_contatos set senha_email = null where contato = 'admin@localhost'");
            }
            // Single fails unless exactly one new message has the subject for note 101, series 1.
            string mensagem = Directory.GetFiles(caixa).Except(antes).Select(File.ReadAllText).Single(m => m.Contains("Subject: NFe 101_1"));
            Assert.Contains("cliente@example.com", mensagem);
            Assert.Contains("101_1.zip", mensagem);
            // Line breaks are stripped because the base64 text in the message is wrapped over
            // lines. The PDF's bytes must then appear intact.
            Assert.Contains(Convert.ToBase64String(File.ReadAllBytes(pasta + "101_1.pdf")), mensagem.Replace("\r\n", "").Replace("\n", ""));
            // The PDF file's text carries the note parameter the report run was given.
            Assert.Contains("p_nota_fiscal=101", File.ReadAllText(pasta + "101_1.pdf"));
            Assert.NotEqual("", Classe.DBRetornaValor("select envio_email from coml_nota where nota_fiscal = 101"));
            // The summary the user saved.
            Assert.Contains("Conteúdo da Grade de Resumo Salvo com Sucesso!", mensagens);
            Assert.True(File.Exists(planilha));
        }
    
        /// <summary>
        /// Brings up a page the designer hides (TabVisible false: the backup and utilities tabs),
        /// so that its controls get their handles, as the page a user opens.
        /// </summary>
        private static void Mostra(FormEnvioNF form, string guia)
        {
            // Hidden pages are made visible and selected; DoEvents then processes the switch so
            // the page's controls exist before the test uses them.
            var pagina = (C1.Win.C1Command.C1DockingTabPage)Le(form, guia);
            pagina.TabVisible = true;
            ((TabControl)Le(form, "GuiaNFe")).SelectedTab = pagina;
            Application.DoEvents();
        }

        [Fact]
        public void ProcessarExportsThePeriodsXmlsIntoTheCompanysFolder()
        {
            Autoriza();
            string arquivo = @"c:\Belvebex\NFe\Emp1_1\NFe101_1.xml";
            File.Delete(arquivo);
            var mensagens = NoFormulario(form =>
            {
                Mostra(form, "GuiaXml");
                ((ComboBox)Le(form, "CbEmpresa")).SelectedValue = "001001";
                ((DateTimePicker)Le(form, "DataInicial_1")).Value = DateTime.Today.AddDays(-1);
                ((DateTimePicker)Le(form, "DataFinal_1")).Value = DateTime.Today;
                Clica(form, "btProcessar");
            });
            Assert.Contains(mensagens, m => m.Contains("notas do período exportada com sucesso"));
            Assert.Contains("<infNFe Id=\"NFe101\"/>", File.ReadAllText(arquivo));
        }
    
        [Fact]
        public void InutilizarVoidsTheRangeForUser25Only()
        {
            Autoriza();
            // As the default user 1 the signature tab is disabled; the run below as user 25 finds
            // it enabled.
            NoFormulario(form => Assert.False(((Control)Le(form, "guiaAssinatura")).Enabled));
            var mensagens = NoFormulario(form =>
            {
                Assert.True(((Control)Le(form, "guiaAssinatura")).Enabled);
                Mostra(form, "guiaAssinatura");
                Texto(form, "tbInativaSerie", "1");
                Texto(form, "tbInativaIni", "103");
                // The first attempt has final 102 below initial 103 and must get the final-number
                // message. The second voids 102 to 105, and its success message begins with 102.
                Texto(form, "tbInativaFin", "102");
                Clica(form, "btInativar");
                Texto(form, "tbInativaIni", "102");
                Texto(form, "tbInativaFin", "105");
                Clica(form, "btInativar");
            }, usuario: "25");
            Assert.Contains(mensagens, m => m.StartsWith("Informe um numero final para inutilização!"));
            Assert.Contains(mensagens, m => m.StartsWith("Faixa de notas inutilizadas com sucesso! 102 - Inutilização de número homologado"));
        }
    

        /// <summary>Sends note 101 alone as lot 1 (signed, its DPEC registered), as "Gerar NFe Lote" does.</summary>
        private static void EnviaLote()
        {
            Reinicia();
            NoFormulario(form =>
            {
                Texto(form, "txtNFfinal", "101");
                Clica(form, "btGerarNFeLote");
            });
        }

        [Fact]
        public void NovoLoteClosesTheOutputsOfTheLotSent()
        {
            Reinicia();
            NoFormulario(form =>
            {
                Texto(form, "txtNFfinal", "101");
                Clica(form, "btGerarNFeLote");
                // Sending a lot enables Imprimir, and Novo Lote must disable it and the e-mail
                // button again.
                Assert.True(((Control)Le(form, "btImprimir")).Enabled);
                Clica(form, "btNovoLote");
                Assert.False(((Control)Le(form, "btImprimir")).Enabled);
                Assert.False(((Control)Le(form, "btEnviarEmail")).Enabled);
            });
        }

        [Fact]
        public void GerarPdfStartsTheReportRunnerForEachCheckedNote()
        {
            Autoriza();
            // The report run's command line is read from this log beside the test binaries.
            string log = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rwrun60.log");
            File.Delete(log);
            var mensagens = NoFormulario(form =>
            {
                CarregaAutorizadas(form);
                Clica(form, "btGerarPDFlote");
            }, dialogo: Faixa);
            Assert.Contains(mensagens, m => m.StartsWith("Os Arquivos PDF estão sendo gerados na pasta"));
            string linha = "";
            // The run finishes on its own schedule, so the log is polled up to 100 times, 100 ms
            // apart (about 10 s), until it mentions PARAMFORM.
            for (int i = 0; i < 100 && !linha.Contains("PARAMFORM"); i++, Thread.Sleep(100))
                linha = File.Exists(log) ? File.ReadAllText(log) : "";
            // Layout 1 of the company's NF-e settings takes the lot DANFE.
            Assert.Contains("rel_danfe_lote.rep", linha);
            // The trailing space keeps a longer note number such as 1010 from matching.
            Assert.Contains("p_nota_fiscal=101 ", linha);
            Assert.Contains("DESFORMAT=PDF", linha);
            Assert.Contains(@"DESNAME=c:\Belvebex\NFe\101_1.pdf", linha);
        }

        [Fact]
        public void ConsultarAuthorisesTheNotesOfAPendingLotFromWhatWasSent()
        {
            EnviaLote();
            var mensagens = NoFormulario(form =>
            {
                // After EnviaLote, lot 1 is the pending lot offered for the query.
                Assert.Equal("1", ((ComboBox)Le(form, "cbConsultaLote")).SelectedItem.ToString());
                Clica(form, "btConsultaLote");
                var grade = (C1.Win.C1FlexGrid.C1FlexGrid)Le(form, "_gridResumo");
                Assert.Equal("101", grade.GetData(1, 0).ToString());
            });
            string chave = Classe.DBRetornaValor("select chave_nfe from coml_nota where nota_fiscal = 101");
            Assert.Contains("Existem Lotes Enviados com Notas Não Autorizadas.", mensagens);
            Assert.Contains("Lote Validado com Sucesso.", mensagens);
            Assert.Equal("S", Classe.DBRetornaValor("select nfe_autorizada from coml_nota where nota_fiscal = 101"));
            Assert.StartsWith("421", Classe.DBRetornaValor("select protocolo_nfe from coml_nota where nota_fiscal = 101"));
            // The authorised XML must carry the same key the send stored.
            Assert.Contains("<chNFe>" + chave + "</chNFe>", Classe.DBRetornaValor("select xml_nfe from coml_nota where nota_fiscal = 101"));
        }

        [Fact]
        public void ConsultarClearsANoteWhoseSentXmlIsRefused()
        {
            EnviaLote();
            // Adds one to the key's last digit, mod 10 (7 becomes 8, 9 becomes 0), inside the sent
            // XML only. The XML then no longer matches the stored key, so the query must refuse
            // the note.
            Assert.True(Classe.DBdml("update coml_nota set xml_protocolo_nfe = replace(xml_protocolo_nfe, chave_nfe, concat(substr(chave_nfe, 1, 43), mod(substr(chave_nfe, 44, 1) + 1, 10))) where nota_fiscal = 101"));
            var mensagens = NoFormulario(form => Clica(form, "btConsultaLote"));
            Assert.Contains("Lote com inconsistências.", mensagens);
            Assert.Equal("N", Classe.DBRetornaValor("select nfe_autorizada from coml_nota where nota_fiscal = 101"));
            // A refused note loses its authorisation flag and its protocol.
            Assert.Equal("", Classe.DBRetornaValor("select protocolo_nfe from coml_nota where nota_fiscal = 101"));
        }

        /// <summary>The user types the file's name into the form's save dialog and presses Save.</summary>
        private static void Salva(FormEnvioNF form, string arquivo)
        {
            var caixa = (SaveFileDialog)Le(form, "DialogoBox");
            // Reaches FileDialog's private members named fileNameComboBox and openSaveButton by
            // reflection, so setting the name and clicking Save act as the user would.
            Func<string, object> parte = nome => typeof(FileDialog).GetField(nome, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(caixa);
            ((Control)parte("fileNameComboBox")).Text = arquivo;
            ((Button)parte("openSaveButton")).PerformClick();
        }

        [Fact]
        public void GerarLoteBackupWritesTheAuthorisedNotesOfTheRangeIntoOneLot()
        {
            Autoriza();
            string arquivo = Path.Combine(Path.GetTempPath(), "lote-backup-101.xml");
            File.Delete(arquivo);
            FormEnvioNF aberto = null;
            var mensagens = NoFormulario(form =>
            {
                aberto = form;
                Mostra(form, "GuiaXml");
                Texto(form, "txtNotaInicial", "101");
                // With only the initial note filled, the first click must ask for the final one.
                // The second, with 101 to 102, writes one lot holding only the authorised note
                // 101.
                Clica(form, "btGerarLoteBackup");
                Texto(form, "txtNotaFinal", "102");
                Clica(form, "btGerarLoteBackup");
            }, dialogo: d => Salva(aberto, arquivo));
            Assert.Contains("Informe a Nota final para o intevalo", mensagens);
            Assert.Contains(mensagens, m => m.StartsWith("Arquivo XML da NFe gerado com sucesso"));
            // The expected file wraps the stored NFe in an enviNFe header, with a newline before
            // the note.
            Assert.Equal("<?xml version=\"1.0\" encoding=\"UTF-8\"?><enviNFe xmlns=\"http://www.portalfiscal.inf.br/nfe\" versao=\"2.00\">\n<NFe><infNFe Id=\"NFe101\"/></NFe></enviNFe>",
                File.ReadAllText(arquivo));
        }

        [Fact]
        public void User25SignsANoteOnceAndThenAddsItsProtocol()
        {
            EnviaLote();
            // xml_nfe gets the sent XML with its Signature removed, plus a protocol text of number
            // and time, so the note starts unsigned.
            Assert.True(Classe.DBdml("update coml_nota set xml_nfe = regexp_replace(xml_protocolo_nfe, '<Signature.*</Signature>', ''), " +
                                     "protocolo_nfe = '421260000000101 15/12/2026 10:20:30' where nota_fiscal = 101"));
            var mensagens = NoFormulario(form =>
            {
                Mostra(form, "guiaAssinatura");
                // Five clicks give five messages in order: no note given, not yet signed, signed,
                // already signed, protocol created.
                Clica(form, "btCriarProtNFe");
                Texto(form, "txtNFassinatura", "101");
                Texto(form, "txtSerieAssinatura", "1");
                Clica(form, "btCriarProtNFe");
                Clica(form, "btAssinar");
                Clica(form, "btAssinar");
                Clica(form, "btCriarProtNFe");
            }, usuario: "25");
            // Messages about sent lots are filtered out because the form reports pending lots when
            // it opens.
            Assert.Equal(new[]
            {
                "Informe a Nota Fiscal para a criação do protNFe.",
                "Para a criação do protNFe, a Nota Fiscal precisa estar assinada.\nUtilize o botão 'Assinar XML' para realizar a assinatura.",
                "Assinatura do XML criada com Sucesso!",
                "A Nota Fiscal informada já possui a tag <Signature>.",
                "protNFe criado com Sucesso!"
            }, mensagens.Where(m => !m.Contains("Lotes Enviados")));
            string xml = Classe.DBRetornaValor("select xml_nfe from coml_nota where nota_fiscal = 101");
            Assert.Contains("<Signature", xml);
            // The protocol's day/month/year time is rewritten into the dhRecbto form ahead of
            // nProt.
            Assert.Contains("<dhRecbto>2026-12-15T10:20:30</dhRecbto><nProt>421260000000101</nProt><digVal>", xml);
            Assert.EndsWith("</protNFe></NFe>", xml);
            // xml_protocolo_nfe must end up identical to xml_nfe.
            Assert.Equal(xml, Classe.DBRetornaValor("select xml_protocolo_nfe from coml_nota where nota_fiscal = 101"));
        }

        [Fact]
        public void TheRibbonShowsTheLibraryTheServiceStatusAndTheCertificate()
        {
            var mensagens = NoFormulario(form =>
            {
                Clica(form, "btVersaoBib");
                Clica(form, "btVerificarCon");
                Clica(form, "btCertificadoDigital");
            });
            // Each informational button is recognised by how its message opens: library version,
            // service status, and the certificate with its holder.
            Assert.Contains(mensagens, m => m.StartsWith("NFe_Util:\nNFe_Util_2G 2.00"));
            Assert.Contains(mensagens, m => m.StartsWith("Status do Serviço de Recepção de NF-e:\n107 - Serviço em Operação (SVRS, homologação)") && m.Contains("<cStat>107</cStat>"));
            Assert.Contains(mensagens, m => m.StartsWith("Certificado: ") && m.Contains("\nTitular: "));
        }
    }
}
