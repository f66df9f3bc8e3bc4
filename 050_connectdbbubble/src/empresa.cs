/*
 * Read shapes only: Rootobject wraps one Response, whose results array holds Result entries, and
 * each Result nests a Google_Places object with an address and coordinates. Result mixes text,
 * bool, int, double and DateTime fields, and no insert or update type is declared for it here.
 */
using System;
using Newtonsoft.Json;
using System.Net.Http;
using ClasseBelvebex;
using System.Windows.Forms;

namespace connect_db_bubble
{
    class empresa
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
            public int codigo { get; set; }
            public string cpf_cnpj { get; set; }
            public string razao_social { get; set; }
            public DateTime CreatedDate { get; set; }
            public string CreatedBy { get; set; }
            public DateTime ModifiedDate { get; set; }
            public string nome_fantasia { get; set; }
            public string logotipo { get; set; }
            public string celular { get; set; }
            public string email { get; set; }
            public string telefone { get; set; }
            public string facebook { get; set; }
            public string instagram { get; set; }
            /// <summary>
            /// The bool flags read false when their keys are absent, the same value an explicit
            /// false gives, so the two cases cannot be told apart.
            /// </summary>
            public bool chat_whatsapp { get; set; }
            public bool agenda_produto { get; set; }
            /// <summary>
            /// google_places is a nested object, so it stays null when its key is missing and any
            /// read of its fields needs a null check first.
            /// </summary>
            public Google_Places google_places { get; set; }
            public string descricao { get; set; }
            public string site { get; set; }
            public string categoria { get; set; }
            public string subCategoria { get; set; }
            public bool destaque_guia { get; set; }
            public string encontre_agora { get; set; }
            public string _id { get; set; }
            public bool licenciada { get; set; }
            public bool ativa { get; set; }
            public string bairro { get; set; }
            public string cep { get; set; }
            public string cidade { get; set; }
            public string complemento { get; set; }
            public string estado { get; set; }
            public string logradouro { get; set; }
            public string numero { get; set; }
            public bool pedido_enviar_fatura { get; set; }
            public string inscricao_estadual { get; set; }
            public string regime_tributario { get; set; }

            /// <summary>
            /// Held as double, so a fractional rate in the reply is kept as sent.
            /// </summary>
            public double icms_aliquota_credito_simples { get; set; }

            public int serie_nfe { get; set; }


        }


        public class Google_Places
        {
            public string address { get; set; }
            /// <summary>
            /// lat and lng are float, which keeps about seven significant digits, so a coordinate
            /// such as -23.5505199 is stored only to roughly -23.55052.
            /// </summary>
            public float lat { get; set; }
            public float lng { get; set; }
        }
    }
}
