/*
 * Imports orders from the Monetizze, Loja Integrada and Magazord web stores into the branch's
 * orders, and wires the form's buttons to sales operations. Each import reads the store key from a
 * branch parameter with Valor, fetches JSON with Obtem, and skips sales whose code is already
 * stored as pedido_internet. For each new sale it fills the shared p_ header members in
 * cabecalho_venda_web, may adjust some, calls GravarCabecalhoPedido, then writes items one at a
 * time through grava_item_venda_web. The header must be filled and recorded before its items,
 * because every step reads the same form members.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Globalization;
using System.Net.Http;
using System.Windows.Forms;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace Belvebex
{
    public partial class FormSales : Form
    {
        public FormSales()
        {
            InitializeComponent();
        }

        /// <summary>A value of one row and column, with its :name binds given as name, value pairs.</summary>
        private string Valor(string sql, params object[] nomesValores)
        {
            using (OracleConnection conexao = Classe.ConexaoBanco())
            using (OracleCommand comando = Classe.ConexaoComando(sql))
            {
                comando.Connection = conexao;
                // nomesValores is read in pairs, name at i and value at i + 1, so it needs an even
                // count: ("cpf_cnpj", x) binds :cpf_cnpj to x.
                for (int i = 0; i < nomesValores.Length; i += 2)
                {
                    // A null value is bound as DBNull.Value, so the SQL sees NULL.
                    comando.Parameters.AddWithValue((string)nomesValores[i], nomesValores[i + 1] ?? DBNull.Value);
                }
                conexao.Open();
                // Only the first column of the first row counts; no row or a NULL result comes
                // back as an empty string.
                return Convert.ToString(comando.ExecuteScalar());
            }
        }

        private static double Numero(string valor)
        {
            double numero;
            // Parses with the invariant culture, so "12.50" gives 12.5; null, empty or unparsable
            // text gives 0.
            return double.TryParse(valor, NumberStyles.Any, CultureInfo.InvariantCulture, out numero) ? numero : 0;
        }

        private string Obtem(string url, string cabecalho, string chave)
        {
            using (var client = new HttpClient())
            {
                client.DefaultRequestHeaders.Add(cabecalho, chave);
                // Blocks until the whole body is read and returns it without looking at the HTTP
                // status code.
                return client.GetAsync(url).Result.Content.ReadAsStringAsync().Result;
            }
        }

        /// <summary>
        /// Fills the header fields with a web sale's buyer and amounts: the customer by CPF/CNPJ
        /// (f_sist_tira_char), the city through F_CIDADE_CONV (4213 where unknown), representative 1.
        /// </summary>
        private void cabecalho_venda_web(string pedido_internet, string emissao, string nome, string cpf_cnpj, string email, string fone, string cep,
                                         string endereco, string numero, string complemento, string bairro, string cidade, string uf, double frete, double total)
        {
            limpar_cabecalho_pedido();
            p_pedido_internet = pedido_internet;
            DateTime data;
            // An unparsable or null date falls back to today; either way the stored text is
            // day/month/year.
            p_emissao = DateTime.TryParse(emissao, CultureInfo.InvariantCulture, DateTimeStyles.None, out data) ? data.ToString("dd/MM/yyyy") : DateTime.Now.ToString("dd/MM/yyyy");
            // The first due date is the emission date, matching the single instalment set below.
            p_vencto_primeira = p_emissao;
            p_cpf_cnpj = Valor("select f_sist_tira_char(:cpf_cnpj) from dual", "cpf_cnpj", cpf_cnpj);
            // max(codigo) picks the highest code when several customers share the document; no
            // match gives an empty string through Valor.
            p_codigo_cliente = Valor("select to_char(max(codigo)) from sist_correntista where cpf_cnpj = :cpf_cnpj", "cpf_cnpj", p_cpf_cnpj);
            p_nome_cliente = nome;
            p_nome_fantasia = nome;
            p_email = email;
            p_fone = fone;
            p_cep = cep;
            // A null address becomes empty; longer text is cut to 59 characters.
            p_endereco = (endereco ?? "").Substring(0, Math.Min((endereco ?? "").Length, 59));
            // A non-numeric house number leaves p_numero at 0, because TryParse writes 0 on
            // failure.
            int.TryParse(numero, out p_numero);
            p_complemento = complemento;
            // A missing district is stored as "..."; otherwise it is cut to at most 49 characters.
            p_bairro = string.IsNullOrEmpty(bairro) ? "..." : bairro.Substring(0, Math.Min(bairro.Length, 49));
            // An empty or non-numeric result from F_CIDADE_CONV leaves p_cidade at 0, which the
            // next check replaces.
            int.TryParse(Valor("select to_char(F_CIDADE_CONV(:cidade, :uf)) from dual", "cidade", cidade, "uf", uf), out p_cidade);
            if (p_cidade == 0)
            {
                p_cidade = 4213;
            }
            // Representative, payment form, instalments, freight type and terms are fixed here;
            // callers may override them before recording the header.
            p_repres = 1;
            p_forma_pagto = 1;
            p_parcelas = 1;
            p_frete = "CIF";
            p_prazos = "0";
            p_valor_frete = frete;
            p_total_pedido = total;
            // The order value adds freight to the goods total: total 100 and freight 15 give 115.
            p_valor_pedido = total + frete;
        }

        private bool venda_importada(string pedido_internet)
        {
            // The count is limited to the current company and branch, so the same web code in
            // another branch does not block an import; any count but "0" means imported.
            return Valor("select to_char(count(*)) from coml_pedido where empresa = :empresa and filial = :filial and pedido_internet = :pedido_internet",
                         "empresa", _empresa, "filial", _filial, "pedido_internet", pedido_internet) != "0";
        }

        private void grava_item_venda_web(int sequencia, string produto, string descricao, double qtde, double preco)
        {
            p_sequencia_item = sequencia;
            p_produto = produto;
            // Observation and item id are cleared on every call, so nothing from the previous item
            // carries over.
            p_descricao = descricao ?? "";
            p_observacao = "";
            p_id_item = "";
            p_qtde = qtde;
            p_preco_unitario = preco;
            // Rounded to cents: 3 × 9.99 gives 29.97.
            p_valor_item = Math.Round(qtde * preco, 2);
            GravarPedidoItens();
        }

        /// <summary>
        /// Imports the branch's Monetizze sales (key in parameter 1241) not imported yet: one order
        /// per sale, pedido_internet = the sale's code, an item per product (sku, else its code);
        /// cancelled sales are left out.
        /// </summary>
        public void buscar_pedidos_monetizze()
        {
            string chave = Valor("select f_sist_valor_parametrodef(:empresa, :filial, 1241, '') from dual", "empresa", _empresa, "filial", _filial);
            // Monetizze takes the key in a TOKEN header.
            var vendas = JsonConvert.DeserializeObject<pedidos_monetizze.Rootobject>(Obtem(url_monetizze + "transactions", "TOKEN", chave));
            // A response without dados imports nothing.
            foreach (var dado in vendas.dados ?? new pedidos_monetizze.Dado[0])
            {
                // Only the exact status "Cancelada" is skipped; every other status is imported.
                if (dado.venda.status == "Cancelada" || venda_importada(dado.venda.codigo))
                {
                    continue;
                }
                var c = dado.comprador;
                cabecalho_venda_web(dado.venda.codigo, dado.venda.dataInicio, c.nome, c.cnpj_cpf, c.email, c.telefone, c.cep, c.endereco, c.numero,
                                    c.complemento, c.bairro, c.cidade, c.estado, Numero(dado.venda.frete), Numero(dado.venda.valor));
                // Set after cabecalho_venda_web, which forces 1, and before the header is
                // recorded; 0 or a negative count becomes 1.
                p_parcelas = Math.Max(dado.venda.parcelas, 1);
                GravarCabecalhoPedido();
                // Item numbering restarts at 1 for each order.
                int sequencia = 0;
                foreach (var produto in dado.produtos ?? new pedidos_monetizze.Produto1[0])
                {
                    // A missing or zero quantity is raised to 1.
                    grava_item_venda_web(++sequencia, string.IsNullOrEmpty(produto.sku) ? produto.produto : produto.sku, produto.nome,
                                         Math.Max(Numero(produto.quantidade), 1), Numero(produto.valor));
                }
            }
        }

        /// <summary>
        /// Imports the branch's Loja Integrada orders (key in parameter 1243) not imported yet: each
        /// item's product is read from the store and its id_externo (the ERP code), else its sku,
        /// is the order item's product.
        /// </summary>
        public void buscar_pedidos_lojaintegrada()
        {
            string chave = Valor("select f_sist_valor_parametrodef(:empresa, :filial, 1243, '') from dual", "empresa", _empresa, "filial", _filial);
            // The key goes in the Authorization header as "chave_api " followed by the key.
            JObject pedidos = JObject.Parse(Obtem(url_lojaintegrada + "pedido/", "Authorization", "chave_api " + chave));
            foreach (JToken pedido in pedidos["objects"] ?? new JArray())
            {
                string numero = (string)pedido["numero"];
                if (venda_importada(numero))
                {
                    continue;
                }
                // A missing delivery address becomes an empty object, so its fields read as null;
                // cliente has no such default.
                JToken c = pedido["cliente"], e = pedido["endereco_entrega"] ?? new JObject();
                // The CPF is used when present, otherwise the CNPJ; the goods total is
                // valor_subtotal and the freight valor_envio.
                cabecalho_venda_web(numero, (string)pedido["data_criacao"], (string)c["nome"], (string)c["cpf"] ?? (string)c["cnpj"], (string)c["email"],
                                    (string)c["telefone_celular"], (string)e["cep"], (string)e["endereco"], (string)e["numero"], (string)e["complemento"],
                                    (string)e["bairro"], (string)e["cidade"], (string)e["estado"], Numero((string)pedido["valor_envio"]), Numero((string)pedido["valor_subtotal"]));
                GravarCabecalhoPedido();
                int sequencia = 0;
                foreach (JToken item in pedido["itens"] ?? new JArray())
                {
                    // One extra request per item fetches the store product by its produto_id.
                    var produto = JsonConvert.DeserializeObject<belvebex.produto_lojaintegrada.Rootobject>(Obtem(url_lojaintegrada + "produto/" + (string)item["produto_id"], "Authorization", "chave_api " + chave));
                    // Unlike the Monetizze import, the quantity is not raised to 1, so a missing
                    // quantity gives 0.
                    grava_item_venda_web(++sequencia, string.IsNullOrEmpty(produto.id_externo) ? produto.sku : produto.id_externo, produto.nome,
                                         Numero((string)item["quantidade"]), Numero((string)item["preco_venda"]));
                }
            }
        }

        /// <summary>Imports the branch's Magazord orders (token in parameter 1244) not imported yet, as order headers.</summary>
        private void buscar_pedidos_magazord()
        {
            string chave = Valor("select f_sist_valor_parametrodef(:empresa, :filial, 1244, '') from dual", "empresa", _empresa, "filial", _filial);
            // Magazord takes the key as a Bearer token.
            var pedidos = JsonConvert.DeserializeObject<pedidos_magazord.Rootobject>(Obtem(url_magazord + "pedido", "Authorization", "Bearer " + chave));
            foreach (var pedido in pedidos.data.items)
            {
                if (venda_importada(pedido.codigo))
                {
                    continue;
                }
                // Only name, document and contact are passed; with empty address fields the
                // district becomes "..." and the city comes from F_CIDADE_CONV of empty strings or
                // the fallback.
                cabecalho_venda_web(pedido.codigo, pedido.dataHora, pedido.pessoaNome, pedido.pessoaCpfCnpj, "", pedido.pessoaContato, "", "", "", "", "", "", "",
                                    Numero(pedido.valorFrete), Numero(pedido.valorProduto));
                // Set after cabecalho_venda_web so the store's discount and total replace the
                // goods-plus-freight value computed there. No items are written for these orders.
                p_valor_desconto = Numero(pedido.valorDesconto);
                p_valor_pedido = Numero(pedido.valorTotal);
                GravarCabecalhoPedido();
            }
        }

        /// <summary>Run by hand, the form works for the branch the user is in, in its sales environment.</summary>
        private void FormSales_Load(object sender, EventArgs e)
        {
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = Convert.ToInt32(BelvebexConecta.Default.CodigoFilial);
            _usuario = Convert.ToInt32(BelvebexConecta.Default.CodigoUsuario);
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;
            cnpj_empresa = Classe.DBRetornaValor("select cnpj from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
            // A branch with no ambiente_SALES is treated as 'T'.
            ambiente = Classe.DBRetornaValor("select nvl(ambiente_SALES, 'T') from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
            // Runs during load, after the branch and session are set, and before any button is
            // used.
            ambiente_urls(ambiente);
        }

        private void btProdutos_Click(object sender, EventArgs e) { envia_produtos(tbProduto.Text); }
        private void btPedidos_Click(object sender, EventArgs e) { buscar_pedidos_online(cnpj_empresa); }
        private void btOS_Click(object sender, EventArgs e) { rtbRetorno.Text = ConsultaSales(url_pedido, "codigo", tbOS.Text); }
        private void btEnviarOS_Click(object sender, EventArgs e) { envia_ordens_servicos(); }

        private void btBuscarOS_Click(object sender, EventArgs e)
        {
            // Both return ids are cleared first, so a lookup that sets nothing shows an empty
            // result instead of the previous one.
            idEmpresa_retorno = string.Empty;
            busca_empresa(cnpj_empresa);
            idChamada_retorno = "";
            busc_chamadas(tbOS.Text);
            rtbRetorno.Text = idChamada_retorno;
        }

        private void btpedidosbling_Click(object sender, EventArgs e) { buscar_pedidos_bling(); }
        private void btClientes_Click(object sender, EventArgs e) { envia_clientes("N"); }

        private void btCidades_Click(object sender, EventArgs e)
        {
            // City codes without id_sales are loaded in full and the command is disposed before
            // busca_cidades runs for each code.
            var cidades = new DataTable();
            using (OracleConnection conexao = Classe.ConexaoBanco())
            using (OracleCommand comando = Classe.ConexaoComando("select to_char(codigo) codigo from sist_cidade where id_sales is null order by codigo"))
            {
                comando.Connection = conexao;
                // Fill opens and closes the connection itself.
                new OracleDataAdapter(comando).Fill(cidades);
            }
            foreach (DataRow cidade in cidades.Rows)
            {
                busca_cidades(cidade["codigo"].ToString());
            }
        }

        private void btLojaIntegrada_Click(object sender, EventArgs e) { buscar_pedidos_lojaintegrada(); }
        private void btEnviaColeta_Click(object sender, EventArgs e) { envia_pedidos_online(cnpj_empresa); }

        private void bttabelasprecos_Click(object sender, EventArgs e)
        {
            // Price tables are sent before the price-table products.
            envia_tabelas_precos();
            envia_tabelas_precos_produtos();
        }

        private void bt_monetizze_Click(object sender, EventArgs e) { buscar_pedidos_monetizze(); }

        /// <summary>Shows the store's product whose sku is the code in tbProduto.</summary>
        private void btProdutosLojaIntegrada_Click(object sender, EventArgs e)
        {
            string chave = Valor("select f_sist_valor_parametrodef(:empresa, :filial, 1243, '') from dual", "empresa", _empresa, "filial", _filial);
            // The sku is URL-escaped so spaces or slashes stay inside one path segment.
            var produto = JsonConvert.DeserializeObject<belvebex.produto_lojaintegrada.Rootobject>(Obtem(url_lojaintegrada + "produto/sku/" + Uri.EscapeDataString(tbProduto.Text), "Authorization", "chave_api " + chave));
            rtbRetorno.Text = produto.sku + " - " + produto.nome + " (" + produto.id_externo + ")";
        }

        private void btpedidosMagazord_Click(object sender, EventArgs e) { buscar_pedidos_magazord(); }
    }
}
