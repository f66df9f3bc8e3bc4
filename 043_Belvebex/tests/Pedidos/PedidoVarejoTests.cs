/*
 * Drives the retail counter order screen of program 9891 through the Tela helper. The tests reload
 * the seeded order 4615001, look up a customer by CNPJ, add products, and save and read back the
 * header and items through a one-value query. The test that saves sets Tela.Sim around Gravar so
 * the confirmation is answered yes, and resets it in finally. The kit test seeds kit K48 with
 * insert ignore and deletes nothing, so its rows stay and a rerun reuses them.
 */
using System;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using Xunit;

namespace Belvebex.Pedidos.Tests
{
    /// <summary>The retail counter order (program 9891) opened from the main form.</summary>
    [Collection("Belvebex")]
    public class PedidoVarejoTests
    {
        [Fact]
        public void PedidoVarejoAbreEReabreUmPedido()
        {
            FormPedidoVarejo tela = Tela.Abre<FormPedidoVarejo>("9891");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            // Typing the number and clicking button3 loads the order; its one item sits under the
            // header row.
            Tela.Campo<Control>(tela, "pdNumero").Text = "4615001";
            Tela.Clica(tela, "button3_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Assert.Equal("Mercado Bom Preço Ltda", Tela.Campo<Control>(tela, "pdNomeCliente").Text);
            var grade = Tela.Campo<C1.Win.C1FlexGrid.C1FlexGrid>(tela, "fg");
            Assert.Equal(2, grade.Rows.Count);
            Assert.Equal("1001", Convert.ToString(grade[1, 1]));
            tela.Close();
        }

        [Fact]
        public void NovoPedidoVarejoGravadoComCabecalhoEItens()
        {
            FormPedidoVarejo tela = Tela.Abre<FormPedidoVarejo>("9891");
            Tela.Clica(tela, "btNovoPedido_Click");
            Tela.Responde(() => Tela.Chama(tela, "ConsultaCliente", "", "12345678000190"));
            Tela.Campo<Control>(tela, "pdProduto").Text = "1001";
            Tela.Responde(() => Tela.Chama(tela, "ChecarProduto"));
            Tela.Campo<Control>(tela, "pdQtde").Text = "5";
            // The quantity is validated before the add, because the item value is worked out when
            // the box is left.
            Tela.Responde(() => Tela.Chama(tela, "pdQtde_Validating", tela, new System.ComponentModel.CancelEventArgs()));
            Tela.Clica(tela, "btAddProduto_Click");
            Tela.Sim = true;
            try
            {
                Tela.Clica(tela, "btGravar_Click");
            }
            finally
            {
                Tela.Sim = false;
            }
            Assert.Equal(new[] { "Confirma a gravação do pedido? " }, Tela.Mensagens);
            string pedido = Tela.Campo<Control>(tela, "pdNumero").Text;
            // A local function: each call opens a new session object and returns the query's
            // single value as text.
            string Valor(string sql) => new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" }.DBRetornaValor(sql);
            Assert.Equal("2334100", Valor("select to_char(cliente) from coml_pedido where empresa = 1 and filial = 1 and pedido = '" + pedido + "'"));
            // The expected value is 5 × 50 = 250 for product 1001, rounded and joined with spaces
            // by the query.
            Assert.Equal("1001 5 250", Valor("select concat(produto, ' ', to_char(round(qtde)), ' ', to_char(round(valor_item))) from coml_pedido_itens where empresa = 1 and filial = 1 and pedido = '" + pedido + "'"));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void PedidoVarejoBuscaClienteEAdicionaProduto()
        {
            FormPedidoVarejo tela = Tela.Abre<FormPedidoVarejo>("9891");
            Tela.Responde(() => Tela.Chama(tela, "ConsultaCliente", "", "12345678000190"));
            // The CNPJ lookup fills the code box with 2334100.
            Assert.Equal("2334100", Tela.Campo<Control>(tela, "pdCodigoCliente").Text);
            Tela.Campo<Control>(tela, "pdProduto").Text = "1001";
            Tela.Responde(() => Tela.Chama(tela, "ChecarProduto"));
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Assert.Equal("Piso 60x60", Tela.Campo<Control>(tela, "pdDescProduto").Text);
            Tela.Campo<Control>(tela, "pdQtde").Text = "2";
            Tela.Responde(() => Tela.Chama(tela, "pdQtde_Validating", tela, new System.ComponentModel.CancelEventArgs()));
            Tela.Clica(tela, "btAddProduto_Click");
            var grade = Tela.Campo<C1.Win.C1FlexGrid.C1FlexGrid>(tela, "fg");
            Assert.Equal("1001", Convert.ToString(grade[1, 1]));
            // Column 6 holds the item value, 2 × 50 = 100.
            Assert.Equal(100d, Convert.ToDouble(grade[1, 6]));
            Tela.Responde(tela.Close);
        }

        /// <summary>A kit added to the order gives one row per component, each with its own code,
        /// unit and value (its quantity times its kit price), none with the kit's.</summary>
        [Fact]
        public void KitAdicionaCadaComponenteComSeuCodigoUnidadeEValor()
        {
            // Kit K48 gets unit KT and kit flag S in the master table, a sale price of 80 on table
            // 0, and kit code 48 in enge_kit.
            Tela.Executa("insert ignore into enge_produto_mestre (empresa, codigo, descricao, unidade, kit) values (1, 'K48', 'Kit piso', 'KT', 'S')");
            Tela.Executa("insert ignore into enge_produto (empresa, produto, produto_mestre, descricao) values (1, 'K48', 'K48', 'Kit piso')");
            Tela.Executa("insert ignore into cust_produto_venda (empresa, filial, codigo_tabela, produto, valor_liquido) values (1, 1, 0, 'K48', 80)");
            // Component 1002 gets a table 0 price of 40, which differs from the 30 expected in its
            // row.
            Tela.Executa("insert ignore into cust_produto_venda (empresa, filial, codigo_tabela, produto, valor_liquido) values (1, 1, 0, '1002', 40)");
            // The select from dual with not exists adds the kit row only when none exists for K48
            // yet, so reruns add no second one.
            Tela.Executa("insert ignore into enge_kit (empresa, filial, produto, codigo_kit) select 1, 1, 'K48', 48 from dual where not exists (select 1 from enge_kit where produto = 'K48')");
            // The components are two of 1001 at 50 and one of 1002 at 30, both under kit code 48.
            Tela.Executa("insert ignore into enge_produto_kit (empresa, filial, codigo_kit, produto, qtde, valor_item) values (1, 1, '48', '1001', 2, 50)");
            Tela.Executa("insert ignore into enge_produto_kit (empresa, filial, codigo_kit, produto, qtde, valor_item) values (1, 1, '48', '1002', 1, 30)");

            FormPedidoVarejo tela = Tela.Abre<FormPedidoVarejo>("9891");
            Tela.Responde(() => Tela.Chama(tela, "ConsultaCliente", "", "12345678000190"));
            Tela.Campo<Control>(tela, "pdProduto").Text = "K48";
            Tela.Responde(() => Tela.Chama(tela, "ChecarProduto"));
            // Before the add, the unit box shows the kit's own unit.
            Assert.Equal("KT", Tela.Campo<Control>(tela, "pdUnidade").Text);
            Tela.Campo<Control>(tela, "pdQtde").Text = "1";
            Tela.Responde(() => Tela.Chama(tela, "pdQtde_Validating", tela, new System.ComponentModel.CancelEventArgs()));
            Tela.Clica(tela, "btAddProduto_Click");

            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            var grade = Tela.Campo<C1.Win.C1FlexGrid.C1FlexGrid>(tela, "fg");
            // Three rows: the header and one per component, with none for the kit itself.
            Assert.Equal(3, grade.Rows.Count);
            // Each expected line joins columns 1, 3, 4 and 6. Column 3 is empty, hence the double
            // space. The values are 2 × 50 = 100 and 1 × 30 = 30: kit prices, not the 40 on table
            // 0 or the kit's 80.
            Assert.Equal("1001  2 100", Convert.ToString(grade[1, 1]) + " " + Convert.ToString(grade[1, 3]) + " " + Convert.ToString(grade[1, 4]) + " " + Convert.ToDouble(grade[1, 6]));
            Assert.Equal("1002  1 30", Convert.ToString(grade[2, 1]) + " " + Convert.ToString(grade[2, 3]) + " " + Convert.ToString(grade[2, 4]) + " " + Convert.ToDouble(grade[2, 6]));
            Tela.Responde(tela.Close);
        }
    }
}
