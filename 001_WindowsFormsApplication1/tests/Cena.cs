using System;
using System.Diagnostics;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Telerik.WinControls.UI;
using WindowsFormsApplication1.View.Modulos.Central_de_Controle;
using Xunit;

namespace WindowsFormsApplication1.Tests
{
    /// <summary>
    /// Runs a scenario of this assembly in a child process started as the main program starts the
    /// program (-s session -u user -e company -f branch), in Brazilian Portuguese; message boxes
    /// and print previews are answered and their texts printed.
    /// </summary>
    public static class Cena
    {
        private const BindingFlags Membros = BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance;

        public static int Main(string[] args)
        {
            Thread.CurrentThread.CurrentCulture = Thread.CurrentThread.CurrentUICulture = new CultureInfo("pt-BR");
            Console.OutputEncoding = System.Text.Encoding.UTF8;
            string[] nome = args[0].Split('.');
            try
            {
                typeof(Cena).Assembly.GetType("WindowsFormsApplication1.Tests." + nome[0]).GetMethod(nome[1]).Invoke(null, null);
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
            var inicio = new ProcessStartInfo("mono", "WindowsFormsApplication1.Tests.dll " + cena + " " + string.Join(" ", argumentos))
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

        /// <summary>Opens the form as the program does and waits for its grids and combos.</summary>
        public static LocationsForm Abrir()
        {
            var timer = new System.Windows.Forms.Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                foreach (Form form in Application.OpenForms.Cast<Form>().ToList())
                    if (form.GetType().Name == "MessageBoxForm" && form.Visible)
                    {
                        Console.WriteLine("MSG " + form.GetType().GetField("msgbox_text", Membros)?.GetValue(form));
                        form.DialogResult = DialogResult.OK;
                    }
                    else if (form is PrintPreviewDialog preview && preview.Visible)
                    {
                        if (preview.Tag == null)
                            Console.WriteLine("PREVIEW " + preview.Text);
                        preview.Tag = "visto";
                        preview.Close();
                    }
            };
            timer.Start();
            var locations = new LocationsForm();
            try
            {
                locations.Show();
            }
            catch (ObjectDisposedException)
            {
            }
            Esperar(locations);
            return locations;
        }

        /// <summary>Lets the worker thread that fills the grids finish, pumping its calls.</summary>
        public static void Esperar(LocationsForm form)
        {
            Thread t = Campo<Thread>(form, "t");
            while (t != null && t.IsAlive)
            {
                Application.DoEvents();
                Thread.Sleep(20);
            }
            Application.DoEvents();
        }

        public static T Campo<T>(object form, string nome)
        {
            return (T)form.GetType().GetField(nome, Membros).GetValue(form);
        }

        /// <summary>Clicks a command bar button or a button of the form, as the user does.</summary>
        public static void Clicar(object form, string botao)
        {
            object controle = Campo<object>(form, botao);
            if (controle is CommandBarButton comando)
                ((ToolStripItem)comando.GetType().GetProperty("ToolItem", Membros).GetValue(comando)).PerformClick();
            else if (((Control)controle).Enabled)
                typeof(Control).GetMethod("OnClick", Membros).Invoke(controle, new object[] { EventArgs.Empty });
        }

        /// <summary>Clicks the first cell of the grid row whose first cell holds the value.</summary>
        public static void ClicarLinha(object form, string grade, object codigo)
        {
            RadGridView grid = Campo<RadGridView>(form, grade);
            int linha = grid.Rows.First(r => Convert.ToString(r.Cells[0].Value) == Convert.ToString(codigo)).Index;
            var view = (DataGridView)typeof(RadGridView).GetField("View", Membros).GetValue(grid);
            typeof(DataGridView).GetMethod("OnCellClick", Membros).Invoke(view, new object[] { new DataGridViewCellEventArgs(0, linha) });
        }

        /// <summary>Prints the grid row whose first cell holds the value, or that there is none.</summary>
        public static void Linha(object form, string grade, object codigo)
        {
            RadGridView grid = Campo<RadGridView>(form, grade);
            GridViewRowInfo row = grid.Rows.FirstOrDefault(r => Convert.ToString(r.Cells[0].Value) == Convert.ToString(codigo));
            Console.WriteLine("LINHA " + (row == null ? "nenhuma" : string.Join("|", Enumerable.Range(0, grid.Columns.Count).Select(i => Convert.ToString(row.Cells[i].Value)))));
        }
    }
}
