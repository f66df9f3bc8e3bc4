/*
 * Declares property-only classes for titulos records and an update shape. Rootobject wraps a
 * Response whose results array holds Result items plus the integer cursor, remaining and count
 * values. Result keeps dates as DateTime and amounts as float, while AlteraTitulos holds every
 * field as a string. A value moving between the two shapes therefore needs formatting or parsing.
 */
using System;

namespace connect_db_bubble
{
    class titulos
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
            public DateTime vencimento { get; set; }
            public string empresa { get; set; }
            /// <summary>
            /// saldo, valor and valor_original are float, while parcela and status are int.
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
        /// Leaves out the _id, descricao, agendamento, prazo, parcelamento, previsao_pagto,
        /// fornecedor, conta, CreatedBy, CreatedDate and ModifiedDate fields that Result has.
        /// </summary>
        public class AlteraTitulos
        {
           public string cliente { get; set; }
           public string codigo { get; set; }
           /// <summary>
           /// vencimento, emissao and vencimento_original are strings here but DateTime in Result,
           /// so their text format is whatever the caller writes.
           /// </summary>
           public string vencimento { get; set; }
           public string empresa { get; set; }
           public string saldo { get; set; }
           public string valor { get; set; }
           public string tipo { get; set; }
           public string emissao { get; set; }
           public string valor_original { get; set; }
           public string vencimento_original { get; set; }
           public string situacao { get; set; }
           /// <summary>
           /// status and parcela are strings here but ints in Result, so a non-numeric value would
           /// fail any parse back to int.
           /// </summary>
           public string status { get; set; }
           public string parcela { get; set; }
           public string pedido { get; set; }
           public string numero_bancario { get; set; }
           public string observacao { get; set; }
           public string nota_fiscal { get; set; }
           public string pedido_codigo { get; set; }
           public string filial { get; set; }

        }


    }
}
