/*
 * Runs Boleto.exe inside the test through Tela.Roda and records what the user would meet. Roda
 * answers the program's questions; when the account picker opens, it reads the title bar and the
 * listed accounts, then picks one or cancels, and returns all of this as an Execucao. Valor and
 * ComParametro read and change database rows directly. ComParametro puts the old value back after
 * its run, so tests can vary parameters 998 and 1035 without leaving them changed.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OracleClient;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using Belvebex.Tests;
using Xunit;

namespace QuavoVex.Tests
{
    /// <summary>
    /// Boleto.exe for company 1/1, user 1 and the seeded title 7001/1: the account is picked in the
    /// main program's FormGrade (shown modal), then the main program's FormBoleto prints the
    /// title's slip to PDF through the report runner (its stand-in logs the command line).
    /// </summary>
    public class BoletoTests
    {
        private static readonly string[] Argumentos = { "-sBELVEBEX", "-u1", "-e1", "-f1", "-t7001/1" };
        private static readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };

        /// <summary>
        /// Opens its own connection on each call and returns the first column of the first row as
        /// text; an update, a delete or no row gives "", since Convert.ToString of null is empty.
        /// </summary>
        private static string Valor(string sql, params OracleParameter[] parametros)
        {
            using (OracleConnection conn = Classe.ConexaoBanco())
            {
                conn.Open();
                var comando = new OracleCommand(sql, conn);
                comando.Parameters.AddRange(parametros);
                return Convert.ToString(comando.ExecuteScalar());
            }
        }

        /// <summary>Sets a parameter of company 1/1 for one run, then puts back the value it had.</summary>
        private static T ComParametro<T>(int campo, string valor, Func<T> run)
        {
            // The old value is read first; a missing row reads as "", and an update that matches
            // no row then changes nothing.
            string antes = Valor("select valor from sist_parametro_item where empresa = 1 and filial = 1 and campo = :campo", new OracleParameter("campo", campo));
            const string grava = "update sist_parametro_item set valor = :valor where empresa = 1 and filial = 1 and campo = :campo";
            Valor(grava, new OracleParameter("valor", valor), new OracleParameter("campo", campo));
            try
            {
                // Runs inside try, so the finally restores the parameter even when the run throws.
                return run();
            }
            finally
            {
                Valor(grava, new OracleParameter("valor", antes), new OracleParameter("campo", campo));
            }
        }

        /// <summary>What one run showed: its messages, its title bar while the picker was open and
        /// the accounts the picker listed.</summary>
        private class Execucao
        {
            public List<string> Mensagens;
            public string Titulo;
            public List<string> Contas = new List<string>();
        }

        /// <summary>Runs Boleto.exe; the default-account question is answered with padrao (any
        /// other question with No), the picker by picking the account given (as the user clicks
        /// its row and confirms) or cancelled when it is null.</summary>
        private static Execucao Roda(string conta, DialogResult padrao = DialogResult.Yes)
        {
            var execucao = new Execucao();
            // Kept from prepara so that the picker callback can read the main form's title while
            // the modal picker is open.
            Boleto boleto = null;
            execucao.Mensagens = Tela.Roda<Boleto>(Argumentos, resposta: texto => texto == "Usar conta padrão para boleto?" ? padrao : DialogResult.No, prepara: form => boleto = form, dialogo: grade =>
            {
                execucao.Titulo = boleto.Text;
                // The accounts are read from table grade of the picker's private DataSet, that is
                // from its data and not from its screen.
                DataTable contas = Tela.Campo<DataSet>(grade, "ds").Tables["grade"];
                execucao.Contas.AddRange(contas.Rows.Cast<DataRow>().Select(r => Convert.ToString(r["codigo"])));
                // A null account, or one not listed, gives -1 and cancels the picker; e.g.
                // Roda("9") with accounts 2 and 3 listed cancels.
                int linha = conta == null ? -1 : execucao.Contas.IndexOf(conta);
                if (linha < 0)
                {
                    Tela.Clica(grade, "BtCancelar_Click");
                    return;
                }
                var grid = Tela.Campo<C1.Win.C1TrueDBGrid.C1TrueDBGrid>(grade, "c1TDBGridGrade");
                grid.Row = linha;
                // With the row made current, the picker's private BeforeColEdit handler is raised
                // for column 0 with the grid as sender, and then Confirm is clicked.
                grade.GetType().GetMethod("c1TDBGridGrade_BeforeColEdit", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance)
                    .Invoke(grade, new object[] { grid, new C1.Win.C1TrueDBGrid.BeforeColEditEventArgs(0, null) });
                Tela.Clica(grade, "BtConfirmar_Click");
            });
            return execucao;
        }

        [Fact]
        public void WithoutItsArgumentsTheProgramRefusesToRun()
        {
            Assert.Equal(new[] { "Houve Violação nos Parâmetros." }, Tela.Roda<Boleto>(new[] { "-sBELVEBEX", "-u1", "-e1", "-t7001/1" }));
        }

        [Fact]
        public void TheTitleBarNamesTheTitleCompanyAndUserAndCancellingThePickerPrintsNothing()
        {
            Execucao execucao = Roda(null);
            Assert.EndsWith("Titulo: 7001/1     Empresa: Belvebex     Usuário: ADMIN", execucao.Titulo);
            // The no-account notice is the last message, coming after the default-account question
            // that was answered Yes.
            Assert.Equal("Nenhuma conta selecionada", execucao.Mensagens.Last());
        }

        [Fact]
        public void Parameter998ListsTheAccountsOfEveryBranchOrOfTheCurrentOne()
        {
            using (OracleConnection conn = Classe.ConexaoBanco())
            {
                conn.Open();
                // Account 90 belongs to branch 2, so only the every-branch setting of 998 may list
                // it; the finally removes it even when an assertion fails.
                new OracleCommand("insert into cont_conta_banco (codigo, nome, cnb, empresa, filial) values (90, 'Conta da filial 2', 1, 1, 2)", conn).ExecuteNonQuery();
            }
            try
            {
                // Both runs answer No, since Yes would narrow the list to the default account;
                // codes are sorted as text so the picker's order does not matter.
                Assert.Equal(new[] { "2", "3", "90" }, ComParametro(998, "S", () => Roda(null, DialogResult.No)).Contas.OrderBy(c => c));
                Assert.Equal(new[] { "2", "3" }, ComParametro(998, "N", () => Roda(null, DialogResult.No)).Contas.OrderBy(c => c));
            }
            finally
            {
                Valor("delete from cont_conta_banco where codigo = 90 and empresa = 1 and filial = 2");
            }
        }

        [Fact]
        public void TheDefaultAccountIsOfferedAndNarrowsTheListToIt()
        {
            Execucao aceita = Roda(null, DialogResult.Yes);
            Assert.Equal("Usar conta padrão para boleto?", aceita.Mensagens.First());
            Assert.Equal(new[] { "3" }, aceita.Contas);
            // Setting parameter 1035 to "0" stops the question, and the picker then lists both
            // accounts of the branch.
            Execucao semPadrao = ComParametro(1035, "0", () => Roda(null));
            Assert.DoesNotContain("Usar conta padrão para boleto?", semPadrao.Mensagens);
            Assert.Equal(new[] { "2", "3" }, semPadrao.Contas.OrderBy(c => c));
        }

        [Fact]
        public void TheSlipOfTheTitleIsPrintedToPdfWithTheAccountPicked()
        {
            string log = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rwrun60.log");
            // Deleted first, so anything read below comes from this run's report command.
            File.Delete(log);
            Execucao execucao = Roda("3");
            Assert.DoesNotContain(execucao.Mensagens, m => m.StartsWith("Erro") || m.StartsWith("O título"));
            string lote = Valor("select lote_boleto from crec_titulo where empresa = 1 and titulo = '7001/1'");
            Assert.NotEqual("", lote);
            string linha = "";
            // Polls up to 100 times, 100 ms apart (about ten seconds), since the command line may
            // be written after Boleto.exe returns; it stops once PARAMFORM appears.
            for (int i = 0; i < 100 && !linha.Contains("PARAMFORM"); i++, Thread.Sleep(100))
                linha = File.Exists(log) ? File.ReadAllText(log) : "";
            Assert.Contains("rel0119-ideal.rep", linha);
            // The trailing space forces the whole batch number to match: batch 12 does not pass
            // against a line holding 123.
            Assert.Contains("p_lote_boleto=" + lote + " ", linha);
            Assert.Contains("p_banco=756", linha);
            Assert.Contains("DESFORMAT=PDF", linha);
            // The runner's stand-in logs its arguments as the process got them, without the quotes.
            Assert.Contains("DESNAME=C:\\belvebex\\Boleto.pdf ", linha);
        }
    }
}
