/*
 * Plain property classes that Newtonsoft.Json fills when reading JSON and emits when writing it.
 * When reading, it matches JSON keys to property names without regard to case. A reply is read as
 * Rootobject, whose Response holds a Result array and three int counters. AlteraCliente and
 * retorno are separate shapes: one for an outgoing body, one for a two-field reply. No class here
 * has logic.
 */
using Newtonsoft.Json;
using System;

namespace belvebex
{
    class Clientes_sales
    {
        public class Rootobject
        {
            public Response response { get; set; }
        }

        public class Response
        {
            /// <summary>
            /// The counters are non-nullable ints. A missing key leaves 0, but an explicit JSON
            /// null makes Newtonsoft throw instead of setting a value.
            /// </summary>
            public int cursor { get; set; }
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
            /// A missing date key leaves DateTime.MinValue, so such a value cannot be told apart
            /// from a real stored date.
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
            /// ddd is an int here but a string in AlteraCliente, so copying a Result across needs a
            /// conversion. For example, 11 becomes "11" and is then written as a JSON string.
            /// </summary>
            public int ddd { get; set; }
            public string fone { get; set; }
            public string complemento { get; set; }
            public string obs { get; set; }
            public string representante { get; set; }
            public string pessoa_contato { get; set; }
        }

        /// <summary>
        /// Holds Result's editable fields as strings, plus ativo, without the dates, _id, _type and
        /// CreatedBy. With default settings, any property left unset is still written as null
        /// rather than omitted.
        /// </summary>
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
            public string ativo { get; set; }

        }

        public class retorno
        {
            public string status { get; set; }
            public string id { get; set; }
        }

    }
}
