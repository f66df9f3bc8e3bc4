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
        private static readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };

        private static object Le(object objeto, string nome) =>
            objeto.GetType().GetField(nome, BindingFlags.NonPublic | BindingFlags.Instance | BindingFlags.Public).GetValue(objeto);

        /// <summary>Runs the action on the sender as the main program starts it (program 3000); returns the messages shown.</summary>
        private static List<string> NoFormulario(Action<FormEnvioNF> acao, DialogResult resposta = DialogResult.Yes, Action<Form> dialogo = null, string usuario = "1") =>
            Tela.Roda<FormEnvioNF>(new[] { "-sBELVEBEX", "-p3000", "-e1", "-f1", "-u" + usuario }, acao, m => resposta, dialogo);

        /// <summary>Note 101 authorised under a DPEC receipt, as a sent lot leaves it.</summary>
        private static void Autoriza()
        {
            Reinicia();
            Assert.True(Classe.DBdml("update coml_nota set nfe_autorizada = 'S', impressa = 'N', envio_email = null, lote_recibo_id_dpec = '900000000000001', " +
                                     "xml_nfe = '<NFe><infNFe Id=\"NFe101\"/></NFe>' where empresa = 1 and filial = 1 and nota_fiscal = 101"));
        }

        /// <summary>"Consultar NFs Aut." for notes 101 to 102, then the first row checked.</summary>
        private static void CarregaAutorizadas(FormEnvioNF form)
        {
            Clica(form, "btBuscarNFautorizadas");
            var grade = (C1.Win.C1FlexGrid.C1FlexGrid)Le(form, "_gridResumo");
            Assert.Equal(2, grade.Rows.Count);
            Assert.Equal("101", grade.GetData(1, 0).ToString());
            grade.SetCellCheck(1, 6, C1.Win.C1FlexGrid.CheckEnum.Checked);
        }

        private static void Faixa(Form dialogo)
        {
            var caixas = dialogo.Controls.OfType<TextBox>().ToList();
            caixas[0].Text = "101";
            caixas[1].Text = "102";
            dialogo.DialogResult = DialogResult.OK;
        }

        private static void Clica(FormEnvioNF form, string botao) =>
            typeof(FormEnvioNF).GetMethod(botao + "_Click", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(form, new object[] { form, EventArgs.Empty });

        private static void Texto(FormEnvioNF form, string caixa, string valor) => ((Control)Le(form, caixa)).Text = valor;

        private static void Reinicia() =>
            Assert.True(Classe.DBdml("update coml_nota set chave_nfe = null, lote_numero_dpec = null, lote_recibo_id_dpec = null, lote_recibo_data_dpec = null, " +
                                     "xml_protocolo_nfe = null, xml_dpec_assinado = null, nfe_autorizada = 'N' where empresa = 1 and filial = 1 and nota_fiscal in (101, 102)"));

        [Fact]
        public void WithoutItsArgumentsTheProgramRefusesToRun()
        {
            Assert.Equal("Houve Violação nos Parâmetros.", Tela.Roda<FormEnvioNF>(new[] { "-sBELVEBEX", "-u1" }).First());
        }

        [Fact]
        public void GerarNFeLoteSignsTheValidNotesAndRegistersTheirDpec()
        {
            Reinicia();
            var mensagens = NoFormulario(form =>
            {
                Assert.Equal("101", ((Control)Le(form, "txtNFinicial")).Text);
                Texto(form, "txtNFfinal", "102");
                Clica(form, "btGerarNFeLote");
            });

            string chave = Classe.DBRetornaValor("select chave_nfe from coml_nota where empresa = 1 and filial = 1 and nota_fiscal = 101");
            Assert.Equal(44, chave.Length);
            Assert.StartsWith("42", chave);
            Assert.Equal("1", Classe.DBRetornaValor("select lote_numero_dpec from coml_nota where nota_fiscal = 101"));
            Assert.StartsWith("9", Classe.DBRetornaValor("select lote_recibo_id_dpec from coml_nota where nota_fiscal = 101"));
            Assert.Contains("<Signature", Classe.DBRetornaValor("select xml_protocolo_nfe from coml_nota where nota_fiscal = 101"));
            Assert.Contains("infDPEC", Classe.DBRetornaValor("select xml_dpec_assinado from coml_nota where nota_fiscal = 101"));
            // Note 102 has no items: the check refuses it, it gets no key and is listed among the errors.
            Assert.Equal("", Classe.DBRetornaValor("select chave_nfe from coml_nota where nota_fiscal = 102"));
            Assert.Contains(mensagens, m => m.Contains("ambiente de TESTES"));
            Assert.Contains(mensagens, m => m.Contains("Falha na Validação do lote"));
        }

        [Fact]
        public void TestEnvironmentSendsNothingWhenTheUserSaysNo()
        {
            Reinicia();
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
            File.Delete(arquivo);
            var mensagens = NoFormulario(form =>
            {
                CarregaAutorizadas(form);
                Clica(form, "btXMLDanfe");
            }, dialogo: Faixa);
            Assert.Contains(mensagens, m => m.StartsWith("Arquivo XML gerado na pasta"));
            Assert.Equal("<NFe><infNFe Id=\"NFe101\"/></NFe>", File.ReadAllText(arquivo));
        }
    
        [Fact]
        public void ImprimirMarksTheCheckedNotePrintedAndMakesItsDanfe()
        {
            Reinicia();
            var mensagens = NoFormulario(form =>
            {
                Texto(form, "txtNFfinal", "101");
                Clica(form, "btGerarNFeLote");
                ((C1.Win.C1FlexGrid.C1FlexGrid)Le(form, "_gridResumo")).SetCellCheck(1, 6, C1.Win.C1FlexGrid.CheckEnum.Checked);
                Clica(form, "btImprimir");
            });
            string chave = Classe.DBRetornaValor("select chave_nfe from coml_nota where nota_fiscal = 101");
            Assert.Equal("S", Classe.DBRetornaValor("select impressa from coml_nota where nota_fiscal = 101"));
            Assert.Contains(mensagens, m => m.StartsWith("DANFE da NF-e " + chave + " (DPEC 9"));
        }
    
        /// <summary>
        /// The sender names one file of the folder with one, two or three backslashes (all one
        /// file on Windows, three under Mono): the names it reads are linked to those it writes
        /// (hard links where the zip reads them, as it takes a symbolic link's own size).
        /// </summary>
        private static void Liga(string nome, string alvo, bool simbolico = false)
        {
            File.Delete(nome);
            System.Diagnostics.Process.Start(new System.Diagnostics.ProcessStartInfo("/bin/ln", (simbolico ? "-s '" : "'") + alvo + "' '" + nome + "'") { UseShellExecute = false }).WaitForExit();
        }

        [Fact]
        public void EnviarEmailZipsTheNoteAndMailsItToTheCustomer()
        {
            Autoriza();
            string pasta = @"c:\Belvebex\NFe\";
            File.WriteAllText(pasta + @"\\101_1.pdf", "%PDF-1.4 DANFE 101");
            Liga(pasta + @"\101_1.pdf", pasta + @"\\101_1.pdf");
            Liga(pasta + @"\ArquivosZip\101_1.zip", pasta + @"\\ArquivosZip\101_1.zip", true);
            string caixa = "/tmp/belvebex-mail/new";
            var antes = Directory.GetFiles(caixa);
            Assert.True(Classe.DBdml("update sist_chat_contatos set senha_email = 'admin' where contato = 'admin@localhost'"));
            try
            {
                NoFormulario(form =>
                {
                    CarregaAutorizadas(form);
                    Clica(form, "btXMLDanfe");
                    Liga(pasta + @"\\101_1.xml", pasta + "101_1.xml");
                    Liga(pasta + @"\101_1.xml", pasta + "101_1.xml");
                    Clica(form, "btEnviarEmail");
                    var resumo = (C1.Win.C1FlexGrid.C1FlexGrid)Le(form, "gridEmail");
                    Assert.Equal("E-mail enviado com Sucesso!", resumo.GetData(1, 2));
                }, dialogo: Faixa);
            }
            finally
            {
                Classe.DBdml("update sist_chat_contatos set senha_email = null where contato = 'admin@localhost'");
            }
            string mensagem = File.ReadAllText(Directory.GetFiles(caixa).Except(antes).Single());
            Assert.Contains("Subject: NFe 101_1", mensagem);
            Assert.Contains("cliente@example.com", mensagem);
            Assert.Contains("101_1.zip", mensagem);
            Assert.NotEqual("", Classe.DBRetornaValor("select envio_email from coml_nota where nota_fiscal = 101"));
        }
    
        /// <summary>
        /// Brings up a page the designer hides (TabVisible false: the backup and utilities tabs),
        /// so that its controls get their handles, as the page a user opens.
        /// </summary>
        private static void Mostra(FormEnvioNF form, string guia)
        {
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
            NoFormulario(form => Assert.False(((Control)Le(form, "guiaAssinatura")).Enabled));
            var mensagens = NoFormulario(form =>
            {
                Assert.True(((Control)Le(form, "guiaAssinatura")).Enabled);
                Mostra(form, "guiaAssinatura");
                Texto(form, "tbInativaSerie", "1");
                Texto(form, "tbInativaIni", "103");
                Texto(form, "tbInativaFin", "102");
                Clica(form, "btInativar");
                Texto(form, "tbInativaIni", "102");
                Texto(form, "tbInativaFin", "105");
                Clica(form, "btInativar");
            }, usuario: "25");
            Assert.Contains(mensagens, m => m.StartsWith("Informe um numero final para inutilização!"));
            Assert.Contains(mensagens, m => m.StartsWith("Faixa de notas inutilizadas com sucesso! 102 - Inutilização de número homologado"));
        }
    }
}
