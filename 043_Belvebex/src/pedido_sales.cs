/*
 * Defines the JSON shapes for orders and service orders: a read envelope, the per-record result,
 * three write bodies and a reply. No attribute renames any property, so Newtonsoft.Json maps each
 * property to the JSON key with the same name. A reading caller deserializes into Rootobject and
 * walks response.results. A writing caller fills Altera_Pedido, Altera_Status or
 * Altera_Status_Novo, serializes it, and reads the answer into Retorno. The read and write shapes
 * give several shared keys different types, so values copied from Result into Altera_Pedido must
 * be converted by the caller.
 */
using System;
using Newtonsoft.Json;

namespace belvebex
{
    /// <summary>
    /// The outer class has no members of its own and only scopes the nested types, which are
    /// referenced as pedido_sales.Result and so on. It lives in the lowercase belvebex namespace,
    /// which C# treats as distinct from Belvebex.
    /// </summary>
    class pedido_sales
    {
        /// <summary>
        /// The top of the read payload. If the JSON has no object under the key response, this
        /// property stays null and any walk through it throws NullReferenceException.
        /// </summary>
        public class Rootobject
        {
            public Response response { get; set; }
        }

        public class Response
        {
            /// <summary>
            /// The three integer counters come back beside the results array. A missing key leaves
            /// 0, while an explicit JSON null makes Newtonsoft throw a JsonSerializationException,
            /// because int cannot hold null.
            /// </summary>
            public int cursor { get; set; }
            /// <summary>
            /// Stays null if the key is absent; an empty JSON array gives a zero-length array.
            /// </summary>
            public Result[] results { get; set; }
            public int remaining { get; set; }
            public int count { get; set; }
        }

        /// <summary>
        /// One record as returned. Money, weights and discounts arrive as strings and must be
        /// parsed before any arithmetic, while dates are DateTime values that Newtonsoft parses
        /// from date text.
        /// </summary>
        public class Result
        {
            public string cliente { get; set; }
            public string codigo { get; set; }
            public string docto_cliente { get; set; }
            public string docto_repres { get; set; }
            /// <summary>
            /// Every DateTime in this class is non-nullable. A missing key leaves DateTime.MinValue
            /// (0001-01-01), and a JSON null throws, so a record without, for example, a
            /// cancellation date deserializes only if the key is omitted rather than sent as null.
            /// </summary>
            public DateTime emissao { get; set; }
            public DateTime data_prevista { get; set; }
            public string empresa { get; set; }
            public string observacao { get; set; }
            public string representante { get; set; }
            public string situacao { get; set; }
            public string situacao_belvebex { get; set; }
            public string valor_total { get; set; }
            public string CreatedBy { get; set; }
            public DateTime CreatedDate { get; set; }
            public DateTime ModifiedDate { get; set; }
            public string tipo { get; set; }
            public string prazo { get; set; }
            public string localizacao { get; set; }
            /// <summary>
            /// status is int here, string in Altera_Pedido and int in Altera_Status, so each write
            /// body needs its own handling of this value.
            /// </summary>
            public int status { get; set; }
            public string docto_empresa { get; set; }
            public string prazo_desc { get; set; }
            public string tipo_controle { get; set; }
            /// <summary>
            /// A missing key reads as false; a JSON null throws, as for the other value types.
            /// </summary>
            public bool gerar_cupom { get; set; }
            public string defeito_informado { get; set; }
            public string defeito_verificado { get; set; }
            public string motivo_cancelamento { get; set; }
            public DateTime inicio_servico { get; set; }
            public DateTime final_servico { get; set; }
            public DateTime data_cancelamento { get; set; }
            public string observacao_servico { get; set; }
            public string servico_realizado { get; set; }
            public string email_tecnico { get; set; }
            public string docto_tecnico { get; set; }
            public string tipo_ocorrencia { get; set; }
            public string tipo_equipamento { get; set; }
            public string codigo_tipo_ocorrencia { get; set; }
            public string codigo_produto_os { get; set; }
            public string codigo_tipo_equipamento { get; set; }
            public string codigo_tipo_contrato { get; set; }
            public string codigo_tipo_entrada { get; set; }
            public string contrato { get; set; }
            public string marca { get; set; }
            public string marca_codigo { get; set; }
            public string setor_codigo { get; set; }
            public string modelo { get; set; }
            public string numero_serie { get; set; }
            public string produto_os { get; set; }
            public string setor { get; set; }
            public string suporte { get; set; }
            public string desc_transportadora { get; set; }
            public string tipo_contrato { get; set; }
            public string tipo_entrada { get; set; }
            public string cliente_abertura_os { get; set; }
            /// <summary>
            /// _id has no counterpart in Altera_Pedido, so that body cannot carry it back.
            /// </summary>
            public string _id { get; set; }
            public string peso_bruto { get; set; }
            public string peso_liquido { get; set; }
            public string perc_desconto_total { get; set; }
            public string valor_desconto_total { get; set; }
            public string codigo_tabela_precos  { get; set; }
            public string codigo_forma_pagamento { get; set; } 

        }

        /// <summary>
        /// Status update body. Newtonsoft writes every property by default, nulls included, so
        /// members left unset go out as null and status goes out as 0 unless the serializer
        /// settings change that.
        /// </summary>
        public class Altera_Status
        {
            public string situacao { get; set; }
            public string situacao_belvebex { get; set; }
            public string pedido_belvebex { get; set; }
            public string nota_fiscal { get; set; }
            public string faturamento { get; set; }
            public int status { get; set; }
        }

        /// <summary>
        /// A smaller status body that carries codigo, which Altera_Status lacks; the same
        /// null-and-zero output applies to unset members.
        /// </summary>
        public class Altera_Status_Novo
        {
            public string situacao { get; set; }
            public int status { get; set; }
            public string codigo { get; set; }
        }

        /// <summary>
        /// Full write body. Dates are strings here, so the caller picks their text format.
        /// Converting a Result date that was never filled yields the text of DateTime.MinValue, not
        /// an empty value.
        /// </summary>
        public class Altera_Pedido
        {
            public string cliente { get; set; }
            public string codigo { get; set; }
            public string docto_cliente { get; set; }
            public string docto_repres { get; set; }
            public string email_tecnico { get; set; }
            public string docto_tecnico { get; set; }
            public string emissao { get; set; }
            public string data_prevista { get; set; }
            public string empresa { get; set; }
            public string faturamento { get; set; }
            public string observacao { get; set; }
            public string representante { get; set; }
            public string situacao { get; set; }
            public string nota_fiscal { get; set; }
            public string situacao_belvebex { get; set; }
            /// <summary>
            /// valor_total is double here but string in Result. For example, the text "150.50" must
            /// be parsed to 150.5 before assignment, and double.Parse follows the current culture
            /// unless one is given.
            /// </summary>
            public double valor_total { get; set; }
            public string tipo { get; set; }
            /// <summary>
            /// status is text in this body, unlike the int in Result and Altera_Status.
            /// </summary>
            public string status { get; set; }
            public string docto_empresa { get; set; }
            public string prazo_desc { get; set; }
            public string defeito_informado { get; set; }
            public string defeito_verificado { get; set; }
            public string final_servico { get; set; }
            public string inicio_servico { get; set; }
            public string motivo_cancelamento { get; set; }
            public string observacao_servico { get; set; }
            public string servico_realizado { get; set; }
            public string data_cancelamento { get; set; }
            public string tipo_ocorrencia { get; set; }
            public string tipo_controle { get; set; }
            public string tipo_equipamento { get; set; }
            public string codigo_tipo_ocorrencia { get; set; }
            public string codigo_produto_os { get; set; }
            public string codigo_tipo_equipamento { get; set; }
            public string codigo_tipo_contrato { get; set; }
            public string codigo_tipo_entrada { get; set; }
            public string contrato { get; set; }
            public string marca { get; set; }
            public string modelo { get; set; }
            public string numero_serie { get; set; }
            public string produto_os { get; set; }
            public string setor { get; set; }
            public string suporte { get; set; }
            public string tipo_contrato { get; set; }
            public string tipo_entrada { get; set; }
            public string marca_codigo { get; set; }
            public string desc_transportadora { get; set; }
            public string setor_codigo { get; set; }
            public string peso_bruto { get; set; }
            public string peso_liquido { get; set; }
            public string perc_desconto_total { get; set; }
            public string valor_desconto_total { get; set; }
            public string codigo_tabela_precos { get; set; }
            public string codigo_forma_pagamento { get; set; } 
        }

        /// <summary>
        /// Reply read after a write. Both members are strings, and Newtonsoft turns a numeric JSON
        /// id into its string form when filling them.
        /// </summary>
        public class Retorno
        {
            public string status { get; set; }
            public string id { get; set; }
        }
    }
}
