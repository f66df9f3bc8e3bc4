/*
 * Models the price of one product within one price table: a read envelope of Result records, a
 * write body and a reply holding status and id. Result keeps prices as text while the write body
 * uses double, so a caller copying "19.90" must parse it to 19.9 first.
 */
using System;
using Newtonsoft.Json;

namespace Belvebex
{
    class tabelas_precos_produtos
    {
        public class Rootobject
        {
            public Response response { get; set; }
        }

        public class Response
        {
            public int cursor { get; set; }
            public Result[] results { get; set; }
            public int count { get; set; }
            public int remaining { get; set; }
        }

        public class Result
        {
            public string empresa { get; set; }
            public string preco_venda { get; set; }
            public string preco_venda_sos { get; set; }
            public string produto { get; set; }
            public string tabela { get; set; }
            public string docto_empresa { get; set; }
            /// <summary>
            /// The names produto and tabela and the codes cod_produto and cod_tabela are strings in
            /// both the read and write shapes, so they copy across unchanged.
            /// </summary>
            public string cod_tabela { get; set; }
            public string cod_produto { get; set; }
            public DateTime CreatedDate { get; set; }
            public string CreatedBy { get; set; }
            public DateTime ModifiedDate { get; set; }
            public string _id { get; set; }
        }

        public class altera_tabelas_precos_produtos
        {
            public string empresa { get; set; }
            public double preco_venda { get; set; }
            public double preco_venda_sos { get; set; }
            public string produto { get; set; }
            public string tabela { get; set; }
            public string docto_empresa { get; set; }
            public string cod_tabela { get; set; }
            public string cod_produto { get; set; }
        }

        public class retorno
        {
            public string status { get; set; }
            public string id { get; set; }
        }
    }
}
