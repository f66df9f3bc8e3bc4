/*
 * Describes a paged list of file records tied to an order: Rootobject wraps a Response, which
 * carries a cursor, the count and remaining totals and an array of Result entries. Each entry
 * holds dates, creator, company, image, order, file and description text.
 */
using System;

namespace belvebex
{
    class pedido_arquivos_sales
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
            public DateTime ModifiedDate { get; set; }
            public DateTime CreatedDate { get; set; }
            public string CreatedBy { get; set; }
            public string empresa { get; set; }
            public string imagem { get; set; }
            public string pedido { get; set; }
            public string _id { get; set; }
            public string arquivo { get; set; }
            public string descricao { get; set; }
        }
    }
}
