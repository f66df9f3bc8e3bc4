// Stand-in for OpenPop.Common.Logging.DefaultLogger: where the POP3 client's callers write their
// errors; the log goes to the standard error stream.
using System;

namespace OpenPop.Common.Logging
{
    public static class DefaultLogger
    {
        public static ILog Log { get; } = new ErrorStreamLog();

        private class ErrorStreamLog : ILog
        {
            public void LogError(string message) => Console.Error.WriteLine("OpenPop: " + message);
        }
    }
}
