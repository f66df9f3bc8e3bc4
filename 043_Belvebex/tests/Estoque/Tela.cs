using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace Belvebex.Estoque.Tests
{
    /// <summary>
    /// The main program as a user drives it: logs in, starts a screen by its number from the main
    /// form, and answers what the screen opens: message boxes (their texts kept; Yes to a question where Sim says so), the save dialog
    /// (given Arquivo) and the print preview (its document's name kept, then closed).
    /// </summary>
    internal static class Tela
    {
        public static readonly List<string> Mensagens = new List<string>();
        public static readonly List<string> Impressoes = new List<string>();
        public static string Arquivo;

        /// <summary>Whether the questions of the next click are answered Yes (else they are closed).</summary>
        public static bool Sim;

        /// <summary>Answers another modal window the click opens; true once it has.</summary>
        public static Func<Form, bool> Dialogo = f => false;
        private static Form atual;

        public static T Abre<T>(string programa) where T : Form
        {
            BelvebexConecta conecta = BelvebexConecta.Default;
            if (!Belvebex.Default.Visible)
            {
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
            // The program runs on one thread, in the culture the login set (pt-BR); the runner may
            // move the test classes to other threads.
            Thread.CurrentThread.CurrentCulture = Thread.CurrentThread.CurrentUICulture = new System.Globalization.CultureInfo("pt-BR");
            foreach (Form f in Application.OpenForms.OfType<T>().ToList())
                f.Close();
            Responde(() => Belvebex.Default.ExecutaPrograma(programa));
            T tela = Application.OpenForms.OfType<T>().Single();
            atual = tela;
            for (int i = 0; i < 50 && !tela.Visible; i++)
            {
                Application.DoEvents();
                Thread.Sleep(50);
            }
            return tela;
        }

        public static T Campo<T>(object dono, string nome) =>
            (T)dono.GetType().GetField(nome, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance).GetValue(dono);

        public static object Chama(object dono, string metodo, params object[] argumentos)
        {
            try
            {
                return dono.GetType().GetMethod(metodo, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance).Invoke(dono, argumentos);
            }
            catch (TargetInvocationException e)
            {
                System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(e.InnerException).Throw();
                throw;
            }
        }

        /// <summary>The index of the grid's column bound to the field.</summary>
        private static int Coluna(DataGridView grade, string campo) =>
            grade.Columns.Cast<DataGridViewColumn>().Single(c => string.Equals(c.DataPropertyName, campo, StringComparison.OrdinalIgnoreCase)).Index;

        /// <summary>Clicks a cell of the grid, as the mouse does.</summary>
        public static void Clica(DataGridView grade, int linha, string campo)
        {
            grade.Focus();
            int coluna = Coluna(grade, campo);
            grade.CurrentCell = grade[coluna, linha];
            Chama(grade, "OnCellClick", new DataGridViewCellEventArgs(coluna, linha));
        }

        /// <summary>Presses and releases the mouse on a cell of the grid scrolled into view, as the user's click does.</summary>
        public static void CliqueDoMouse(DataGridView grade, int linha, string campo)
        {
            int coluna = Coluna(grade, campo);
            grade.FirstDisplayedScrollingColumnIndex = coluna;
            System.Drawing.Rectangle celula = grade.GetCellDisplayRectangle(coluna, linha, false);
            var ponto = (IntPtr)((celula.Top + celula.Height / 2) << 16 | (celula.Left + celula.Width / 2));
            Chama(grade, "WndProc", Message.Create(grade.Handle, 0x201, (IntPtr)1, ponto));
            Chama(grade, "WndProc", Message.Create(grade.Handle, 0x202, IntPtr.Zero, ponto));
        }

        /// <summary>Moves the open list of a grid's column to the row whose first column holds the
        /// code and clicks it, as the user picks it.</summary>
        public static void EscolheNaLista(DataGridView lista, string codigo)
        {
            int escolha = lista.Rows.Cast<DataGridViewRow>().Single(r => Convert.ToString(r.Cells[0].Value) == codigo).Index;
            lista.CurrentCell = lista[0, escolha];
            CliqueDoMouse(lista, escolha, lista.Columns[0].DataPropertyName);
        }

        /// <summary>Clicks a cell of the grid and types the text into it.</summary>
        public static void Digita(DataGridView grade, int linha, string campo, string texto)
        {
            Clica(grade, linha, campo);
            grade.BeginEdit(true);
            grade.EditingControl.Text = texto;
        }

        /// <summary>Runs a click handler of the open screen with a timer that answers what it opens.</summary>
        public static void Clica(Form tela, string metodo) => Responde(() => Chama(tela, metodo, tela, EventArgs.Empty));

        public static void Responde(Action acao)
        {
            Mensagens.Clear();
            var atendente = new System.Windows.Forms.Timer { Interval = 100 };
            atendente.Tick += (s, e) => Atende();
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

        private static object Privado(object dono, string nome)
        {
            for (Type t = dono.GetType(); t != null; t = t.BaseType)
            {
                FieldInfo campo = t.GetField(nome, BindingFlags.NonPublic | BindingFlags.Instance);
                if (campo != null)
                    return campo.GetValue(dono);
            }
            return null;
        }

        private static void Atende()
        {
            foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
            {
                if (Privado(f, "msgbox_text") is string texto)
                {
                    Mensagens.Add(texto);
                    Button sim = Sim ? f.Controls.OfType<Button>().FirstOrDefault(b => b.Text.Replace("&", "") == "Yes") : null;
                    if (sim != null)
                        sim.PerformClick();
                    else
                        f.Close();
                }
                else if (f is PrintPreviewDialog previa)
                {
                    Impressoes.Add(previa.Document?.DocumentName ?? previa.Text);
                    previa.Close();
                }
                else if (f.Modal)
                    Dialogo(f);
            }
            if (atual == null)
                return;
            foreach (FieldInfo campo in atual.GetType().GetFields(BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance))
            {
                if (!(campo.GetValue(atual) is FileDialog dialogo) || !(Privado(dialogo, "form") is Form janela) || !janela.Visible)
                    continue;
                ((ComboBox)Privado(dialogo, "fileNameComboBox")).Text = Arquivo;
                typeof(FileDialog).GetMethod("OnClickOpenSaveButton", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(dialogo, new object[] { dialogo, EventArgs.Empty });
            }
        }

        public static void Executa(string sql)
        {
            var classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };
            Assert.True(classe.DBdml(sql), classe.DBErro);
        }
    }
}
