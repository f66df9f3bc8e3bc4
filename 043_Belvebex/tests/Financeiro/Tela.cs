using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace Belvebex.Financeiro.Tests
{
    /// <summary>
    /// Logs in as the main program does and opens a screen from the program box; message boxes
    /// are closed as they open and their text kept, and questions are answered as told.
    /// </summary>
    internal static class Tela
    {
        public static readonly List<string> Mensagens = new List<string>();

        /// <summary>The answer given to the next questions (Yes/No boxes).</summary>
        public static bool Sim = true;

        /// <summary>What to do with a dialog other than a message box as it opens (true: handled).</summary>
        public static Func<Form, bool> Dialogo = f => false;

        public static void Entra()
        {
            if (BelvebexConecta.Default.CodigoUsuario == "1" && Belvebex.Default.Visible)
                return;
            BelvebexConecta conecta = BelvebexConecta.Default;
            if (!conecta.Created)
            {
                conecta.Show();
                Application.DoEvents();
            }
            Campo<TextBox>(conecta, "TxtUsuario").Text = "ADMIN";
            conecta.TxtSenha.Text = "admin";
            Campo<ComboBox>(conecta, "CbSessao").SelectedValue = "BELVEBEX";
            ComMensagens(() => Chama(conecta, "OK_Button_Click", conecta, EventArgs.Empty));
        }

        /// <summary>Starts a program by number from the main form and returns the form it opened.</summary>
        public static T Abre<T>(string programa) where T : Form
        {
            Entra();
            Sim = false;
            ComMensagens(() =>
            {
                foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f is T).ToList())
                    f.Close();
            });
            ComMensagens(() => Belvebex.Default.ExecutaPrograma(programa));
            return Application.OpenForms.Cast<Form>().OfType<T>().Single();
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

        /// <summary>Runs the action with a timer that answers each message box and keeps its text.</summary>
        public static void ComMensagens(Action acao)
        {
            Mensagens.Clear();
            var fechador = new Timer { Interval = 50 };
            fechador.Tick += (s, e) =>
            {
                foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
                {
                    FieldInfo texto = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                    if (texto == null)
                    {
                        if (f.Modal)
                            Dialogo(f);
                        continue;
                    }
                    Mensagens.Add((string)texto.GetValue(f));
                    // Mono's message box names its buttons by their text.
                    Button botao = f.Controls.OfType<Button>().FirstOrDefault(b => b.Text.Replace("&", "") == (Sim ? "Yes" : "No"))
                        ?? f.Controls.OfType<Button>().FirstOrDefault(b => b.Text.Replace("&", "") == "OK");
                    if (botao != null)
                        botao.PerformClick();
                    else
                        f.Close();
                }
            };
            fechador.Start();
            try
            {
                acao();
                Application.DoEvents();
            }
            finally
            {
                fechador.Stop();
                fechador.Dispose();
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
