/*
 * Newtonsoft.Json shapes: Rootobject wraps a Response with a Result array and three int counters.
 * AlteraEstados is an all-string shape for writing.
 */
using Newtonsoft.Json;
using System;

namespace belvebex
{
    class estados_sales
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
            public DateTime CreatedDate { get; set; }
            public string CreatedBy { get; set; }
            public DateTime ModifiedDate { get; set; }
            public string descricao { get; set; }
            public string sigla { get; set; }
            public string pais { get; set; }
            public string empresa { get; set; }
            /// <summary>
            /// icms_entrada and icms_saida are ints, unlike the double rate in empresa_sales, so
            /// only whole numbers fit.
            /// </summary>
            public int icms_entrada { get; set; }
            public int icms_saida { get; set; }
            public string _id { get; set; }
            public string ibge { get; set; }

        }

        public class AlteraEstados
        {
            public string descricao { get; set; }
            public string sigla { get; set; }
            public string pais { get; set; }
            public string ibge { get; set; }
            public string empresa { get; set; }
            /// <summary>
            /// codigo exists only in this writing shape. Result has no matching property, so its
            /// value cannot be copied from a record that was read.
            /// </summary>
            public string codigo { get; set; }
        }
    }
}
