/*
 * Declares property-only classes for pedido_itens records. Rootobject wraps a Response that holds
 * a results array of Result items plus the integer cursor, remaining and count values. No update
 * shape is declared in this file.
 */
using System;

namespace connect_db_bubble
{
    class pedido_itens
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
            public DateTime CreatedDate { get; set; }
            public string pedido { get; set; }
            public string empresa { get; set; }
            public string CreatedBy { get; set; }
            public DateTime ModifiedDate { get; set; }
            /// <summary>
            /// valor_unitario, qtde, valor_total, desconto and preco_venda are all strings, so each
            /// must be parsed before any sum or product.
            /// </summary>
            public string valor_unitario { get; set; }
            public string produto { get; set; }
            public string qtde { get; set; }
            /// <summary>
            /// codigo_pedido is an int while pedido is a string, and the two are separate fields.
            /// </summary>
            public int codigo_pedido { get; set; }
            public string codigo_produto { get; set; }
            public string valor_total { get; set; }
            public int sequencia { get; set; }
            public string desconto { get; set; }
            public string preco_venda { get; set; }
            public string _id { get; set; }
            public string _type { get; set; }
            public string descricao { get; set; }
            public string desc_produto { get; set; }


        }
       

    }
}
