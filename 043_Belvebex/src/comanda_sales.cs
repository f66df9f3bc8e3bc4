/*
 * Newtonsoft.Json shapes: Rootobject wraps a Response with a Result array and three counters.
 * Altera_Status pairs codigo with status for writing.
 */
using Newtonsoft.Json;
using System;

namespace belvebex
{
    class comanda_sales
    {
        public class Rootobject
        {
            public Response response { get; set; }
        }

        public class Response
        {
            public int cursor { get; set; }
            public Result[] results { get; set; }
            public int remaining { get; set; }
            public int count { get; set; }
        }

        public class Result
        {
            public int comanda { get; set; }
            public int status { get; set; }
            public string CreatedBy { get; set; }
            public string codigo { get; set; }
            public DateTime CreatedDate { get; set; }
            public DateTime ModifiedDate { get; set; }
            /// <summary>
            /// Reads a JSON array of strings. An absent key leaves it null rather than empty, so
            /// check it before looping.
            /// </summary>
            public string[] item { get; set; }
            public string empresa { get; set; }
            public string docto_empresa { get; set; }
            public string _id { get; set; }
        }

        public class Altera_Status
        {
            public string codigo { get; set; }
            /// <summary>
            /// status is an int in both shapes and is written as a JSON number, while codigo stays
            /// a string.
            /// </summary>
            public int status { get; set; }
        }
    }
}
