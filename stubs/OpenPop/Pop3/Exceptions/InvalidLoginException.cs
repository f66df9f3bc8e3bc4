// Stand-in for OpenPop.Pop3.Exceptions.InvalidLoginException: the server refused the user name or password.
using System;

namespace OpenPop.Pop3.Exceptions
{
    public class InvalidLoginException : Exception
    {
        public InvalidLoginException(string message, Exception innerException) : base(message, innerException) { }
    }
}
