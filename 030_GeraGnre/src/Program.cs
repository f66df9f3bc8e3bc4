/*
 * Starts the WinForms message loop on an STA thread with Form1 as its main form.
 */
using System;
using System.Windows.Forms;

namespace GeraGnre
{
    static class Program
    {
        [STAThread]
        static void Main()
        {
            Application.Run(new Form1());
        }
    }
}
