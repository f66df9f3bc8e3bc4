/*
 * Turns on visual styles and GDI text rendering, then runs FormEnvioNF as the main window until it
 * closes.
 */
using System;
using System.Windows.Forms;

namespace QuavoVex
{
    static class Program
    {
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new FormEnvioNF());
        }
    }
}
