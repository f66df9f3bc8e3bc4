/*
 * Starts the WinForms message loop on an STA thread with FmRelatorio as its main form.
 */
using System;
using System.Windows.Forms;

namespace _2417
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
