/*
 * Declares an exception type that is built without arguments and adds no data.
 */
using System;

namespace connect_db_bubble
{
    class PortaException : Exception
    {
       
        public PortaException() { }
    }
}
