using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace Belvebex.Tests
{
    /// <summary>
    /// Runs a program's main form in this process as if started with the arguments given (Mono's
    /// command line is set for the run), answering each message box with its default button and
    /// keeping the messages in the order shown. The form's work runs in its Load, so the run ends
    /// when Show returns (Mono's main loop would wait on after a form that disposes of itself).
    /// </summary>
    public static class Programa
    {
        [DllImport("__Internal")]
        private static extern int mono_runtime_set_main_args(int argc, string[] argv);

        public static List<string> Roda(Form form, params string[] argumentos)
        {
            string[] antes = Environment.GetCommandLineArgs();
            string[] linha = new[] { form.GetType().Assembly.Location }.Concat(argumentos).ToArray();
            mono_runtime_set_main_args(linha.Length, linha);
            var mensagens = new List<string>();
            var timer = new Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                foreach (Form aberto in Application.OpenForms.Cast<Form>().ToList())
                    if (aberto.GetType().Name == "MessageBoxForm" && aberto.DialogResult == DialogResult.None)
                    {
                        FieldInfo texto = aberto.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                        mensagens.Add((string)texto.GetValue(aberto));
                        aberto.DialogResult = DialogResult.OK;
                    }
            };
            timer.Start();
            try
            {
                form.Show();
            }
            catch (ObjectDisposedException) when (form.IsDisposed)
            {
                // Mono's Show of a minimised form that closed itself in its Load.
            }
            finally
            {
                timer.Stop();
                form.Dispose();
                mono_runtime_set_main_args(antes.Length, antes);
            }
            return mensagens;
        }
    }
}
