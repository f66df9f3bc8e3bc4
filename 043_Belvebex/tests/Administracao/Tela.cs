using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace Belvebex.Administracao.Tests
{
    /// <summary>
    /// The main program as a user drives it: logs in through the login form, starts a program by
    /// its number from the main form, and answers the message boxes the screens open (Yes to a
    /// question, OK to the rest), keeping their texts.
    /// </summary>
    internal static class Tela
    {
        public static readonly List<string> Mensagens = new List<string>();

        public static void Entra()
        {
            BelvebexConecta conecta = BelvebexConecta.Default;
            if (Belvebex.Default.Visible)
                return;
            if (!conecta.Created)
            {
                conecta.Show();
                Application.DoEvents();
            }
            Campo<TextBox>(conecta, "TxtUsuario").Text = "ADMIN";
            conecta.TxtSenha.Text = "admin";
            Campo<ComboBox>(conecta, "CbSessao").SelectedValue = "BELVEBEX";
            Responde(() => Chama(conecta, "OK_Button_Click", conecta, EventArgs.Empty));
            Assert.True(Belvebex.Default.Visible, string.Join("\n", Mensagens));
        }

        /// <summary>Starts the program from the main form and returns the form it opened.</summary>
        public static T Abre<T>(string programa) where T : Form
        {
            Entra();
            // The program runs in the culture the login set (pt-BR); the runner may move the test
            // classes to other threads.
            Thread.CurrentThread.CurrentCulture = Thread.CurrentThread.CurrentUICulture = new System.Globalization.CultureInfo("pt-BR");
            foreach (Form f in Application.OpenForms.OfType<T>().ToList())
                f.Close();
            Responde(() => Belvebex.Default.ExecutaPrograma(programa));
            T tela = Application.OpenForms.OfType<T>().Single();
            Aguarda(() => tela.Visible);
            return tela;
        }

        public static T Campo<T>(object dono, string nome)
        {
            return (T)dono.GetType().GetField(nome, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance).GetValue(dono);
        }

        public static object Chama(object dono, string metodo, params object[] argumentos)
        {
            try
            {
                return dono.GetType().GetMethod(metodo, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance).Invoke(dono, argumentos);
            }
            catch (TargetInvocationException e)
            {
                throw e.InnerException;
            }
        }

        /// <summary>Runs the action with a timer that answers each message box as it opens.</summary>
        public static void Responde(Action acao)
        {
            Mensagens.Clear();
            var atendente = new System.Windows.Forms.Timer { Interval = 100 };
            atendente.Tick += (s, e) =>
            {
                foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
                {
                    FieldInfo texto = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                    if (texto == null)
                        continue;
                    Mensagens.Add((string)texto.GetValue(f));
                    Button sim = Botoes(f).FirstOrDefault(b => b.DialogResult == DialogResult.Yes || b.Text.Replace("&", "") == "Yes");
                    if (sim != null)
                        sim.PerformClick();
                    else
                        f.Close();
                }
            };
            atendente.Start();
            try
            {
                acao();
                Application.DoEvents();
            }
            finally
            {
                atendente.Stop();
                atendente.Dispose();
            }
        }

        private static IEnumerable<Button> Botoes(Control pai)
        {
            foreach (Control c in pai.Controls)
            {
                if (c is Button b)
                    yield return b;
                foreach (Button d in Botoes(c))
                    yield return d;
            }
        }

        public static void Aguarda(Func<bool> condicao)
        {
            for (int i = 0; i < 100 && !condicao(); i++)
            {
                Application.DoEvents();
                Thread.Sleep(50);
            }
        }

        public static string Valor(string sql)
        {
            var classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };
            return classe.DBRetornaValor(sql);
        }

        public static void Executa(string sql)
        {
            var classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };
            Assert.True(classe.DBdml(sql), classe.DBErro);
        }
    }
}

namespace Belvebex.Administracao.Tests
{
    /// <summary>Closes the screens the tests left open while the display is still there, so that
    /// none is left for the finalizer.</summary>
    public sealed class TelasAbertas : IDisposable
    {
        public void Dispose()
        {
            foreach (Form f in Application.OpenForms.Cast<Form>().Reverse().ToList())
                f.Dispose();
            Application.DoEvents();
        }
    }

    [CollectionDefinition("Belvebex")]
    public class Colecao : ICollectionFixture<TelasAbertas>
    {
    }
}
