/*
 * Checks the receivables report of program 952 and holds two helpers the payables tests share.
 * Abre opens a report on a chosen tab over March and April 2031. Linhas reads the visible tree
 * rows as pipe-joined columns. One test saves and finishes an order in the store order screen and
 * then finds its instalments here, so it depends on both screens and on the database they share.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using C1.Win.C1Command;
using DataTree;
using Xunit;

namespace Belvebex.Relatorios.Tests
{
    /// <summary>The receivables report trees (program 952) over the titles seeded for March 2031.</summary>
    [Collection("Belvebex")]
    public class RelContasReceberTests
    {
        /// <summary>Opens the report on a tab, every filter on its "all" entry, over March and April 2031.</summary>
        internal static T Abre<T>(string programa, string guia) where T : Form
        {
            // Opening must raise no message. Text after the first "   at" is cut so that traces
            // don't fill the failure output.
            T tela = Tela.Abre<T>(programa);
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens.Select(x => x.Split(new[] { "   at" }, StringSplitOptions.None)[0])));
            Tela.Campo<DateTimePicker>(tela, "data_inicial").Value = new DateTime(2031, 3, 1);
            Tela.Campo<DateTimePicker>(tela, "data_final").Value = new DateTime(2031, 4, 30);
            // The page's parent is cast to TabControl and given the page as its selected tab, so
            // the chosen tab is selected before generating.
            var pagina = Tela.Campo<C1DockingTabPage>(tela, guia);
            ((TabControl)pagina.Parent).SelectedTab = pagina;
            return tela;
        }

        /// <summary>
        /// Walks rows 1 to Count − 1, skipping header row 0. A row is kept only when the
        /// DataGridView row one index lower is visible, and its requested columns are joined with
        /// "|". With a header and six rows it yields up to six strings; contracted titles drop out
        /// as hidden.
        /// </summary>
        internal static string[] Linhas(C1FlexDataTree grade, params int[] colunas) =>
            Enumerable.Range(1, grade.Rows.Count - 1).Where(i => ((DataGridView)grade).Rows[i - 1].Visible)
                .Select(i => string.Join("|", colunas.Select(c => Convert.ToString(grade[i, c])))).ToArray();

        [Fact]
        public void DueDateTreeGroupsTheOpenTitlesByMonthWithTheirTotals()
        {
            FormRelContasReceber tela = Abre<FormRelContasReceber>("952", "GuiaVencto");
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens.Select(x => x.Split(new[] { "   at" }, StringSplitOptions.None)[0])));
            // March totals 100 + 200 = 300, April 400 and the whole tree 700; columns 10 and 11
            // match on each row.
            var grade = Tela.Campo<C1FlexDataTree>(tela, "fgVencto");
            // The cancelled title stays out; a month node totals its open balances (not yet due: no interest).
            Assert.Equal(new[]
            {
                "Total Geral|||700|700",
                "2031/March|||300|300", "|2031/March|R952-1|100|100", "|2031/March|R952-2|200|200",
                "2031/April|||400|400", "|2031/April|R952-3|400|400",
            }, Linhas(grade, 1, 2, 3, 10, 11));

            // Contracting leaves the month nodes; expanding shows the titles again.
            Tela.Clica(tela, "bt_contrair_Click");
            Assert.Equal(new[] { "Total Geral|700", "2031/March|300", "2031/April|400" }, Linhas(grade, 1, 10));
            Tela.Clica(tela, "bt_expandir_Click");
            Assert.Equal(6, Linhas(grade, 1).Length);
            tela.Close();
        }

        [Fact]
        public void CompanyGroupLeavesOutABranchThatOnlyAnotherCompanyOfTheGroupHolds()
        {
            // Group 952 of company 1 branch 1 holds company 1 branch 1 and company 2 branch 2; an open
            // title of company 1 branch 2 due in April 2031 is outside it.
            Tela.Executa("insert into sist_grupo_empresa (empresa, filial, codigo, descricao) values (1, 1, 952, 'Grupo 952')");
            // These item rows list the company/branch pairs of group 952; company 1 branch 2 is
            // not among them.
            Tela.Executa("insert into sist_grupo_empresa_item (grupo_empresa, empresa1, filial1, empresa, filial) values (952, 1, 1, 1, 1)");
            Tela.Executa("insert into sist_grupo_empresa_item (grupo_empresa, empresa1, filial1, empresa, filial) values (952, 1, 1, 2, 2)");
            // The title's balance of 50 would raise the total from 700 to 750 if its branch were
            // counted.
            Tela.Executa("insert into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, cliente, repres, moeda, cobranca, situacao) " +
                "values (1, 2, 'R952-G', date '2031-03-05', date '2031-04-20', 50, 50, 10, 40, 1, 1, 0)");
            try
            {
                FormRelContasReceber tela = Abre<FormRelContasReceber>("952", "GuiaVencto");
                // The group code is set as a decimal, 952m.
                Tela.Campo<ComboBox>(tela, "cbGrupoEmpresas").SelectedValue = 952m;
                Tela.Clica(tela, "BtGerarConsulta_1_Click");
                Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
                // The first row still totals 700, so title R952-G stayed out.
                Assert.Equal("Total Geral|||700|700", Linhas(Tela.Campo<C1FlexDataTree>(tela, "fgVencto"), 1, 2, 3, 10, 11)[0]);
                tela.Close();
            }
            finally
            {
                // The finally block removes the title and the group rows whatever the outcome.
                Tela.Executa("delete from crec_titulo where empresa = 1 and filial = 2 and titulo = 'R952-G'");
                Tela.Executa("delete from sist_grupo_empresa_item where grupo_empresa = 952");
                Tela.Executa("delete from sist_grupo_empresa where codigo = 952");
            }
        }

        [Fact]
        public void TitlesOfAnOrderFinishedInTheStoreOrderScreenAreListed()
        {
            // A new order of two instalments from 10/02/2036, saved and finished in 4615.
            FormPedidoLoja pedidoLoja = Tela.Abre<FormPedidoLoja>("4615");
            Tela.Clica(pedidoLoja, "btNovoPedido_Click");
            Tela.Responde(() => Tela.Chama(pedidoLoja, "ConsultaCliente", "", "12345678000190"));
            Tela.Campo<Control>(pedidoLoja, "pdProduto").Text = "1001";
            Tela.Responde(() => Tela.Chama(pedidoLoja, "ChecarProduto"));
            Tela.Campo<Control>(pedidoLoja, "pdQtde").Text = "2";
            Tela.Responde(() => Tela.Chama(pedidoLoja, "pdQtde_Validating", pedidoLoja, new System.ComponentModel.CancelEventArgs()));
            Tela.Clica(pedidoLoja, "btAddProduto_Click");
            Tela.Campo<C1.Win.C1List.C1Combo>(pedidoLoja, "cbFaturar").SelectedValue = "3";
            Tela.Campo<Control>(pedidoLoja, "pdParcelas").Text = "2";
            Tela.Campo<DateTimePicker>(pedidoLoja, "pdVencto").Value = new DateTime(2036, 2, 10);
            Tela.Sim = true;
            try
            {
                Tela.Clica(pedidoLoja, "btGravar_Click");
                // Gravar and Finalizar both run with Sim set, so both confirmations are answered
                // yes.
                Tela.Clica(pedidoLoja, "btFinalizar_Click");
            }
            finally
            {
                Tela.Sim = false;
            }
            // The last message, not the only one, starts with the finish text.
            Assert.StartsWith("0-Pedido finalizado", Tela.Mensagens.Last());
            string pedido = Tela.Campo<Control>(pedidoLoja, "pdNumero").Text;
            Tela.Responde(pedidoLoja.Close);

            // After Abre sets 2031, the period is moved to February and March 2036 to cover the
            // new instalments.
            FormRelContasReceber tela = Abre<FormRelContasReceber>("952", "GuiaVencto");
            Tela.Campo<DateTimePicker>(tela, "data_inicial").Value = new DateTime(2036, 2, 1);
            Tela.Campo<DateTimePicker>(tela, "data_final").Value = new DateTime(2036, 3, 31);
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            // 2 × 50 = 100 splits into two titles of 50: order/1 due in February and order/2 due
            // in March, with column 9 showing R$. The filter keeps only this order's title rows,
            // so other titles in the period don't matter.
            Assert.Equal(new[] { "|2036/February|" + pedido + "/1|50|R$", "|2036/March|" + pedido + "/2|50|R$" },
                Linhas(Tela.Campo<C1FlexDataTree>(tela, "fgVencto"), 1, 2, 3, 10, 9).Where(l => l.Contains("|" + pedido + "/")));
            tela.Close();
        }
    }
}
