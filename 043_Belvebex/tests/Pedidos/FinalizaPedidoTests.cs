/*
 * Checks finishing a store order in screen 4615 and the rules that stop it, and sending the coupon
 * of a retail order from screen 9891. Pedido rebuilds an order and its single item from scratch,
 * Abre opens a screen and loads that order by number, and Confirma clicks with Sim on only for
 * that click. Each test reads the messages in Tela.Mensagens and the rows written to the database,
 * then closes the screen through Tela.Responde. Seeded numbers are unique per test so tests do not
 * share orders.
 */
using System;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using Xunit;

namespace Belvebex.Pedidos.Tests
{
    /// <summary>Finishing an order of the store (4615) and the rules it rests on, and the coupon of a
    /// retail order (9891).</summary>
    [Collection("Belvebex")]
    public class FinalizaPedidoTests
    {
        private static string Valor(string sql) => new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" }.DBRetornaValor(sql);

        /// <summary>An open order of customer 2334100 with three units of product 1001 at 50.00.</summary>
        private static void Pedido(int pedido, int situacao, int formaPagto, string faturar)
        {
            // Rows that hang off the order are removed first and the order itself last, so the
            // seed can be rerun for the same number.
            foreach (string tabela in new[] { "crec_titulo", "coml_pedido_titulo", "coml_cupom_integra", "coml_pedido_itens", "coml_pedido" })
                Tela.Executa("delete from " + tabela + " where empresa = 1 and filial = 1 and pedido = " + pedido);
            // The order totals 150, three units at 50, to be split into 3 instalments with the
            // first due on 15/07/2031.
            Tela.Executa("insert into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_pedido, condicao_pagto, valor, desconto, faturar, parcelas, vencto_primeira) " +
                         "values (1, 1, " + pedido + ", 2334100, 40, sysdate, " + situacao + ", 0, " + formaPagto + ", 150, 0, '" + faturar + "', 3, date '2031-07-15')");
            Tela.Executa("insert into coml_pedido_itens (empresa, filial, pedido, sequencia, produto, descricao, unidade, qtde, preco_unitario, valor_item, perc_desconto, perc_icms, perc_ipi, valor_custo) " +
                         "values (1, 1, " + pedido + ", 1, '1001', 'Piso 60x60', 'M2', 3, 50, 150, 0, 0, 0, 20)");
        }

        private static T Abre<T>(string programa, int pedido) where T : Form
        {
            T tela = Tela.Abre<T>(programa);
            // The order number is typed into pdNumero and the load button's handler is run, as a
            // user would.
            Tela.Campo<Control>(tela, "pdNumero").Text = pedido.ToString();
            Tela.Clica(tela, "button3_Click");
            // Loading must raise no message; on failure the messages are joined into the assertion
            // text.
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            return tela;
        }

        private static void Confirma(Form tela, string metodo)
        {
            Tela.Sim = true;
            try
            {
                Tela.Clica(tela, metodo);
            }
            finally
            {
                // Sim is switched off again even if the click throws, so later clicks are not
                // answered yes by default.
                Tela.Sim = false;
            }
        }

        [Fact]
        public void PedidoFinalizadoGeraUmTituloPorParcelaSobUmTituloPadrao()
        {
            // Situation 0 is an open order; payment condition 1 and billing type "3" let it
            // finish.
            Pedido(4615101, 0, 1, "3");
            FormPedidoLoja tela = Abre<FormPedidoLoja>("4615", 4615101);
            Confirma(tela, "btFinalizar_Click");
            // The standard title is read back from the new titles, since the finish message quotes
            // it.
            string padrao = Valor("select max(titulo_padrao) from crec_titulo where empresa = 1 and filial = 1 and pedido = 4615101");
            Assert.Equal(new[] { "Confirma a finalização do pedido? ", "0-Pedido finalizado. Título padrão: " + padrao }, Tela.Mensagens);
            Assert.Equal("2", Valor("select to_char(situacao) from coml_pedido where empresa = 1 and filial = 1 and pedido = 4615101"));
            // 150 split into three titles of 50, numbered pedido/1 to /3, falling due a month
            // apart from 15/07/2031: 15/08/2031 and 15/09/2031.
            Assert.Equal("4615101/1 15/07/2031 50|4615101/2 15/08/2031 50|4615101/3 15/09/2031 50",
                Valor("select group_concat(concat(titulo, ' ', to_char(vencto, 'dd/mm/yyyy'), ' ', to_char(round(saldo))) order by titulo separator '|') " +
                      "from crec_titulo where empresa = 1 and filial = 1 and pedido = 4615101 and titulo_padrao = '" + padrao + "'"));
            // The finished order's slips can be printed; it is not finished twice.
            Assert.True(Tela.Campo<Button>(tela, "btBoleto").Enabled);
            // A second finish of the now-finished order must be refused.
            Confirma(tela, "btFinalizar_Click");
            Assert.Contains("Somente pedidos em aberto podem ser finalizados", Tela.Mensagens);
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void PedidoSemTipoDeBaixaNaFormaDePagamentoNaoFinaliza()
        {
            // Condition 4615 has no type of write-off set, which is what blocks the finish; insert
            // ignore keeps the row from earlier runs.
            Tela.Executa("insert ignore into coml_condicoes_pagto (empresa, codigo, descricao) values (1, 4615, 'Carteira sem baixa')");
            Pedido(4615102, 0, 4615, "3");
            FormPedidoLoja tela = Abre<FormPedidoLoja>("4615", 4615102);
            Confirma(tela, "btFinalizar_Click");
            // The only message is this refusal, so the confirmation question is never asked.
            Assert.Equal(new[] { "Tipo de baixa não informado no programa 309" }, Tela.Mensagens);
            Assert.Equal("0", Valor("select to_char(situacao) from coml_pedido where empresa = 1 and filial = 1 and pedido = 4615102"));
            // No titles are written when the finish is refused.
            Assert.Equal("0", Valor("select to_char(count(*)) from crec_titulo where empresa = 1 and filial = 1 and pedido = 4615102"));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void ComLoteNaGradeProdutoControladoPorLoteSemLoteNaoFinaliza()
        {
            // Branch 1 shows the items' lots (parameter 920): a product of a lot-controlled master
            // (1001's master sets none, which counts as controlled) needs its lot to be finished.
            Tela.Executa("insert into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 920, 'S')");
            try
            {
                Pedido(4615103, 0, 1, "3");
                FormPedidoLoja tela = Abre<FormPedidoLoja>("4615", 4615103);
                Confirma(tela, "btFinalizar_Click");
                Assert.Equal(new[] { "Confirma a finalização do pedido? ", "Não pode finalizar pedidos sem informar lote nos produtos!" }, Tela.Mensagens);
                Assert.Equal("0", Valor("select to_char(situacao) from coml_pedido where empresa = 1 and filial = 1 and pedido = 4615103"));
                Tela.Responde(tela.Close);
                // Paint of master E43A, which is not controlled by lot, is finished without one.
                Pedido(4615104, 0, 1, "3");
                // The item becomes E4301, a product of master E43A, which the rule below lets
                // through without a lot.
                Tela.Executa("update coml_pedido_itens set produto = 'E4301', descricao = 'Tinta acrílica branca 18L' where empresa = 1 and filial = 1 and pedido = 4615104");
                tela = Abre<FormPedidoLoja>("4615", 4615104);
                Confirma(tela, "btFinalizar_Click");
                Assert.Equal("2", Valor("select to_char(situacao) from coml_pedido where empresa = 1 and filial = 1 and pedido = 4615104"));
                Tela.Responde(tela.Close);
            }
            finally
            {
                // Parameter 920 is removed in finally so the lot rule does not apply to other
                // tests.
                Tela.Executa("delete from sist_parametro_item where empresa = 1 and filial = 1 and campo = 920");
            }
        }

        [Fact]
        public void ClienteComVendasDoMesNoMinimoDoPlanoMultipontoEstaAtivo()
        {
            // Branch 1's lowest multi-point plan (Bronze) asks for no minimum.
            FormPedidoLoja tela = Tela.Abre<FormPedidoLoja>("4615");
            // The customer is looked up directly through the private ConsultaCliente method
            // instead of through the screen's fields.
            Tela.Responde(() => Tela.Chama(tela, "ConsultaCliente", "2334100", ""));
            Assert.Equal("Ativado", Tela.Campo<Label>(tela, "txtPedidoMinimo").Text);
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void CupomDoPedidoFinalizadoVaiParaOIntegrador()
        {
            // Situation 2 is a finished order and billing type "C" marks it for a tax coupon.
            Pedido(9891101, 2, 1, "C");
            FormPedidoVarejo tela = Abre<FormPedidoVarejo>("9891", 9891101);
            Tela.Clica(tela, "btCupom_Click");
            Assert.Equal(new[] { "Cupom enviado com sucesso." }, Tela.Mensagens);
            // The coupon row is written with financeiro 'S' and type 'D'; here the order number is
            // stored and compared as text.
            Assert.Equal("S D", Valor("select concat(financeiro, ' ', tipo_cupom) from coml_cupom_integra where empresa = 1 and filial = 1 and pedido = '9891101'"));
            Tela.Responde(tela.Close);

            // An order billed by invoice, or one still open, gets no coupon.
            Pedido(9891102, 2, 1, "1");
            tela = Abre<FormPedidoVarejo>("9891", 9891102);
            Tela.Clica(tela, "btCupom_Click");
            Assert.Equal(new[] { "O pedido selecionado não esta marcado para gerar Cupom Fiscal." }, Tela.Mensagens);
            Tela.Responde(tela.Close);
            // Situation 0 is still open, so the coupon is refused even though the billing type is
            // "C".
            Pedido(9891103, 0, 1, "C");
            tela = Abre<FormPedidoVarejo>("9891", 9891103);
            Tela.Clica(tela, "btCupom_Click");
            Assert.Equal(new[] { "Somente pedido finalizado pode gerar Cupom Fiscal." }, Tela.Mensagens);
            // Neither refused order left a coupon row.
            Assert.Equal("0", Valor("select to_char(count(*)) from coml_cupom_integra where pedido in ('9891102', '9891103')"));
            Tela.Responde(tela.Close);
        }
    }
}
