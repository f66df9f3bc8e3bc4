/*
 * Exception type whose only constructor takes no arguments, so it carries no custom message.
 */
using System;

namespace Belvebex.View
{
    class PortaException: Exception
    {
        public PortaException()
		{ 
 
		}
    }
}
