using System;
using System.Collections.Generic;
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
        private static List<string> NoFormulario(Action<FormEnvioNF> acao, DialogResult resposta = DialogResult.Yes) =>
            Tela.Roda<FormEnvioNF>(new[] { "-sBELVEBEX", "-p3000", "-e1", "-f1", "-u1" }, acao, m => resposta);

        private static void Clica(FormEnvioNF form, string botao) =>
            typeof(FormEnvioNF).GetMethod(botao + "_Click", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(form, new object[] { form, EventArgs.Empty });

        private static void Texto(FormEnvioNF form, string caixa, string valor) => ((Control)Le(form, caixa)).Text = valor;

        private static void Reinicia() =>
            Assert.True(Classe.DBdml("update coml_nota set chave_nfe = null, lote_numero_dpec = null, lote_recibo_id_dpec = null, lote_recibo_data_dpec = null, " +
                                     "xml_protocolo_nfe = null, xml_dpec_assinado = null where empresa = 1 and filial = 1 and nota_fiscal in (101, 102)"));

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
    }
}
