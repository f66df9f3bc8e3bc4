/*
 * Models equipment types as a read envelope of Result records and a small write body. codigo is
 * int when read but string in AlteraTipoEquipamento, so a caller passes 7 as "7". Newtonsoft.Json
 * maps every property to the same-named key.
 */
using System;
using Newtonsoft.Json;

namespace Belvebex
{
    class tipo_equipamento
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
            public string descricao { get; set; }
            public string empresa { get; set; }
            public DateTime CreatedDate { get; set; }
            public string CreatedBy { get; set; }
            public DateTime ModifiedDate { get; set; }
            public string _id { get; set; }
        }

        /// <summary>
        /// Holds only codigo, descricao and empresa; any member left unset is written as null.
        /// </summary>
        public class AlteraTipoEquipamento
        {
            public string codigo { get; set; }
            public string descricao { get; set; }
            public string empresa { get; set; }
        }

    }
}
