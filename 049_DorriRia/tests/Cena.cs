using System;
using System.Diagnostics;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace DorriRia.Tests
{
    /// <summary>
    /// Runs a scenario of this assembly in a child process started as the main program starts the
    /// program (-s session -u user -e company -f branch), in Brazilian Portuguese; message boxes
    /// are answered and their texts printed.
    /// </summary>
    public static class Cena
    {
        private const BindingFlags Membros = BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance;

        [System.Runtime.InteropServices.DllImport("libc")]
        private static extern void _exit(int status);

        public static int Main(string[] args)
        {
            Thread.CurrentThread.CurrentCulture = Thread.CurrentThread.CurrentUICulture = new CultureInfo("pt-BR");
            Console.OutputEncoding = System.Text.Encoding.UTF8;
            string[] nome = args[0].Split('.');
            try
            {
                typeof(Cena).Assembly.GetType("DorriRia.Tests." + nome[0]).GetMethod(nome[1]).Invoke(null, null);
                Console.Out.Flush();
                // Ends at once: Mono's finalizers of the closed form's tool strips would still
                // write to the display connection that is gone.
                _exit(0);
                return 0;
            }
            catch (TargetInvocationException e)
            {
                Console.WriteLine("FALHA " + e.InnerException);
                Console.Out.Flush();
                _exit(1);
                return 1;
            }
        }

        public static string[] Rodar(string cena, params string[] argumentos)
        {
            var inicio = new ProcessStartInfo("mono", "DorriRia.Tests.dll " + cena + " " + string.Join(" ", argumentos))
            {
                WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory,
                UseShellExecute = false,
                RedirectStandardOutput = true,
                StandardOutputEncoding = System.Text.Encoding.UTF8
            };
            inicio.EnvironmentVariables["LANG"] = "pt_BR.UTF-8";
            using (Process processo = Process.Start(inicio))
            {
                string saida = processo.StandardOutput.ReadToEnd();
                Assert.True(processo.WaitForExit(120000));
                Assert.True(processo.ExitCode == 0, saida);
                return saida.Split('\n').Select(l => l.TrimEnd('\r')).Where(l => l.Length > 0).ToArray();
            }
        }

        /// <summary>The file that an open-file dialog is answered with.</summary>
        public static string Arquivo;

        private static FormProduto Produto;

        /// <summary>Opens the form as the program does, answering each message box (and each
        /// open-file dialog with Arquivo).</summary>
        public static FormProduto Abrir()
        {
            var timer = new System.Windows.Forms.Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                foreach (Form form in Application.OpenForms.Cast<Form>().ToList())
                    if (form.GetType().Name == "MessageBoxForm" && form.Visible)
                    {
                        string texto = Convert.ToString(form.GetType().GetField("msgbox_text", Membros)?.GetValue(form));
                        // The question to save a changed product before leaving it is declined.
                        Console.WriteLine("MSG " + texto);
                        form.DialogResult = texto.StartsWith("Deseja gravar antes") ? DialogResult.No : DialogResult.Yes;
                    }
                    else if (form.GetType().Name.Contains("Dialog") && form.Visible && Arquivo != null)
                    {
                        Campo<OpenFileDialog>(Produto, "DialogoBox").FileName = Arquivo;
                        form.DialogResult = DialogResult.OK;
                    }
            };
            timer.Start();
            var produto = Produto = new FormProduto();
            try
            {
                produto.Show();
            }
            catch (ObjectDisposedException)
            {
            }
            Application.DoEvents();
            return produto;
        }

        public static T Campo<T>(object form, string nome)
        {
            return (T)form.GetType().GetField(nome, Membros).GetValue(form);
        }

        /// <summary>Clicks a button of the form, as the user does.</summary>
        public static void Clicar(object form, string botao)
        {
            object controle = Campo<object>(form, botao);
            if (controle is C1.Win.C1InputPanel.InputButton botaoPainel)
                botaoPainel.PerformClick();
            else
                typeof(Control).GetMethod("OnClick", Membros).Invoke(controle, new object[] { EventArgs.Empty });
            Application.DoEvents();
        }
    }
}
