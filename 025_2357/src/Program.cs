/*
 * Starts the program by running the Fm2357 form on the message loop.
 */
using System;
using System.Windows.Forms;

namespace _2357
{
    static class Program
    {
        [STAThread]
        static void Main()
        {
            Application.Run(new Fm2357());
        }
    }
}
