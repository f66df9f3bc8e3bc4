/*
 * Rootobject wraps one Response, whose results array holds Result entries, while AlteraCliente
 * stands apart as a flat record with no nesting. The two record types share most field names, but
 * Result adds _id, _type, CreatedBy, CreatedDate and ModifiedDate, and AlteraCliente has none of
 * them. Every AlteraCliente field is a string, so any value copied across from Result's typed
 * fields must be turned into text first.
 */
using System;
using Newtonsoft.Json;
using System.Net.Http;
using ClasseBelvebex;
using System.Windows.Forms;

namespace connect_db_bubble
{  
    class Clientes
    {
        public class Rootobject
        {
            public Response response { get; set; }
        }

        public class Response
        {
            public int cursor { get; set; }
            /// <summary>
            /// When filled by Newtonsoft.Json, a results key that is missing or null leaves this
            /// array null rather than empty, so code walking it must check for null first.
            /// </summary>
            public Result[] results { get; set; }
            public int remaining { get; set; }
            public int count { get; set; }
        }

        public class Result
        {
            public int codigo { get; set; }
            public string cpf_cnpj { get; set; }
            public string empresa { get; set; }
            public string razao_social { get; set; }
            /// <summary>
            /// DateTime fields with no matching key stay at DateTime.MinValue rather than null,
            /// since the type is not nullable.
            /// </summary>
            public DateTime CreatedDate { get; set; }
            public DateTime ModifiedDate { get; set; }
            public string celular { get; set; }
            public string estado { get; set; }
            public string docto_repres { get; set; }
            public string docto_empresa { get; set; }
            public string _id { get; set; }
            public string _type { get; set; }
            public string CreatedBy { get; set; }
            public string cidade { get; set; }
            public string cidade_ibge { get; set; }
            public string endereco { get; set; }
            public string nome_fantasia { get; set; }
            public string bairro { get; set; }
            public string numero { get; set; }
            public string cep { get; set; }
            public string insc_estadual { get; set; }
            public string email { get; set; }
            /// <summary>
            /// ddd and codigo are ints here but strings on AlteraCliente, so a value such as 11
            /// must be written as "11" when moved across.
            /// </summary>
            public int ddd { get; set; }
            public string fone { get; set; }
            public string complemento { get; set; }
            public string obs { get; set; }
            public string representante { get; set; }
            public string pessoa_contato { get; set; }

        }


        #region alteraCliente
        public class AlteraCliente
        {
            public string codigo { get; set; }
            public string cpf_cnpj { get; set; }
            public string empresa { get; set; }
            public string razao_social { get; set; }
            public string celular { get; set; }
            public string estado { get; set; }
            public string docto_repres { get; set; }
            public string docto_empresa { get; set; }
            public string cidade { get; set; }
            public string cidade_ibge { get; set; }
            public string endereco { get; set; }
            public string nome_fantasia { get; set; }
            public string bairro { get; set; }
            public string numero { get; set; }
            public string cep { get; set; }
            public string insc_estadual { get; set; }
            public string email { get; set; }
            public string ddd { get; set; }
            public string fone { get; set; }
            public string complemento { get; set; }
            public string obs { get; set; }
            public string representante { get; set; }
            public string pessoa_contato { get; set; }
        }
        #endregion
    }
}
