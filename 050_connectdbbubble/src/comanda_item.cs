/*
 * Rootobject wraps one Response holding a Result array with three integer counters, and
 * Altera_Status carries a single impresso string, the same string field Result exposes.
 */
using System;
using Newtonsoft.Json;
using System.Net.Http;
using ClasseBelvebex;
using System.Windows.Forms;

namespace connect_db_bubble
{
    class comanda_item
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
            /// <summary>
            /// comanda is a string here, while comanda.Result.comanda is an int, so matching items
            /// to a comanda needs a conversion such as 7 to "7".
            /// </summary>
            public string comanda { get; set; }
            public string descricao { get; set; }
            public string observacao { get; set; }
            public string impresso { get; set; }
            public string produto { get; set; }
            /// <summary>
            /// quantidade is an int while the money fields below are double, so a fractional
            /// quantity cannot be held here.
            /// </summary>
            public int quantidade { get; set; }
            /// <summary>
            /// Money fields are double, so a reply carrying a fractional amount is held as sent.
            /// </summary>
            public double valor_total { get; set; }
            public int sequencia { get; set; }
            public double valor_unitario { get; set; }
            public string CreatedBy { get; set; }
            public DateTime CreatedDate { get; set; }
            public DateTime ModifiedDate { get; set; }
            public string enviado { get; set; }
            public string produto_codigo { get; set; }
            public string _id { get; set; }

        }

        public class Altera_Status
        {
            public string impresso { get; set; }

        }

    }
}
