/*
 * Runs one scenario method of XtraForm1Tests in a separate mono process and returns everything it
 * printed. Rodar builds the command line from the scenario name, the dialog answer and the
 * launcher arguments. Main is the child's entry point: it sets the pt-BR culture, starts a timer
 * that answers every visible message box and prints its text, then invokes the scenario. The
 * parent fails the test unless the child exits with 0 within two minutes.
 */
using System;
using System.Diagnostics;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace _2328.Tests
{
    /// <summary>
    /// Runs a scenario of XtraForm1Tests in a child process started with the arguments given, in
    /// Brazilian Portuguese as the program expects; every message box is answered with the answer
    /// given and its text printed.
    /// </summary>
    public static class Cena
    {
        public static int Main(string[] args)
        {
            Thread.CurrentThread.CurrentCulture = Thread.CurrentThread.CurrentUICulture = new CultureInfo("pt-BR");
            Console.OutputEncoding = System.Text.Encoding.UTF8;
            // args[1] is the name of a DialogResult member, such as "Yes", which is how Rodar
            // writes it; any other name makes Enum.Parse throw.
            var resposta = (DialogResult)Enum.Parse(typeof(DialogResult), args[1]);
            // A WinForms timer ticks on the UI thread whenever messages are pumped, including
            // inside a modal message box's loop, so it can answer boxes that block the scenario.
            var timer = new System.Windows.Forms.Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                foreach (Form form in Application.OpenForms.Cast<Form>().ToList())
                    if (form.GetType().Name == "MessageBoxForm" && form.Visible)
                    {
                        // The text is read from the box's private field; if the field is absent
                        // the line is printed as "MSG " with nothing after it.
                        FieldInfo texto = form.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                        Console.WriteLine("MSG " + texto?.GetValue(form));
                        // Setting DialogResult on a modal form closes it and returns this answer
                        // to the code that showed the box.
                        form.DialogResult = resposta;
                    }
            };
            timer.Start();
            try
            {
                // The scenario must be a public static method with no parameters, since it is
                // found by name and invoked with no target and no arguments.
                typeof(XtraForm1Tests).GetMethod(args[0]).Invoke(null, null);
                return 0;
            }
            catch (TargetInvocationException e)
            {
                // Invoke wraps the scenario's exception; it is printed and the exit code 1 makes
                // Rodar's assertion fail with the whole output as its message.
                Console.WriteLine("FALHA " + e.InnerException);
                return 1;
            }
        }

        public static string Rodar(string cena, DialogResult resposta, params string[] argumentos)
        {
            var inicio = new ProcessStartInfo("mono", "2328.Tests.dll " + cena + " " + resposta + " " + string.Join(" ", argumentos))
            {
                WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory,
                UseShellExecute = false,
                RedirectStandardOutput = true,
                StandardOutputEncoding = System.Text.Encoding.UTF8
            };
            inicio.EnvironmentVariables["LANG"] = "pt_BR.UTF-8";
            using (Process processo = Process.Start(inicio))
            {
                // Output is read to the end before waiting, so the child cannot block on a full
                // pipe while the parent waits for it.
                string saida = processo.StandardOutput.ReadToEnd();
                // The timeout is 120000 ms, that is two minutes.
                Assert.True(processo.WaitForExit(120000));
                Assert.True(processo.ExitCode == 0, saida);
                return saida;
            }
        }

        public static T Campo<T>(object form, string nome) =>
            (T)form.GetType().GetField(nome, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance).GetValue(form);

        /// <summary>
        /// The handler gets the form itself as sender and EventArgs.Empty, as a click event would
        /// pass them.
        /// </summary>
        public static void Clicar(object form, string metodo) =>
            form.GetType().GetMethod(metodo, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(form, new object[] { form, EventArgs.Empty });
    }
}
