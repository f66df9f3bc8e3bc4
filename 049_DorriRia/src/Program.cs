/*
 * Starts the Windows Forms program and shows FormProduto as its main window until it closes.
 */
using System;
using System.Windows.Forms;

namespace DorriRia
{
    static class Program
    {
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.Run(new FormProduto());
        }
    }
}
