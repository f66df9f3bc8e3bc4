/*
 * Models financial titles: a read envelope whose Result records carry dates, amounts and links to
 * orders and invoices, a write body AlteraTitulos, and a reply. Newtonsoft.Json maps each property
 * to the same-named key, under the lowercase belvebex namespace. Every member of the write body is
 * a string, so a caller formats amounts, dates, status and parcela as text before serializing.
 */
using System;
using Newtonsoft.Json;

namespace belvebex
{
    class titulos_sales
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
            public string cliente { get; set; }
            public string codigo { get; set; }
            /// <summary>
            /// Each DateTime here, including previsao_pagto and vencimento_original, reads
            /// DateTime.MinValue when absent and throws on a JSON null.
            /// </summary>
            public DateTime vencimento { get; set; }
            public string empresa { get; set; }
            /// <summary>
            /// saldo, valor and valor_original are float with about seven significant digits. For
            /// example, 123456.78 is held as 123456.78125, and at 1,000,000 the step between floats
            /// is 0.0625, so cents are no longer held exactly.
            /// </summary>
            public float saldo { get; set; }
            public float valor { get; set; }
            public string CreatedBy { get; set; }
            public DateTime CreatedDate { get; set; }
            public string tipo { get; set; }
            public DateTime ModifiedDate { get; set; }
            public DateTime emissao { get; set; }
            public float valor_original { get; set; }
            public DateTime vencimento_original { get; set; }
            public string situacao { get; set; }
            /// <summary>
            /// status and parcela are int when read but strings in AlteraTitulos.
            /// </summary>
            public int status { get; set; }
            public string descricao { get; set; }
            public string agendamento { get; set; }
            public string _id { get; set; }
            public int parcela { get; set; }
            public string prazo { get; set; }
            public string parcelamento { get; set; }
            public string pedido { get; set; }
            public string pedido_codigo { get; set; }
            public DateTime previsao_pagto { get; set; }
            public string fornecedor { get; set; }
            public string conta { get; set; }
            public string numero_bancario { get; set; }
            public string observacao { get; set; }
            public string nota_fiscal { get; set; }
            public string filial { get; set; }
        }

        /// <summary>
        /// Write body with every member as text. Unset members are written as null, since
        /// Newtonsoft includes nulls by default.
        /// </summary>
        public class AlteraTitulos
        {
            public string cliente { get; set; }
            public string codigo { get; set; }
            public string vencimento { get; set; }
            public string empresa { get; set; }
            public string saldo { get; set; }
            public string valor { get; set; }
            public string tipo { get; set; }
            public string emissao { get; set; }
            public string valor_original { get; set; }
            public string vencimento_original { get; set; }
            public string situacao { get; set; }
            public string status { get; set; }
            public string parcela { get; set; }
            public string pedido { get; set; }
            public string numero_bancario { get; set; }
            public string observacao { get; set; }
            public string nota_fiscal { get; set; }
            public string pedido_codigo { get; set; }
            public string filial { get; set; }
        }

        /// <summary>
        /// Reply after a write. Both members are strings, so a numeric id arrives in its string
        /// form.
        /// </summary>
        public class retorno
        {
            public string status { get; set; }
            public string id { get; set; }
        }
    }
}
