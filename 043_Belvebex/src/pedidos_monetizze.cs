/*
 * Models a sales query result: Rootobject holds a status, pages, a record count as text, an error
 * text and an array of Dado entries. Each Dado bundles one sale. It contains the Produto and Plano
 * bought, the postback type and a Venda with payment, shipping and campaign fields. It also lists
 * the Produto1 lines and Comisso entries, and names the Comprador and Produtor parties. Most
 * amounts arrive as strings, and loosely shaped parts are typed object.
 */
namespace Belvebex
{
    class pedidos_monetizze
    {
        public class Rootobject
        {
            public int status { get; set; }
            public Dado[] dados { get; set; }
            /// <summary>
            /// recordCount is text while pages is int, so getting a numeric total needs a parse,
            /// and an empty string would fail it.
            /// </summary>
            public string recordCount { get; set; }
            public int pages { get; set; }
            /// <summary>
            /// dados is null until assigned, so code reading it after a reply that carries an error
            /// has to test for null.
            /// </summary>
            public string error { get; set; }
        }

        public class Dado
        {
            public string chave_unica { get; set; }
            /// <summary>
            /// produto holds one Produto while produtos holds Produto1 lines. Both types carry
            /// chave, nome and categoria, but Produto1 adds plan, coupon, value and sku fields.
            /// </summary>
            public Produto produto { get; set; }
            public Tipopostback tipoPostback { get; set; }
            public Venda venda { get; set; }
            public Plano plano { get; set; }
            public Produto1[] produtos { get; set; }
            public string url_recuperacao { get; set; }
            public string pix_url { get; set; }
            public string pix_imagem_qrcode { get; set; }
            public string pix_codigo_qrcode { get; set; }
            public Comisso[] comissoes { get; set; }
            public Comprador comprador { get; set; }
            public Produtor produtor { get; set; }
            public int order_bump { get; set; }
            public bool ecommerce { get; set; }
            public string downloads { get; set; }
        }

        public class Produto
        {
            public string codigo { get; set; }
            public string chave { get; set; }
            public string nome { get; set; }
            public string categoria { get; set; }
        }

        public class Tipopostback
        {
            public int codigo { get; set; }
            public string descricao { get; set; }
        }

        public class Venda
        {
            public string codigo { get; set; }
            public string plano { get; set; }
            public string dataInicio { get; set; }
            public string dataFinalizada { get; set; }
            public string meioPagamento { get; set; }
            public string formaPagamento { get; set; }
            /// <summary>
            /// garantiaRestante and parcelas are the only int members of Venda. Other amounts such
            /// as valor, valorRecebido and frete are text.
            /// </summary>
            public int garantiaRestante { get; set; }
            public string status { get; set; }
            public string valor { get; set; }
            public string quantidade { get; set; }
            public string valorRecebido { get; set; }
            public string onebuyclick { get; set; }
            /// <summary>
            /// venda_upsell and cupom are object, so their contents have no fixed shape here and
            /// need casting or inspection.
            /// </summary>
            public object venda_upsell { get; set; }
            public string tipo_frete { get; set; }
            public string descr_tipo_frete { get; set; }
            public string frete { get; set; }
            public object cupom { get; set; }
            public string idioma { get; set; }
            public string moeda { get; set; }
            public string pais_origem { get; set; }
            /// <summary>
            /// transportadora is a nested object that is null when not set, so reading
            /// transportadora.nome needs a null check.
            /// </summary>
            public Transportadora transportadora { get; set; }
            public string src { get; set; }
            public string utm_source { get; set; }
            public string utm_medium { get; set; }
            public string utm_content { get; set; }
            public string utm_campaign { get; set; }
            public string linkBoleto { get; set; }
            public string linha_digitavel { get; set; }
            public int parcelas { get; set; }
        }

        public class Transportadora
        {
            public string nome { get; set; }
            public string cnpj { get; set; }
        }

        public class Plano
        {
            public string codigo { get; set; }
            public string referencia { get; set; }
            public string nome { get; set; }
            public string quantidade { get; set; }
            public string sku { get; set; }
        }

        public class Comprador
        {
            public string nome { get; set; }
            public string email { get; set; }
            /// <summary>
            /// data_nascimento is object rather than string or DateTime, so a birth date may come
            /// in any form and must be converted by the caller.
            /// </summary>
            public object data_nascimento { get; set; }
            public string cnpj_cpf { get; set; }
            public string telefone { get; set; }
            public string cep { get; set; }
            public string endereco { get; set; }
            public string numero { get; set; }
            public string complemento { get; set; }
            public string bairro { get; set; }
            public string cidade { get; set; }
            public string estado { get; set; }
            public string pais { get; set; }
        }

        public class Produtor
        {
            public string cnpj_cpf { get; set; }
            public string nome { get; set; }
            public string email { get; set; }
        }

        public class Produto1
        {
            public string produto { get; set; }
            public string codPlano { get; set; }
            public string chave { get; set; }
            public string nome { get; set; }
            public string descricao { get; set; }
            public string plano { get; set; }
            public string planoNome { get; set; }
            public object cupom { get; set; }
            public object cupom_descricao { get; set; }
            public object cupom_desconto { get; set; }
            public string valor { get; set; }
            public string principal { get; set; }
            public string quantidade { get; set; }
            public string formato { get; set; }
            public string categoria { get; set; }
            public object membertizze { get; set; }
            public string sku { get; set; }
        }

        public class Comisso
        {
            public string refAfiliado { get; set; }
            public string nome { get; set; }
            public string email { get; set; }
            public string tipo_comissao { get; set; }
            /// <summary>
            /// valor and porcentagem are both object, so a commission's amount or percentage has no
            /// fixed type and either may be null.
            /// </summary>
            public object valor { get; set; }
            public object porcentagem { get; set; }
        }
    }
}
