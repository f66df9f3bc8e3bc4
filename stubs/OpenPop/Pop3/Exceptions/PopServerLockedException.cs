// Stand-in for OpenPop.Pop3.Exceptions.PopServerLockedException: the mailbox is in use ([IN-USE]).
using System;

namespace OpenPop.Pop3.Exceptions
{
    public class PopServerLockedException : Exception
    {
        public PopServerLockedException(string message, Exception innerException) : base(message, innerException) { }
    }
}
