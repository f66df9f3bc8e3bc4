/*
 * Starts the Windows Forms app and runs a BelvebexConecta form as the main window.
 */
using System;
using Belvebex;

namespace Belvebex
{
    static class ModuloBelvebex
    {
        /// <summary>
        /// Ponto de entrada principal para a aplicação.
        /// </summary>
        [STAThread]
        public static void Main()
        {
            System.Windows.Forms.Application.EnableVisualStyles();
            // This must run before any window is created; false makes controls use GDI text
            // rendering by default.
            System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(false);
            System.Windows.Forms.Application.Run(new BelvebexConecta());
            
        }
    }
}
