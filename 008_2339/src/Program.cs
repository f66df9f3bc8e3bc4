/*
 * Starts the lots-by-order screen as the application's only window.
 */
using System;
using System.Windows.Forms;

namespace _2339
{
    static class Program
    {
        [STAThread]
        static void Main()
        {
            Application.Run(new FmApontamentoLote());
        }
    }
}
