// Stand-in for OpenPop.Pop3.Exceptions.PopServerNotFoundException: no POP3 server answers at the address given.
using System;

namespace OpenPop.Pop3.Exceptions
{
    public class PopServerNotFoundException : Exception
    {
        public PopServerNotFoundException(string message, Exception innerException) : base(message, innerException) { }
    }
}
