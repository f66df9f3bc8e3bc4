using System;
using System.Windows.Forms;

namespace webservice
{
    static class Program
    {
        /// <summary>
        /// Ponto de entrada principal para o aplicativo.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            // The form hides itself from the taskbar while it loads; set before, so that Mono does
            // not recreate the window (and load the form a second time) when it changes.
            Form1 form = new Form1 { ShowInTaskbar = false };
            try
            {
                Application.Run(form);
            }
            catch (ObjectDisposedException) when (form.IsDisposed)
            {
                // The form ends the program (Application.Exit) while it loads.
            }
        }
    }
}
