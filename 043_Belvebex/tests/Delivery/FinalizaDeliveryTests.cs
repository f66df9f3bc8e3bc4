/*
 * Finishes delivery orders through the delivery order screen and checks the order, its receivable
 * title and the screen's messages. Abre rebuilds an order with one item of 45 under a given
 * number, freight mode and billing choice, then loads it by number. Finaliza clicks Finalizar with
 * Sim set, so the confirmation is answered Yes.
 */
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using Xunit;

namespace Belvebex.Delivery.Tests
{
    /// <summary>Finishing a delivery order (program 9881) of customer 2334100: one Parmegiana at 45.00.</summary>
    [Collection("Belvebex")]
    public class FinalizaDeliveryTests
    {
        private static string Valor(string sql) => new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" }.DBRetornaValor(sql);

        /// <summary>
        /// Dependent rows go before the order itself: titles, order titles and items, then the
        /// order.
        /// </summary>
        private static FormPedidoDelivery Abre(int pedido, string frete, string faturar)
        {
            foreach (string tabela in new[] { "crec_titulo", "coml_pedido_titulo", "coml_pedido_itens", "coml_pedido" })
                Tela.Executa("delete from " + tabela + " where empresa = 1 and filial = 1 and pedido = " + pedido);
            // The order starts at situacao 0, with one installment of 45 and payment condition 1.
            Tela.Executa("insert into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_pedido, condicao_pagto, valor, frete, faturar, parcelas, vencto_primeira) " +
                         "values (1, 1, " + pedido + ", 2334100, 40, sysdate, 0, 20, 1, 45, '" + frete + "', '" + faturar + "', 1, date '2031-08-20')");
            Tela.Executa("insert into coml_pedido_itens (empresa, filial, pedido, sequencia, produto, descricao, qtde, preco_unitario, valor_item, saldo, valor_custo, valor_origem) " +
                         "values (1, 1, " + pedido + ", 1, 'F101', 'Parmegiana', 1, 45, 45, 1, 0, 45)");
            // Typing the number into "pdNumero" and running button3 loads the saved order into the
            // screen.
            FormPedidoDelivery tela = Tela.Abre<FormPedidoDelivery>("9881");
            Tela.Campo<Control>(tela, "pdNumero").Text = pedido.ToString();
            Tela.Clica(tela, "button3_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            return tela;
        }

        private static void Finaliza(Form tela)
        {
            Tela.Sim = true;
            try
            {
                Tela.Clica(tela, "btFinalizar_Click");
            }
            finally
            {
                // Cleared in finally, so a failure during the click leaves no automatic Yes for
                // the next test.
                Tela.Sim = false;
            }
        }

        [Fact]
        public void PedidoDeliveryFinalizadoComSeuTituloEFrete()
        {
            FormPedidoDelivery tela = Abre(9881101, "FOB", "3");
            // The freight mode the order was saved with comes back to the screen.
            Assert.Equal("FOB", Tela.Campo<ComboBox>(tela, "cbFrete").SelectedValue.ToString());
            Finaliza(tela);
            // The title's standard number is read from the database to build the expected message.
            string padrao = Valor("select max(titulo_padrao) from crec_titulo where empresa = 1 and filial = 1 and pedido = 9881101");
            Assert.Equal(new[] { "Confirma a finalização do pedido? ", "0-Pedido finalizado. Título padrão: " + padrao }, Tela.Mensagens);
            // A finished order has situacao 2 and keeps its freight mode.
            Assert.Equal("2 FOB", Valor("select concat(to_char(situacao), ' ', frete) from coml_pedido where empresa = 1 and filial = 1 and pedido = 9881101"));
            // One title is created, numbered order/1, with the order's first due date and its
            // value of 45.
            Assert.Equal("9881101/1 20/08/2031 45", Valor("select concat(titulo, ' ', to_char(vencto, 'dd/mm/yyyy'), ' ', to_char(round(valor))) from crec_titulo where empresa = 1 and filial = 1 and pedido = 9881101"));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void PedidoFaturadoSemCfopNaoFinaliza()
        {
            // Branch 1 bills its orders (parameter 814): a billed order needs its CFOP.
            Tela.Executa("insert into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 814, 'S')");
            try
            {
                // No CFOP is linked to delivery orders (type 20) for the customer's state.
                FormPedidoDelivery tela = Abre(9881102, "CIF", "1");
                Finaliza(tela);
                Assert.Contains("Nenhuma CFOP vinculada para este tipo de pedido. Favor vincular CFOP ao tipo de pedido no cadastro de CFOP", Tela.Mensagens);
                Assert.DoesNotContain("3-CFOP não informada no pedido.", Tela.Mensagens);
                // The refused finish leaves the order at situacao 0.
                Assert.Equal("0", Valor("select to_char(situacao) from coml_pedido where empresa = 1 and filial = 1 and pedido = 9881102"));
                // Billed without an invoice ("Não"), the order takes CFOP 5101/1 and is finished.
                Tela.Campo<C1.Win.C1List.C1Combo>(tela, "cbFaturar").SelectedValue = "3";
                Finaliza(tela);
                Assert.Contains("0-Pedido finalizado. Título padrão: " + Valor("select max(titulo_padrao) from crec_titulo where empresa = 1 and filial = 1 and pedido = 9881102"), Tela.Mensagens);
                Assert.Equal("2 5101 1", Valor("select concat(to_char(situacao), ' ', to_char(nat_operacao), ' ', to_char(nat_operacao_seq)) from coml_pedido where empresa = 1 and filial = 1 and pedido = 9881102"));
                Tela.Responde(tela.Close);
            }
            finally
            {
                // The parameter row is removed even when an assertion fails, so other tests see
                // branch 1 without it.
                Tela.Executa("delete from sist_parametro_item where empresa = 1 and filial = 1 and campo = 814");
            }
        }
    }
}
