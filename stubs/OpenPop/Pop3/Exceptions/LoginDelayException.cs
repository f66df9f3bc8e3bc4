// Stand-in for OpenPop.Pop3.Exceptions.LoginDelayException: the server wants more time between logins ([LOGIN-DELAY]).
using System;

namespace OpenPop.Pop3.Exceptions
{
    public class LoginDelayException : Exception
    {
        public LoginDelayException(string message, Exception innerException) : base(message, innerException) { }
    }
}
