/*
 * Drives the receivables query screen, program 9502, against the database. Each test seeds its own
 * title with Titulo, opens and queries the screen with Consulta, then invokes a private handler by
 * reflection inside Tela.ComMensagens and checks the captured message texts, the form's data and
 * rows read back with Tela.Valor. Tela.Sim and Tela.Dialogo are static settings shared by every
 * test; tests that change Dialogo restore it in a finally block so later tests do not inherit the
 * handler. The Collection attribute keeps these tests from running in parallel with the other
 * classes of that xUnit collection, which use the same forms and rows. Two tests poll ifrun60.log
 * or rwrun60.log in the base directory for the command line of the program the screen starts.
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
    /// The receivables screen (FormConsultaTituloReceber) opened from the main form's program box:
    /// query, cancel, the reversal of a payment and the slip print, against the database.
    /// </summary>
    [Collection("Belvebex")]
    public class ReceberTests
    {
        /// <summary>A title of 500 of customer 10 with one payment of 200 (balance 300), made anew for each test.</summary>
        private static void Titulo(string titulo, string padrao)
        {
            // Payments and movements are removed before the title itself, so no row is left
            // pointing at a title that is gone and each test starts from the same seed.
            Tela.Executa("delete from crec_titulo_pagto where titulo = '" + titulo + "'");
            Tela.Executa("delete from crec_titulo_movto where titulo = '" + titulo + "'");
            Tela.Executa("delete from crec_titulo where titulo = '" + titulo + "'");
            // Situation 11, value 500 and balance 300 match the single payment of 200 inserted
            // next (500 - 200 = 300), so the screen's totals can be checked against both numbers.
            Tela.Executa("insert into crec_titulo (empresa, filial, titulo, titulo_padrao, emissao, vencto, situacao, valor, saldo, cliente, moeda) " +
                         "values (1, 1, '" + titulo + "', '" + padrao + "', sysdate, sysdate, 11, 500, 300, 10, 1)");
            Tela.Executa("insert into crec_titulo_pagto (empresa, filial, titulo, cliente, data_baixa, data_sistema, tipo_baixa, valor_pago, juros, descontos, despesas, multa, valor_cartorio, filial_conta, conta, login) " +
                         "values (1, 1, '" + titulo + "', 10, sysdate, sysdate, 1, 200, 0, 0, 0, 0, 0, 1, 3, 1)");
        }

        /// <summary>Opens the screen and queries one title by its number, as the user does.</summary>
        private static FormConsultaTituloReceber Consulta(string titulo)
        {
            // Tela.Abre sets Sim to false while it closes earlier instances, so Sim is set back to
            // true below before the query runs.
            var form = Tela.Abre<FormConsultaTituloReceber>("9502");
            Tela.Campo<TextBox>(form, "TxtFiltroTitulo").Text = titulo;
            Tela.Sim = true;
            // The click runs inside ComMensagens so any message box it raises is answered and its
            // text kept in Tela.Mensagens, which each ComMensagens call clears first.
            Tela.ComMensagens(() => Tela.Chama(form, "BtConsultar_Click", null, null));
            return form;
        }

        [Fact]
        public void ConsultaMostraOTituloSeusPagamentosETotais()
        {
            Titulo("RT-1", "RT-1");
            var form = Consulta("RT-1");

            // This text would appear if the filter matched nothing, so its absence shows the title
            // number reached the query.
            Assert.DoesNotContain("Favor verificar os filtros informados!", Tela.Mensagens);
            var titulos = Tela.Campo<C1TrueDBGrid>(form, "c1TDBGridTitulos");
            Assert.Equal(1, ((DataTable)titulos.DataSource).Rows.Count);
            // Grid columns 7 and 8 carry the customer and the title value; the customer comes back
            // as text "10", the value as a number.
            Assert.Equal("10", titulos[0, 7].ToString());
            Assert.Equal(500m, Convert.ToDecimal(titulos[0, 8]));
            // The expected text is formatted with the same current-culture currency format "c", so
            // the check does not depend on the machine's culture.
            Assert.Equal(500.0.ToString("c"), Tela.Campo<TextBox>(form, "TxtTotValor").Text);
            Assert.Equal(300.0.ToString("c"), Tela.Campo<TextBox>(form, "TxtTotSaldo").Text);
            // The payments are read from the form's DataSet table rather than from the grid, so
            // the check sees exactly the one seeded payment of 200.
            var pagtos = Tela.Campo<DataSet>(form, "ds").Tables["TitulosPagto"];
            Assert.Equal(200m, Convert.ToDecimal(pagtos.Rows.Cast<DataRow>().Single()["valor_pago"]));
        }

        [Fact]
        public void CancelaComMotivoTodasAsParcelasAbertasDoTituloPadrao()
        {
            // Both titles share the standard title RPAD-2, so cancelling one must also cancel its
            // sibling.
            Titulo("RT-2", "RPAD-2");
            Titulo("RT-3", "RPAD-2");
            // Both are reset to open (situation 0) with full balance, because a title with a
            // payment would not be a plain open instalment.
            Tela.Executa("update crec_titulo set situacao = 0, saldo = valor where titulo in ('RT-2', 'RT-3')");
            var form = Consulta("RT-2");

            // An empty reason must be refused before anything is written; this call's messages are
            // checked on their own because the next ComMensagens clears them.
            Tela.Campo<TextBox>(form, "TxtMotivoCancto").Text = "";
            Tela.ComMensagens(() => Tela.Chama(form, "BtCancelar_Click", null, null));
            Assert.Contains("Favor informar o motivo do cancelamento", Tela.Mensagens);

            Tela.Campo<TextBox>(form, "TxtMotivoCancto").Text = "Nota devolvida";
            Tela.Sim = true;
            Tela.ComMensagens(() => Tela.Chama(form, "BtCancelar_Click", null, null));

            Assert.Contains("Título cancelado com sucesso", Tela.Mensagens);
            // floor drops the decimals of the balance, so a cancelled RT-2 reads "20 0" followed
            // by the stored reason.
            Assert.Equal("20 0 Nota devolvida", Tela.Valor("select situacao || ' ' || floor(saldo) || ' ' || motivo_cancto from crec_titulo where titulo = 'RT-2'"));
            // RT-3 was never queried, yet it also reaches situation 20 through the shared standard
            // title.
            Assert.Equal("20", Tela.Valor("select to_char(situacao) from crec_titulo where titulo = 'RT-3'"));
        }

        [Fact]
        public void EstornaOPagamentoNaDataConfirmadaEReabreOSaldo()
        {
            Titulo("RT-4", "RT-4");
            // With no row for parameter 130, user 1 falls back to the default, which lets the
            // reversal go ahead (the next test shows the refusal when it is 'N').
            Tela.Executa("delete from sist_parametro_usuario where usuario = 1 and campo = 130");
            var form = Consulta("RT-4");
            var pagtos = Tela.Campo<C1TrueDBGrid>(form, "c1TDBGridTitulosPagto");
            DateTime dataEstorno = DateTime.Today.AddDays(-1);
            // The reversal asks for a date in FormTelaConfirmaEstornoPagto; the handler fills in
            // yesterday and confirms, and returns false for any other modal form so it is left
            // alone.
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
                // Restored even if the click throws, so no later test answers its dialogs with
                // this handler.
                Tela.Dialogo = f => false;
            }

            Assert.Contains("Pagamento estornado com sucesso", Tela.Mensagens);
            // The paid 200 goes back onto the balance: 300 + 200 = 500, and the title returns to
            // situation 0.
            Assert.Equal("0 500", Tela.Valor("select situacao || ' ' || floor(saldo) from crec_titulo where titulo = 'RT-4'"));
            Assert.Equal("0", Tela.Valor("select to_char(count(*)) from crec_titulo_pagto where titulo = 'RT-4'"));
            // The movement row must carry the chosen date, yesterday, in dd/MM/yyyy, not today's
            // date.
            Assert.Contains(dataEstorno.ToString("dd/MM/yyyy"), Tela.Valor("select movto from crec_titulo_movto where titulo = 'RT-4'"));
            // The form's own payment table is refreshed as well, not only the database.
            Assert.Empty(Tela.Campo<DataSet>(form, "ds").Tables["TitulosPagto"].Rows);
        }

        [Fact]
        public void EstornoRecusadoSemPermissaoDoUsuario()
        {
            Titulo("RT-5", "RT-5");
            Tela.Executa("delete from sist_parametro_usuario where usuario = 1 and campo = 130");
            // Parameter 130 set to 'N' for user 1 denies reversals.
            Tela.Executa("insert into sist_parametro_usuario (usuario, campo, valor) values (1, 130, 'N')");
            try
            {
                var form = Consulta("RT-5");
                // A null sender is passed because the call is expected to stop at the permission
                // check before any grid is used.
                Tela.ComMensagens(() => Tela.Chama(form, "c1TDBGridTitulosPagto_ButtonClick", null, EventArgs.Empty));
                Assert.Contains("Você não possui permissão para estornar pagamentos.", Tela.Mensagens);
                // The seeded payment is still there, so nothing was reversed.
                Assert.Equal("1", Tela.Valor("select to_char(count(*)) from crec_titulo_pagto where titulo = 'RT-5'"));
            }
            finally
            {
                // Cleared in finally so the denial cannot leak into later tests that reverse
                // payments.
                Tela.Executa("delete from sist_parametro_usuario where usuario = 1 and campo = 130");
            }
        }

        [Fact]
        public void ReceberTitulosAbreORecebimentoDoTituloCorrente()
        {
            string log = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ifrun60.log");
            // Deleted first so the poll below cannot read a command line left by an earlier run.
            File.Delete(log);
            Titulo("RT-6", "RT-6");
            var form = Consulta("RT-6");
            Tela.ComMensagens(() => Tela.Chama(form, "btBaixarTitulo_Click", null, EventArgs.Empty));

            string linha = "";
            // Polls up to 100 times at 100 ms, about 10 seconds, until the log holds a line with
            // p_sessao.
            for (int i = 0; i < 100 && !linha.Contains("p_sessao"); i++, Thread.Sleep(100))
                linha = File.Exists(log) ? File.ReadAllText(log) : "";
            Assert.Contains("P_PROGRAMA=723 ", linha);
            // The trailing spaces make each value match whole: "p_titulo=RT-6 " would not match a
            // line holding RT-60.
            Assert.Contains("p_filial_titulo=1 p_titulo=RT-6 ", linha);
        }

        [Fact]
        public void InsereAsContasDoRateioEscolhidoComOTituloPadrao()
        {
            Titulo("RT-8", "RPAD-8");
            // Distribution 44 is rebuilt each time: its accounts first, then the header, then the
            // two accounts at 40% and 60%.
            Tela.Executa("delete from cust_rateio_contas where rateio = 44");
            Tela.Executa("delete from cust_rateio where codigo = 44");
            Tela.Executa("insert into cust_rateio (empresa, codigo, descricao, receita_despesa) values (1, 44, 'Rateio 044', 'D')");
            Tela.Executa("insert into cust_rateio_contas (empresa, rateio, conta, percentual) values (1, 44, '11', 40)");
            Tela.Executa("insert into cust_rateio_contas (empresa, rateio, conta, percentual) values (1, 44, '12', 60)");
            var form = Consulta("RT-8");
            // The combo is given decimal 44 as its selected value, which picks distribution 44.
            Tela.Campo<C1.Win.C1List.C1Combo>(form, "cbRateioCusto").SelectedValue = 44m;
            Tela.ComMensagens(() => Tela.Chama(form, "BtInserirContas_Click", null, EventArgs.Empty));
            var custos = Tela.Campo<DataSet>(form, "ds").Tables["crec_titulo_conta_custo"];
            // Each cost row must carry the queried title and its standard title next to the
            // account and percentage, in the order 11 then 12.
            Assert.Equal(new[] { "RT-8 RPAD-8 11 40", "RT-8 RPAD-8 12 60" },
                custos.Rows.Cast<DataRow>().Select(r => string.Join(" ", new[] { "titulo", "titulo_padrao", "conta_custo", "percentual" }.Select(c => Convert.ToString(r[c])))));
        }

        [Fact]
        public void OBoletoMarcadoEImpressoComAContaEscolhida()
        {
            string log = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rwrun60.log");
            File.Delete(log);
            // Title 7001/1 is not seeded here; the test relies on it already existing in the
            // database.
            var form = Consulta("7001/1");
            var titulos = Tela.Campo<C1TrueDBGrid>(form, "c1TDBGridTitulos");
            // Clicking the grid's button marks the current title, which the assertion below reads
            // as "Gerar" in column 12.
            Tela.Chama(form, "c1TDBGridTitulos_ButtonClick", titulos, EventArgs.Empty);
            Assert.Equal("Gerar", titulos[0, 12].ToString());

            // The slip run opens FormGrade to pick an account; the handler selects the row whose
            // codigo is "3" and confirms, and leaves every other modal form alone.
            Tela.Dialogo = f =>
            {
                if (!(f is FormGrade))
                    return false;
                var grade = Tela.Campo<C1TrueDBGrid>(f, "c1TDBGridGrade");
                // grade.Row is set from the index of that row in the form's "grade" table.
                grade.Row = Tela.Campo<DataSet>(f, "ds").Tables["grade"].Rows.Cast<DataRow>().ToList().FindIndex(r => Convert.ToString(r["codigo"]) == "3");
                // BeforeColEdit on column 0 is raised as a user edit would raise it, before the
                // confirm button is clicked.
                Tela.Chama(f, "c1TDBGridGrade_BeforeColEdit", grade, new BeforeColEditEventArgs(0, null));
                Tela.Chama(f, "BtConfirmar_Click", null, EventArgs.Empty);
                return true;
            };
            Tela.Sim = true;
            try
            {
                Tela.ComMensagens(() => Tela.Chama(form, "btBoletos_Click", null, EventArgs.Empty));
            }
            finally
            {
                Tela.Dialogo = f => false;
            }

            // With Sim true this question is answered yes, which is why the slip is shown rather
            // than written out.
            Assert.Contains(Tela.Mensagens, m => m.StartsWith("Deseja visualizar o boleto gerado? Titulo: 7001/1"));
            string linha = "";
            for (int i = 0; i < 100 && !linha.Contains("p_banco"); i++, Thread.Sleep(100))
                linha = File.Exists(log) ? File.ReadAllText(log) : "";
            // The first start prints the slip as the user asked to see it, not to a PDF file.
            linha = linha.Split('\n')[0];
            Assert.Contains("rel0119-ideal.rep", linha);
            // The batch number passed to the report must be the one now stored on the title, again
            // ending in a space so only the whole value matches.
            Assert.Contains("p_lote_boleto=" + Tela.Valor("select lote_boleto from crec_titulo where titulo = '7001/1'") + " ", linha);
            Assert.Contains("p_banco=756", linha);
            Assert.DoesNotContain("DESFORMAT=PDF", linha);
        }
    }
}
