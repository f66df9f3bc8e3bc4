/*
 * Declares property-only classes for produtos records and an update shape. Rootobject wraps a
 * Response whose results array holds Result items plus the integer cursor, remaining and count
 * values. AlteraProdutos is a separate class that carries a subset of Result's fields, some of
 * them with different types.
 */
using System;

namespace connect_db_bubble
{
    class produtos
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
            public string codigo_barras { get; set; }
            public string codigo { get; set; }
            public string descricao { get; set; }
            public string empresa { get; set; }
            public string imagem { get; set; }
            public string unidade { get; set; }
            public string CreatedBy { get; set; }
            public DateTime CreatedDate { get; set; }
            public DateTime ModifiedDate { get; set; }
            public string usuario { get; set; }
            /// <summary>
            /// preco_venda is a float here but a double in AlteraProdutos, so a value copied from
            /// one to the other widens from float to double.
            /// </summary>
            public float preco_venda { get; set; }
            public string docto_empresa { get; set; }
            public string tipo { get; set; }
            public string _id { get; set; }
            /// <summary>
            /// agenda uses the System.Boolean type name, which is the same type as bool.
            /// </summary>
            public Boolean agenda { get; set; }
            /// <summary>
            /// custo_medio is a double when read, as the update form sends it, so a fractional
            /// cost is held as sent.
            /// </summary>
            public double custo_medio { get; set; }
            public string ncm { get; set; }
            public string cst_icms { get; set; }
            public string ncm_codigo { get; set; }
            /// <summary>
            /// perc_icms_venda is an int in both classes, so it cannot hold a fractional value.
            /// </summary>
            public int perc_icms_venda { get; set; }
            public string icms_origem { get; set; }
            public string cest { get; set; }
            public string familia { get; set; }
            public string patrimonio { get; set; }
        }


        /// <summary>
        /// Leaves out the _id, imagem, usuario, agenda, ncm, cest, familia, CreatedBy, CreatedDate
        /// and ModifiedDate fields that Result has, while custo_medio is a double in both classes.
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
            public int perc_icms_venda { get; set; }
            public string icms_origem { get; set; }
            public string patrimonio { get; set; }

        }

    }



}
