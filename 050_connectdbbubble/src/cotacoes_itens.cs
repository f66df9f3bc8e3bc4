/*
 * Result, reached through Rootobject and Response, and InsereCotacoes_itens share most fields with
 * matching types, while RootobjectRetornoInsert pairs status and id strings. Result adds
 * codigo_empresa, CreatedBy, the two timestamps, _id and _type, and only InsereCotacoes_itens has
 * data_entrega. A Result copied into the insert type therefore loses those extra fields and needs
 * data_entrega set on its own.
 */
using System;
using Newtonsoft.Json;
using System.Net.Http;
using ClasseBelvebex;
using System.Windows.Forms;

namespace connect_db_bubble
{
    class cotacoes_itens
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
            /// <summary>
            /// count and remaining are plain ints; with no matching key they read as 0, the same as
            /// a real zero.
            /// </summary>
            public int count { get; set; }
        }

        public class Result
        {
            public string codigo_barras { get; set; }
            public int codigo_empresa { get; set; }
            public string codigo_produto { get; set; }
            /// <summary>
            /// comprimento, largura and the two weights are ints, so unlike espessura they hold
            /// only whole numbers.
            /// </summary>
            public int comprimento { get; set; }
            /// <summary>
            /// cotacoes_codigo is an int while cotacoes beside it is a string, so one item carries
            /// the link both as a number and as text, and nothing here checks the two against each
            /// other.
            /// </summary>
            public int cotacoes_codigo { get; set; }
            public string cotacoes { get; set; }
            public string descricao { get; set; }
            public string empresa { get; set; }
            public string especificacoes { get; set; }
            /// <summary>
            /// Read as float here, matching InsereCotacoes_itens.espessura, so a fractional value
            /// read back and resent keeps its decimals.
            /// </summary>
            public float espessura { get; set; }
            public string imagem { get; set; }
            public int largura { get; set; }
            public int peso_bruto { get; set; }
            public int peso_liquido { get; set; }
            public int qtde { get; set; }
            public int sequencia { get; set; }
            public string unidade { get; set; }
            /// <summary>
            /// Money is double both when read and when inserted, so a value like 12.5 sent on
            /// insert comes back as it was sent.
            /// </summary>
            public double valor_total { get; set; }
            public double valor_unitario { get; set; }
            public string CreatedBy { get; set; }
            public DateTime CreatedDate { get; set; }
            public DateTime ModifiedDate { get; set; }
            public string cpf_cnpj_empresa { get; set; }
            public string cpf_cnpj_fornecedor { get; set; }
            public string _id { get; set; }
            public string _type { get; set; }


        }

        public class InsereCotacoes_itens
        {
            public string codigo_barras { get; set; }
            public string codigo_produto { get; set; }
            public int comprimento { get; set; }
            public int cotacoes_codigo { get; set; }
            public string cotacoes { get; set; }
            public string descricao { get; set; }
            public string empresa { get; set; }
            public string especificacoes { get; set; }
            public float espessura { get; set; }
            public string imagem { get; set; }
            public int largura { get; set; }
            public int peso_bruto { get; set; }
            public int peso_liquido { get; set; }
            public int qtde { get; set; }
            public int sequencia { get; set; }
            public string unidade { get; set; }
            public double valor_total { get; set; }
            public double valor_unitario { get; set; }
            public string cpf_cnpj_empresa { get; set; }
            public string cpf_cnpj_fornecedor { get; set; }
            /// <summary>
            /// data_entrega is a string, not DateTime, so no date type or format is applied to it
            /// by this record, unlike the DateTime fields read on Result.
            /// </summary>
            public string data_entrega { get; set; }
        }

        public class RootobjectRetornoInsert
        {
            public string status { get; set; }
            public string id { get; set; }
        }

    }
}
