/*
 * These are the shared routines behind the sync form. Executa runs one bound Oracle statement on
 * its own connection. ConsultaSales and EnviaSales make blocking HTTP calls to the service,
 * sending the bearer token held in the token field. The lookup methods write each _id they find
 * into a *_retorno field, and most of them also write it into the local id_sales column.
 * busca_empresa has to fill idEmpresa_retorno first, because product, type, order and price
 * lookups filter on it. The order routines share pedido_comanda and the p_ fields:
 * limpar_cabecalho_pedido resets them, GravarCabecalhoPedido saves them and sets the order number,
 * and imprime_comanda prints that order's items.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Linq;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Text;
using System.Windows.Forms;
using Newtonsoft.Json;

namespace Belvebex
{
    public partial class FormSales : Form
    {
        /// <summary>Runs one statement with its :name binds given as name, value pairs.</summary>
        private bool Executa(string sql, params object[] nomesValores)
        {
            // Both objects are created before the try, so an exception raised here goes to the
            // caller and no message box is shown.
            OracleConnection conexao = Classe.ConexaoBanco();
            OracleCommand comando = Classe.ConexaoComando(sql);
            comando.Connection = conexao;
            comando.CommandType = CommandType.Text;
            // Arguments come in pairs: an even index holds the bind name without the colon, and
            // the next index holds its value. An odd count makes nomesValores[i + 1] throw before
            // anything runs. For example, ("id_sales", "x1", "codigo", "7") adds two parameters.
            for (int i = 0; i < nomesValores.Length; i += 2)
            {
                // A null value is bound as DBNull.Value, so the column is set to SQL NULL rather
                // than causing an error.
                comando.Parameters.AddWithValue((string)nomesValores[i], nomesValores[i + 1] ?? DBNull.Value);
            }
            try
            {
                // Every failure from opening or executing ends in the message box and a false
                // result. No caller in this file reads that result.
                conexao.Open();
                comando.ExecuteNonQuery();
                return true;
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro: " + ex);
                return false;
            }
            finally
            {
                // This cleanup runs on both paths, so the connection is released even after the
                // error message.
                comando.Dispose();
                conexao.Close();
                conexao.Dispose();
            }
        }

        /// <summary>GETs url with "equals" constraints on the key, value pairs, as the other lookups build them.</summary>
        private string ConsultaSales(string url, params string[] chavesValores)
        {
            // The query string is a percent-encoded JSON array of objects, each with key,
            // constraint_type "equals" and value. For example, ("codigo", "12") yields the encoded
            // form of [{"key":"codigo","constraint_type":"equals","value":"12"}].
            string param = "?constraints=%5B";
            for (int i = 0; i < chavesValores.Length; i += 2)
            {
                // Only the value goes through Uri.EscapeDataString, and a null value becomes an
                // empty string. The key is inserted as given. A comma (%2C) is placed only before
                // the second and later objects.
                param += (i > 0 ? "%2C" : "") + "%7B%22key%22%3A%22" + chavesValores[i] + "%22%2C%22constraint_type%22%3A%22equals%22%2C%22value%22%3A%22" + Uri.EscapeDataString(chavesValores[i + 1] ?? "") + "%22%7D";
            }
            // With no pairs, the request still carries an empty array, which is the encoded form
            // of [].
            using (var client = new HttpClient())
            {
                client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
                // The two .Result calls block the calling thread until the body arrives. The
                // status code is not checked, so an error body is returned to the caller's
                // deserializer like any other.
                return client.GetAsync(url + param + "%5D").Result.Content.ReadAsStringAsync().Result;
            }
        }

        /// <summary>Sends a record as JSON (POST to create, PATCH to change, DELETE to remove); false, with a message, when refused.</summary>
        private bool EnviaSales(string metodo, string url, object registro)
        {
            using (var client = new HttpClient())
            {
                client.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
                var request = new HttpRequestMessage(new HttpMethod(metodo), url);
                // A null record sends no body, which is how the DELETE in
                // apaga_tabela_precos_produtos is made.
                if (registro != null)
                {
                    request.Content = new StringContent(JsonConvert.SerializeObject(registro), Encoding.UTF8, "application/json");
                }
                var resposta = client.SendAsync(request).Result;
                if (!resposta.IsSuccessStatusCode)
                {
                    MessageBox.Show("Sales Erro - " + resposta.Content.ReadAsStringAsync().Result);
                }
                // Only a 2xx status returns true. Callers use this to decide whether to look the
                // record up again after a POST.
                return resposta.IsSuccessStatusCode;
            }
        }

        /// <summary>Finds the company at the service by its CNPJ and leaves its _id in idEmpresa_retorno.</summary>
        private void busca_empresa(string cnpj)
        {
            // The CNPJ is matched against the service's cpf_cnpj key.
            var empresa = JsonConvert.DeserializeObject<belvebex.empresa_sales.Rootobject>(ConsultaSales(url_empresa, "cpf_cnpj", cnpj));
            // When several records match, the last one wins. When none match, idEmpresa_retorno
            // keeps whatever it held before, which is why callers clear it before calling.
            foreach (var r in empresa.response.results)
            {
                idEmpresa_retorno = r._id;
            }
        }

        /// <summary>
        /// Sends the company's customers through busca_cliente_cpf_cnpj, which creates or updates
        /// each at the service; with "S" only those the service doesn't know yet (no id_sales).
        /// </summary>
        private void envia_clientes(string somente_novos)
        {
            // The :somente_novos condition selects rows. With 'N' the first test is true and every
            // customer is read; with 'S' only rows whose id_sales is null are read. decode maps a
            // null data_bloqueio to 'Sim' and any date to 'Não'. Null numero and ddd_fone become
            // 0.
            string sql = "select b.codigo, b.cpf_cnpj, b.nome, b.celular, b.endereco, b.nome_fantasia, b.bairro, nvl(b.numero,0) numero, b.cep, " +
                         "b.insc_estadual, b.e_mail, nvl(b.ddd_fone,0) ddd_fone, b.fone, b.complemento, b.obs, b.pessoa_contato, b.cidade, " +
                         "f.id_sales id_cidade, f.ibge, decode(b.data_bloqueio, null, 'Sim', 'Não') ativo, b.id_sales " +
                         "from v_coml_cliente b, sist_cidade f where f.codigo = b.cidade and (:somente_novos = 'N' or b.id_sales is null) order by b.codigo";
            var clientes = new DataTable();
            using (OracleConnection conexao = Classe.ConexaoBanco())
            using (OracleCommand comando = Classe.ConexaoComando(sql))
            {
                comando.Connection = conexao;
                // Any argument other than exactly "S", including null, is bound as "N" and
                // therefore sends every customer.
                comando.Parameters.AddWithValue("somente_novos", somente_novos == "S" ? "S" : "N");
                // Fill opens the closed connection itself and closes it again, so the loop below
                // runs without a database connection open.
                new OracleDataAdapter(comando).Fill(clientes);
            }
            foreach (DataRow c in clientes.Rows)
            {
                // These are reset for each row so the previous customer's ids are not carried over
                // into this one.
                idCliente_retorno = "";
                idCidade_retorno = "";
                busca_cidades(c["cidade"].ToString());
                // The fifth argument is always an empty string. id_cidade is the id_sales column
                // of sist_cidade, not the local city code passed to busca_cidades.
                busca_cliente_cpf_cnpj(c["codigo"].ToString(), c["cpf_cnpj"].ToString(), c["nome"].ToString(), c["celular"].ToString(), "",
                    c["endereco"].ToString(), c["nome_fantasia"].ToString(), c["bairro"].ToString(), c["numero"].ToString(), c["cep"].ToString(),
                    c["insc_estadual"].ToString(), c["e_mail"].ToString(), c["ddd_fone"].ToString(), c["fone"].ToString(), c["complemento"].ToString(),
                    c["obs"].ToString(), c["pessoa_contato"].ToString(), c["id_cidade"].ToString(), c["ibge"].ToString(), c["ativo"].ToString(), c["id_sales"].ToString());
            }
        }

        /// <summary>
        /// Creates or updates a product at the service (by codigo and company) and leaves its _id
        /// in idProdutoCadastro_retorno; "SINCRONIZA" sends every product of the company.
        /// </summary>
        private void envia_produtos(string produto)
        {
            // The field is cleared before the lookup. If the company is not found, products are
            // then filtered and sent with an empty company id rather than a stale one.
            idEmpresa_retorno = string.Empty;
            busca_empresa(cnpj_empresa);
            // :produto appears twice and is bound once by name. The value "SINCRONIZA" makes the
            // second test true, so every product of the company is selected. preco_venda falls
            // back to 0 when the price function returns null.
            string sql = "select a.produto, a.desc_produto, a.unidade, a.codigo_barra, a.classif_fiscal, a.marca, a.modelo, a.portifolio, " +
                         "to_char(a.data_inativo, 'dd/mm/yyyy') data_inativo, nvl(f_cust_preco_venda(a.empresa, :filial, a.produto, null), 0) preco_venda " +
                         "from v_enge_produto_cadastro a where a.empresa = :empresa and (a.produto = :produto or :produto = 'SINCRONIZA')";
            var produtos = new DataTable();
            using (OracleConnection conexao = Classe.ConexaoBanco())
            using (OracleCommand comando = Classe.ConexaoComando(sql))
            {
                comando.Connection = conexao;
                comando.Parameters.AddWithValue("filial", _filial);
                comando.Parameters.AddWithValue("empresa", _empresa);
                comando.Parameters.AddWithValue("produto", produto);
                new OracleDataAdapter(comando).Fill(produtos);
            }
            foreach (DataRow p in produtos.Rows)
            {
                // This is cleared for each product, so an empty value after the lookup means the
                // service has no record with this codigo.
                idProdutoCadastro_retorno = "";
                // The product is matched on both codigo and the company's service id. When several
                // match, the last _id is kept.
                var achados = JsonConvert.DeserializeObject<produtos_sales.Rootobject>(ConsultaSales(url_produtos, "codigo", p["produto"].ToString(), "empresa", idEmpresa_retorno));
                foreach (var r in achados.response.results)
                {
                    idProdutoCadastro_retorno = r._id;
                }
                // ativo is derived from data_inativo. An empty date gives "S"; any date, for
                // example "01/02/2020", gives "N". The date itself is sent as text in dd/mm/yyyy
                // form.
                var registro = new produtos_sales.AlteraProdutos
                {
                    codigo = p["produto"].ToString(),
                    descricao = p["desc_produto"].ToString(),
                    empresa = idEmpresa_retorno,
                    docto_empresa = cnpj_empresa,
                    unidade = p["unidade"].ToString(),
                    codigo_barras = p["codigo_barra"].ToString(),
                    ncm_codigo = p["classif_fiscal"].ToString(),
                    marca = p["marca"].ToString(),
                    modelo = p["modelo"].ToString(),
                    portifolio = p["portifolio"].ToString(),
                    data_inativo = p["data_inativo"].ToString(),
                    ativo = p["data_inativo"].ToString().Length == 0 ? "S" : "N",
                    preco_venda = Convert.ToDouble(p["preco_venda"]),
                };
                // A known id is updated by appending it to url_products' base URL and sending a
                // PATCH with the full record.
                if (idProdutoCadastro_retorno.Length > 0)
                {
                    EnviaSales("PATCH", url_produtos + idProdutoCadastro_retorno, registro);
                }
                else if (EnviaSales("POST", url_produtos, registro) && produto != "SINCRONIZA")
                {
                    // After a successful POST of a single product, the method calls itself. The
                    // lookup then finds the new record, fills idProdutoCadastro_retorno and takes
                    // the PATCH branch. A sync run with "SINCRONIZA" skips this step, so the new
                    // ids are not looked up during that pass.
                    envia_produtos(produto);
                }
            }
        }

        /// <summary>Deletes at the service the company's table prices whose row left cust_produto_venda.</summary>
        private void apaga_tabela_precos_produtos()
        {
            // The company id is refreshed first because the remote prices are filtered by it.
            idEmpresa_retorno = string.Empty;
            busca_empresa(cnpj_empresa);
            var precos = JsonConvert.DeserializeObject<tabelas_precos_produtos.Rootobject>(ConsultaSales(url_tabelas_precos_produtos, "empresa", idEmpresa_retorno));
            foreach (var r in precos.response.results)
            {
                // The count is returned as text. "0" means no local price row in this company
                // holds that service id, so the remote record has no local counterpart left.
                string existe = Classe.DBRetornaValor("select to_char(count(*)) from cust_produto_venda where empresa = " + _empresa + " and idsales = '" + sql_texto(r._id) + "'");
                if (existe == "0")
                {
                    // The record's id is appended to the base URL, and the request is sent with no
                    // body.
                    EnviaSales("DELETE", url_tabelas_precos_produtos + r._id, null);
                }
            }
        }

        /// <summary>Finds (else creates) the equipment type at the service; its _id goes to idTipo_Equipamento_retorno and coml_tipo_equipamento.</summary>
        private void busca_tipo_equipamento(string codigo, string descricao)
        {
            // The lookup filters on idEmpresa_retorno, so busca_empresa must have run first.
            var tipos = JsonConvert.DeserializeObject<tipo_equipamento.Rootobject>(ConsultaSales(url_tipo_equipamento, "codigo", codigo, "empresa", idEmpresa_retorno));
            foreach (var r in tipos.response.results)
            {
                // Each match is stored in both the field and coml_tipo_equipamento. Only the last
                // one remains in the field.
                idTipo_Equipamento_retorno = r._id;
                Executa("update coml_tipo_equipamento set id_sales = :id_sales where codigo = :codigo", "id_sales", r._id, "codigo", codigo);
            }
            // This field is never cleared in this method, so the caller has to empty it first or a
            // stale id will skip creation. An empty codigo never creates anything. After a
            // successful POST, the recursive call finds the new type and stores its id.
            if (idTipo_Equipamento_retorno.Length == 0 && codigo.Length > 0
                && EnviaSales("POST", url_tipo_equipamento, new tipo_equipamento.AlteraTipoEquipamento { codigo = codigo, descricao = descricao, empresa = idEmpresa_retorno }))
            {
                busca_tipo_equipamento(codigo, descricao);
            }
        }

        /// <summary>Finds (else creates) the occurrence type at the service; its _id goes to idOcorrencia_retorno and coml_chamada_ocorrencia.</summary>
        private void busca_tipo_ocorrencia(string codigo, string descricao)
        {
            // This works like busca_tipo_equipamento, but for url_tipo_ocorrencia and
            // coml_chamada_ocorrencia. It needs idEmpresa_retorno already set.
            var tipos = JsonConvert.DeserializeObject<tipo_ocorrencia.Rootobject>(ConsultaSales(url_tipo_ocorrencia, "codigo", codigo, "empresa", idEmpresa_retorno));
            foreach (var r in tipos.response.results)
            {
                idOcorrencia_retorno = r._id;
                Executa("update coml_chamada_ocorrencia set id_sales = :id_sales where codigo = :codigo", "id_sales", r._id, "codigo", codigo);
            }
            // idOcorrencia_retorno must be emptied by the caller for creation to happen. A
            // successful POST is followed by one more lookup, which stores the new id.
            if (idOcorrencia_retorno.Length == 0 && codigo.Length > 0
                && EnviaSales("POST", url_tipo_ocorrencia, new tipo_ocorrencia.AlteraOcorrencia { codigo = codigo, descricao = descricao, empresa = idEmpresa_retorno }))
            {
                busca_tipo_ocorrencia(codigo, descricao);
            }
        }

        /// <summary>Finds the service order (a pedido at the service) by its local code; its _id goes to idChamada_retorno and coml_chamada.</summary>
        private void busc_chamadas(string codigo)
        {
            // This only searches. An order that the service does not know leaves idChamada_retorno
            // unchanged and writes nothing.
            var chamadas = JsonConvert.DeserializeObject<belvebex.pedido_sales.Rootobject>(ConsultaSales(url_pedido, "codigo", codigo, "empresa", idEmpresa_retorno));
            foreach (var r in chamadas.response.results)
            {
                idChamada_retorno = r._id;
                // The update is scoped to the current company and branch, so only this branch's
                // order with that code receives the id.
                Executa("update coml_chamada set id_sales = :id_sales where empresa = :empresa and filial = :filial and codigo = :codigo",
                        "id_sales", r._id, "empresa", _empresa, "filial", _filial, "codigo", codigo);
            }
        }

        /// <summary>Finds a part of the service order at the service; its _id goes to idProdutoChamada_retorno and coml_chamada_pecas.</summary>
        private void busc_chamadas_pecas(string id_chamada, string chamada, string produto, string qtde)
        {
            // This delegates to the shared item lookup and names coml_chamada_pecas as the table
            // to update.
            busc_chamadas_item(id_chamada, chamada, produto, "coml_chamada_pecas");
        }

        /// <summary>Finds a service of the service order at the service; its _id goes to idProdutoChamada_retorno and coml_chamada_servico.</summary>
        private void busc_chamadas_servico(string id_chamada, string chamada, string produto, string qtde)
        {
            // This delegates to the same lookup and names coml_chamada_servico as the table to
            // update.
            busc_chamadas_item(id_chamada, chamada, produto, "coml_chamada_servico");
        }

        /// <summary>
        /// tabela is concatenated into the update statement. The two wrappers above pass only fixed
        /// table names. id_chamada is the order's service id, which busc_chamadas stores.
        /// </summary>
        private void busc_chamadas_item(string id_chamada, string chamada, string produto, string tabela)
        {
            // Items are matched by the order's service id and the product code. When several
            // match, the last _id stays in idProdutoChamada_retorno.
            var itens = JsonConvert.DeserializeObject<belvebex.pedido_itens_sales.Rootobject>(ConsultaSales(url_pedido_itens, "pedido", id_chamada, "codigo_produto", produto));
            foreach (var r in itens.response.results)
            {
                idProdutoChamada_retorno = r._id;
                Executa("update " + tabela + " set id_sales = :id_sales where empresa = :empresa and filial = :filial and chamada = :chamada and produto = :produto",
                        "id_sales", r._id, "empresa", _empresa, "filial", _filial, "chamada", chamada, "produto", produto);
            }
        }

        /// <summary>Clears the order header fields before an order is mapped.</summary>
        private void limpar_cabecalho_pedido()
        {
            // Numbers are reset to 0 and strings to "". The exception is p_especie, which becomes
            // "0". A blank pedido_comanda makes the next save create a new order.
            pedido_comanda = "";
            codigo_mesa = 0;
            p_situacao = 0; p_cidade = 0; p_numero = 0; p_repres = 0; p_forma_pagto = 0; p_parcelas = 0;
            p_pedido_internet = p_emissao = p_cpf_cnpj = p_codigo_cliente = p_endereco = p_bairro = p_cep = p_email = p_ddd = p_fone = "";
            p_transp = p_complemento = p_insc_estadual = p_nome_cliente = p_nome_fantasia = p_vencto_primeira = p_placa_transp = "";
            p_obs = p_frete = p_prazos = p_obs_nota = "";
            p_especie = "0";
            p_valor_frete = p_valor_despesas = p_valor_entrada = p_total_pedido = p_valor_pedido = p_valor_desconto = p_perc_desconto = 0;
        }

        /// <summary>
        /// Saves the order header from the p_ fields through pkgBelvebex.Belvebex_pedido (the
        /// procedure the order screens use): pedido_comanda names the order (blank: a new one) and
        /// gets the number the procedure returns.
        /// </summary>
        private void GravarCabecalhoPedido()
        {
            OracleConnection conn = Classe.ConexaoBanco();
            // The command runs as a stored procedure. The parameters are added by name with fixed
            // sizes, and several arguments are passed as constants: tipo_pedido 0, fatura_nfe "N",
            // qtde 0 and tabela_preco 0.
            OracleCommand cmm = Classe.ConexaoComando("pkgBelvebex.Belvebex_pedido");
            try
            {
                cmm.Connection = conn;
                cmm.CommandType = CommandType.StoredProcedure;
                cmm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                cmm.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                cmm.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = pedido_comanda;
                cmm.Parameters.Add("p_tipo_pedido", OracleType.Number, 5).Value = 0;
                cmm.Parameters.Add("p_emissao", OracleType.VarChar, 20).Value = p_emissao;
                cmm.Parameters.Add("p_situacao", OracleType.Number, 5).Value = p_situacao;
                cmm.Parameters.Add("p_cpf_cnpj", OracleType.VarChar, 20).Value = p_cpf_cnpj;
                cmm.Parameters.Add("p_insc_estadual", OracleType.VarChar, 20).Value = p_insc_estadual;
                cmm.Parameters.Add("p_nome_cliente", OracleType.VarChar, 200).Value = p_nome_cliente;
                cmm.Parameters.Add("p_endereco", OracleType.VarChar, 100).Value = p_endereco;
                cmm.Parameters.Add("p_numero", OracleType.Number, 5).Value = p_numero;
                cmm.Parameters.Add("p_bairro", OracleType.VarChar, 100).Value = p_bairro;
                cmm.Parameters.Add("p_cidade", OracleType.Number, 5).Value = p_cidade;
                cmm.Parameters.Add("p_cep", OracleType.VarChar, 10).Value = p_cep;
                cmm.Parameters.Add("p_email", OracleType.VarChar, 100).Value = p_email;
                cmm.Parameters.Add("p_ddd", OracleType.VarChar, 10).Value = p_ddd;
                cmm.Parameters.Add("p_fone", OracleType.VarChar, 15).Value = p_fone;
                cmm.Parameters.Add("p_codigo_cliente", OracleType.VarChar, 10).Value = p_codigo_cliente;
                cmm.Parameters.Add("p_repres", OracleType.Number, 10).Value = p_repres;
                cmm.Parameters.Add("p_transp", OracleType.VarChar, 10).Value = p_transp;
                cmm.Parameters.Add("p_forma_pagto", OracleType.Number, 10).Value = p_forma_pagto;
                cmm.Parameters.Add("p_parcelas", OracleType.Number, 10).Value = p_parcelas;
                cmm.Parameters.Add("p_vencto_primeira", OracleType.VarChar, 20).Value = p_vencto_primeira;
                cmm.Parameters.Add("p_placa_transp", OracleType.VarChar, 10).Value = p_placa_transp;
                cmm.Parameters.Add("p_fatura_nfe", OracleType.VarChar, 15).Value = "N";
                cmm.Parameters.Add("p_total_pedido", OracleType.Number, 15).Value = p_total_pedido;
                cmm.Parameters.Add("p_perc_desconto", OracleType.Number, 15).Value = p_perc_desconto;
                cmm.Parameters.Add("p_valor_desconto", OracleType.Number, 15).Value = p_valor_desconto;
                cmm.Parameters.Add("p_valor_pedido", OracleType.Number, 15).Value = p_valor_pedido;
                cmm.Parameters.Add("p_obs", OracleType.VarChar, 1000).Value = p_obs;
                cmm.Parameters.Add("p_obs_nota", OracleType.VarChar, 1000).Value = p_obs_nota;
                cmm.Parameters.Add("p_usuario", OracleType.Number, 15).Value = _usuario;
                cmm.Parameters.Add("p_frete", OracleType.VarChar, 15).Value = p_frete;
                cmm.Parameters.Add("p_qtde", OracleType.Number, 15).Value = 0;
                cmm.Parameters.Add("p_vendedor_externo", OracleType.VarChar, 15).Value = "";
                // Three output parameters are declared, but only p_pedido_retorno is read after
                // execution.
                cmm.Parameters.Add("p_pedido_retorno", OracleType.VarChar, 15).Direction = ParameterDirection.Output;
                cmm.Parameters.Add("p_filial_retorno", OracleType.Number, 15).Direction = ParameterDirection.Output;
                cmm.Parameters.Add("p_cliente_retorno", OracleType.Number, 15).Direction = ParameterDirection.Output;
                cmm.Parameters.Add("p_tabela_preco", OracleType.Number, 15).Value = 0;
                cmm.Parameters.Add("p_complemento", OracleType.VarChar, 100).Value = p_complemento;
                cmm.Parameters.Add("p_prazos", OracleType.VarChar, 200).Value = p_prazos;
                cmm.Parameters.Add("p_valor_frete", OracleType.Number, 15).Value = p_valor_frete;
                cmm.Parameters.Add("p_cod_issqn", OracleType.VarChar, 10).Value = "";
                // A table code is sent only when it is positive. For example, 0 sends an empty
                // string and 12 sends "12".
                cmm.Parameters.Add("p_mesa", OracleType.VarChar, 10).Value = codigo_mesa > 0 ? codigo_mesa.ToString() : "";
                cmm.Parameters.Add("p_valor_despesas", OracleType.Number, 15).Value = p_valor_despesas;
                cmm.Parameters.Add("p_valor_entrada", OracleType.Number, 15).Value = p_valor_entrada;
                cmm.Parameters.Add("p_nome_fantasia", OracleType.VarChar, 200).Value = p_nome_fantasia;
                cmm.Parameters.Add("p_sos", OracleType.Number, 15).Value = "0";
                cmm.Parameters.Add("p_qtde_especie", OracleType.Number, 15).Value = "0";
                cmm.Parameters.Add("p_peso_bruto", OracleType.Number, 15).Value = "0";
                cmm.Parameters.Add("p_peso_liquido", OracleType.Number, 15).Value = "0";
                cmm.Parameters.Add("p_especie", OracleType.VarChar, 30).Value = p_especie;
                conn.Open();
                cmm.ExecuteNonQuery();
                // pedido_comanda takes the number the procedure returns. From here on, printing
                // and item updates refer to this order.
                pedido_comanda = cmm.Parameters["p_pedido_retorno"].Value.ToString();
                // The internet order reference is written by a separate statement on its own
                // connection, and only when one was set. It runs after the procedure so that the
                // order number is known.
                if (p_pedido_internet.Length > 0)
                {
                    Executa("update coml_pedido set pedido_internet = :pedido_internet where empresa = :empresa and filial = :filial and pedido = :pedido",
                            "pedido_internet", p_pedido_internet, "empresa", _empresa, "filial", _filial, "pedido", pedido_comanda);
                }
            }
            catch (Exception ex)
            {
                // On failure, pedido_comanda keeps the value it had before the call. The message
                // shows that value.
                MessageBox.Show("Pedido: " + pedido_comanda + " Erro: " + ex);
            }
            finally
            {
                cmm.Dispose();
                conn.Close();
                conn.Dispose();
            }
        }

        /// <summary>Prints the order for the counter on the port of parameter 1128.</summary>
        private void imprimebalcao()
        {
            // The empty filter prints every item of the current order.
            imprime_comanda(1128, "Balcao", "");
        }

        /// <summary>Prints the kitchen's items (family 2) not yet printed on the port of parameter 1129, then marks those printed.</summary>
        private void imprimecozinha()
        {
            // Each returned row is marked as printed by its sequencia, one update per row, and
            // only after the print job has finished. An order with no pending kitchen items marks
            // nothing.
            foreach (DataRow item in imprime_comanda(1129, "COZINHA", " and c.familia_produto = 2 and nvl(a.impresso, 'N') = 'N'").Rows)
            {
                Executa("update coml_pedido_itens set impresso = 'S' where empresa = :empresa and filial = :filial and pedido = :pedido and sequencia = :sequencia",
                        "empresa", _empresa, "filial", _filial, "pedido", pedido_comanda, "sequencia", item["sequencia"]);
            }
        }

        /// <summary>
        /// This returns the rows it selected whether or not it printed them, so the caller can act
        /// on exactly those items.
        /// </summary>
        private DataTable imprime_comanda(int parametro, string setor, string filtro)
        {
            // The printer port is read from a database function that takes company, branch, the
            // parameter number and 'LPT3'. The text it returns is passed to ImprimeTexto.Inicio.
            string porta = Classe.DBRetornaValor("select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", " + parametro + ",'LPT3')) from dual ");
            var itens = new DataTable();
            using (OracleConnection conexao = Classe.ConexaoBanco())
            using (OracleCommand comando = Classe.ConexaoComando("select a.produto, a.descricao, to_char(a.qtde, '990d00') qtde, a.obs, a.sequencia from coml_pedido_itens a, v_enge_produto_cadastro c " +
                                                               "where a.empresa = :empresa and a.filial = :filial and a.pedido = :pedido and c.empresa = a.empresa and c.produto = a.produto" + filtro + " order by a.sequencia"))
            {
                comando.Connection = conexao;
                comando.Parameters.AddWithValue("empresa", _empresa);
                comando.Parameters.AddWithValue("filial", _filial);
                comando.Parameters.AddWithValue("pedido", pedido_comanda);
                new OracleDataAdapter(comando).Fill(itens);
            }
            // With no rows, no print job is started and the empty table is returned.
            if (itens.Rows.Count == 0)
            {
                return itens;
            }
            // Printing is one Inicio to Fim sequence. Expandido is set before each item line, and
            // Normal is restored for the footer.
            ImprimeTexto impressao = new ImprimeTexto();
            impressao.Inicio(porta);
            impressao.ImpLF(impressao.Normal);
            impressao.ImpLF("Comanda / Mesa:   " + codigo_mesa);
            impressao.ImpLF("Pedido:  " + pedido_comanda);
            impressao.ImpLF("Setor:   " + setor);
            impressao.ImpLF("----------------------------------------------");
            foreach (DataRow item in itens.Rows)
            {
                impressao.ImpLF(impressao.Expandido);
                impressao.ImpLF(item["produto"] + " " + item["descricao"] + "    " + item["qtde"]);
                impressao.ImpLF(item["obs"].ToString());
            }
            impressao.ImpLF(impressao.Normal);
            // The footer prints the local time at which the ticket was produced.
            impressao.ImpLF(DateTime.Now.ToString());
            impressao.Pula(3);
            // Three blank lines are fed before the cut, so the last printed line clears the
            // cutter.
            impressao.Corta();
            impressao.Fim();
            return itens;
        }
    }
}
