/*
 * Drives the store order screen of program 4615 through the shared Tela helper. Each test opens
 * the form, fills its boxes and calls its handlers by name. It then checks the boxes, the item
 * grid, the messages the screen raised and, through Valor, the rows the database holds. Tests that
 * save set Tela.Sim around the click so the confirmation is answered yes, and reset it in finally
 * so no later test inherits it. The shared collection keeps these tests from running alongside the
 * other screen tests.
 */
using System;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using Xunit;

namespace Belvebex.Pedidos.Tests
{
    /// <summary>The store order (program 4615) opened from the main form.</summary>
    [Collection("Belvebex")]
    public class PedidoLojaTests
    {
        [Fact]
        public void PedidoLojaAbrePeloNumero()
        {
            // Opening by program number alone must raise no message; when it does, the joined
            // messages become the failure text.
            FormPedidoLoja tela = Tela.Abre<FormPedidoLoja>("4615");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Assert.True(tela.Visible);
            tela.Close();
        }

        [Fact]
        public void ClienteBuscadoPeloCodigoOuPeloCnpj()
        {
            FormPedidoLoja tela = Tela.Abre<FormPedidoLoja>("4615");
            // ConsultaCliente takes the code first and the CNPJ second. An empty code with a CNPJ
            // finds customer 2334100 and fills both the name and the code box.
            Tela.Responde(() => Tela.Chama(tela, "ConsultaCliente", "", "12345678000190"));
            Assert.Equal("Mercado Bom Preço Ltda", Tela.Campo<Control>(tela, "pdNomeCliente").Text);
            Assert.Equal("2334100", Tela.Campo<Control>(tela, "pdCodigoCliente").Text);
            Tela.Responde(() => Tela.Chama(tela, "ConsultaCliente", "10", ""));
            Assert.Equal("Cliente Teste", Tela.Campo<Control>(tela, "pdNomeCliente").Text);
            // A customer of no table of his own buys by the general one.
            Tela.Responde(() => Tela.Chama(tela, "ConsultaCliente", "2334101", ""));
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Assert.Equal("Padaria Central ME", Tela.Campo<Control>(tela, "pdNomeCliente").Text);
            // The combo value 0 is the general table the comment above refers to, compared as text
            // through ToString.
            Assert.Equal("0", Tela.Campo<C1.Win.C1List.C1Combo>(tela, "cbTabelaPreco").SelectedValue.ToString());
            // An unknown customer leaves the screen blank.
            Tela.Responde(() => Tela.Chama(tela, "ConsultaCliente", "", "00000000000"));
            Assert.Equal("", Tela.Campo<Control>(tela, "pdNomeCliente").Text);
            tela.Close();
        }

        [Fact]
        public void ProdutoEntraNoPedidoComPrecoDaTabela()
        {
            FormPedidoLoja tela = Tela.Abre<FormPedidoLoja>("4615");
            Tela.Responde(() => Tela.Chama(tela, "ConsultaCliente", "10", ""));
            Tela.Campo<Control>(tela, "pdProduto").Text = "1001";
            Tela.Responde(() => Tela.Chama(tela, "ChecarProduto"));
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Assert.Equal("Piso 60x60", Tela.Campo<Control>(tela, "pdDescProduto").Text);
            // The unit price of product 1001 for customer 10 comes back formatted with a comma and
            // five decimals.
            Assert.Equal("50,00000", Tela.Campo<Control>(tela, "pdPrecoUnitario").Text);
            Tela.Campo<Control>(tela, "pdQtde").Text = "3";
            // The user leaves the quantity box: the item's value is worked out.
            Tela.Responde(() => Tela.Chama(tela, "pdQtde_Validating", tela, new System.ComponentModel.CancelEventArgs()));
            Tela.Clica(tela, "btAddProduto_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            var grade = Tela.Campo<C1.Win.C1FlexGrid.C1FlexGrid>(tela, "fg");
            // Two rows are the header row plus the one item. Column 1 holds the product code and
            // column 6 the item value, 3 × 50 = 150.
            Assert.Equal(2, grade.Rows.Count);
            Assert.Equal("1001", Convert.ToString(grade[1, 1]));
            Assert.Equal(150d, Convert.ToDouble(grade[1, 6]));

            // A code that is not registered is refused.
            Tela.Campo<Control>(tela, "pdProduto").Text = "XYZ";
            Tela.Responde(() => Tela.Chama(tela, "ChecarProduto"));
            Assert.Contains("Produto não cadastrado", Tela.Mensagens);
            // Closing validates the code left in the box once more.
            Tela.Responde(tela.Close);
        }

        /// <summary>Branch 1 shows the items' lots (parameter 920): an item of product 1001 is taken
        /// from the lot that expires first, though the other comes first by its code and by the text
        /// of its date.</summary>
        [Fact]
        public void ItemSaiDoLoteQueVenceAntes()
        {
            // Any earlier lots of product 1001 in company 1 branch 1 are cleared, so only the two
            // seeded ones compete.
            Tela.Executa("delete from esto_lote where empresa = 1 and filial = 1 and produto = '1001'");
            // L43A expires on 2032-01-05 and L43B earlier, on 2031-06-20, so L43B is the lot
            // expected.
            Tela.Executa("insert into esto_lote (empresa, filial, produto, lote, qtde, validade) values (1, 1, '1001', 'L43A', 10, date '2032-01-05')");
            Tela.Executa("insert into esto_lote (empresa, filial, produto, lote, qtde, validade) values (1, 1, '1001', 'L43B', 10, date '2031-06-20')");
            // Setting parameter 920 to S makes the branch show lots; the finally block deletes it
            // and both lots whatever the outcome.
            Tela.Executa("insert into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 920, 'S')");
            try
            {
                FormPedidoLoja tela = Tela.Abre<FormPedidoLoja>("4615");
                Tela.Clica(tela, "btNovoPedido_Click");
                Tela.Campo<Control>(tela, "pdProduto").Text = "1001";
                Tela.Responde(() => Tela.Chama(tela, "ChecarProduto"));
                Tela.Campo<Control>(tela, "pdQtde").Text = "2";
                Tela.Responde(() => Tela.Chama(tela, "pdQtde_Validating", tela, new System.ComponentModel.CancelEventArgs()));
                Tela.Clica(tela, "btAddProduto_Click");
                var grade = Tela.Campo<C1.Win.C1FlexGrid.C1FlexGrid>(tela, "fg");
                Assert.Equal(2, grade.Rows.Count);
                // Column 17 of the single item row holds the lot the item was taken from.
                Assert.Equal("L43B", Convert.ToString(grade[1, 17]));
                Tela.Responde(tela.Close);
            }
            finally
            {
                Tela.Executa("delete from sist_parametro_item where empresa = 1 and filial = 1 and campo = 920");
                Tela.Executa("delete from esto_lote where empresa = 1 and filial = 1 and produto = '1001'");
            }
        }

        /// <summary>
        /// Runs one query in a new session object with Sessao BELVEBEX and returns its single value
        /// as text. The queries wrap numbers in to_char so they compare as strings.
        /// </summary>
        private static string Valor(string sql) => new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" }.DBRetornaValor(sql);

        /// <summary>
        /// Loads an existing order by typing its number and clicking button3, asserting the load
        /// raised no message.
        /// </summary>
        private static FormPedidoLoja AbrePedido(string numero)
        {
            FormPedidoLoja tela = Tela.Abre<FormPedidoLoja>("4615");
            Tela.Campo<Control>(tela, "pdNumero").Text = numero;
            Tela.Clica(tela, "button3_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            return tela;
        }

        /// <summary>A new order for customer 2334100 with four of product 1001, saved by Gravar (Yes).</summary>
        private static FormPedidoLoja NovoPedidoGravado(string numeroEndereco = null)
        {
            FormPedidoLoja tela = Tela.Abre<FormPedidoLoja>("4615");
            Tela.Clica(tela, "btNovoPedido_Click");
            Tela.Responde(() => Tela.Chama(tela, "ConsultaCliente", "", "12345678000190"));
            Tela.Campo<Control>(tela, "pdProduto").Text = "1001";
            Tela.Responde(() => Tela.Chama(tela, "ChecarProduto"));
            Tela.Campo<Control>(tela, "pdQtde").Text = "4";
            Tela.Responde(() => Tela.Chama(tela, "pdQtde_Validating", tela, new System.ComponentModel.CancelEventArgs()));
            Tela.Clica(tela, "btAddProduto_Click");
            // The address number is typed after the item is in the grid and before Gravar; null
            // leaves whatever the new order put in the box.
            if (numeroEndereco != null)
                Tela.Campo<Control>(tela, "pdNumeroEndereco").Text = numeroEndereco;
            // Sim answers the confirmation yes during Gravar only; the finally block resets it
            // even when the click throws.
            Tela.Sim = true;
            try
            {
                Tela.Clica(tela, "btGravar_Click");
            }
            finally
            {
                Tela.Sim = false;
            }
            return tela;
        }

        [Fact]
        public void NovoPedidoGravadoComCabecalhoEItens()
        {
            FormPedidoLoja tela = NovoPedidoGravado();
            // The confirmation is the only message, so saving raised no error. The number then
            // read from pdNumero is the one the save left there.
            Assert.Equal(new[] { "Confirma a gravação do pedido? " }, Tela.Mensagens);
            string pedido = Tela.Campo<Control>(tela, "pdNumero").Text;
            Assert.Equal("2334100", Valor("select to_char(cliente) from coml_pedido where empresa = 1 and filial = 1 and pedido = '" + pedido + "'"));
            // One item row is expected: product 1001, quantity 4 and value 4 × 50 = 200, rounded
            // and joined with spaces by the query.
            Assert.Equal("1001 4 200", Valor("select concat(produto, ' ', to_char(round(qtde)), ' ', to_char(round(valor_item))) from coml_pedido_itens where empresa = 1 and filial = 1 and pedido = '" + pedido + "'"));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void CabecalhoRecusadoNaoGravaOsItens()
        {
            // A number pasted into the box is not filtered by its key handler.
            FormPedidoLoja tela = NovoPedidoGravado("S/N");
            // The header refuses the address number, so no item is written for an order that was not saved.
            Assert.Equal(new[] { "Confirma a gravação do pedido? ", "Informe um número de endereço válido, somente números." }, Tela.Mensagens);
            // The empty number box shows the refused order got no number.
            Assert.Equal("", Tela.Campo<Control>(tela, "pdNumero").Text);
            // Imprimir saves the order first: the refused header stops it there too.
            Tela.Clica(tela, "btImprimir_Click");
            // The assertion expects only the refusal for this click, so earlier messages are no
            // longer in the list.
            Assert.Equal(new[] { "Informe um número de endereço válido, somente números." }, Tela.Mensagens);
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void PedidoGravadoReabreComClienteEItens()
        {
            FormPedidoLoja tela = AbrePedido("4615001");
            Assert.Equal("Mercado Bom Preço Ltda", Tela.Campo<Control>(tela, "pdNomeCliente").Text);
            // Order 4615001 is seeded with due date 2031-06-10 and one item of 1001, whose
            // quantity 3 sits in column 4.
            Assert.Equal(new DateTime(2031, 6, 10), Tela.Campo<DateTimePicker>(tela, "pdVencto").Value.Date);
            var grade = Tela.Campo<C1.Win.C1FlexGrid.C1FlexGrid>(tela, "fg");
            Assert.Equal(2, grade.Rows.Count);
            Assert.Equal("1001", Convert.ToString(grade[1, 1]));
            Assert.Equal(3d, Convert.ToDouble(grade[1, 4]));
            tela.Close();
        }

        [Fact]
        public void PedidoCanceladoEReaberto()
        {
            // insert ignore keeps the seed from failing when order 4615002 already exists. The
            // test leaves it reopened with situacao 0, the state it is inserted with.
            Tela.Executa("insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_pedido, valor) values (1, 1, 4615002, 10, 40, sysdate, 0, 0, 10)");
            FormPedidoLoja tela = AbrePedido("4615002");
            Tela.Sim = true;
            try
            {
                Tela.Clica(tela, "btCancelar_Click");
                Assert.Contains("0-Pedido cancelado", Tela.Mensagens);
                // situacao goes from 0 to 1 on cancel and back to 0 on reopen.
                Assert.Equal("1", Valor("select to_char(situacao) from coml_pedido where empresa = 1 and filial = 1 and pedido = 4615002"));
                // A cancelled order is not cancelled twice.
                Tela.Clica(tela, "btCancelar_Click");
                // The exact array shows that the second click raised this message alone.
                Assert.Equal(new[] { "Este pedido já está cancelado" }, Tela.Mensagens);
                Tela.Clica(tela, "bt_reabrir_Click");
                Assert.Equal("0", Valor("select to_char(situacao) from coml_pedido where empresa = 1 and filial = 1 and pedido = 4615002"));
            }
            finally
            {
                Tela.Sim = false;
            }
            tela.Close();
        }
    }
}
