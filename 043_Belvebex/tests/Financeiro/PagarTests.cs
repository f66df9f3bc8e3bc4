/*
 * Exercises the payables screen against the database. Each test builds its titles with Titulo,
 * opens program 9501 and queries by title number through Consulta. It then calls a handler and
 * checks the messages, the grid contents and rows read back by SQL. The tests cover query totals
 * and cancelling the open installments that share a titulo_padrao. They also cover reversing a
 * payment at a date chosen in the confirmation dialog, and refusing the reversal when user
 * parameter 130 is 'N'. The last two insert a cost split's accounts and check programs launched by
 * number in the ifrun60.log file.
 */
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using C1.Win.C1TrueDBGrid;
using Xunit;

namespace Belvebex.Financeiro.Tests
{
    /// <summary>
    /// The payables screen (FormConsultaTituloPagar) opened from the main form's program box:
    /// query, save, cancel and the reversal of a payment, against the database.
    /// </summary>
    [Collection("Belvebex")]
    public class PagarTests
    {
        /// <summary>A title of 300 with one payment of 100 (balance 200), made anew for each test.</summary>
        private static void Titulo(string titulo, string padrao)
        {
            // The payment row is deleted before its title, and both are recreated so every run
            // starts from value 300 and balance 200.
            Tela.Executa("delete from cpag_titulo_pagto where titulo = '" + titulo + "'");
            Tela.Executa("delete from cpag_titulo where titulo = '" + titulo + "'");
            // The title is inserted with balance 200, which matches the single payment of 100
            // inserted next.
            Tela.Executa("insert into cpag_titulo (empresa, filial, titulo, titulo_padrao, emissao, vencto, situacao, valor, saldo, fornecedor, moeda, total_nota) " +
                         "values (1, 1, '" + titulo + "', '" + padrao + "', sysdate, sysdate, 11, 300, 200, 60, 1, 300)");
            Tela.Executa("insert into cpag_titulo_pagto (empresa, filial, titulo, data_baixa, data_sistema, valor_pago, juros, descontos, despesas, multa, valor_cartorio, tipo_baixa, filial_conta, conta, login) " +
                         "values (1, 1, '" + titulo + "', sysdate, sysdate, 100, 0, 0, 0, 0, 0, 1, 1, 1, 1)");
        }

        /// <summary>Opens the screen and queries one title by its number, as the user does.</summary>
        private static FormConsultaTituloPagar Consulta(string titulo)
        {
            var form = Tela.Abre<FormConsultaTituloPagar>("9501");
            // Sim is set here so that any question the query asks is answered Yes.
            Tela.Campo<TextBox>(form, "TxtFiltroTitulo").Text = titulo;
            Tela.Sim = true;
            Tela.ComMensagens(() => Tela.Chama(form, "BtConsultar_Click", null, null));
            return form;
        }

        [Fact]
        public void ConsultaMostraOTituloSeusPagamentosETotais()
        {
            Titulo("PT-1", "PT-1");
            var form = Consulta("PT-1");

            var titulos = Tela.Campo<C1TrueDBGrid>(form, "c1TDBGridTitulos");
            // The title grid is bound to a DataTable holding only the queried title. Column 7
            // shows supplier 60 and column 8 the value 300.
            Assert.Equal(1, ((DataTable)titulos.DataSource).Rows.Count);
            Assert.Equal("60", titulos[0, 7].ToString());
            Assert.Equal(300m, Convert.ToDecimal(titulos[0, 8]));
            // The totals are formatted as currency in the current pt-BR culture, so the expected
            // text is built with the same "c" format.
            Assert.Equal(300.0.ToString("c"), Tela.Campo<TextBox>(form, "TxtTotValor").Text);
            Assert.Equal(200.0.ToString("c"), Tela.Campo<TextBox>(form, "TxtTotSaldo").Text);
            var pagtos = Tela.Campo<DataSet>(form, "ds").Tables["TitulosPagto"];
            Assert.Equal(100m, Convert.ToDecimal(pagtos.Rows.Cast<DataRow>().Single()["valor_pago"]));
        }

        [Fact]
        public void CancelaComMotivoTodasAsParcelasAbertasDoTituloPadrao()
        {
            // PT-2 and PT-3 share the titulo_padrao PAD-2. PT-3 is set back to situacao 0 with its
            // whole value open, so cancelling PT-2 must reach it as well.
            Titulo("PT-2", "PAD-2");
            Titulo("PT-3", "PAD-2");
            Tela.Executa("update cpag_titulo set situacao = 0, saldo = valor where titulo = 'PT-3'");
            // A receiving list closed by the title's padrão is reopened with it.
            Tela.Executa("delete from coml_romaneio_entrada where romaneio = 952");
            Tela.Executa("insert into coml_romaneio_entrada (empresa, filial, romaneio, titulo_padrao) values (1, 1, 952, 'PAD-2')");
            var form = Consulta("PT-2");

            // With an empty reason the handler refuses with a message. The second click, with a
            // reason, does the cancellation.
            Tela.Campo<TextBox>(form, "TxtMotivoCancto").Text = "";
            Tela.ComMensagens(() => Tela.Chama(form, "BtCancelar_Click", null, null));
            Assert.Contains("Favor informar o motivo do cancelamento", Tela.Mensagens);

            Tela.Campo<TextBox>(form, "TxtMotivoCancto").Text = "Nota devolvida";
            Tela.Sim = true;
            Tela.ComMensagens(() => Tela.Chama(form, "BtCancelar_Click", null, null));

            Assert.Contains("Título cancelado com sucesso", Tela.Mensagens);
            Assert.Contains("Romaneio reaberto com sucesso", Tela.Mensagens);
            Assert.DoesNotContain(Tela.Mensagens, m => m.StartsWith("Erro"));
            // Reopening receiving list 952 clears the titulo_padrao that tied it to PAD-2.
            Assert.Equal("", Tela.Valor("select titulo_padrao from coml_romaneio_entrada where romaneio = 952"));
            // PT-2 ends with situacao 20, balance 0 and the typed reason, read back as "20 0 Nota
            // devolvida".
            Assert.Equal("20 0 Nota devolvida", Tela.Valor("select situacao || ' ' || floor(saldo) || ' ' || motivo_cancto from cpag_titulo where titulo = 'PT-2'"));
            Assert.Equal("20", Tela.Valor("select to_char(situacao) from cpag_titulo where titulo = 'PT-3'"));
        }

        [Fact]
        public void EstornaOPagamentoNaDataConfirmadaEReabreOSaldo()
        {
            Titulo("PT-4", "PT-4");
            // With no row for parameter 130 the reversal goes ahead, as this test shows. The next
            // test stores 'N' there and is refused.
            Tela.Executa("delete from sist_parametro_usuario where usuario = 1 and campo = 130");
            var form = Consulta("PT-4");
            var pagtos = Tela.Campo<C1TrueDBGrid>(form, "c1TDBGridTitulosPagto");
            DateTime dataEstorno = DateTime.Today.AddDays(-1);
            // Answers only the reversal confirmation window: it sets yesterday's date and
            // confirms, then returns true. For any other modal window it returns false and leaves
            // the window alone.
            Tela.Dialogo = f =>
            {
                if (!(f is FormTelaConfirmaEstornoPagto))
                    return false;
                Tela.Campo<DateTimePicker>(f, "dataEstornar").Value = dataEstorno;
                Tela.Campo<Button>(f, "BtConfirmar").PerformClick();
                return true;
            };
            Tela.Sim = true;
            try
            {
                Tela.ComMensagens(() => Tela.Chama(form, "c1TDBGridTitulosPagto_ButtonClick", pagtos, EventArgs.Empty));
            }
            finally
            {
                // Dialogo is static, so it is put back to answering nothing even when the click
                // throws.
                Tela.Dialogo = f => false;
            }

            Assert.Contains("Pagamento estornado com sucesso", Tela.Mensagens);
            // Undoing the 100 payment brings the balance back from 200 to 300 and the situacao to
            // 0, and leaves no payment rows.
            Assert.Equal("0 300", Tela.Valor("select situacao || ' ' || floor(saldo) from cpag_titulo where titulo = 'PT-4'"));
            Assert.Equal("0", Tela.Valor("select to_char(count(*)) from cpag_titulo_pagto where titulo = 'PT-4'"));
            // The movement recorded for the reversal carries the date confirmed in the dialog, not
            // today.
            Assert.Contains(dataEstorno.ToString("dd/MM/yyyy"), Tela.Valor("select movto from cpag_titulo_movto where titulo = 'PT-4'"));
            // The grid's own DataSet loses the payment row too, without a new query.
            Assert.Empty(((DataSet)pagtos.DataSource).Tables["TitulosPagto"].Rows);
        }

        [Fact]
        public void EstornoRecusadoSemPermissaoDoUsuario()
        {
            Titulo("PT-5", "PT-5");
            Tela.Executa("delete from sist_parametro_usuario where usuario = 1 and campo = 130");
            // Storing 'N' for this user's parameter 130 makes the reversal handler refuse.
            Tela.Executa("insert into sist_parametro_usuario (usuario, campo, valor) values (1, 130, 'N')");
            try
            {
                var form = Consulta("PT-5");
                Tela.ComMensagens(() => Tela.Chama(form, "c1TDBGridTitulosPagto_ButtonClick", null, EventArgs.Empty));
                Assert.Contains("Você não possui permissão para estornar pagamentos.", Tela.Mensagens);
                // After the refusal the payment row is still there, with a count of 1.
                Assert.Equal("1", Tela.Valor("select to_char(count(*)) from cpag_titulo_pagto where titulo = 'PT-5'"));
            }
            finally
            {
                // The parameter row is removed even if an assertion fails, so later tests see no
                // refusal.
                Tela.Executa("delete from sist_parametro_usuario where usuario = 1 and campo = 130");
            }
        }

        [Fact]
        public void InsereAsContasDoRateioEscolhidoComOTituloPadrao()
        {
            Titulo("PT-7", "PAD-7");
            // Split 43 is rebuilt with accounts 11 at 30 percent and 12 at 70 percent.
            Tela.Executa("delete from cust_rateio_contas where rateio = 43");
            Tela.Executa("delete from cust_rateio where codigo = 43");
            Tela.Executa("insert into cust_rateio (empresa, codigo, descricao, receita_despesa) values (1, 43, 'Rateio 043', 'D')");
            Tela.Executa("insert into cust_rateio_contas (empresa, rateio, conta, percentual) values (1, 43, '11', 30)");
            Tela.Executa("insert into cust_rateio_contas (empresa, rateio, conta, percentual) values (1, 43, '12', 70)");
            var form = Consulta("PT-7");
            Tela.Campo<C1.Win.C1List.C1Combo>(form, "cbRateioCusto").SelectedValue = 43m;
            Tela.ComMensagens(() => Tela.Chama(form, "BtInserirContas_Click", null, EventArgs.Empty));
            Assert.Empty(Tela.Mensagens);
            var custos = Tela.Campo<DataSet>(form, "ds").Tables["cpag_titulo_conta_custo"];
            // Each account's amount comes from the title's value of 300, not its balance of 200:
            // 30% gives 90 and 70% gives 210. Every row also carries the title and its
            // titulo_padrao.
            Assert.Equal(new[] { "1 1 PT-7 PAD-7 11 30 90", "1 1 PT-7 PAD-7 12 70 210" },
                custos.Rows.Cast<DataRow>().Select(r => string.Join(" ", new[] { "empresa", "filial", "titulo", "titulo_padrao", "conta_custo", "percentual", "valor" }.Select(c => Convert.ToString(r[c])))));
        }

        /// <summary>The Oracle Forms stand-in's log lines of program codigo, waited for a while.</summary>
        private static string Forms(string codigo)
        {
            // Reads ifrun60.log from the application folder up to 100 times, 100 ms apart, until
            // it contains "P_PROGRAMA=" followed by the code and a space. The space keeps code 339
            // from matching 3390. The whole log text is returned, or "" if the file never appears.
            string log = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ifrun60.log"), linhas = "";
            for (int i = 0; i < 100 && !linhas.Contains("P_PROGRAMA=" + codigo + " "); i++, Thread.Sleep(100))
                linhas = File.Exists(log) ? File.ReadAllText(log) : "";
            return linhas;
        }

        [Fact]
        public void ProgramasChamadosPeloNumeroAbremOFormsDoModulo()
        {
            // The payables screen's Novo Titulo (339) and Baixar Titulo (713, with the current title).
            Titulo("PT-6", "PT-6");
            var form = Consulta("PT-6");
            // The new-title button must launch program 339 without showing any message.
            Tela.ComMensagens(() => Tela.Chama(form, "btNovoTitulo_Click", null, EventArgs.Empty));
            Assert.Empty(Tela.Mensagens);
            Assert.Contains("P_PROGRAMA=339 ", Forms("339"));
            Tela.ComMensagens(() => Tela.Chama(form, "btBaixarTitulo_Click", null, EventArgs.Empty));
            Assert.Empty(Tela.Mensagens);
            // The pay-title button passes the company, the branch and the current title PT-6 to
            // program 713.
            Assert.Contains("P_PROGRAMA=713 p_empresa=1 p_filial=1 p_filial_titulo=1 p_titulo=PT-6 ", Forms("713"));

            // The store order: its fiscal coupon (2401) on a branch that bills by coupon at its own
            // terminal, then Produção (2582) and Ordem de Carga (568).
            Tela.Executa("delete from sist_parametro_item where empresa = 1 and filial = 1 and campo in (930, 959)");
            // Parameter 930 is set to 'C' for company 1, branch 1, and parameter 959 holds the
            // address EnderecoIP returns for this machine.
            Tela.Executa("insert into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 930, 'C')");
            Tela.Executa("insert into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 959, '" + new ClasseBelvebex.ClasseBelvebex().EnderecoIP() + "')");
            try
            {
                // Opening program 4615 with these parameters launches program 2401 by itself,
                // before any click.
                var loja = Tela.Abre<FormPedidoLoja>("4615");
                Assert.Contains("P_PROGRAMA=2401 ", Forms("2401"));
                Tela.ComMensagens(() => Tela.Chama(loja, "btProducao_Click", null, EventArgs.Empty));
                Tela.ComMensagens(() => Tela.Chama(loja, "btOrdemCarga_Click", null, EventArgs.Empty));
                Assert.Empty(Tela.Mensagens);
                Assert.Contains("P_PROGRAMA=2582 ", Forms("2582"));
                Assert.Contains("P_PROGRAMA=568 ", Forms("568"));
                Tela.ComMensagens(loja.Close);
            }
            finally
            {
                // Both branch parameters are removed even when an assertion fails, so other tests
                // run without them.
                Tela.Executa("delete from sist_parametro_item where empresa = 1 and filial = 1 and campo in (930, 959)");
            }
        }
    }
}
