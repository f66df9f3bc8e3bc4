// Stand-in for OpenPop.Common.Logging.ILog: a log that takes error messages.
namespace OpenPop.Common.Logging
{
    public interface ILog
    {
        void LogError(string message);
    }
}
