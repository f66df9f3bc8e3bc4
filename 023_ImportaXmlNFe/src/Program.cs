using System;
using System.Windows.Forms;

namespace ImportaXmlNFe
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
            // The form reads its options from GetCommandLineArgs, so Main takes no arguments.
            Application.Run(new FormImportaXml());
        }
    }
}
