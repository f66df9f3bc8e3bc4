// Stand-in for ExecutaPrograma.exe, which starts an ERP program by its number (-p) and which no
// file of the project holds: it notes the command line it was started with in a log file beside
// itself (ExecutaPrograma.log), one line a start, and ends.
using System;
using System.IO;
using System.Reflection;

namespace ExecutaPrograma
{
    internal static class Programa
    {
        private static int Main()
        {
            string exe = Assembly.GetEntryAssembly().Location;
            File.AppendAllText(Path.ChangeExtension(exe, ".log"),
                DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") + " " + Environment.CommandLine + Environment.NewLine);
            return 0;
        }
    }
}
