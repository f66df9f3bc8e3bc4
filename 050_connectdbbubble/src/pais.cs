/*
 * Declares property-only classes for pais records. Rootobject wraps a Response, whose results
 * array holds Result items alongside the integer cursor, remaining and count values. AlteraPaises
 * is a separate, smaller shape with four fields, and nothing here converts between it and Result.
 */
using System;

namespace connect_db_bubble { 
    class pais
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
            public int codigo { get; set; }
            public string descricao { get; set; }
            public string Sigla { get; set; }
            public string Siscomex { get; set; }
            public string CreatedBy { get; set; }
            public DateTime CreatedDate { get; set; }
            public DateTime ModifiedDate { get; set; }
            public string _id { get; set; }
        }

        public class AlteraPaises
        {
           
            /// <summary>
            /// codigo is held as a string here, while Result.codigo is an int.
            /// </summary>
            public string codigo { get; set; }


            public string descricao { get; set; }



            public string Sigla { get; set; }



            public string Siscomex { get; set; }

        }
    }
}
