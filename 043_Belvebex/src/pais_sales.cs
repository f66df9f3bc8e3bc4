/*
 * Nested data-only classes: a wrapper around a response holding an array of result records, and a
 * separate payload class; none has methods.
 */
using System;

namespace belvebex
{
    class pais_sales
    {

        public class Rootobject
        {
            public Response response { get; set; }
        }

        public class Response
        {
            /// <summary>
            /// Nothing here checks these integers against the length of results; they hold whatever
            /// the code that fills them sets.
            /// </summary>
            public int cursor { get; set; }
            public Result[] results { get; set; }
            public int remaining { get; set; }
            public int count { get; set; }
        }


        public class Result
        {
            public int codigo { get; set; }
            public string descricao { get; set; }
            public string Sigla { get; set; }
            public string Siscomex { get; set; }
            public string empresa { get; set; }
            public string CreatedBy { get; set; }
            public DateTime CreatedDate { get; set; }
            public DateTime ModifiedDate { get; set; }
            public string _id { get; set; }
        }
        public class AlteraPaises
        {
            /// <summary>
            /// codigo is a string here but an int in Result, so copying a value between the two
            /// needs a conversion.
            /// </summary>
            public string codigo { get; set; }
            public string descricao { get; set; }
            public string Sigla { get; set; }
            public string empresa { get; set; }
            public string Siscomex { get; set; }
        }
    }
}
