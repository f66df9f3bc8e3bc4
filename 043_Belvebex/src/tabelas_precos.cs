/*
 * Models price tables as a read envelope whose results list Result records, and
 * altera_tabela_precos, a write body with the same business keys minus creation metadata and _id.
 * Newtonsoft.Json maps each property to the same-named key.
 */
using System;
using Newtonsoft.Json;

namespace Belvebex
{
    class tabelas_precos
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
            /// <summary>
            /// codigo is int in both shapes, so it copies across without conversion. A JSON null
            /// here throws, while the string keys accept it.
            /// </summary>
            public int codigo { get; set; }
            public string descricao { get; set; }
            public string empresa { get; set; }
            public string docto_empresa { get; set; }
            public string peso_desconto { get; set; }
            public string perc_peso_desconto { get; set; }
            public string CreatedBy { get; set; }
            public DateTime CreatedDate { get; set; }
            public DateTime ModifiedDate { get; set; }
            public string _id { get; set; }
        }

        public class altera_tabela_precos
        {
            public int codigo { get; set; }
            public string descricao { get; set; }
            public string empresa { get; set; }
            public string perc_peso_desconto { get; set; }
            public string docto_empresa { get; set; }
            public string peso_desconto { get; set; }

        }

    }
}
