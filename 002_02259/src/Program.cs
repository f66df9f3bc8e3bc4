using System;
using System.Windows.Forms;

namespace _02259
{
    internal static class Program
    {
        /// <summary>
        /// Started by the main program with -s session, -e company, -f branch, -u user and -p
        /// program: reads the counter files of the current month and shows them for saving.
        /// </summary>
        [STAThread]
        private static void Main()
        {
            string sessao = "", empresa = "", filial = "", usuario = "";
            foreach (string arg in Environment.GetCommandLineArgs())
            {
                if (arg.StartsWith("-s")) sessao = arg.Substring(2);
                else if (arg.StartsWith("-e")) empresa = arg.Substring(2);
                else if (arg.StartsWith("-f")) filial = arg.Substring(2);
                else if (arg.StartsWith("-u")) usuario = arg.Substring(2);
            }
            string conn = new ClasseBelvebex.ClasseBelvebex { Sessao = sessao }.ConexaoString();
            int _empresa = Convert.ToInt32(empresa), _filial = Convert.ToInt32(filial), _usuario = Convert.ToInt32(usuario);

            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            var leituras = new ControllerCarga(conn, _empresa, _filial, _usuario).ControllerPrint(DateTime.Today);
            Application.Run(new frmData(leituras, conn, _empresa, _filial, _usuario));
        }
    }
}
