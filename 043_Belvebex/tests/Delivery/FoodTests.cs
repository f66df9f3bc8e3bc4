/*
 * Drives the restaurant tables screen and the order screen it opens, checking prints, payments,
 * table swaps and tile colours against the database. PedidoDaMesa saves a fresh order for a table
 * through the order screen; the tests then open the tables screen again to act on it. Printing
 * goes to files: Porta points a printer parameter at a new temporary file that the test reads
 * back. Questions are answered by setting Tela.Sim or, for the table number box, by a timer that
 * fills the box in.
 */
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using Belvebex.View;
using C1.Win.C1FlexGrid;
using DevExpress.XtraBars.Navigation;
using Xunit;

namespace Belvebex.Delivery.Tests
{
    /// <summary>
    /// The restaurant's tables (program 9882) over the seeded orders: table 5 holds order 8801 (a
    /// dish and two juices, nothing printed), table 6 order 8802 (its dish printed), table 7 none.
    /// </summary>
    [Collection("Belvebex")]
    public class FoodTests
    {
        /// <summary>
        /// Searches the groups of the five tile bars for the tile whose text is the table number;
        /// Single throws if none or more than one tile matches.
        /// </summary>
        private static TileBarItem Mesa(FormFood tela, string mesa) =>
            Enumerable.Range(1, 5).SelectMany(n => Tela.Campo<TileBar>(tela, "tileBar" + n).Groups.Cast<TileBarGroup>())
                .SelectMany(g => g.Items.Cast<TileBarItem>()).Single(i => i.Text == mesa);

        /// <summary>
        /// Stores the path of a new temporary file, made unique by a GUID, as the value of the
        /// given parameter for branch 1, after deleting any older row, and returns the path. The
        /// tests use 1128 for the counter port and 1129 for the kitchen port.
        /// </summary>
        private static string Porta(int parametro)
        {
            string arquivo = Path.Combine(Path.GetTempPath(), "belvebex-porta-" + parametro + "-" + Guid.NewGuid().ToString("N") + ".txt");
            Tela.Executa("delete from sist_parametro_item where empresa = 1 and filial = 1 and campo = " + parametro);
            Tela.Executa("insert into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, " + parametro + ", '" + arquivo + "')");
            return arquivo;
        }

        /// <summary>
        /// Opens the order of a free table from the tables screen (Abrir pedido: the order screen,
        /// program 2500) and saves there a new order of customer 8831: one dish (45) and, with suco,
        /// two juices (8 each); returns the order's number.
        /// </summary>
        internal static string PedidoDaMesa(int mesa, bool suco)
        {
            // Items are removed through the table's orders before the orders themselves.
            Tela.Executa("delete from coml_pedido_itens where empresa = 1 and filial = 1 and pedido in (select pedido from coml_pedido where empresa = 1 and filial = 1 and mesa = " + mesa + ")");
            Tela.Executa("delete from coml_pedido where empresa = 1 and filial = 1 and mesa = " + mesa);
            FormFood mesas = Tela.Abre<FormFood>("9882");
            // Order screens left open are closed first, so the Single below finds only the one
            // this call opens.
            Tela.Responde(() => Application.OpenForms.OfType<FormPedidoVarejo>().ToList().ForEach(f => f.Close()));
            Tela.Campo<TextBox>(mesas, "pdMesa").Text = mesa.ToString();
            // Sim answers Yes to opening an order for the table and is cleared right after.
            Tela.Sim = true;
            Tela.Clica(mesas, "btChamaMesa_Click");
            Tela.Sim = false;
            Assert.Equal(new[] { "Deseja abrir pedido da Comanda / Mesa " + mesa }, Tela.Mensagens);
            FormPedidoVarejo pedido = Application.OpenForms.OfType<FormPedidoVarejo>().Single();
            Tela.Clica(pedido, "btNovoPedido_Click");
            Tela.Responde(() => Tela.Chama(pedido, "ConsultaCliente", "8831", ""));
            // Each item is "product quantity": F101 once and, with suco, F201 twice, for a total
            // of 45 + 2 × 8 = 61.
            foreach (var item in suco ? new[] { "F101 1", "F201 2" } : new[] { "F101 1" })
            {
                Tela.Campo<Control>(pedido, "pdProduto").Text = item.Split(' ')[0];
                // The product is checked and the quantity validated before the item is added, in
                // the order a user fills the fields.
                Tela.Responde(() => Tela.Chama(pedido, "ChecarProduto"));
                Tela.Campo<Control>(pedido, "pdQtde").Text = item.Split(' ')[1];
                Tela.Responde(() => Tela.Chama(pedido, "pdQtde_Validating", pedido, new System.ComponentModel.CancelEventArgs()));
                Tela.Clica(pedido, "btAddProduto_Click");
            }
            Tela.Sim = true;
            Tela.Clica(pedido, "btGravar_Click");
            Tela.Sim = false;
            Assert.Equal(new[] { "Confirma a gravação do pedido? " }, Tela.Mensagens);
            string numero = Tela.Campo<Control>(pedido, "pdNumero").Text;
            // The saved order must be linked to the table that was asked for.
            Assert.Equal(mesa.ToString(), Valor("select to_char(mesa) from coml_pedido where empresa = 1 and filial = 1 and pedido = '" + numero + "'"));
            Tela.Responde(pedido.Close);
            Tela.Responde(mesas.Close);
            return numero;
        }

        private static string Valor(string sql) => new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" }.DBRetornaValor(sql);

        [Fact]
        public void CounterAndKitchenPrintEachItemOnceToTheirPorts()
        {
            string pedido = PedidoDaMesa(21, true);
            string balcao = Porta(1128), cozinha = Porta(1129);
            FormFood tela = Tela.Abre<FormFood>("9882");
            Tela.Campo<TextBox>(tela, "pdMesa").Text = "21";
            Tela.Sim = true;
            Tela.Clica(tela, "btBalcao_Click");
            Tela.Sim = false;
            Assert.Equal(new[] { "Deseja imprimir produtos na Retaguarda da mesa: 21 ?" }, Tela.Mensagens);
            // The print files are read as ISO-8859-1, so accented text compares as written.
            string textoBalcao = File.ReadAllText(balcao, System.Text.Encoding.GetEncoding("iso-8859-1"));
            string textoCozinha = File.ReadAllText(cozinha, System.Text.Encoding.GetEncoding("iso-8859-1"));
            Assert.Contains("Setor:   BALCAO", textoBalcao);
            Assert.Contains("Parmegiana", textoBalcao);
            Assert.DoesNotContain("Suco de laranja", textoBalcao);
            Assert.Contains("Setor:   COZINHA", textoCozinha);
            Assert.Contains("Suco de laranja", textoCozinha);
            Assert.DoesNotContain("Parmegiana", textoCozinha);
            // After printing, no item of the order is left unprinted, and the order has a start
            // date.
            Assert.Equal("0", Valor("select to_char(count(*)) from coml_pedido_itens where pedido = " + pedido + " and nvl(impresso, 'N') = 'N'"));
            Assert.NotEqual("", Valor("select to_char(data_inicio) from coml_pedido where pedido = " + pedido));

            // What is printed is not printed again: the second print writes nothing.
            Tela.Sim = true;
            Tela.Clica(tela, "btBalcao_Click");
            Tela.Sim = false;
            // The second print leaves both files exactly as they were.
            Assert.Equal(textoBalcao, File.ReadAllText(balcao, System.Text.Encoding.GetEncoding("iso-8859-1")));
            Assert.Equal(textoCozinha, File.ReadAllText(cozinha, System.Text.Encoding.GetEncoding("iso-8859-1")));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void PaymentSettlesTheItemsClosesTheOrderAndEntersTheTill()
        {
            string pedido = PedidoDaMesa(22, true);
            // Table 27 gets only the dish, for the second receipt at the end.
            PedidoDaMesa(27, false);
            FormFood tela = Tela.Abre<FormFood>("9882");
            // Clicking the tile chooses table 22, and Receber loads its items.
            Mesa(tela, "22").PerformItemClick();
            Tela.Responde(Tela.Campo<Button>(tela, "btReceber").PerformClick);
            var fg = Tela.Campo<C1FlexGrid>(tela, "fg");
            // The grid shows the header row plus the dish line and the juice line, 3 rows in all.
            Assert.Equal(3, fg.Rows.Count);
            // The comma is replaced so the check holds with either decimal separator: 45 + 16 =
            // 61.00.
            Assert.Equal("61.00", Tela.Campo<Label>(tela, "pdValorSaldo").Text.Replace(",", "."));

            // Less than what is due is refused and nothing is written.
            Tela.Campo<TextBox>(tela, "pdRecebido").Text = "50";
            Tela.Campo<TextBox>(tela, "pdFormaPagto1").Text = "50";
            Tela.Clica(tela, "btEfetivar_Click");
            // Receiving 50 against 61 due is refused, and the order stays at situacao 0.
            Assert.Contains(Tela.Mensagens, m => m.StartsWith("Valor recebido não pode ser menor"));
            Assert.Equal("0", Valor("select to_char(situacao) from coml_pedido where pedido = " + pedido));

            Tela.Campo<TextBox>(tela, "pdRecebido").Text = "70";
            // calculagrid works out the change: 70 received less 61 due is 9.00.
            Tela.Chama(tela, "calculagrid");
            Assert.Equal("9.00", Tela.Campo<Label>(tela, "pdTroco").Text.Replace(",", "."));
            Tela.Campo<TextBox>(tela, "pdFormaPagto1").Text = "61";
            Tela.Clica(tela, "btEfetivar_Click");
            Assert.True(Tela.Mensagens.Contains("Recebimento concluido com sucesso"), string.Join("\n", Tela.Mensagens));
            Assert.Equal("0", Valor("select to_char(count(*)) from coml_pedido_itens where pedido = " + pedido + " and saldo <> 0"));
            // The payment enters account 1 as a movement of 61 with tipo_baixa 1, tied to the
            // order.
            Assert.NotEqual("0", Valor("select to_char(count(*)) from cpag_movto_conta where pedido = '" + pedido + "' and conta = 1 and valor = 61 and tipo_baixa = 1"));

            // Back on Mesas, the next table is chosen and received in the same opening.
            Assert.Equal("Mesas", Tela.Campo<TabControl>(tela, "tabControl1").SelectedTab.Text);
            Mesa(tela, "27").PerformItemClick();
            Tela.Responde(Tela.Campo<Button>(tela, "btReceber").PerformClick);
            // Table 27 shows the header plus its one dish, at 45.00.
            Assert.Equal(2, fg.Rows.Count);
            Assert.Equal("45.00", Tela.Campo<Label>(tela, "pdValorSaldo").Text.Replace(",", "."));
            Tela.Responde(tela.Close);
        }

        /// <summary>A bill of 61,00 less 0,70 of discount paid as 20,10 and 40,20 in two forms settles
        /// the order, though 20,1 + 40,2 is not exactly 60,3 in floating point.</summary>
        [Fact]
        public void PaymentSplitInTwoFormsWithCentsSettlesTheOrder()
        {
            string pedido = PedidoDaMesa(24, true);
            FormFood tela = Tela.Abre<FormFood>("9882");
            Mesa(tela, "24").PerformItemClick();
            Tela.Responde(Tela.Campo<Button>(tela, "btReceber").PerformClick);
            // Values are formatted with the current culture, as they would be typed into the
            // boxes.
            Tela.Campo<TextBox>(tela, "pdDesconto").Text = 0.70.ToString("0.00");
            Tela.Campo<TextBox>(tela, "pdFormaPagto1").Text = 20.10.ToString("0.00");
            Tela.Campo<TextBox>(tela, "pdFormaPagto2").Text = 40.20.ToString("0.00");
            // The bill of 61 less 0,70 is 60,30, which must be matched by 20,10 + 40,20.
            Tela.Clica(tela, "btEfetivar_Click");
            Assert.True(Tela.Mensagens.Contains("Recebimento concluido com sucesso"), string.Join("\n", Tela.Mensagens));
            Assert.Equal("0", Valor("select to_char(count(*)) from coml_pedido_itens where pedido = " + pedido + " and saldo <> 0"));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void PartialCashPrintShowsTheLastTillMovementAndTheTotalsByPaymentType()
        {
            // The fixed codes are deleted first, so the test can be run again.
            Tela.Executa("delete from cpag_movto_conta where empresa = 1 and filial = 1 and codigo in (98820001, 98820002, 98820003)");
            // The till's newest movement is the one printed.
            string pdv = (long.Parse(Valor("select to_char(nvl(max(pdv_sequencial), 0)) from cpag_movto_conta where empresa = 1 and filial = 1")) + 1).ToString();
            // Two rows of account 1 share that sequence: 61 in and 20 out as change.
            Tela.Executa("insert into cpag_movto_conta (empresa, filial, codigo, conta, saldo_anterior, valor, emissao, historico, tipo_baixa, pdv_sequencial) values (1, 1, 98820001, 1, 100, 61, sysdate, 'Mesa 5', 1, " + pdv + ")");
            Tela.Executa("insert into cpag_movto_conta (empresa, filial, codigo, conta, saldo_anterior, valor, emissao, historico, tipo_baixa, pdv_sequencial) values (1, 1, 98820002, 1, 161, -20, sysdate, 'Troco', 1, " + pdv + ")");
            // Another account's movement is not the till's.
            Tela.Executa("insert into cpag_movto_conta (empresa, filial, codigo, conta, saldo_anterior, valor, emissao, historico, tipo_baixa, pdv_sequencial) values (1, 1, 98820003, 2, 0, 500, sysdate, 'Banco', 1, " + pdv + ")");
            string balcao = Porta(1128);
            FormFood tela = Tela.Abre<FormFood>("9882");
            // The partial cash print goes to the counter port set up above.
            Tela.Clica(tela, "btParcialCaixa_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            string texto = File.ReadAllText(balcao, System.Text.Encoding.GetEncoding("iso-8859-1"));
            Assert.Contains("Mesa 5", texto);
            Assert.Contains("Troco", texto);
            Assert.DoesNotContain("Banco", texto);
            Assert.Contains("Resumo", texto);
            // "[.,]" accepts either decimal separator, and the "." in SA.DA matches any single
            // character in that word.
            Assert.Matches(@"Dinheiro VALOR ENTRADA:\s*61[.,]00", texto);
            Assert.Matches(@"Dinheiro VALOR SA.DA:\s*-20[.,]00", texto);
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void TableSwapMovesTheOrderOnlyToAFreeTable()
        {
            string pedido = PedidoDaMesa(23, true);
            FormFood tela = Tela.Abre<FormFood>("9882");
            Tela.Campo<TextBox>(tela, "pdMesa").Text = "23";
            // Table 5 holds seeded order 8801, so the swap is refused.
            Assert.Contains("Mesa destino já possui pedido aberto.", Troca(tela, "5"));
            // Table 61 is past the 60 tiles of the screen.
            Assert.Contains("Número máximo de mesas ultrapassado.", Troca(tela, "61"));
            // Neither refused swap moved the order.
            Assert.Equal("23", Valor("select to_char(mesa) from coml_pedido where pedido = " + pedido));
            Assert.Contains("Troca de Mesa realizada com sucesso.", Troca(tela, "24"));
            Assert.Equal("24", Valor("select to_char(mesa) from coml_pedido where pedido = " + pedido));
            Tela.Responde(tela.Close);
        }

        /// <summary>Swaps the table, answering the question box with the target table.</summary>
        private static System.Collections.Generic.List<string> Troca(FormFood tela, string destino)
        {
            // A WinForms timer ticks on the UI thread, so it still fires while the swap's question
            // box runs modal. Each tick types the target into every open box and clicks OK.
            var atendente = new Timer { Interval = 100 };
            atendente.Tick += (s, e) =>
            {
                foreach (InputBoxDialog1 caixa in Application.OpenForms.OfType<InputBoxDialog1>().ToList())
                {
                    caixa.Controls.OfType<TextBox>().Single().Text = destino;
                    caixa.Controls.OfType<Button>().Single(b => b.Text == "OK").PerformClick();
                }
            };
            atendente.Start();
            try
            {
                Tela.Clica(tela, "btTrocarMesa_Click");
            }
            finally
            {
                // Stopped in finally, so no later box is answered by it.
                atendente.Stop();
            }
            // Returns a copy of Tela.Mensagens as they stand after the swap.
            return Tela.Mensagens.ToList();
        }

        [Fact]
        public void DeliveryOrderEntryOpensFromItsNumber()
        {
            FormPedidoDelivery tela = Tela.Abre<FormPedidoDelivery>("9881");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void TilesShowWhichTablesHoldOpenOrdersAndUnprintedItems()
        {
            FormFood tela = Tela.Abre<FormFood>("9882");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            // The five tile bars hold 60 tiles in all.
            Assert.Equal(60, Enumerable.Range(1, 5).Sum(n => Tela.Campo<TileBar>(tela, "tileBar" + n).Groups.Cast<TileBarGroup>().Sum(g => g.Items.Count)));
            // Colours follow the seeded state: table 5 has an open order with unprinted items,
            // table 6 has its dish printed, and table 7 has no order.
            Assert.Equal(Color.Goldenrod, Mesa(tela, "5").Appearance.BackColor);
            Assert.Equal(Color.Brown, Mesa(tela, "6").Appearance.BackColor);
            Assert.Equal(Color.DarkCyan, Mesa(tela, "7").Appearance.BackColor);
            Tela.Responde(tela.Close);
        }
    }
}
