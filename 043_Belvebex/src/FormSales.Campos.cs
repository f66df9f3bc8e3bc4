/*
 * Holds the shared state of the sales synchronisation form and builds its service addresses.
 * ambiente_urls reads each setting through Parametro, which falls back to a default when the
 * parameters file, its table or its value is missing. It then derives every object address from
 * one base, so the fetches share one host and one environment prefix. The url_ object fields stay
 * null until ambiente_urls has run, so it has to be called before any fetch.
 */
namespace Belvebex
{
    using System;
    using System.Data;
    using System.Windows.Forms;

    /// <summary>
    /// The company, branch, user, session and environment of a sales synchronisation run, set by the
    /// main form's workers before they call this form's fetches; the service addresses and the ids
    /// and order fields that the fetches share.
    /// </summary>
    public partial class FormSales : Form
    {
        /// <summary>
        /// Source of the Oracle connections, commands and readers that the busca_* methods open and
        /// dispose on each call. One instance serves the whole form.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        public int _empresa;
        public int _filial;
        public int _usuario;
        /// <summary>
        /// Used as the docto_empresa filter on customer searches, and passed to busca_empresa
        /// before each city, state and country lookup.
        /// </summary>
        public string cnpj_empresa;
        public string Sessao;
        public string ambiente;

        // The services' addresses, set by ambiente_urls.
        public string token = "";
        public string url_empresa, url_clientes, url_cidades, url_estados, url_paises, url_comandas, url_comandas_itens,
                      url_pedido, url_pedido_itens, url_titulos, url_tabelas_precos, url_tabelas_precos_produtos,
                      url_produtos, url_tipo_equipamento, url_tipo_ocorrencia;
        /// <summary>
        /// This default stays when parametros.xml has no UrlBling value, because ambiente_urls
        /// hands the field's current value to Parametro as its fallback.
        /// </summary>
        public string url_bling = "https://bling.com.br/Api/v2/";
        public string url_monetizze = "", url_lojaintegrada = "", url_magazord = "";

        // The service ids the busca_* lookups leave for their callers.
        public string idEmpresa_retorno = "", idCliente_retorno = "", idCidade_retorno = "", IBGE_Cidade_retorno = "",
                      idEstado_retorno = "", idPais_retorno = "", idRepresentante_retorno = "", idTitulo_retorno = "",
                      idProdutoCadastro_retorno = "", idChamada_retorno = "", idProdutoChamada_retorno = "",
                      idOcorrencia_retorno = "", idTipo_Equipamento_retorno = "";
        public string v_cod_cliente = "";

        // The order being imported: GravarCabecalhoPedido and GravarPedidoItens write these.
        public string pedido_comanda = "";
        public int codigo_mesa;
        public int p_situacao, p_cidade, p_numero, p_repres, p_forma_pagto, p_parcelas, p_sequencia_item;
        public string p_pedido_internet = "", p_emissao = "", p_cpf_cnpj = "", p_codigo_cliente = "", p_endereco = "", p_bairro = "",
                      p_cep = "", p_email = "", p_ddd = "", p_fone = "", p_transp = "", p_complemento = "", p_especie = "0",
                      p_insc_estadual = "", p_nome_cliente = "", p_nome_fantasia = "", p_vencto_primeira = "", p_placa_transp = "",
                      p_obs = "", p_frete = "", p_prazos = "", p_obs_nota = "", p_produto = "", p_descricao = "",
                      p_observacao = "", p_id_item = "";
        public double p_valor_frete, p_valor_despesas, p_valor_entrada, p_total_pedido, p_valor_pedido, p_valor_desconto,
                      p_perc_desconto, p_perc_ipi, p_qtde, p_preco_unitario, p_valor_item, p_valor_adicionais;

        private Button btProdutos, btPedidos, btOS, btEnviarOS, btBuscarOS, btpedidosbling, btClientes, btCidades,
                       btLojaIntegrada, btEnviaColeta, bttabelasprecos, bt_monetizze, btProdutosLojaIntegrada, btpedidosMagazord;
        private Label label1, label2, label3, label4, label5, label6, label7;
        private TextBox tbProduto, tbOS, tbDiasBling, tbCliente, tbcontrato, tbRrepres, tbTabela;
        private RichTextBox rtbRetorno;

        /// <summary>
        /// Points the service addresses at the environment: "T" the service's test version, any
        /// other value production. The hosts come from &lt;StartupPath&gt;\parametros.xml (UrlSales,
        /// UrlBling, UrlMonetizze, UrlLojaIntegrada, UrlMagazord, TokenSales), where the main program keeps its
        /// parameters.
        /// </summary>
        public void ambiente_urls(string ambiente)
        {
            // The base is joined to the path below with no separator added, so a configured
            // UrlSales must end with a slash.
            string sales = Parametro("UrlSales", "https://vendas.example/");
            // Each call passes the field's current value as the default. A setting missing from
            // the file leaves whatever the field already held, including a token set before this
            // call.
            token = Parametro("TokenSales", token);
            url_bling = Parametro("UrlBling", url_bling);
            url_monetizze = Parametro("UrlMonetizze", url_monetizze);
            url_lojaintegrada = Parametro("UrlLojaIntegrada", url_lojaintegrada);
            url_magazord = Parametro("UrlMagazord", url_magazord);
            // The test reads the parameter, not the field of the same name, and is exact and
            // case-sensitive. With base B/ and "T" the prefix is B/version-test/api/1.1/obj/,
            // while "t", "" or "P" all give B/api/1.1/obj/.
            string obj = sales + (ambiente == "T" ? "version-test/" : "") + "api/1.1/obj/";
            url_empresa = obj + "empresa/";
            url_clientes = obj + "clientes/";
            url_cidades = obj + "Cidades/";
            url_estados = obj + "estados/";
            url_paises = obj + "paises/";
            url_comandas = obj + "comanda/";
            url_comandas_itens = obj + "comanda_item/";
            url_pedido = obj + "pedido/";
            url_pedido_itens = obj + "pedido_itens/";
            url_titulos = obj + "titulos/";
            url_tabelas_precos = obj + "tabelas_precos/";
            url_tabelas_precos_produtos = obj + "tabelas_precos_produtos/";
            url_produtos = obj + "produtos/";
            url_tipo_equipamento = obj + "tipo_equipamento/";
            url_tipo_ocorrencia = obj + "tipo_ocorrencia/";
        }

        /// <summary>
        /// Opens and parses the file again on every call. Any exception, such as a missing file or
        /// malformed XML, is swallowed and the default returned.
        /// </summary>
        private static string Parametro(string nome, string padrao)
        {
            // The using block disposes the DataSet on every path, including the early return of a
            // found value.
            using (DataSet parametros = new DataSet())
            {
                try
                {
                    parametros.ReadXml(Application.StartupPath + "\\parametros.xml");
                    // Only the first column of the first row of the table named after the setting
                    // counts. A table with no rows throws on Rows[0], which lands in the catch,
                    // and an empty value falls through to the default.
                    if (parametros.Tables.Contains(nome) && parametros.Tables[nome].Rows[0][0].ToString().Length > 0)
                    {
                        return parametros.Tables[nome].Rows[0][0].ToString();
                    }
                }
                catch
                {
                }
            }
            return padrao;
        }
    }
}
