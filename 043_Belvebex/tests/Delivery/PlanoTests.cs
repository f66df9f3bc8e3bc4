using System.Data;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using Belvebex.View;
using C1.Win.C1FlexGrid;
using Xunit;

namespace Belvebex.Delivery.Tests
{
    /// <summary>
    /// The restaurant's plan write-off (program 9882): customer 8831 holds a plan credit of ten
    /// dishes, two of them used, taken two days ago and valid for 30 days; customer 8832 one whose
    /// five days of validity are long past.
    /// </summary>
    [Collection("Belvebex")]
    public class PlanoTests
    {
        private static string Valor(string sql) => new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" }.DBRetornaValor(sql);

        /// <summary>Types a cell of the grid as a user does: its editor opens, takes the text and closes.</summary>
        private static void Digita(C1FlexGrid grade, int linha, int coluna, string texto)
        {
            grade.CurrentCell = ((DataGridView)grade).Rows[linha - grade.Rows.Fixed].Cells[coluna];
            Assert.True(grade.BeginEdit(true));
            grade.EditingControl.Text = texto;
            grade.NotifyCurrentCellDirty(true);
            grade.EndEdit();
        }

        /// <summary>
        /// Saves table mesa's order (a dish and, with suco, two juices) through its order screen,
        /// lays customer 8831's plan credit, and writes one dish off it through the form.
        /// </summary>
        private static FormFood BaixaUmPrato(int mesa, bool suco, out string pedido)
        {
            pedido = FoodTests.PedidoDaMesa(mesa, suco);
            Tela.Executa("delete from coml_pedido_credito where empresa = 1 and filial = 1 and pedido = " + pedido);
            Tela.Executa("delete from crec_credito where cliente in (8831, 8832)");
            Tela.Executa("insert into crec_credito (empresa, filial, cliente, codigo, valor, saldo, data, produto, dias_validade, qtde, qtde_utilizada) values (1, 1, 8831, 88311, 100, 80, sysdate - interval 2 day, 'F101', 30, 10, 2)");

            FormFood tela = Tela.Abre<FormFood>("9882");
            Tela.Campo<TextBox>(tela, "pdMesa").Text = mesa.ToString();
            Tela.Clica(tela, "btReceber_Click");
            Tela.Campo<ComboBox>(tela, "cbCliente").SelectedValue = 8831M;
            Tela.Clica(tela, "btBuscaPlano_Click");
            // One dish of the plan, on the order's dish line (the grid's Plano column).
            Tela.Responde(() => Digita(Tela.Campo<C1FlexGrid>(tela, "fgplano"), 1, 7, "1"));
            Tela.Responde(() => Digita(Tela.Campo<C1FlexGrid>(tela, "fg"), 1, 9, "1"));
            Assert.Empty(Tela.Mensagens);
            Tela.Clica(tela, "btBaixaPlano_Click");
            return tela;
        }

        [Fact]
        public void PlanWriteOffRecordsTheUseAndLowersTheLineAndTheCredit()
        {
            FormFood tela = BaixaUmPrato(25, true, out string pedido);
            Assert.Equal(new[] { "Baixa concluida com sucesso" }, Tela.Mensagens);
            Assert.Equal("88311 8831 1", Valor("select to_char(credito) || ' ' || to_char(cliente) || ' ' || to_char(qtde) from coml_pedido_credito where empresa = 1 and filial = 1 and pedido = " + pedido));
            Assert.Equal("0 2", Valor("select to_char(sum(case when sequencia = 1 then saldo else 0 end)) || ' ' || to_char(sum(case when sequencia = 2 then saldo else 0 end)) from coml_pedido_itens where empresa = 1 and filial = 1 and pedido = " + pedido));
            Assert.Equal("3 70", Valor("select to_char(qtde_utilizada) || ' ' || to_char(saldo) from crec_credito where codigo = 88311"));
            // The juices are still owed: the table stays open.
            Assert.Equal("0", Valor("select to_char(situacao) from coml_pedido where empresa = 1 and filial = 1 and pedido = " + pedido));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void PlanWriteOffOfAllThatIsOwedClosesTheTable()
        {
            FormFood tela = BaixaUmPrato(26, false, out string pedido);
            Assert.Equal(new[] { "Baixa concluida com sucesso" }, Tela.Mensagens);
            Assert.Equal("2", Valor("select to_char(situacao) from coml_pedido where empresa = 1 and filial = 1 and pedido = " + pedido));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void PlanWriteOffOffersOnlyTheCustomersWhoseCreditIsStillValid()
        {
            FoodTests.PedidoDaMesa(25, true);
            Tela.Executa("delete from crec_credito where cliente in (8831, 8832)");
            Tela.Executa("insert into crec_credito (empresa, filial, cliente, codigo, valor, saldo, data, produto, dias_validade, qtde, qtde_utilizada) values (1, 1, 8831, 88311, 100, 80, sysdate - interval 2 day, 'F101', 30, 10, 2)");
            Tela.Executa("insert into crec_credito (empresa, filial, cliente, codigo, valor, saldo, data, produto, dias_validade, qtde, qtde_utilizada) values (1, 1, 8832, 88321, 100, 100, sysdate - interval 60 day, 'F101', 5, 10, 0)");

            FormFood tela = Tela.Abre<FormFood>("9882");
            Tela.Campo<TextBox>(tela, "pdMesa").Text = "25";
            Tela.Clica(tela, "btReceber_Click");
            var cliente = Tela.Campo<ComboBox>(tela, "cbCliente");
            var clientes = ((DataTable)cliente.DataSource).Rows.Cast<DataRow>().Select(r => System.Convert.ToInt32(r["codigo"])).ToList();
            Assert.Contains(8831, clientes);
            Assert.DoesNotContain(8832, clientes);

            // The valid credit's plan comes up for the write-off, with its code in the hidden column.
            cliente.SelectedValue = 8831M;
            Tela.Clica(tela, "btBuscaPlano_Click");
            var plano = Tela.Campo<C1FlexGrid>(tela, "fgplano");
            Assert.Equal(2, plano.Rows.Count);
            Assert.Equal("F101", plano[1, 2].ToString());
            Assert.Equal("88311", plano[1, 8].ToString());
            Tela.Responde(tela.Close);
        }
    }
}
