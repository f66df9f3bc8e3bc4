/*
 * Declares property-only classes for pedido records. Rootobject wraps a Response whose results
 * array holds Result items, with the integer cursor, remaining and count values beside it.
 * Altera_Status is a separate two-field shape.
 */
using System;

namespace connect_db_bubble
{
    class pedido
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
            public string cliente { get; set; }
            public int codigo { get; set; }
            public string docto_cliente { get; set; }
            public string docto_repres { get; set; }
            /// <summary>
            /// emissao is a DateTime, unlike the string amounts beside it.
            /// </summary>
            public DateTime emissao { get; set; }
            public string empresa { get; set; }
            public string representante { get; set; }
            public string situacao { get; set; }
            /// <summary>
            /// valor_total is a string, not a number, so any arithmetic on it needs a parse first.
            /// </summary>
            public string valor_total { get; set; }
            public string CreatedBy { get; set; }
            public DateTime CreatedDate { get; set; }
            public DateTime ModifiedDate { get; set; }
            public string tipo { get; set; }
            public string prazo { get; set; }
            public int status { get; set; }
            public string docto_empresa { get; set; }
            public string observacao { get; set; }
            public string prazo_desc { get; set; }
            public string _id { get; set; }
            public string _type { get; set; }
        }
        /// <summary>
        /// Of the fields in Result, this holds only situacao and status, and status stays an int as
        /// it is in Result.
        /// </summary>
        public class Altera_Status
        {
            public string situacao { get; set; }
            public int status { get; set; }
        }
    }
}
