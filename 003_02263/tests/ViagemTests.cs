/*
 * Drives the trip screen Form1 end to end against the database. Each fact seeds rows through
 * Classe, then runs a paired static scenario in a child process with Cena.Rodar, passing session,
 * user, company and branch arguments. It then checks the child's printed lines and the tables the
 * child changed. Scenarios open the form with Abrir, fill private controls with Cena.Campo and
 * press buttons with Cena.Clicar. Dialogs that a click opens modally are handled from a Forms
 * timer, which fires inside the dialog's loop. Marker lines such as VIAGEM, SAIDA and ROMANEIO
 * carry values back to the fact, and MSG lines carry the texts of message boxes.
 */
using System;
using System.Windows.Forms;
using Telerik.WinControls.UI;
using Xunit;

namespace _02263.Tests
{
    public class ViagemTests
    {
        /// <summary>
        /// Used in the test process only, to seed rows with DBdml and read single values with
        /// RetornaNumero.
        /// </summary>
        private static readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };

        /// <summary>
        /// The message-box timer starts before the form is shown so that boxes raised during Show
        /// are answered, as SemArgumentos relies on. DoEvents lets the load work finish before any
        /// field is touched.
        /// </summary>
        private static Form1 Abrir()
        {
            Cena.AtenderMensagens();
            var form = new Form1();
            form.Show();
            Application.DoEvents();
            return form;
        }

        // A trip with two advances of 300 and 200 from account 61 to the driver, saved as new;
        // with -c the driver's account is cleared once the form has listed him.
        public static void SalvaViagem()
        {
            Form1 form = Abrir();
            // The fact reads the five characters after this marker as the trip's code.
            Console.WriteLine("VIAGEM " + Cena.Campo<TextBox>(form, "txtCode").Text);
            // Driver code 700 is the supplier row that the -c branch clears and
            // ADriverWithoutAnAccountStopsTheSave restores.
            Cena.Campo<ComboBox>(form, "cbxDriver").SelectedValue = 700m;
            Cena.Campo<ComboBox>(form, "cbxPlaca").SelectedIndex = 0;
            Cena.Campo<TextBox>(form, "txtDestiny").Text = "Curitiba";
            Cena.Campo<MaskedTextBox>(form, "txtDateExit").Text = DateTime.Today.ToString("dd/MM/yyyy");
            Cena.Campo<MaskedTextBox>(form, "txtDateReturn").Text = DateTime.Today.AddDays(3).ToString("dd/MM/yyyy");
            // The fourth cell is the amount, so the two advances total 300 + 200 = 500, the sum
            // the fact expects.
            Cena.Campo<RadGridView>(form, "gridAdiantamento").Rows.Add(null, DateTime.Today, "Adiantamento", 300m, "61");
            Cena.Campo<RadGridView>(form, "gridAdiantamento").Rows.Add(null, DateTime.Today, "Adiantamento", 200m, "61");
            // Rodar passes -c through to this process's command line. The update goes through the
            // test's own connection while the form is open, so the save sees the cleared account.
            if (Array.IndexOf(Environment.GetCommandLineArgs(), "-c") >= 0)
                Classe.DBdml("update cpag_fornecedor set conta = null where codigo = 700");
            Cena.Clicar(form, "cmdSaveTrip_Click");
        }

        [Fact]
        public void SavingANewTripPostsTheAdvanceBetweenTheAccounts()
        {
            // The child reads these arguments from its command line as Form1 starts.
            string saida = Cena.Rodar("ViagemTests.SalvaViagem", "-sBELVEBEX", "-u1", "-e1", "-f1", "-p2263");
            Assert.Contains("MSG Registro salvo com sucesso!", saida);
            // For example, "00093" becomes "93" to match both codigo and the text column docto.
            string viagem = saida.Substring(saida.IndexOf("VIAGEM ") + 7, 5).TrimStart('0');
            Assert.Equal(0m, Classe.RetornaNumero("select situacao from fro_viagem where empresa = 1 and filial = 1 and codigo = " + viagem));
            Assert.Equal(500m, Classe.RetornaNumero("select sum(adiantamento) from fro_viagem_frete where tipo_frete = 0 and viagem = " + viagem));
            // Each advance leaves account 61 and reaches account 3, which is driver 700's account
            // as restored in the other fact: -300 - 200 = -500 here and +500 below.
            Assert.Equal(-500m, Classe.RetornaNumero("select sum(valor) from cpag_movto_conta where conta = 61 and docto = '" + viagem + "'"));
            Assert.Equal(500m, Classe.RetornaNumero("select sum(valor) from cpag_movto_conta where conta = 3 and docto = '" + viagem + "'"));
            // The second advance's movements take the balance that counts the first advance's.
            foreach (int conta in new[] { 61, 3 })
                Assert.True(SaldoAnteriorContaOsMovimentos(conta, Classe.RetornaNumero("select max(codigo) from cpag_movto_conta where conta = " + conta + " and docto = '" + viagem + "'")));
        }

        [Fact]
        public void ADriverWithoutAnAccountStopsTheSave()
        {
            try
            {
                string saida = Cena.Rodar("ViagemTests.SalvaViagem", "-sBELVEBEX", "-u1", "-e1", "-f1", "-p2263", "-c");
                Assert.Contains("MSG O motorista não possui uma conta de custo vinculada, favor cadastrar a conta", saida);
                string viagem = saida.Substring(saida.IndexOf("VIAGEM ") + 7, 5).TrimStart('0');
                // A count of 0 shows the save stopped before writing the trip.
                Assert.Equal(0m, Classe.RetornaNumero("select count(*) from fro_viagem where empresa = 1 and filial = 1 and codigo = " + viagem));
            }
            finally
            {
                Classe.DBdml("update cpag_fornecedor set conta = 3 where codigo = 700");
            }
        }

        /// <summary>
        /// Compares a movement's saldo_anterior with saldo_anterior plus valor summed over every
        /// lower code of the same account, company 1 and branch 1. For example, a single earlier
        /// row of 0 and -300 requires -300. With no earlier rows, nvl makes the expected value 0.
        /// </summary>
        private static bool SaldoAnteriorContaOsMovimentos(int conta, decimal codigo)
        {
            string movimentos = " from cpag_movto_conta where empresa = 1 and filial = 1 and conta = " + conta;
            return Classe.RetornaNumero("select saldo_anterior" + movimentos + " and codigo = " + codigo)
                == Classe.RetornaNumero("select nvl(sum(saldo_anterior), 0) + nvl(sum(valor), 0)" + movimentos + " and codigo < " + codigo);
        }

        // The saved trip is cancelled with 123,45 returned (the advances added by code are not in the
        // totals), a balance of 123,45 that the save posts as -123,45.
        public static void CancelaViagem()
        {
            // The saved form stays open in this process, so it is found again by name.
            SalvaViagem();
            Form1 form = (Form1)Application.OpenForms["Form1"];
            Cena.Campo<TextBox>(form, "txtValueDevolvido").Text = "123,45";
            // Index 2 is the situation that this scenario saves as a cancellation, judging by the
            // message the fact expects.
            Cena.Campo<ComboBox>(form, "cbxSituation").SelectedIndex = 2;
            // This line is printed for the output only; no fact checks it.
            Console.WriteLine("SALDO " + Cena.Campo<RadLabel>(form, "lblTotalValeMotorista").Text);
            Cena.Clicar(form, "cmdSaveTrip_Click");
        }

        [Fact]
        public void CancellingATripPostsItsBalanceOnTheParameter55AndDriverAccounts()
        {
            // The advances' four legs and their four reversals come before the balance's.
            decimal codigo = Classe.RetornaNumero("select max(codigo) from cpag_movto_conta where empresa = 1 and filial = 1") + 8;
            string saida = Cena.Rodar("ViagemTests.CancelaViagem", "-sBELVEBEX", "-u1", "-e1", "-f1", "-p2263");
            Assert.Contains("MSG Registro cancelado com sucesso!", saida);
            string movimento = " from cpag_movto_conta where empresa = 1 and filial = 1 and codigo = ";
            // codigo was read before the run, so +1 and +2 are the balance's legs after the eight
            // advance rows: -123,45 on account 62 and +123,45 on account 3.
            Assert.Equal(-123.45m, Classe.RetornaNumero("select valor" + movimento + (codigo + 1) + " and conta = 62 and historico = 'Vale para o motorista'"));
            Assert.Equal(123.45m, Classe.RetornaNumero("select valor" + movimento + (codigo + 2) + " and conta = 3 and historico = 'Vale para o motorista'"));
            // The driver's balance leg counts the reversals just posted on his account.
            Assert.True(SaldoAnteriorContaOsMovimentos(3, codigo + 2));
        }

        // A trip leaving tomorrow, printed (under Mono the written PDF is not opened: see the README).
        public static void ImprimeViagem()
        {
            Form1 form = Abrir();
            Console.WriteLine("VIAGEM " + Cena.Campo<TextBox>(form, "txtCode").Text);
            Cena.Campo<ComboBox>(form, "cbxDriver").SelectedValue = 700m;
            // Tomorrow's date cannot be confused with a default of today in the printed page.
            Cena.Campo<MaskedTextBox>(form, "txtDateExit").Text = DateTime.Today.AddDays(1).ToString("dd/MM/yyyy");
            try
            {
                // Only a wrapped Win32Exception is swallowed, the kind thrown when a process
                // cannot be started. Any other failure reaches Cena.Main and fails the run.
                Cena.Clicar(form, "cmdPrintTrip_Click");
            }
            catch (System.Reflection.TargetInvocationException e) when (e.InnerException is System.ComponentModel.Win32Exception)
            {
            }
        }

        [Fact]
        public void ThePrintedTripShowsItsDepartureDate()
        {
            string saida = Cena.Rodar("ViagemTests.ImprimeViagem", "-sBELVEBEX", "-u1", "-e1", "-f1", "-p2263");
            // Leading zeros are kept because the file name uses the padded code, as in
            // FR00093.pdf.
            string viagem = saida.Substring(saida.IndexOf("VIAGEM ") + 7, 5);
            var pdf = new iTextSharp.text.pdf.PdfReader(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FR" + viagem + ".pdf"));
            // Text drawn on the page appears in its content stream as a parenthesized literal, so
            // the date is searched for together with its label.
            string pagina = System.Text.Encoding.ASCII.GetString(pdf.GetPageContent(1));
            Assert.Contains("(Data Saida: " + DateTime.Today.AddDays(1).ToString("dd/MM/yyyy") + ")", pagina);
        }

        // Trip 93 is found by its number and picked in the search dialog.
        public static void PesquisaViagem()
        {
            Form1 form = Abrir();
            // cmdSearchTrip_Click returns only after the modal search closes, so the dialog has to
            // be filled from this timer's ticks.
            var timer = new Timer { Interval = 200 };
            timer.Tick += (s, e) =>
            {
                foreach (Form busca in Application.OpenForms)
                    if (busca is frmSearch && busca.Visible)
                    {
                        // The timer is stopped first so that a later tick cannot search again.
                        timer.Stop();
                        Cena.Campo<TextBox>(busca, "EdCodigo").Text = "93";
                        Cena.Clicar(busca, "btnSearch_Click");
                        Cena.Campo<ListView>(busca, "lvlSearch").Items[0].Selected = true;
                        return;
                    }
            };
            timer.Start();
            Cena.Clicar(form, "cmdSearchTrip_Click");
            // The dates are read after the dialog has returned, when the form shows the picked
            // trip.
            Console.WriteLine("SAIDA " + Cena.Campo<MaskedTextBox>(form, "txtDateExit").Text + " FIM " + Cena.Campo<MaskedTextBox>(form, "txtDateFinish").Text);
        }

        [Fact]
        public void AFoundTripShowsItsDepartureAndFinishDates()
        {
            // Deleting first makes the insert repeatable with known dates.
            Classe.DBdml("delete from fro_viagem where codigo = 93");
            Classe.DBdml("insert into fro_viagem (empresa, filial, codigo, situacao, motorista, data_cadastro, data_saida, data_finalizada) "
                + "values (1, 1, 93, 1, 700, sysdate, to_date('01/12/2026', 'DD/MM/YYYY'), to_date('05/12/2026', 'DD/MM/YYYY'))");
            Assert.Contains("SAIDA 01/12/2026 FIM 05/12/2026", Cena.Rodar("ViagemTests.PesquisaViagem", "-sBELVEBEX", "-u1", "-e1", "-f1"));
        }

        // Manifest 9901 of branch 2 of company 1 is picked in the manifest search.
        public static void IncluiRomaneio()
        {
            Form1 form = Abrir();
            var timer = new Timer { Interval = 200 };
            timer.Tick += (s, e) =>
            {
                foreach (Form busca in Application.OpenForms)
                    if (busca is View.frmSearchRomaneios && busca.Visible)
                    {
                        timer.Stop();
                        Cena.Clicar(busca, "btnSearch_Click");
                        foreach (ListViewItem item in Cena.Campo<ListView>(busca, "lvlSearch").Items)
                            item.Selected = item.SubItems[2].Text == "9901";
                        Cena.Clicar(busca, "btnOk_Click");
                        return;
                    }
            };
            timer.Start();
            Cena.Clicar(form, "btnSearchRomaneio_Click");
            // Cells 0 to 2 are company, branch and manifest.
            GridViewRowInfo row = Cena.Campo<RadGridView>(form, "gridRomaneio").Rows[0];
            Console.WriteLine("ROMANEIO " + row.Cells[0].Value + "|" + row.Cells[1].Value + "|" + row.Cells[2].Value);
        }

        [Fact]
        public void APickedManifestKeepsItsCompanyAndBranch()
        {
            Classe.DBdml("delete from coml_romaneio where romaneio = 9901");
            // Branch 2 differs from the session's -f1, so the output proves the picked row's
            // branch was kept.
            Classe.DBdml("insert into coml_romaneio (empresa, filial, romaneio, emissao, situacao) values (1, 2, 9901, sysdate, 1)");
            Assert.Contains("ROMANEIO 1|2|9901", Cena.Rodar("ViagemTests.IncluiRomaneio", "-sBELVEBEX", "-u1", "-e1", "-f1"));
            // This cleanup runs only when the assertion above passes.
            Classe.DBdml("delete from coml_romaneio where romaneio = 9901");
        }

        // Without -s, -u, -e and -f the screen says so and closes.
        public static void SemArgumentos()
        {
            Cena.AtenderMensagens();
            var form = new Form1();
            try
            {
                // When the form closes itself during Show, the ObjectDisposedException is caught
                // so that the DISPOSED line still prints.
                form.Show();
            }
            catch (ObjectDisposedException)
            {
            }
            Console.WriteLine("DISPOSED " + form.IsDisposed);
        }

        [Fact]
        public void EachSessionArgumentIsRequired()
        {
            // -f is left out on purpose.
            string saida = Cena.Rodar("ViagemTests.SemArgumentos", "-sBELVEBEX", "-u1", "-e1");
            Assert.Contains("MSG O programa Belvebex não está ativo!", saida);
            Assert.Contains("DISPOSED True", saida);
        }

        // Reopens the closed trip given with -v, confirming the question.
        public static void Reabre()
        {
            Cena.Resposta = DialogResult.Yes;
            Form1 form = Abrir();
            // For example, -v91 puts "91" in the code box.
            foreach (string arg in Environment.GetCommandLineArgs())
                if (arg.StartsWith("-v"))
                    Cena.Campo<TextBox>(form, "txtCode").Text = arg.Substring(2);
            Cena.Clicar(form, "BtReabrir_Click");
        }

        [Fact]
        public void ReopeningATripNeedsTheUsersParameter111()
        {
            Classe.DBdml("delete from fro_viagem where codigo in (91, 92)");
            // Both trips start with situacao 1.
            Classe.DBdml("insert into fro_viagem (empresa, filial, codigo, situacao, motorista) values (1, 1, 91, 1, 700)");
            Classe.DBdml("insert into fro_viagem (empresa, filial, codigo, situacao, motorista) values (1, 1, 92, 1, 700)");
            Assert.Contains("MSG Viagem reaberta com sucesso!", Cena.Rodar("ViagemTests.Reabre", "-sBELVEBEX", "-u1", "-e1", "-f1", "-v91"));
            // User 2 is refused, so trip 92 keeps situacao 1 while user 1's trip 91 goes to 0.
            Assert.Contains("MSG Usuário não tem privelégio para reabrir viagens!", Cena.Rodar("ViagemTests.Reabre", "-sBELVEBEX", "-u2", "-e1", "-f1", "-v92"));
            Assert.Equal(0m, Classe.RetornaNumero("select situacao from fro_viagem where codigo = 91"));
            Assert.Equal(1m, Classe.RetornaNumero("select situacao from fro_viagem where codigo = 92"));
        }
    }
}
