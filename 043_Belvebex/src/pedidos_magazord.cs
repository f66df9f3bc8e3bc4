/*
 * Models one page of orders: Rootobject holds a status text and a Data block whose items array
 * lists the orders. Page, limit, page_count, total, total_pages and has_more give the page's
 * position in the full set. Each Item pairs numeric ids with display names for the customer,
 * payment form, receipt form, payment terms, situation and store.
 */
namespace Belvebex
{
    class pedidos_magazord
    {
        public class Rootobject
        {
            public string status { get; set; }
            public Data data { get; set; }
        }

        public class Data
        {
            public Item[] items { get; set; }
            public int page_count { get; set; }
            public int page { get; set; }
            public int limit { get; set; }
            public int total { get; set; }
            public int total_pages { get; set; }
            /// <summary>
            /// A caller paging through orders can detect the end from has_more or by comparing page
            /// with total_pages; page 3 of total_pages 3 is the last page.
            /// </summary>
            public bool has_more { get; set; }
        }

        public class Item
        {
            public int id { get; set; }
            public string codigo { get; set; }
            public object codigoMarketplace { get; set; }
            public string dataHora { get; set; }
            /// <summary>
            /// The value fields are text, not numbers, so any arithmetic on them needs parsing
            /// first, and an empty string fails that parse.
            /// </summary>
            public string valorProduto { get; set; }
            public string valorFrete { get; set; }
            public string valorDesconto { get; set; }
            public string valorAcrescimo { get; set; }
            public string valorTotal { get; set; }
            public int pessoaId { get; set; }
            public string pessoaNome { get; set; }
            public string pessoaCpfCnpj { get; set; }
            public string pessoaContato { get; set; }
            public int formaPagamentoId { get; set; }
            public string formaPagamentoNome { get; set; }
            public int formaRecebimentoId { get; set; }
            public string formaRecebimentoNome { get; set; }
            public int condicaoPagamentoId { get; set; }
            public string condicaoPagamentoNome { get; set; }
            public int pedidoSituacao { get; set; }
            public string pedidoSituacaoDescricao { get; set; }
            public int pedidoSituacaoTipo { get; set; }
            public int lojaId { get; set; }
            public object lojaDoMarketplaceId { get; set; }
            public object lojaDoMarketplaceNome { get; set; }
        }

    }
}
