using System;
using System.Windows.Forms;

namespace Belvebex
{
    public class Program
    {
        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [STAThread]
        public static void Main()
        {
            Application.EnableVisualStyles();
            // This must run before any window is created, or Windows Forms throws.
            Application.SetCompatibleTextRenderingDefault(false);
            // BelvebexConecta is the main form; closing it ends the application.
            Application.Run(new BelvebexConecta());
        }
    }
}
