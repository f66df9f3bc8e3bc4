/*
 * Groups plain data types with no logic: Rootobject holds one Response, Response holds a Result
 * array beside three integer counters, and AlteraCidades is a flat all-string record apart from
 * that chain.
 */
using System;
using Newtonsoft.Json;
using System.Net.Http;
using ClasseBelvebex;
using System.Windows.Forms;

namespace connect_db_bubble
{  
    class cidades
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
            public int Codigo { get; set; }
            public string descricao { get; set; }
            public string ibge { get; set; }
            public DateTime CreatedDate { get; set; }
            public string CreatedBy { get; set; }
            public DateTime ModifiedDate { get; set; }
            public string estados { get; set; }
            public string _id { get; set; }

        }


        #region alteraCidades
        public class AlteraCidades
        {
            /// <summary>
            /// Codigo is a string here but an int on Result, so copying a Result into this type
            /// needs a conversion, for example 12 becoming "12".
            /// </summary>
            public string Codigo { get; set; }
            public string descricao { get; set; }
            public string ibge { get; set; }
            public string estados { get; set; }

        }
        #endregion

    }
}
