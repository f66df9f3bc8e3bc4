using System;
using System.Windows.Forms;

namespace DownloadXml
{
    static class Program
    {
        /// <summary>
        /// Main: ponto de entrada principal para o aplicativo.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            
            // The process runs as long as Form1 is open, and Form1 closes itself when its Load
            // handler finishes.
            Application.Run(new Form1());
        }
    }
}
