/*
 * Rootobject wraps one Response holding a Result array, and AlteraEstados is a flat all-string
 * record sharing descricao, sigla, pais and ibge with Result.
 */
using System;
using Newtonsoft.Json;
using System.Net.Http;
using ClasseBelvebex;
using System.Windows.Forms;

namespace connect_db_bubble
{  
    class estados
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
            /// <summary>
            /// icms_entrada and icms_saida are ints, so only whole values fit, and neither appears
            /// on AlteraEstados.
            /// </summary>
            public int icms_entrada { get; set; }
            public int icms_saida { get; set; }
            public string _id { get; set; }
            public string ibge { get; set; }
        }


        #region alteraEstados
        public class AlteraEstados
        {
            public string descricao { get; set; }
            public string sigla { get; set; }
            public string pais { get; set; }
            public string ibge { get; set; }
            /// <summary>
            /// codigo has no counterpart on Result, which exposes _id instead, so its value cannot
            /// be taken from a read Result.
            /// </summary>
            public string codigo { get; set; }
        }
        #endregion
    }
}
