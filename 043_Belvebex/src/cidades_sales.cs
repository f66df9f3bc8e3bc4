/*
 * Newtonsoft.Json shapes: Rootobject wraps a Response holding a Result array and three int
 * counters. AlteraCidades is a separate all-string shape for writing back.
 */
using Newtonsoft.Json;
using System;

namespace belvebex
{
    class cidades_sales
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
            public int Codigo { get; set; }
            public string descricao { get; set; }
            public string ibge { get; set; }
            public string empresa { get; set; }
            public DateTime CreatedDate { get; set; }
            public string CreatedBy { get; set; }
            public DateTime ModifiedDate { get; set; }
            public string estados { get; set; }
            public string _id { get; set; }

        }

        public class AlteraCidades
        {
            /// <summary>
            /// Codigo is a string here but an int in Result. A value of 42 read in must be written
            /// out as "42", which the serializer emits as a JSON string, not a number.
            /// </summary>
            public string Codigo { get; set; }
            public string descricao { get; set; }
            public string ibge { get; set; }
            public string estados { get; set; }
            public string empresa { get; set; }
        }
    }
}
