using System;
using System.Diagnostics;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Telerik.WinControls.UI;
using Xunit;

namespace _02259.Tests
{
    /// <summary>
    /// Runs a scenario of this assembly in a child process that starts the program's own Main with
    /// the command line the main program gives (-s session -e company -f branch -u user), in
    /// Brazilian Portuguese; message boxes are answered with the scenario's answer and printed.
    /// </summary>
    public static class Cena
    {
        private const BindingFlags Membros = BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance;

        public static DialogResult Resposta = DialogResult.OK;

        public static int Main(string[] args)
        {
            Thread.CurrentThread.CurrentCulture = Thread.CurrentThread.CurrentUICulture = new CultureInfo("pt-BR");
            Console.OutputEncoding = System.Text.Encoding.UTF8;
            string[] nome = args[0].Split('.');
            try
            {
                typeof(Cena).Assembly.GetType("_02259.Tests." + nome[0]).GetMethod(nome[1]).Invoke(null, null);
                return 0;
            }
            catch (TargetInvocationException e)
            {
                Console.WriteLine("FALHA " + e.InnerException);
                return 1;
            }
        }

        public static string Rodar(string cena, params string[] argumentos)
        {
            var inicio = new ProcessStartInfo("mono", "2259.Tests.dll " + cena + " " + string.Join(" ", argumentos))
            {
                WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory,
                UseShellExecute = false,
                RedirectStandardOutput = true,
                StandardOutputEncoding = System.Text.Encoding.UTF8
            };
            inicio.EnvironmentVariables["LANG"] = "pt_BR.UTF-8";
            using (Process processo = Process.Start(inicio))
            {
                var saida = processo.StandardOutput.ReadToEndAsync();
                bool terminou = processo.WaitForExit(120000);
                if (!terminou)
                    processo.Kill();
                Assert.True(terminou && processo.ExitCode == 0, saida.Result);
                return saida.Result;
            }
        }

        /// <summary>
        /// Starts the program; once its frmData shows, prints the grid's rows and runs the action
        /// on it. Every message box is answered with Resposta and its text printed.
        /// </summary>
        public static void Executar(Action<frmData> acao)
        {
            var mensagens = new System.Windows.Forms.Timer { Interval = 100 };
            mensagens.Tick += (s, e) =>
            {
                foreach (Form form in Application.OpenForms.Cast<Form>().ToList())
                    if (form.GetType().Name == "MessageBoxForm" && form.Visible)
                    {
                        Console.WriteLine("MSG " + form.GetType().GetField("msgbox_text", Membros)?.GetValue(form));
                        form.DialogResult = Resposta;
                    }
            };
            mensagens.Start();
            var inicio = new System.Windows.Forms.Timer { Interval = 200 };
            inicio.Tick += (s, e) =>
            {
                frmData form = Application.OpenForms.OfType<frmData>().FirstOrDefault(f => f.Visible);
                if (form == null)
                    return;
                inicio.Stop();
                Linhas(form);
                acao(form);
            };
            inicio.Start();
            typeof(frmData).Assembly.EntryPoint.Invoke(null, null);
        }

        /// <summary>Prints each grid row: serial, contract, black previous and current, colour previous and current.</summary>
        public static void Linhas(frmData form)
        {
            RadGridView grid = (RadGridView)typeof(frmData).GetField("radGridView1", Membros).GetValue(form);
            string[] colunas = { "sSerie", "iContrato", "iBlackAnterior", "iBlackAtual", "iColorAnterior", "iColorAtual" };
            foreach (GridViewRowInfo row in grid.Rows)
                Console.WriteLine("LINHA " + string.Join("|", colunas.Select(c => Convert.ToString(row.Cells[c].Value))));
        }

        /// <summary>Selects the grid's row by a click on its header and presses Delete, as the message loop hands them to the grid.</summary>
        public static void Apagar(frmData form, int linha)
        {
            var grade = ((Control)typeof(frmData).GetField("radGridView1", Membros).GetValue(form)).Controls.OfType<DataGridView>().Single();
            System.Drawing.Rectangle bounds = grade.GetRowDisplayRectangle(linha, false);
            var ponto = (IntPtr)((bounds.Top + bounds.Height / 2) << 16 | grade.RowHeadersWidth / 2);
            var mensagens = new[] { Message.Create(grade.Handle, 0x201, (IntPtr)1, ponto), Message.Create(grade.Handle, 0x202, IntPtr.Zero, ponto), Message.Create(grade.Handle, 0x100, (IntPtr)Keys.Delete, IntPtr.Zero) };
            for (int i = 0; i < mensagens.Length; i++)
                if (!grade.PreProcessMessage(ref mensagens[i]))
                    typeof(Control).GetMethod("WndProc", Membros).Invoke(grade, new object[] { mensagens[i] });
        }

        public static void Clicar(frmData form, string botao)
        {
            object controle = typeof(frmData).GetField(botao, Membros).GetValue(form);
            typeof(Control).GetMethod("OnClick", Membros).Invoke(controle, new object[] { EventArgs.Empty });
        }
    }
}
