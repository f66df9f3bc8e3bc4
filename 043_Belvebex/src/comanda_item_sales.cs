/*
 * Newtonsoft.Json shapes for records read through Rootobject, Response and a Result array.
 * Altera_Status is a one-field body that carries only impresso.
 */
using Newtonsoft.Json;
using System;

namespace belvebex
{
    class comanda_item_sales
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
            public string comanda { get; set; }
            public string descricao { get; set; }
            public string observacao { get; set; }
            public string impresso { get; set; }
            public string produto { get; set; }
            /// <summary>
            /// The amounts are doubles, so decimal values such as 0.1 are binary approximations,
            /// and sums of them can drift by tiny fractions.
            /// </summary>
            public double quantidade { get; set; }
            public double valor_total { get; set; }
            public double valor_adicionais { get; set; }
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
            /// <summary>
            /// Serializing this class writes a single key, so the body holds impresso and no other
            /// item field.
            /// </summary>
            public string impresso { get; set; }
        }
    }
}
