/*
 * No read shape here: InsereCotacoes is a full flat record, AlteraSituacaoCotacoes carries only
 * situacao, and RootobjectRetornoInsert pairs two strings, status and id.
 */
using Newtonsoft.Json;
using System.Net.Http;
using ClasseBelvebex;
using System.Windows.Forms;

namespace connect_db_bubble
{  
    class cotacoes
    {

        #region insertsERetornos
        public class InsereCotacoes
        {
            public int codigo { get; set; }
            public string descricao { get; set; }
            public string emissao { get; set; }
            public string empresa { get; set; }
            public string fornecedor { get; set; }
            public string situacao { get; set; }
            /// <summary>
            /// valor_total is an int here, unlike the double valor_total in cotacoes_itens, so a
            /// fractional total has no place in this record.
            /// </summary>
            public int valor_total { get; set; }
        }

        public class AlteraSituacaoCotacoes
        {
            public string situacao { get; set; }
        }



        public class RootobjectRetornoInsert
        {
            public string status { get; set; }
            public string id { get; set; }
        }
        #endregion
    }
}
