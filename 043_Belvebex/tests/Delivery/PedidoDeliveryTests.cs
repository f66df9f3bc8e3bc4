/*
 * Drives the delivery order screen through its button and validation handlers, called by name
 * through the Tela helper, and checks both the form's fields and the database rows they leave
 * behind. Tests that need a known order first delete and re-insert it under a fixed number, so
 * each run starts from the same rows whatever an earlier run left. Every test ends by closing the
 * form through Tela.Responde. The tests that set Tela.Sim put it back to false in a finally block,
 * because that static flag is seen by every test in the Belvebex collection.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using C1.Win.C1FlexGrid;
using Xunit;

namespace Belvebex.Delivery.Tests
{
    /// <summary>
    /// The delivery order entry (program 9881) over the seeded customer 2334100 (Mercado Bom Preço,
    /// phone (11) 33334444) and the restaurant's dish F101.
    /// </summary>
    [Collection("Belvebex")]
    public class PedidoDeliveryTests
    {
        /// <summary>
        /// Runs a single-value query on a fresh ClasseBelvebex session and returns the result as
        /// text; the queries wrap numbers in to_char so they compare as strings, e.g. the sum 90
        /// comes back as "90".
        /// </summary>
        private static string Valor(string sql) => new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" }.DBRetornaValor(sql);

        [Fact]
        public void PhoneLookupFindsTheCustomerOrSaysThereIsNone()
        {
            // Program 9881 opens the delivery order form; the seeded customer's phone is split
            // across the area code field and the number field.
            FormPedidoDelivery tela = Tela.Abre<FormPedidoDelivery>("9881");
            Tela.Campo<Control>(tela, "pdDDDConsulta").Text = "11";
            Tela.Campo<Control>(tela, "pdtelefone").Text = "33334444";
            Tela.Clica(tela, "btConsultaFone_Click");
            // A match fills the name, the customer code and the CPF/CNPJ document number from the
            // customer record.
            Assert.Equal("Mercado Bom Preço Ltda", Tela.Campo<Control>(tela, "pdNomeCliente").Text);
            Assert.Equal("2334100", Tela.Campo<Control>(tela, "pdCodigoCliente").Text);
            Assert.Equal("12345678000190", Tela.Campo<Control>(tela, "pdCPFCNPJ").Text);

            // The same number under another area code is no customer.
            Tela.Campo<Control>(tela, "pdDDDConsulta").Text = "21";
            // Only the area code changed, so a match needs the area code and the number together.
            Tela.Clica(tela, "btConsultaFone_Click");
            Assert.Contains("Cliente não cadastrado.", Tela.Mensagens);
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void LastPurchasesListTheCustomersItemsLeavingOutCancelledOrders()
        {
            // Items are removed before their order headers, and both orders are rebuilt under
            // fixed numbers so reruns find the same two orders.
            Tela.Executa("delete from coml_pedido_itens where empresa = 1 and filial = 1 and pedido in (9881001, 9881002)");
            Tela.Executa("delete from coml_pedido where empresa = 1 and filial = 1 and pedido in (9881001, 9881002)");
            // Order 9881001 is open (situacao 0) with the dish; 9881002 has situacao 1, the value
            // the cancel test below sees a cancelled order take, so its juice must not show up.
            Tela.Executa("insert into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, valor) values (1, 1, 9881001, 2334100, 40, sysdate, 0, 45)");
            Tela.Executa("insert into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, valor) values (1, 1, 9881002, 2334100, 40, sysdate, 1, 8)");
            Tela.Executa("insert into coml_pedido_itens (empresa, filial, pedido, sequencia, produto, descricao, qtde, preco_unitario, valor_item, saldo) values (1, 1, 9881001, 1, 'F101', 'Parmegiana', 1, 45, 45, 1)");
            Tela.Executa("insert into coml_pedido_itens (empresa, filial, pedido, sequencia, produto, descricao, qtde, preco_unitario, valor_item, saldo) values (1, 1, 9881002, 1, 'F201', 'Suco de laranja', 1, 8, 8, 1)");
            FormPedidoDelivery tela = Tela.Abre<FormPedidoDelivery>("9881");
            // Only the CPF/CNPJ field is filled before asking for the last purchases; no phone
            // search comes first.
            Tela.Campo<Control>(tela, "pdCPFCNPJ").Text = "12345678000190";
            Tela.Clica(tela, "btUltimasCompras_Click");
            // Single() fails unless the whole list arrives as one message.
            string lista = Tela.Mensagens.Single();
            Assert.Contains("Produto: F101 Parmegiana", lista);
            Assert.DoesNotContain("Suco de laranja", lista);
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void OrderTypedAfterThePhoneLookupIsSavedWithCustomerAndItems()
        {
            // The attendant finds the caller by phone, which starts a new order for the branch.
            FormPedidoDelivery tela = Tela.Abre<FormPedidoDelivery>("9881");
            Tela.Campo<Control>(tela, "pdDDDConsulta").Text = "11";
            Tela.Campo<Control>(tela, "pdtelefone").Text = "33334444";
            // The lookup fills the customer fields, and the save later records that customer on
            // the order, as the check on cliente 2334100 shows.
            Tela.Clica(tela, "btConsultaFone_Click");
            Tela.Campo<Control>(tela, "pdProduto").Text = "F101";
            // The product check and the quantity's Validating handler are called by name, since no
            // focus moves in the test to raise them.
            Tela.Responde(() => Tela.Chama(tela, "ChecarProduto"));
            Tela.Campo<Control>(tela, "pdQtde").Text = "2";
            Tela.Responde(() => Tela.Chama(tela, "pdQtde_Validating", tela, new System.ComponentModel.CancelEventArgs()));
            Tela.Clica(tela, "btAddProduto_Click");
            // The message list doubles as the failure text, so an unexpected prompt shows what it
            // said.
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Tela.Sim = true;
            try
            {
                Tela.Clica(tela, "btGravar_Click");
            }
            finally
            {
                Tela.Sim = false;
            }
            // Saving is expected to end with exactly one message and to leave the new order number
            // in pdNumero.
            Assert.True(Tela.Mensagens.Count == 1, string.Join("\n", Tela.Mensagens));
            string pedido = Tela.Campo<Control>(tela, "pdNumero").Text;
            Assert.Equal("2334100", Valor("select to_char(cliente) from coml_pedido where empresa = 1 and filial = 1 and pedido = '" + pedido + "'"));
            // Two dishes at 45 each give 90 in valor_item for F101.
            Assert.Equal("90", Valor("select to_char(sum(valor_item)) from coml_pedido_itens where empresa = 1 and filial = 1 and pedido = '" + pedido + "' and produto = 'F101'"));
            // Rows.Count includes the grid's fixed row, so 2 is the header plus the single item
            // line.
            Assert.Equal(2, Tela.Campo<C1FlexGrid>(tela, "fg").Rows.Count);
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void OrderIsCancelledOnceAndReopened()
        {
            Tela.Executa("delete from coml_pedido_itens where empresa = 1 and filial = 1 and pedido = 9881003");
            Tela.Executa("delete from coml_pedido where empresa = 1 and filial = 1 and pedido = 9881003");
            // Order 9881003 is seeded open (situacao 0) with one 45 dish, so it can be loaded,
            // cancelled and reopened.
            Tela.Executa("insert into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_pedido, valor) values (1, 1, 9881003, 2334100, 40, sysdate, 0, 20, 45)");
            Tela.Executa("insert into coml_pedido_itens (empresa, filial, pedido, sequencia, produto, descricao, qtde, preco_unitario, valor_item, saldo, valor_custo, valor_origem) values (1, 1, 9881003, 1, 'F101', 'Parmegiana', 1, 45, 45, 1, 0, 45)");
            FormPedidoDelivery tela = Tela.Abre<FormPedidoDelivery>("9881");
            Tela.Campo<Control>(tela, "pdNumero").Text = "9881003";
            // button3_Click loads the order typed in pdNumero; the customer name and the one item
            // line show it was found.
            Tela.Clica(tela, "button3_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Assert.Equal("Mercado Bom Preço Ltda", Tela.Campo<Control>(tela, "pdNomeCliente").Text);
            Assert.Equal(2, Tela.Campo<C1FlexGrid>(tela, "fg").Rows.Count);
            Tela.Sim = true;
            try
            {
                Tela.Clica(tela, "btCancelar_Click");
                Assert.Contains("0-Pedido cancelado", Tela.Mensagens);
                Assert.Equal("1", Valor("select to_char(situacao) from coml_pedido where empresa = 1 and filial = 1 and pedido = 9881003"));
                Tela.Clica(tela, "btCancelar_Click");
                // The whole list is compared, so the repeat cancel must raise only this refusal.
                Assert.Equal(new[] { "Este pedido já está cancelado" }, Tela.Mensagens);
                // Reopening puts situacao back to 0, and reopening an order that is already open
                // is refused the same way.
                Tela.Clica(tela, "bt_reabrir_Click");
                Assert.Equal("0", Valor("select to_char(situacao) from coml_pedido where empresa = 1 and filial = 1 and pedido = 9881003"));
                Tela.Clica(tela, "bt_reabrir_Click");
                Assert.Equal(new[] { "Este pedido já está aberto" }, Tela.Mensagens);
            }
            finally
            {
                Tela.Sim = false;
            }
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void DeliveryPrintSendsCustomerAndItemsToThePortAndMarksTheOrder()
        {
            Tela.Executa("delete from coml_pedido_itens where empresa = 1 and filial = 1 and pedido = 9881004");
            Tela.Executa("delete from coml_pedido where empresa = 1 and filial = 1 and pedido = 9881004");
            Tela.Executa("insert into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_pedido, valor, condicao_pagto) values (1, 1, 9881004, 2334100, 40, sysdate, 0, 20, 45, 1)");
            Tela.Executa("insert into coml_pedido_itens (empresa, filial, pedido, sequencia, produto, descricao, qtde, preco_unitario, valor_item, saldo, valor_custo, valor_origem, obs) values (1, 1, 9881004, 1, 'F101', 'Parmegiana', 1, 45, 45, 1, 0, 45, 'Sem cebola')");
            // The port path is a fresh file in the temp folder, named with a GUID so repeated runs
            // never read an earlier print.
            string porta = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "belvebex-porta-1161-" + Guid.NewGuid().ToString("N") + ".txt");
            Tela.Executa("delete from sist_parametro_item where empresa = 1 and filial = 1 and campo = 1161");
            // Branch parameter 1161 holds the port the delivery print writes to, and it is
            // replaced before the form opens.
            Tela.Executa("insert into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 1161, '" + porta + "')");
            FormPedidoDelivery tela = Tela.Abre<FormPedidoDelivery>("9881");
            Tela.Campo<Control>(tela, "pdNumero").Text = "9881004";
            Tela.Clica(tela, "button3_Click");
            Tela.Clica(tela, "btImprAuxiliar_Click");
            Assert.Equal(new[] { "Pedido impresso para Entrega." }, Tela.Mensagens);
            // Reading the file as ISO-8859-1 lets accented text such as Preço and ENDEREÇO compare
            // correctly.
            string texto = System.IO.File.ReadAllText(porta, System.Text.Encoding.GetEncoding("iso-8859-1"));
            Assert.Contains("CLIENTE: Mercado Bom Preço Ltda", texto);
            Assert.Contains("ENDEREÇO: Rua das Flores, 100", texto);
            Assert.Contains("-------------- D E L I V E R Y ---------------", texto);
            Assert.Contains("Pedido para Entrega: 9881004", texto);
            // A pattern is used because the code and the description are separated by a variable
            // run of spaces.
            Assert.Matches("F101 *Parmegiana", texto);
            Assert.Contains(" Sem cebola", texto);
            // Printing also marks the order, setting impresso to S.
            Assert.Equal("S", Valor("select impresso from coml_pedido where empresa = 1 and filial = 1 and pedido = 9881004"));

            Tela.Responde(tela.Close);
        }
    }
}
