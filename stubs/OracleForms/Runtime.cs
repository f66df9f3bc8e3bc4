// Stand-in for the Oracle Forms and Reports 6i runtimes (ifrun60.exe, rwrun60.exe), which can't
// be had here: the program notes the command line it was started with in a log file beside
// itself (ifrun60.log, rwrun60.log), one line a start, and ends.
using System;
using System.IO;
using System.Reflection;

namespace OracleForms
{
    internal static class Runtime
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
