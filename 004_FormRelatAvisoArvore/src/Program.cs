/*
 * Runs an FmRelatorio form as the application's main window.
 */
using System;
using System.Windows.Forms;

namespace FormRelatAvisoArvore
{
    static class Program
    {
        /// <summary>
        /// Windows Forms needs a single-threaded COM apartment.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.Run(new FmRelatorio());
        }
    }
}
