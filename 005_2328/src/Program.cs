/*
 * Runs the WinForms message loop with XtraForm1 as the main form.
 */
using System;
using System.Windows.Forms;

namespace _2328
{
    static class Program
    {
        [STAThread]
        static void Main()
        {
            Application.Run(new XtraForm1());
        }
    }
}
