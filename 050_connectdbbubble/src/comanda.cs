/*
 * Holds data shapes only: Rootobject wraps one Response holding a Result array, and Altera_Status
 * pairs a codigo with a status.
 */
using System;
using Newtonsoft.Json;
using System.Net.Http;
using ClasseBelvebex;
using System.Windows.Forms;

namespace connect_db_bubble
{
    class comanda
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
            /// item is a string array, not nested objects, so each element carries a single text
            /// value; an absent key leaves the array null.
            /// </summary>
            public string[] item { get; set; }
            public string empresa { get; set; }
            public string docto_empresa { get; set; }
            public string _id { get; set; }

        }

        public class Altera_Status
        {
            /// <summary>
            /// codigo is a string, as on Result, so it copies straight across, and status is an int
            /// on both types.
            /// </summary>
            public string codigo { get; set; }
            public int status { get; set; }

        }

    }
}
