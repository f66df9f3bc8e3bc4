/*
 * Describes a nested order-style payload: a status string plus a data object. The data object
 * holds buyer, payment, delivery address and totals, a list of shipments that each hold their own
 * items, a history list and a promotions summary. Newtonsoft.Json fills the tree Rootobject, Data,
 * Arraypedidorastreio, Pedidoitem, Pedidoinfo by matching each key to a same-named property. Dates
 * are kept as text and System is not imported, so no member here is a DateTime. Members typed
 * object accept any JSON value and are read back as JObject, JArray or a primitive.
 */
using Newtonsoft.Json;

namespace Belvebex
{
    /// <summary>
    /// The outer class only scopes the nested types, referenced as produtos_magazord.Data and so
    /// on. It lives in the Belvebex namespace, which is distinct in C# from lowercase belvebex.
    /// </summary>
    class produtos_magazord
    {
        /// <summary>
        /// Reading starts here. data stays null when its key is missing, so reaching into shipments
        /// or items without a check throws NullReferenceException.
        /// </summary>
        public class Rootobject
        {
            public string status { get; set; }
            public Data data { get; set; }
        }

        /// <summary>
        /// Order-level money is text, for example valorTotal, while valorTotalFinal further down is
        /// int. Both are read independently, and neither is computed from the other here.
        /// </summary>
        public class Data
        {
            public int id { get; set; }
            public int id_loja { get; set; }
            public string lojaNome { get; set; }
            public string codigo { get; set; }
            public object codigoSecundario { get; set; }
            /// <summary>
            /// dataHora stays as the raw string, so ordering or comparing by time needs parsing
            /// first.
            /// </summary>
            public string dataHora { get; set; }
            public string valorProduto { get; set; }
            public string valorFrete { get; set; }
            public string valorDesconto { get; set; }
            public string valorAcrescimo { get; set; }
            public string valorPresente { get; set; }
            public string valorTotal { get; set; }
            /// <summary>
            /// Non-nullable int keys such as origem, pessoaTipo and the payment ids read 0 when
            /// absent and throw on a JSON null.
            /// </summary>
            public int origem { get; set; }
            public string pedidoIp { get; set; }
            public object codigoVendedor { get; set; }
            public int pessoaId { get; set; }
            public string pessoaNome { get; set; }
            public string pessoaCpfCnpj { get; set; }
            public string pessoaEmail { get; set; }
            public int pessoaTipo { get; set; }
            public object pessoaDataNascimento { get; set; }
            public int pessoaSexo { get; set; }
            public int formaPagamentoId { get; set; }
            public string formaPagamentoNome { get; set; }
            public int condicaoPagamentoId { get; set; }
            public string condicaoPagamentoNome { get; set; }
            public int condicaoPagamentoParcelas { get; set; }
            /// <summary>
            /// The marketplace members are object, which accepts a JSON null without error, unlike
            /// the int members around them.
            /// </summary>
            public object marketplaceId { get; set; }
            public object marketplaceNome { get; set; }
            public object codigoMarketplace { get; set; }
            public object dataMarketplace { get; set; }
            public int pedidoSituacao { get; set; }
            public int pedidoSituacaoEtapa { get; set; }
            public int pedidoSituacaoTipo { get; set; }
            public string pedidoSituacaoDescricao { get; set; }
            public string pedidoSituacaoDescricaoDetalhada { get; set; }
            public object dataPreVenda { get; set; }
            public string nomeDestinatario { get; set; }
            public string logradouro { get; set; }
            public string numero { get; set; }
            public string bairro { get; set; }
            public string complemento { get; set; }
            public string cidadeNome { get; set; }
            public string estadoSigla { get; set; }
            public object paisNome { get; set; }
            public string cep { get; set; }
            public object pedidoTrackingSource { get; set; }
            public object pedidoTrackingUserAgent { get; set; }
            public object pedidoTrackingParams { get; set; }
            public object cupomCodigo { get; set; }
            public object cupomValorDesconto { get; set; }
            public object cupomTipoDesconto { get; set; }
            public object lojaDoMarketplaceId { get; set; }
            public object lojaDoMarketplaceNome { get; set; }
            public object lojaMarketplaceId { get; set; }
            public object lojaMarketplaceNome { get; set; }
            public int formaRecebimentoId { get; set; }
            public string formaRecebimentoNome { get; set; }
            public int gatewayPagamentoId { get; set; }
            public string tipoCadastroPM { get; set; }
            public object valorPersonalizacao { get; set; }
            public string lojaUrlImagem { get; set; }
            public string lojaUrl { get; set; }
            public string creditoUtilizado { get; set; }
            public object cashbackUtilizado { get; set; }
            public object pedidoAnaliseRisco { get; set; }
            /// <summary>
            /// valorTotalFinal is int, so it cannot hold a fractional amount the way the text
            /// valorTotal can.
            /// </summary>
            public int valorTotalFinal { get; set; }
            /// <summary>
            /// Items sit inside each shipment's pedidoItem rather than directly under data. Listing
            /// every item of the order therefore means flattening each entry of this array in turn.
            /// </summary>
            public Arraypedidorastreio[] arrayPedidoRastreio { get; set; }
            public object[] boletos { get; set; }
            public object pedidoPagamentoPix { get; set; }
            public object linkPagamento { get; set; }
            public string linkAvaliacao { get; set; }
            public bool mostraProcessos { get; set; }
            public bool monitoraPedido { get; set; }
            public object pedidoPagamentoAme { get; set; }
            /// <summary>
            /// History entries keep the order in which the JSON lists them; nothing here sorts
            /// them.
            /// </summary>
            public Pedidohistorico[] pedidoHistorico { get; set; }
            public Pedidopromocoes pedidoPromocoes { get; set; }
            public object[] tags { get; set; }
            public object[] bloqueios { get; set; }
        }

        /// <summary>
        /// A promotions summary whose totals are int. The entries of promocoesUtilizadas are
        /// untyped, so they come back as JToken values.
        /// </summary>
        public class Pedidopromocoes
        {
            public int totalDesconto { get; set; }
            public int totalPromocoesUtilizadas { get; set; }
            public object[] promocoesUtilizadas { get; set; }
        }

        /// <summary>
        /// One shipment. Its freight amounts are text, while the matching item-level amounts are
        /// float, so totals across the two levels need conversion on one side.
        /// </summary>
        public class Arraypedidorastreio
        {
            public int id { get; set; }
            public string valorFrete { get; set; }
            public string valorFreteTransportadora { get; set; }
            public int diasUteis { get; set; }
            public object codigoRastreio { get; set; }
            public object link { get; set; }
            /// <summary>
            /// Delivery and posting deadlines are strings, not dates.
            /// </summary>
            public string dataLimiteEntregaCliente { get; set; }
            public string dataLimitePostagem { get; set; }
            public int situacao { get; set; }
            public int transportadoraServicoId { get; set; }
            public object transportadoraServicoOpcoes { get; set; }
            public int transportadoraServicoTipo { get; set; }
            public string transportadoraServicoDescricao { get; set; }
            public object transportadoraTextoEntrega { get; set; }
            public string transportadoraAgenciaNome { get; set; }
            public object transportadoraAgenciaCodigoServico { get; set; }
            public int transportadoraId { get; set; }
            public string transportadoraNome { get; set; }
            public int transportadoraTipo { get; set; }
            public bool transportadoraCodigoRastreioInterno { get; set; }
            public int pedidoSituacao { get; set; }
            public int pedidoSituacaoEtapa { get; set; }
            public int pedidoSituacaoTipo { get; set; }
            public string pedidoSituacaoDescricao { get; set; }
            public string pedidoSituacaoDescricaoDetalhada { get; set; }
            public object pedidoLojistaCodigo { get; set; }
            public object lojistaNome { get; set; }
            /// <summary>
            /// Stays null when the key is absent, so a loop over it needs a null check.
            /// </summary>
            public Pedidoitem[] pedidoItem { get; set; }
            public object[] pedidoItemKit { get; set; }
            public object pedidoNotaFiscal { get; set; }
            public object pedidoRastreioHistorico { get; set; }
        }

        /// <summary>
        /// One line item. Prices are float with about seven significant digits; for example,
        /// 1234.56 is held as 1234.56005859375, so sums over many items can drift in the last
        /// cents. Discount and surcharge are int.
        /// </summary>
        public class Pedidoitem
        {
            public object pedidoItemKitId { get; set; }
            public object pedidoTerceiroSituacao { get; set; }
            public object produtoDerivacaoCodigoKit { get; set; }
            public int id { get; set; }
            public int produtoDerivacaoId { get; set; }
            public string descricao { get; set; }
            /// <summary>
            /// A whole-number quantity; a JSON null throws.
            /// </summary>
            public int quantidade { get; set; }
            public float valorUnitario { get; set; }
            public int valorDesconto { get; set; }
            public int valorAcrescimo { get; set; }
            public float valorItem { get; set; }
            public float valorFrete { get; set; }
            public float valorTransportadora { get; set; }
            public object dataPreVenda { get; set; }
            public bool isPresente { get; set; }
            /// <summary>
            /// Holds a single itemBrinde integer and stays null when the key is absent.
            /// </summary>
            public Pedidoinfo pedidoInfo { get; set; }
            public int deposito { get; set; }
            public string depositoNome { get; set; }
            public string produtoDerivacaoCodigo { get; set; }
            public string codigoPai { get; set; }
            public string produtoTitulo { get; set; }
            public int produtoId { get; set; }
            public string produtoNome { get; set; }
            public object anuncioMarketplaceId { get; set; }
            public object ean { get; set; }
            public string produtoDerivacaoNome { get; set; }
            public string marcaNome { get; set; }
            public string midiaPath { get; set; }
            public string midiaName { get; set; }
            public string midiaAlt { get; set; }
            public string midiaTipoFile { get; set; }
            public string categoriaArvore { get; set; }
            public int categoria_id { get; set; }
            public string categoria { get; set; }
            public string linkProduto { get; set; }
            public object pedidoItemListaPresente { get; set; }
        }

        public class Pedidoinfo
        {
            public int itemBrinde { get; set; }
        }

        /// <summary>
        /// One history entry. Its dataHora is text, as at order level, and tipo, etapa and situacao
        /// are int, so they read 0 when absent.
        /// </summary>
        public class Pedidohistorico
        {
            public int id { get; set; }
            public string dataHora { get; set; }
            public int pedidoSituacao { get; set; }
            public string pedidoSituacaoDescricao { get; set; }
            public string pedidoSituacaoDescricaoDetalhada { get; set; }
            public int tipo { get; set; }
            public int etapa { get; set; }
            public int situacao { get; set; }
            public string nomeUsuario { get; set; }
            public string tipoUsuario { get; set; }
            public string pedidoRastreioId { get; set; }
        }
    }
}
