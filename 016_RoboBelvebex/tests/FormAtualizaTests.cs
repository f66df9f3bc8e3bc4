/*
 * Runs the robot in a child Mono process and plays a named scenario against its live form. Rodar
 * starts this assembly with the scenario name and the robot's arguments. In the child, Main looks
 * the scenario up by name, starts a timer that answers every visible message box and prints its
 * text, and then calls the robot's own entry point. Once the robot's form is visible the scenario
 * runs once, and the parent asserts on the printed lines and on the robot's log.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace RoboBelvebex.Tests
{
    public class FormAtualizaTests
    {
        private const BindingFlags Membros = BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance;

        [System.Runtime.InteropServices.DllImport("libc")]
        private static extern void _exit(int status);

        /// <summary>In the child: runs the robot's entry point; a timer answers each message box
        /// (printing its text) and plays the scenario once the form is shown.</summary>
        public static int Main(string[] args)
        {
            Console.OutputEncoding = new System.Text.UTF8Encoding(false);
            // args[0] is the scenario name that Rodar passes first; GetMethod finds the public
            // static method of that name, e.g. Espera.
            MethodInfo cena = typeof(FormAtualizaTests).GetMethod(args[0]);
            bool jogou = false;
            var timer = new Timer { Interval = 200 };
            timer.Tick += (s, e) =>
            {
                // The open forms are copied first, because answering a box closes it and changes
                // Application.OpenForms during the walk.
                foreach (Form form in Application.OpenForms.Cast<Form>().ToList())
                    if (form.GetType().Name == "MessageBoxForm" && form.Visible)
                    {
                        // Prints the box's private text after MSG, which is the line the tests
                        // match; if the field is missing, only "MSG " is printed.
                        Console.WriteLine("MSG " + form.GetType().GetField("msgbox_text", Membros)?.GetValue(form));
                        form.DialogResult = DialogResult.OK;
                    }
                    else if (form is FormAtualiza robo && robo.Visible && !jogou)
                    {
                        // Set before the delay, so ticks that arrive while the scenario waits to
                        // start do not schedule it again.
                        jogou = true;
                        // Played from its own timer, so that this one still answers the messages.
                        var jogada = new Timer { Interval = 100 };
                        jogada.Tick += (s2, e2) => { jogada.Stop(); cena.Invoke(null, new object[] { robo }); };
                        jogada.Start();
                    }
            };
            timer.Start();
            // The robot's entry point is invoked with no arguments and returns only when its
            // message loop ends, e.g. after Application.Exit.
            typeof(FormAtualiza).Assembly.EntryPoint.Invoke(null, null);
            Console.WriteLine("FIM");
            Console.Out.Flush();
            // Ends at once: Mono's finalizers would still write to the display connection that is gone.
            _exit(0);
            return 0;
        }

        private static string[] Rodar(string cena, string argumentos)
        {
            var inicio = new ProcessStartInfo("mono", "RoboBelvebex.Tests.dll " + cena + " " + argumentos)
            {
                WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory,
                UseShellExecute = false,
                RedirectStandardOutput = true,
                StandardOutputEncoding = System.Text.Encoding.UTF8
            };
            using (Process processo = Process.Start(inicio))
            {
                // Waits up to two minutes; a child still running is killed, and the assertion then
                // fails the test rather than hanging it.
                bool terminou = processo.WaitForExit(120000);
                if (!terminou)
                    processo.Kill();
                Assert.True(terminou, "the robot did not end");
                string saida = processo.StandardOutput.ReadToEnd();
                // Drops carriage returns and blank lines, so a run that printed only FIM gives
                // exactly { "FIM" }.
                return saida.Split('\n').Select(l => l.TrimEnd('\r')).Where(l => l.Length > 0).ToArray();
            }
        }

        /// <summary>The log the robot writes beside its folder (Windows path under Mono).</summary>
        private static string Log => AppDomain.CurrentDomain.BaseDirectory.TrimEnd('/') + "\\Belvebex.log";

        /// <summary>
        /// Reads the control from the form's private field and calls the protected OnClick, which
        /// raises its Click handlers at once on this thread.
        /// </summary>
        private static void Clicar(Form form, string botao)
        {
            object controle = form.GetType().GetField(botao, Membros).GetValue(form);
            typeof(Control).GetMethod("OnClick", Membros).Invoke(controle, new object[] { EventArgs.Empty });
        }

        /// <summary>Thirty minutes pass: the timer ticks.</summary>
        public static void Espera(FormAtualiza robo)
        {
            ((Timer)robo.GetType().GetField("Tempo", Membros).GetValue(robo)).Interval = 100;
        }

        /// <summary>The user asks for the normal update, the database update and the objects
        /// update (both from the date shown), then closes the program.</summary>
        public static void Atualizacoes(FormAtualiza robo)
        {
            Clicar(robo, "BtAtualizar");
            Clicar(robo, "button1");
            Clicar(robo, "button2");
            Console.WriteLine("ATUALIZOU");
            Application.Exit();
        }

        [Fact]
        public void TheContactEmailIsRequired()
        {
            Assert.Contains("MSG Favor informar o e-mail de contato com o parâmetro -e", Rodar("Espera", "-sBELVEBEX -u25"));
        }

        [Fact]
        public void AnotherUserThan25QuitsAtTheFirstUpdateRun()
        {
            File.Delete(Log);
            string[] saida = Rodar("Espera", "-sBELVEBEX -u1 -econtato@localhost");
            // Output of only FIM means no message box appeared and the robot ended by itself after
            // the quickened timer ticked.
            Assert.Equal(new[] { "FIM" }, saida);
            Assert.DoesNotContain("Iniciando atualiza", File.ReadAllText(Log));
        }

        [Fact]
        public void TheUpdateServiceRefusesThisLicenceAndNothingIsDownloaded()
        {
            File.Delete(Log);
            string[] saida = Rodar("Atualizacoes", "-sBELVEBEX -u25 -econtato@localhost");
            Assert.Equal(new[] { "ATUALIZOU", "FIM" }, saida);
            string log = File.ReadAllText(Log);
            Assert.Equal(3, log.Split('\n').Count(l => l.Contains("Conexão ao banco de dados com sucesso")));
            Assert.DoesNotContain(" baixado na pasta", log);
        }
    }
}
