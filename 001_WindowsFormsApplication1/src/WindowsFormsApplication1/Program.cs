using System;
using System.Windows.Forms;
using WindowsFormsApplication1.View.Modulos.Central_de_Controle;

namespace WindowsFormsApplication1
{
    internal static class Program
    {
        /// <summary>
        /// Started by the main program; LocationsForm reads its -s, -u, -e, -f and -p switches.
        /// </summary>
        [STAThread]
        private static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new LocationsForm());
        }
    }
}
