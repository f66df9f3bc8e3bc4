// Stand-in for the OFX parser's statement header: the server date of the sign-on answer (DTSERVER).
using System;

namespace OFXParser.Entities
{
    public class Header
    {
        public DateTime ServerDate { get; set; }
    }
}
