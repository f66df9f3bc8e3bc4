/*
 * InsereFornecedor carries three strings, and Rootobject wraps a Response whose results array
 * holds Result entries with those same three fields plus codigo, _id, _type and timestamps.
 */
using System;
using Newtonsoft.Json;
using System.Net.Http;
using ClasseBelvebex;
using System.Windows.Forms;

namespace connect_db_bubble
{
    class cotacoes_fornecedor
    {
        public class InsereFornecedor
        {
            /// <summary>
            /// These three names match Result's, so a Result's cpf_cnpj, nome_fantasia and
            /// razao_social can be copied into this type one to one.
            /// </summary>
            public string cpf_cnpj { get; set; }
            public string nome_fantasia { get; set; }
            public string razao_social { get; set; }
        }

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
            public string cpf_cnpj { get; set; }
            public string nome_fantasia { get; set; }
            public string razao_social { get; set; }
            public DateTime CreatedDate { get; set; }
            public string CreatedBy { get; set; }
            public DateTime ModifiedDate { get; set; }
            public string _id { get; set; }
            public string _type { get; set; }
        }


    }
}
