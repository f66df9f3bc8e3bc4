/*
 * Defines the records for an order's item lines. Rootobject wraps a Response page of Result items,
 * with cursor, count and remaining giving its place in the full set. AlteraProdutos carries the
 * same item fields for a change, and Retorno holds a status and id pair. Result and AlteraProdutos
 * type several fields differently, so moving data between them needs conversion.
 */
using System;

namespace belvebex
{
    class pedido_itens_sales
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
            /// Money, quantity, weight and discount values are kept as text here, while
            /// AlteraProdutos types the same fields as double. Copying them across therefore needs
            /// a parse, which fails on empty or non-numeric text.
            /// </summary>
            public string valor_unitario { get; set; }
            public string produto { get; set; }
            public string qtde { get; set; }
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
            public string email_tecnico { get; set; }
            public string peso_bruto { get; set; }
            public string peso_liquido { get; set; }
            public string perc_desconto { get; set; }
            public string obs { get; set; }
        }

        /// <summary>
        /// codigo_pedido and sequencia are int in Result but string here, so for those two fields
        /// the conversion runs the other way. A sequencia of 3 must be turned into text before it
        /// is placed here.
        /// </summary>
        public class AlteraProdutos
        {
            public string pedido { get; set; }
            public string empresa { get; set; }
            public double valor_unitario { get; set; }
            public string produto { get; set; }
            public double qtde { get; set; }
            public string codigo_pedido { get; set; }
            public string codigo_produto { get; set; }
            public double valor_total { get; set; }
            public string sequencia { get; set; }
            public double desconto { get; set; }
            public double preco_venda { get; set; }
            public string descricao { get; set; }
            public string desc_produto { get; set; }
            public string email_tecnico { get; set; }
            public double peso_bruto { get; set; }
            public double peso_liquido { get; set; }
            public double perc_desconto { get; set; }
            public string obs { get; set; }
        }

        public class Retorno
        {
            public string status { get; set; }
            public string id { get; set; }
        }
    }
}
