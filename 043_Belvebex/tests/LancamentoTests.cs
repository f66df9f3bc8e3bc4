using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace Belvebex.Tests
{
    /// <summary>
    /// Programs of type 4 as the main form starts them: the number typed in the program box, the
    /// executable beside the main program, its window on the display (read from the X server).
    /// </summary>
    [Collection("Belvebex")]
    public class LancamentoTests
    {
        [DllImport("libX11")] private static extern IntPtr XOpenDisplay(IntPtr nome);
        [DllImport("libX11")] private static extern IntPtr XDefaultRootWindow(IntPtr tela);
        [DllImport("libX11")] private static extern int XQueryTree(IntPtr tela, IntPtr janela, out IntPtr raiz, out IntPtr pai, out IntPtr filhas, out int quantas);
        [DllImport("libX11")] private static extern int XFetchName(IntPtr tela, IntPtr janela, out IntPtr nome);
        [DllImport("libX11")] private static extern int XCloseDisplay(IntPtr tela);

        /// <summary>The titles of the top-level windows of the display.</summary>
        private static string[] Janelas()
        {
            IntPtr tela = XOpenDisplay(IntPtr.Zero);
            try
            {
                XQueryTree(tela, XDefaultRootWindow(tela), out _, out _, out IntPtr filhas, out int quantas);
                return Enumerable.Range(0, quantas)
                    .Select(i => XFetchName(tela, Marshal.ReadIntPtr(filhas, i * IntPtr.Size), out IntPtr nome) != 0 ? Marshal.PtrToStringAnsi(nome) : "")
                    .ToArray();
            }
            finally
            {
                XCloseDisplay(tela);
            }
        }

        [Fact]
        public void Type4TypedInTheProgramBoxStartsTheExecutableBesideTheMainProgramAndItsWindowOpens()
        {
            // The main program's folder is the test runner's here: program 9990 names 2334.exe by
            // its path from there to the build's folder, where the seed's 2334 names it from out/.
            string executavel = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "2334.exe");
            LoginTests.Programa(9990, 4, string.Concat(Application.StartupPath.Trim('/').Split('/').Select(p => "../")) + executavel.TrimStart('/'));
            LoginTests.Clica("ADMIN", "admin");
            var caixa = (TextBox)typeof(Belvebex).GetField("TxtPrograma", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(Belvebex.Default);
            caixa.Text = "9990";
            LoginTests.ComMensagens(() => typeof(Belvebex).GetMethod("TxtPrograma_PreviewKeyDown", BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(Belvebex.Default, new object[] { caixa, new PreviewKeyDownEventArgs(Keys.Return) }));
            Assert.Empty(LoginTests.Mensagens);

            string janela = null;
            // The title gets the company and user once the program has read its arguments.
            for (int i = 0; i < 300 && (janela == null || !janela.Contains("Empresa")); i++)
            {
                Thread.Sleep(100);
                janela = Janelas().FirstOrDefault(t => t.StartsWith("[2334] - "));
            }
            // The started program, found by its arguments, ends with the test.
            foreach (string pasta in Directory.GetDirectories("/proc").Where(p => Path.GetFileName(p).All(char.IsDigit)))
            {
                try
                {
                    if (File.ReadAllText(pasta + "/cmdline").Split('\0').Contains("-p9990"))
                        Process.GetProcessById(int.Parse(Path.GetFileName(pasta))).Kill();
                }
                catch (Exception)
                {
                }
            }
            Assert.Equal("[2334] - Relatório de Vendas no Período     Empresa: Belvebex     Usuário: ADMIN", janela);
        }
    }
}
