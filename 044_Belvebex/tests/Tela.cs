using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace Belvebex.Tests
{
    /// <summary>
    /// Runs a program's main form in this process, on its own UI thread, as if started with the
    /// arguments given (Mono's command line is set for the run, so it reads its own .exe.config):
    /// Show runs its Load, then the
    /// action works the form. Each message box is answered by Resposta (Yes where it is not
    /// given) and its text kept; any
    /// other dialog goes to Dialogo, which fills and closes it (Cancel when it is not set).
    /// Prepara, where given, sets the form up before it shows.
    /// </summary>
    public static class Tela
    {
        [DllImport("__Internal")]
        private static extern int mono_runtime_set_main_args(int argc, string[] argv);

        public static List<string> Roda<T>(string[] argumentos, Action<T> acao = null,
            Func<string, DialogResult> resposta = null, Action<Form> dialogo = null, Action<T> prepara = null) where T : Form, new()
        {
            var mensagens = new List<string>();
            Exception falha = null;
            var thread = new Thread(() =>
            {
                string[] antes = Environment.GetCommandLineArgs();
                string[] linha = new[] { typeof(T).Assembly.Location }.Concat(argumentos).ToArray();
                mono_runtime_set_main_args(linha.Length, linha);
                var form = new T();
                var timer = new System.Windows.Forms.Timer { Interval = 100 };
                timer.Tick += (s, e) =>
                {
                    foreach (Form aberto in Application.OpenForms.Cast<Form>().ToList())
                        if (aberto.Modal && aberto != form && aberto.Visible && aberto.DialogResult == DialogResult.None)
                        {
                            FieldInfo texto = aberto.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                            if (texto != null)
                            {
                                mensagens.Add((string)texto.GetValue(aberto));
                                aberto.DialogResult = resposta == null ? DialogResult.Yes : resposta(mensagens.Last());
                            }
                            else if (dialogo != null)
                                dialogo(aberto);
                            else
                                aberto.DialogResult = DialogResult.Cancel;
                        }
                };
                timer.Start();
                try
                {
                    prepara?.Invoke(form);
                    form.Show();
                    if (!form.IsDisposed)
                        acao?.Invoke(form);
                }
                catch (ObjectDisposedException) when (form.IsDisposed)
                {
                    // A form that closed itself in its Load.
                }
                catch (Exception erro)
                {
                    falha = erro;
                }
                finally
                {
                    timer.Stop();
                    form.Dispose();
                    mono_runtime_set_main_args(antes.Length, antes);
                }
            });
            thread.SetApartmentState(ApartmentState.STA);
            thread.Start();
            Assert.True(thread.Join(180000), "the form did not finish");
            if (falha != null)
                throw new Exception(string.Join("\n", mensagens), falha);
            return mensagens;
        }

        public static T Campo<T>(object objeto, string nome) =>
            (T)objeto.GetType().GetField(nome, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance).GetValue(objeto);

        /// <summary>Runs a handler of the form (name_Click and the like) as its control would.</summary>
        public static void Clica(Form form, string metodo) =>
            form.GetType().GetMethod(metodo, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance)
                .Invoke(form, new object[] { form, EventArgs.Empty });
    }
}
