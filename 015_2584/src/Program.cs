/*
 * Starts the Windows Forms message loop with FmRelatorio as the main window.
 */
using System;
using System.Windows.Forms;

namespace _2584
{
    static class Program
    {
        [STAThread]
        static void Main()
        {
            Application.Run(new FmRelatorio());
        }
    }
}
