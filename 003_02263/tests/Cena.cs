/*
 * Runs each test scenario in its own process. Rodar starts this test assembly under mono with a
 * scenario name and the program's arguments. Main is the entry point of that child: it invokes the
 * named static method, and the method's exit status and printed lines go back to Rodar.
 * AtenderMensagens, Campo and Clicar let a scenario drive forms without a user by answering
 * message boxes and reaching private fields and handlers.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace _02263.Tests
{
    /// <summary>
    /// Runs a scenario of this assembly in a child process started as the main program starts
    /// 2263 (-s session -u user -e company -f branch), in Brazilian Portuguese as the program
    /// expects; message boxes are answered and their texts printed.
    /// </summary>
    public static class Cena
    {
        /// <summary>
        /// The result every caught message box gets; Reabre sets Yes before opening the form so
        /// that a question is confirmed.
        /// </summary>
        public static DialogResult Resposta = DialogResult.OK;

        public static int Main(string[] args)
        {
            // Set first, so masked dates such as dd/MM/yyyy and comma decimals such as "123,45"
            // parse as the forms expect.
            Thread.CurrentThread.CurrentCulture = Thread.CurrentThread.CurrentUICulture = new CultureInfo("pt-BR");
            Console.OutputEncoding = System.Text.Encoding.UTF8;
            // "ViagemTests.SalvaViagem" splits into the type ViagemTests and its method
            // SalvaViagem; the other arguments stay on the command line for the form to read.
            string[] nome = args[0].Split('.');
            MethodInfo cena = typeof(Cena).Assembly.GetType("_02263.Tests." + nome[0]).GetMethod(nome[1]);
            try
            {
                cena.Invoke(null, null);
                return 0;
            }
            catch (TargetInvocationException e)
            {
                // A scenario's exception arrives wrapped, so the inner one is printed, and exit
                // code 1 makes Rodar's assertion show that output.
                Console.WriteLine("FALHA " + e.InnerException);
                return 1;
            }
        }

        public static string Rodar(string cena, params string[] argumentos)
        {
            // Arguments are joined with spaces, so none may contain one.
            var inicio = new ProcessStartInfo("mono", "2263.Tests.dll " + cena + " " + string.Join(" ", argumentos))
            {
                WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory,
                UseShellExecute = false,
                RedirectStandardOutput = true,
                StandardOutputEncoding = System.Text.Encoding.UTF8
            };
            inicio.EnvironmentVariables["LANG"] = "pt_BR.UTF-8";
            using (Process processo = Process.Start(inicio))
            {
                // The output is read to its end before waiting, so a full pipe cannot stall the
                // child; the wait is limited to two minutes.
                string saida = processo.StandardOutput.ReadToEnd();
                Assert.True(processo.WaitForExit(120000));
                Assert.True(processo.ExitCode == 0, saida);
                return saida;
            }
        }

        /// <summary>Answers every message box that opens on this thread, printing its text.</summary>
        public static void AtenderMensagens()
        {
            // A Forms timer ticks on its own thread's message loop, so it keeps firing while a
            // modal message box runs.
            var timer = new System.Windows.Forms.Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                // The forms are copied to a list because closing one would change the collection
                // being walked.
                foreach (Form form in Application.OpenForms.Cast<Form>().ToList())
                    if (form.GetType().Name == "MessageBoxForm" && form.Visible)
                    {
                        // If the field is absent, ?. prints an empty text instead of throwing.
                        FieldInfo texto = form.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                        Console.WriteLine("MSG " + texto?.GetValue(form));
                        // Setting DialogResult closes the modal box, and the call that showed it
                        // returns Resposta.
                        form.DialogResult = Resposta;
                    }
            };
            timer.Start();
        }

        public static T Campo<T>(object form, string nome)
        {
            // An unknown name throws NullReferenceException and a wrong T throws
            // InvalidCastException.
            return (T)form.GetType().GetField(nome, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance).GetValue(form);
        }

        public static void Clicar(object form, string metodo)
        {
            // The form is passed as the sender; a handler's exception comes wrapped in
            // TargetInvocationException.
            form.GetType().GetMethod(metodo, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(form, new object[] { form, EventArgs.Empty });
        }
    }
}
