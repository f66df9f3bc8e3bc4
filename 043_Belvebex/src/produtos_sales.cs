/*
 * Defines the product shapes returned inside a response envelope. Rootobject wraps Response, whose
 * results array holds Result records. AlteraProdutos is the body a caller fills and serializes to
 * write a product, and retorno receives the answer. Newtonsoft.Json matches each property to the
 * same-named key. Read and write shapes type several keys differently, so a caller copying a
 * Result into AlteraProdutos converts text prices, cost, weights, rates and dates.
 */
using System;
using Newtonsoft.Json;

namespace Belvebex
{
    class produtos_sales
    {
        public class Rootobject
        {
            public Response response { get; set; }
        }

        /// <summary>
        /// A missing results key leaves results null, and a missing response key leaves
        /// Rootobject.response null.
        /// </summary>
        public class Response
        {
            public int cursor { get; set; }
            public Result[] results { get; set; }
            public int remaining { get; set; }
            public int count { get; set; }
        }

        public class Result
        {
            public string codigo_barras { get; set; }
            public string codigo { get; set; }
            public string descricao { get; set; }
            public string empresa { get; set; }
            public string imagem { get; set; }
            public string unidade { get; set; }
            public string CreatedBy { get; set; }
            /// <summary>
            /// Unfilled DateTime keys read as DateTime.MinValue, and a JSON null for any of them
            /// throws.
            /// </summary>
            public DateTime CreatedDate { get; set; }
            public DateTime ModifiedDate { get; set; }
            public string usuario { get; set; }
            /// <summary>
            /// Prices, cost, weights and tax rates come back as strings and need parsing before use
            /// as numbers.
            /// </summary>
            public string preco_venda { get; set; }
            public string docto_empresa { get; set; }
            public string tipo { get; set; }
            public string _id { get; set; }
            public bool agenda { get; set; }
            public string custo_medio { get; set; }
            public string ncm { get; set; }
            public string cst_icms { get; set; }
            public string ncm_codigo { get; set; }
            public string perc_icms_venda { get; set; }
            public string icms_origem { get; set; }
            public string cest { get; set; }
            public string familia { get; set; }
            public string patrimonio { get; set; }
            public string marca { get; set; }
            public string modelo { get; set; }
            public string serie { get; set; }
            public string setor { get; set; }
            public string contrato { get; set; }
            public string marca_codigo { get; set; }
            public string setor_codigo { get; set; }
            public string peso_bruto { get; set; }
            public string peso_liquido { get; set; }
            /// <summary>
            /// data_inativo is DateTime here but string in AlteraProdutos, so the caller chooses
            /// its text form when copying it.
            /// </summary>
            public DateTime data_inativo { get; set; }
            public string portifolio { get; set; }
            public string lote_minimo { get; set; }
        }

        /// <summary>
        /// Write body. Every property is written by default, so an unset string goes out as null
        /// and an unset double or int as 0. ativo exists only in this shape, not in Result.
        /// </summary>
        public class AlteraProdutos
        {
            public string codigo_barras { get; set; }
            public string codigo { get; set; }
            public string descricao { get; set; }
            public string empresa { get; set; }
            public double preco_venda { get; set; }
            public string docto_empresa { get; set; }
            public string unidade { get; set; }
            public string tipo { get; set; }
            public double custo_medio { get; set; }
            public string cst_icms { get; set; }
            public string ncm_codigo { get; set; }
            /// <summary>
            /// perc_icms_venda is int, so only whole rates fit; for example, the text "18" becomes
            /// 18, but "12.5" has no int form.
            /// </summary>
            public int perc_icms_venda { get; set; }
            public string icms_origem { get; set; }
            public string patrimonio { get; set; }
            public string marca { get; set; }
            public string modelo { get; set; }
            public string serie { get; set; }
            public string setor { get; set; }
            public string data_inativo { get; set; }
            public string contrato { get; set; }
            public string marca_codigo { get; set; }
            public string setor_codigo { get; set; }
            public double peso_bruto { get; set; }
            public double peso_liquido { get; set; }
            public string imagem { get; set; }
            public string ativo { get; set; }
            public string portifolio { get; set; }
            public double lote_minimo { get; set; }
        }

        public class retorno
        {
            public string status { get; set; }
            public string id { get; set; }
        }
    }
}
