/*
 * Loads customer and product data from Oracle into a retail order form's entry fields, prices the
 * item being typed, and adds it to the order, either as one item or as the components of a kit.
 * ConsultaCliente clears the customer fields and fills them from the customer procedure, then
 * stores the CPF/CNPJ in _cpfCnpj and rebuilds the product combo. ChecarProduto and
 * VerificarProduto set _tipoPedido from the order-type radio buttons and load price, unit, stock
 * and cost into form-level fields that later steps read. btAddProduto_Click checks quantity and
 * price and applies the item discount. A kit is expanded by running VerificarProduto,
 * CalculaValorUnitario and AdicionaItemKit for each component; any other product goes to
 * AdicionaItemPedido, which is called repeatedly when lots are shown. RetornaValorConsulta runs
 * the single-value queries, and it returns an empty string on a null result or on any error.
 */
using System;
using System.Windows.Forms;

namespace Belvebex
{
    partial class FormPedidoVarejo
    {
        #region Funçoes e Procedimentos

        /// <summary>
        /// Looks up one customer by code and CPF/CNPJ through the procedure's ref cursor. Each row
        /// returned overwrites every customer field, so when several rows come back the last one
        /// wins, and the credit warning is shown once for each row.
        /// </summary>
        private void ConsultaCliente(string codigo, string cpfCNPJ)
        {
            // An empty code is sent as -1, so "" becomes "-1" and "123" stays "123". The same
            // value is later passed to the multi-point check, not the code loaded from the row.
            string cliente = "-1";
            if (codigo.Length > 0)
            {
                cliente = codigo;
            }

            // The fields are cleared first so that a lookup returning no rows leaves them blank
            // and the city at the company's city. pdCPFCNPJ is not cleared, so the typed document
            // survives a lookup that finds nothing, and it is still copied to _cpfCnpj at the end.
            pdNomeCliente.Text = "";
            pdEndereco.Text = "";
            pdNumeroEndereco.Text = "";
            pdDDDFone.Text = "";
            pdFone.Text = "";
            pdBairro.Text = "";
            pdCodigoCliente.Text = "";
            pdInscEstadual.Text = "";
            pdEmail.Text = "";
            pdCEP.Text = "";
            CbCidade.SelectedValue = cidadeEmpresa;

            System.Data.OracleClient.OracleConnection conexao = Classe.ConexaoBanco();

            System.Data.OracleClient.OracleCommand cmd = Classe.ConexaoComando("pkgBelvebex.Belvebex_clientes");
            cmd.Connection = conexao;
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            // The parameters are bound by name to the procedure. cursor_cliente is the output ref
            // cursor that ExecuteReader reads as the result set.
            cmd.Parameters.Add("p_empresa", System.Data.OracleClient.OracleType.Number, 5).Value = _empresa;
            cmd.Parameters.Add("p_filial", System.Data.OracleClient.OracleType.Number, 5).Value = _filial;
            cmd.Parameters.Add("p_cliente", System.Data.OracleClient.OracleType.Number, 10).Value = cliente;
            cmd.Parameters.Add("p_cpf_cnpj", System.Data.OracleClient.OracleType.VarChar, 20).Value = cpfCNPJ;
            cmd.Parameters.Add("cursor_cliente", System.Data.OracleClient.OracleType.Cursor).Direction = System.Data.ParameterDirection.Output;

            try
            {
                conexao.Open();

                System.Data.OracleClient.OracleDataReader resposta = Classe.DBReader();
                resposta = cmd.ExecuteReader();
                while (resposta.Read())
                {

                    pdNomeCliente.Text = resposta["nome"].ToString();
                    pdEndereco.Text = resposta["endereco"].ToString();
                    pdNumeroEndereco.Text = resposta["numero"].ToString();
                    pdCPFCNPJ.Text = resposta["cpf_cnpj"].ToString();
                    pdDDDFone.Text = resposta["ddd_fone"].ToString();
                    pdFone.Text = resposta["fone"].ToString();
                    pdBairro.Text = resposta["bairro"].ToString();
                    pdCodigoCliente.Text = resposta["codigo"].ToString();
                    pdInscEstadual.Text = resposta["insc_estadual"].ToString();
                    pdEmail.Text = resposta["e_mail"].ToString();
                    pdCEP.Text = resposta["cep"].ToString();
                    CbCidade.SelectedValue = resposta["cidade"].ToString();
                    cbFormaPagto.SelectedValue = resposta["condicao_pagto"].ToString();
                    pdPrazos.Text = resposta["prazo_pagto"].ToString();
                    pdComplemento.Text = resposta["complemento"].ToString();

                    // The representative is changed only when the row has one. If assigning it
                    // throws, the combo falls back to _representantePrincipal.
                    if (resposta["repres"].ToString().Length > 0)
                    {
                        try
                        {
                            cbRepres.SelectedValue = resposta["repres"].ToString();
                        }
                        catch
                        {
                            cbRepres.SelectedValue = _representantePrincipal;
                        }
                    }
                    var teste = resposta["comissao"].ToString();
                    // The price table is parsed as an integer with no local catch. An empty or
                    // non-numeric value jumps to the outer catch, which skips the credit warning,
                    // the multi-point check and the ValidaDesconto reset for that lookup.
                    cbTabelaPreco.SelectedValue = Convert.ToInt32(resposta["tabela_preco"].ToString());

                    // Credit codes 1 to 4 only warn the user and the load carries on. Any other
                    // value, including empty, shows nothing.
                    if (resposta["credito"].ToString() == "1")
                    {
                        MessageBox.Show("Cliente possui 1 titulo vencido");
                    }
                    else if (resposta["credito"].ToString() == "2")
                    {
                        MessageBox.Show("Cliente possui mais de 1 titulo vencido");
                    }
                    else if (resposta["credito"].ToString() == "3")
                    {
                        MessageBox.Show("Cliente possui 1 cheque devolvido");
                    }
                    else if (resposta["credito"].ToString() == "4")
                    {
                        MessageBox.Show("Cliente possui mais de 1 cheque devolvido");
                    }

                    // Chama método para validar se a loja multiponto está ativada
                    try
                    {
                        // Any failure here is swallowed twice: RetornaValorConsulta returns "" on
                        // error, and the empty catch stops any other exception from breaking the
                        // row loop.
                        string consul = "select F_MULTI_PONTO_ATIVADO(:p_empresa, :p_filial, :p_cliente) from dual";
                        RetornaValorConsulta(consul,
                            new System.Data.OracleClient.OracleParameter("p_empresa", _empresa),
                            new System.Data.OracleClient.OracleParameter("p_filial", _filial),
                            new System.Data.OracleClient.OracleParameter("p_cliente", cliente));
                    }
                    catch
                    { }
                }

                // This runs only when the read loop finishes without an exception. ValidaDesconto
                // is reset for every order type except the bonus one.
                if (!RBBonificado.Checked)
                {
                    ValidaDesconto = false;
                }
            }
            catch (Exception er)
            {
                // After the error message, execution continues through disposal and the
                // price-table default below, and then the product combo is still refreshed.
                MessageBox.Show("Erro: " + er);

                cmd.Dispose();
                conexao.Dispose();
                conexao.Close();
            }
            cmd.Dispose();
            conexao.Dispose();
            conexao.Close();

            // A null SelectedValue throws on ToString and lands in the catch. Both that case and
            // an empty value set the price table to "0".
            try
            {
                if (cbTabelaPreco.SelectedValue.ToString().Length == 0)
                {
                    cbTabelaPreco.SelectedValue = "0";
                }
            }
            catch
            {
                cbTabelaPreco.SelectedValue = "0";
            }

            // Alimenta a combo de consulta de produtos com a nova lista de produtos baseado no filtro do cliente
            _cpfCnpj = pdCPFCNPJ.Text;
            // _cpfCnpj must be assigned before this call, because the product combo is rebuilt
            // with a filter based on the customer's document.
            AlimentaComboConsultaProduto();
        }
        
        /// <summary>
        /// Fetches the product typed in pdProduto and fills the unit, price, description and stock
        /// fields, plus the shared cost, origin price and stock values. Unlike VerificarProduto, it
        /// does not resolve barcodes, does not check the representative, and does not load weights,
        /// stock branch, image or observation.
        /// </summary>
        private void ChecarProduto()
        {
            // The first checked radio button sets the order type: bonus gives 5, quote gives 3,
            // loyalty gives 6, and anything else gives 0. The procedure receives this value as
            // p_tipo_pedido.
            if (RBBonificado.Checked)
            {
                _tipoPedido = 5;
            }
            else if (RBOrcamento.Checked)
            {
                _tipoPedido = 3; // (Orçamento - Varejo)
            }
            else if (RBFidelidade.Checked)
            {
                _tipoPedido = 6;
            }
            else _tipoPedido = 0;

            // Without a price table the method stops before any query runs.
            if (cbTabelaPreco.SelectedValue.ToString().Length == 0)
            {
                MessageBox.Show("Favor informar a tabela de preço");
                cbTabelaPreco.Focus();
                return;
            }

            if (pdProduto.Text.Length > 0)
            {
                var situacaoRetorno = 0;
                try
                {
                    System.Data.OracleClient.OracleConnection conexao = Classe.ConexaoBanco();

                    System.Data.OracleClient.OracleCommand cmd = Classe.ConexaoComando("pkgBelvebex.Dorriria_pedido");
                    cmd.Connection = conexao;
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;
                    cmd.Parameters.Add("p_empresa", System.Data.OracleClient.OracleType.Number, 5).Value = _empresa;
                    cmd.Parameters.Add("p_filial", System.Data.OracleClient.OracleType.Number, 5).Value = _filial;
                    cmd.Parameters.Add("p_produto", System.Data.OracleClient.OracleType.VarChar, 20).Value = pdProduto.Text;
                    cmd.Parameters.Add("p_repres", System.Data.OracleClient.OracleType.Number, 20).Value = cbRepres.SelectedValue;
                    cmd.Parameters.Add("p_tabela_preco", System.Data.OracleClient.OracleType.Number, 20).Value = cbTabelaPreco.SelectedValue;
                    cmd.Parameters.Add("p_tipo_pedido", System.Data.OracleClient.OracleType.Number, 5).Value = _tipoPedido;
                    // When no customer is loaded, 0 is sent as the customer code.
                    if (pdCodigoCliente.Text.Length > 0)
                    {
                        cmd.Parameters.Add("p_cliente", System.Data.OracleClient.OracleType.Number, 20).Value = pdCodigoCliente.Text;
                    }
                    else
                    {
                        cmd.Parameters.Add("p_cliente", System.Data.OracleClient.OracleType.Number, 20).Value = 0;
                    }
                    cmd.Parameters.Add("cursor_produto", System.Data.OracleClient.OracleType.Cursor).Direction = System.Data.ParameterDirection.Output;

                    try
                    {
                        conexao.Open();
                        System.Data.OracleClient.OracleDataReader resposta = Classe.DBReader();
                        resposta = cmd.ExecuteReader();

                        // Each row overwrites the form-level fields. valorCusto, estoqueAtual and
                        // valorOrigem are set only when their parse succeeds, so an unparsable
                        // column leaves the value from the previous product in place.
                        while (resposta.Read())
                        {
                            double precoProduto = 0;

                            // An unparsable price stays 0. The format uses the current culture's
                            // separators; for example 1234.5 shows as 1,234.50000 under a culture
                            // that groups with commas.
                            try { precoProduto = Convert.ToDouble(resposta["preco_produto"].ToString()); } catch { }

                            codigoProduto = resposta["produto"].ToString();
                            pdUnidade.Text = resposta["unidade"].ToString();
                            pdPrecoUnitario.Text = precoProduto.ToString("###,###,##0.00000");
                            descProduto = resposta["desc_produto"].ToString();
                            pdDescProduto.Text = resposta["desc_produto"].ToString();
                            permiteVendaSemEstoque = resposta["permite_venda_sem_estoque"].ToString();
                            try { valorCusto = Convert.ToDouble(resposta["valor_custo"].ToString()); }
                            catch
                            { }
                            try
                            {
                                estoqueAtual = Convert.ToDouble(resposta["qtde_em_estoque"].ToString());
                                pdEstoqueAtual.Text = estoqueAtual.ToString();
                            }
                            catch
                            { }
                            try { valorOrigem = Convert.ToDouble(resposta["preco_produto"].ToString()); }
                            catch
                            { }
                            // The status column is parsed without a local catch. A bad value goes
                            // to the catch below, which shows the error.
                            situacaoRetorno = Convert.ToInt32(resposta["situacao_retorno"].ToString());

                        }
                    }
                    catch (Exception er)
                    {
                        MessageBox.Show("Erro: " + er);

                        cmd.Dispose();
                        conexao.Dispose();
                        conexao.Close();
                    }
                    cmd.Dispose();
                    conexao.Dispose();
                    conexao.Close();

                    // Alimenta a tabela de lote se necessitar
                    if (_mostraLote == "S")
                    {
                        // Lots are loaded after the connection is closed, and only when
                        // _mostraLote is "S".
                        AlimentaTabelaLote(pdProduto.Text);
                    }
                }
                catch
                { }

                // situacaoRetorno stays 0 unless a row supplied it, and errors caught above also
                // leave it at 0. Codes 1, 2 and 3 each show a message; any positive code returns
                // focus to the product box.
                if (situacaoRetorno > 0)
                {
                    if (situacaoRetorno == 1)
                    {
                        MessageBox.Show("Produto não cadastrado");
                    }
                    else if (situacaoRetorno == 2)
                    {
                        MessageBox.Show("Produto em falta no estoque");
                    }
                    else if (situacaoRetorno == 3)
                    {
                        MessageBox.Show("Produto sem preço cadastrado");
                    }
                    pdProduto.Focus();
                }
            }
        }

        /// <summary>
        /// Loads a product the same way as ChecarProduto, but it also resolves barcodes and loads
        /// weights, stock branch, image and observation. With p_controle_item 0 the visible code,
        /// unit, price, description and stock fields are filled; with any other value only the
        /// form-level values are refreshed. The kit expansion calls it with 0.
        /// </summary>
        private void VerificarProduto(string p_produto, int p_controle_item)
        {
            if (RBBonificado.Checked)
            {
                _tipoPedido = 5;
            }
            else if (RBOrcamento.Checked)
            {
                _tipoPedido = 3; // (Orçamento - Varejo)
            }
            else if (RBFidelidade.Checked)
            {
                _tipoPedido = 6;
            }
            else _tipoPedido = 0;

            try
            {
                // A representative is required. A null SelectedValue throws on ToString, and the
                // catch shows the same message.
                if (cbRepres.SelectedValue.ToString().Length == 0)
                {
                    MessageBox.Show("Favor informar o representante");
                    cbRepres.Focus();
                    return;
                }
            }
            catch
            {
                MessageBox.Show("Favor informar o representante");
                cbRepres.Focus();
                return;
            }

            // The length checked is pdProduto's, not p_produto's. Text longer than 11 characters,
            // such as a 13-digit barcode, is looked up by product barcode or, when that is null,
            // the master barcode. A match replaces p_produto; no match keeps the typed text.
            if (pdProduto.Text.Length > 11)
            {
                // Verifica o tipo de cogido que esta inserido, caso seja inserido um codigo de barras, retorna o codigo do produto
                string codigoProduto = "";

                try
                {
                    string sqlCodigoPrincipal = "select produto "
                                                + " from v_enge_produto_cadastro "
                                                + " where empresa = :p_empresa and nvl(cod_barra_produto, cod_barra_prod_mestre) = :p_codigo_barra";

                    codigoProduto = RetornaValorConsulta(sqlCodigoPrincipal,
                        new System.Data.OracleClient.OracleParameter("p_empresa", _empresa),
                        new System.Data.OracleClient.OracleParameter("p_codigo_barra", pdProduto.Text));
                }
                catch
                {
                    codigoProduto = "";
                }

                if (codigoProduto.Length > 0)
                {
                    p_produto = codigoProduto;
                }
            }
            // obs is declared here so the check after the query can tell whether any observation
            // was found and clear the box when none was.
            string obs = "";

            if (cbTabelaPreco.SelectedValue.ToString().Length == 0)
            {
                MessageBox.Show("Favor informar a tabela de preço");
                cbTabelaPreco.Focus();
                return;
            }

            if (p_produto.Length > 0)
            {
                var situacaoRetorno = 0;
                try
                {
                    System.Data.OracleClient.OracleConnection conexao = Classe.ConexaoBanco();

                    System.Data.OracleClient.OracleCommand cmd = Classe.ConexaoComando("pkgBelvebex.Dorriria_pedido");
                    cmd.Connection = conexao;
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;
                    cmd.Parameters.Add("p_empresa", System.Data.OracleClient.OracleType.Number, 5).Value = _empresa;
                    cmd.Parameters.Add("p_filial", System.Data.OracleClient.OracleType.Number, 5).Value = _filial;
                    cmd.Parameters.Add("p_produto", System.Data.OracleClient.OracleType.VarChar, 20).Value = p_produto;
                    cmd.Parameters.Add("p_repres", System.Data.OracleClient.OracleType.Number, 20).Value = cbRepres.SelectedValue;
                    cmd.Parameters.Add("p_tabela_preco", System.Data.OracleClient.OracleType.Number, 20).Value = cbTabelaPreco.SelectedValue;
                    cmd.Parameters.Add("p_tipo_pedido", System.Data.OracleClient.OracleType.Number, 5).Value = _tipoPedido;
                    if (pdCodigoCliente.Text.Length > 0)
                    {
                        cmd.Parameters.Add("p_cliente", System.Data.OracleClient.OracleType.Number, 20).Value = pdCodigoCliente.Text;
                    }
                    else
                    {
                        cmd.Parameters.Add("p_cliente", System.Data.OracleClient.OracleType.Number, 20).Value = 0;
                    }
                    cmd.Parameters.Add("cursor_produto", System.Data.OracleClient.OracleType.Cursor).Direction = System.Data.ParameterDirection.Output;

                    try
                    {
                        conexao.Open();
                        System.Data.OracleClient.OracleDataReader resposta = Classe.DBReader();
                        resposta = cmd.ExecuteReader();

                        while (resposta.Read())
                        {
                            double precoProduto = 0;

                            try { precoProduto = Convert.ToDouble(resposta["preco_produto"].ToString()); } catch { }
                            // With a non-zero control value, the field codigoProduto is not
                            // assigned here. The image lookup below then uses the code left by an
                            // earlier lookup.
                            if (p_controle_item == 0)
                            {
                                codigoProduto = resposta["produto"].ToString();
                                pdUnidade.Text = resposta["unidade"].ToString();
                                pdPrecoUnitario.Text = precoProduto.ToString("###,###,##0.00000");
                                descProduto = resposta["desc_produto"].ToString();
                                pdDescProduto.Text = resposta["desc_produto"].ToString();
                            }
                            permiteVendaSemEstoque = resposta["permite_venda_sem_estoque"].ToString();
                            try { valorCusto = Convert.ToDouble(resposta["valor_custo"].ToString()); }
                            catch
                            { }
                            try
                            {
                                estoqueAtual = Convert.ToDouble(resposta["qtde_em_estoque"].ToString());
                                if (p_controle_item == 0)
                                {
                                    pdEstoqueAtual.Text = estoqueAtual.ToString();
                                }
                            }
                            catch
                            { }
                            try { valorOrigem = Convert.ToDouble(resposta["preco_produto"].ToString()); }
                            catch
                            { }
                            try
                            {
                                // Missing or unparsable weights become 0 rather than keeping the
                                // previous product's value.
                                pesobruto = Convert.ToDouble(resposta["peso_bruto"].ToString());
                            }
                            catch
                            {
                                pesobruto = 0;
                            }
                            try
                            {
                                pesoliquido = Convert.ToDouble(resposta["peso_liquido"].ToString());
                            }
                            catch
                            {
                                pesoliquido = 0;
                            }
                            try
                            {
                                // A missing or non-numeric stock branch falls back to the form's
                                // own branch.
                                _filialEstoque = Convert.ToInt32(resposta["filial_estoque"].ToString());
                            }
                            catch
                            {
                                _filialEstoque = _filial;
                            }

                            // Like ChecarProduto, this parse has no local catch, and a failure
                            // reaches the message-showing catch.
                            situacaoRetorno = Convert.ToInt32(resposta["situacao_retorno"].ToString());
                            // The image is refilled into ds.Tables["produto"]. The binding uses
                            // the column alias "imagem" from that query.
                            buscaimagemproduto(codigoProduto);
                            this.FiguraProduto.DataSource = ds.Tables["produto"];
                            this.FiguraProduto.DataField = "imagem";
                            //valida se tem observacao para ser mostrada no pedido                                 
                            try
                            {
                                // The observation is read for p_produto, which may already be the
                                // code resolved from a barcode.
                                string sqlObs = "select obs "
                                                            + " from v_enge_produto_cadastro "
                                                            + " where empresa = :p_empresa and produto = :p_produto";

                                obs = RetornaValorConsulta(sqlObs,
                                    new System.Data.OracleClient.OracleParameter("p_empresa", _empresa),
                                    new System.Data.OracleClient.OracleParameter("p_produto", p_produto));
                            }

                            catch
                            {
                                obs = "";
                            }
                            // Only a non-empty observation is written. An empty one is cleared
                            // after the loop, so the previous product's note never stays.
                            if (obs.Length > 0)
                            {
                                pdObsProduto.Text = obs;
                            }

                        }
                    }
                    catch (Exception er)
                    {
                        MessageBox.Show("Erro: " + er);

                        cmd.Dispose();
                        conexao.Dispose();
                        conexao.Close();
                    }
                    cmd.Dispose();
                    conexao.Dispose();
                    conexao.Close();

                    // Alimenta a tabela de lote se necessitar
                    if (_mostraLote == "S" && _loteProduto.Length == 0)
                    {
                        // Lots are loaded only when no lot has been chosen yet, so an existing
                        // _loteProduto is kept.
                        AlimentaTabelaLote(p_produto);
                    }
                }
                catch
                { }

                // Here code 2 gets no message, unlike ChecarProduto. Any positive code still
                // returns focus to the product box.
                if (situacaoRetorno > 0)
                {
                    if (situacaoRetorno == 1)
                    {
                        MessageBox.Show("Produto não cadastrado");
                    }
                    else if (situacaoRetorno == 3)
                    {
                        MessageBox.Show("Produto sem preço cadastrado");
                    }
                    pdProduto.Focus();
                }
                // tratamento das observacoes
                if (obs.Length == 0)
                    pdObsProduto.Text = "";
                // The extras label, valorAdicionais and the observation combo are reset each time
                // a product is looked up.
                lblAdicionais.Text = "___";
                valorAdicionais = 0;
                cbObs.SelectedValue = -1;
            }
        }

        /// <summary>
        /// Replaces the rows of ds.Tables["produto"] with the master image of one product. Fill
        /// appends to an existing table, so clearing first keeps only the current product's rows.
        /// The empty catch covers the first call, when the table does not exist yet and Fill
        /// creates it.
        /// </summary>
        private void buscaimagemproduto(string p_produto)
        {
            System.Data.OracleClient.OracleConnection conexao;
            conexao = Classe.ConexaoBanco();
            string texto = "";

            try
            {
                ds.Tables["produto"].Clear();
            }
            catch
            { }
            /********************** PESQUISA O PRODUTO********************************************/
            texto = " select a.imagem_mestre imagem "
                + " from v_enge_produto_cadastro a "
                + " where a.empresa = :p_empresa and a.produto  = :p_produto";
            try
            {
                conexao.Open();
                System.Data.OracleClient.OracleDataAdapter cons;
                cons = new System.Data.OracleClient.OracleDataAdapter(texto, conexao);
                cons.SelectCommand.Parameters.Add("p_empresa", System.Data.OracleClient.OracleType.Number, 5).Value = _empresa;
                cons.SelectCommand.Parameters.Add("p_produto", System.Data.OracleClient.OracleType.VarChar, 20).Value = p_produto;
                cons.Fill(ds, "produto");
                conexao.Close();
                // The binding is set once for each row returned. With no rows it is not set here.
                for (int i = 0; i <= (ds.Tables["produto"].Rows.Count - 1); i++)
                {
                    this.FiguraProduto.DataSource = ds.Tables["produto"];
                    this.FiguraProduto.DataField = "imagem";
                }
            }
            catch (Exception er)
            {
                conexao.Close();
                conexao.Dispose();
                MessageBox.Show(er.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
            finally
            {
                // The finally block closes and disposes the connection after both success and
                // error.
                conexao.Close();
                conexao.Dispose();
            }
        }

        /// <summary>
        /// Runs a parameterised query and returns the first column of the first row as text. No
        /// row, a DB null and any exception all give "", so callers cannot tell them apart. Every
        /// caller treats "" as "not found".
        /// </summary>
        private string RetornaValorConsulta(string texto, params System.Data.OracleClient.OracleParameter[] parametros)
        {
            System.Data.OracleClient.OracleConnection conexao = Classe.ConexaoBanco();
            System.Data.OracleClient.OracleCommand cmd = Classe.ConexaoComando(texto);
            cmd.Connection = conexao;
            foreach (System.Data.OracleClient.OracleParameter parametro in parametros)
            {
                cmd.Parameters.Add(parametro);
            }

            try
            {
                conexao.Open();
                object valor = cmd.ExecuteScalar();
                if (valor == null || valor == DBNull.Value)
                {
                    return "";
                }
                return valor.ToString();
            }
            catch
            {
                return "";
            }
            finally
            {
                cmd.Dispose();
                conexao.Close();
                conexao.Dispose();
            }
        }

        /// <summary>
        /// Computes the item value from quantity, unit price and item discount, and shows it with
        /// two decimals. For quantity 3, price 9.99 and discount 15 the factor is 0.85: billing "C"
        /// rounds 8.4915 up to 8.50 and gives 25.50, while other billing modes give 25.4745, shown
        /// as 25.47.
        /// </summary>
        private void CalculaValorUnitario()
        {
            double val1 = 0;
            double val2 = 0;
            double valor = 0;
            double desconto = 0;

            try
            {
                // An empty or unparsable quantity counts as 0.
                if (pdQtde.Text.Length > 0)
                {
                    val1 = Convert.ToDouble(pdQtde.Text);
                }
            }
            catch
            { }

            if (pdDescontoItem.Text.Length > 0)
            {
                // The discount parse has no catch, so non-numeric text throws to the caller. A
                // discount of 100 gives a factor of 0, which fails the check below and leaves the
                // full value.
                desconto = Convert.ToDouble(pdDescontoItem.Text);
                desconto = (100 - desconto) / 100;
            }

            if (pdPrecoUnitario.Text.Length > 0)
            {
                try
                {
                    val2 = Convert.ToDouble(pdPrecoUnitario.Text);
                }
                catch
                {
                    val2 = 0;
                }
            }

            valor = val1 * val2;

            if (desconto > 0)
            {
                if (cbFaturar.SelectedValue.ToString() == "C")
                {
                    valor = val1 * arredondar(val2 * desconto, 2, 0);
                }
                else
                {
                    valor = valor * desconto;
                }
            }

            pdValorItem.Text = valor.ToString("###,###,##0.00");
        }

        /// <summary>
        /// Rounds to the given number of decimals. With ceilOrFloor 0 it rounds up, otherwise down.
        /// The value is scaled through decimal so that, for example, 8.4915 with 2 places becomes
        /// exactly 849.15 before taking the ceiling (850, giving 8.50) or the floor (849, giving
        /// 8.49). Negative values round toward positive infinity for the ceiling, so -1.234 becomes
        /// -1.23.
        /// </summary>
        private double arredondar(double valor, int casas, int ceilOrFloor)
        {
            double b = valor;
            b = (double)((decimal)b * (decimal)Math.Pow(10, casas));

            if (ceilOrFloor == 0)
                b = Math.Ceiling(b);
            else
                b = Math.Floor(b);

            b = b / Math.Pow(10, casas);
            return b;
        }

        #endregion

        #region Eventos

        /// <summary>
        /// Validates the typed product and adds it to the order. The entry values are copied into
        /// the form-level fields first, so every add path sees the same values.
        /// </summary>
        private void btAddProduto_Click(object sender, EventArgs e)
        {
            UnidadeProduto = pdUnidade.Text;
            QtdeProduto = pdQtde.Text;
            PrecoUnitarioProduto = pdPrecoUnitario.Text;
            ValorItemProduto = pdValorItem.Text;
            PercDescontoProduto = pdDescontoItem.Text;
            PercICMSProduto = "0";
            PercIPIProduto = "0";
            sequenciaItem = 0;
            OrdemCompra = "";
            //00056 - 18/02/2020 - Corrige valor unitário calculado para descontos inseridos
            //00056 - 18/02/2020 - Corrige múltiplos itens sendo inseridos, mesmo quando duplicados
            double val1 = 0;
            double val2 = 0;
            double val3 = 0;
            double val4 = 0;

            // Rows are scanned from index 1 and column 1 is compared with the typed code. Each
            // match asks for confirmation: No cancels the whole add, Yes keeps scanning, so
            // several matching rows ask several times. Cells that throw on ToString are skipped.
            for (int row = 1; row < fg.Rows.Count; row++)
            {
                try
                {
                    if (fg[row, 1].ToString() == pdProduto.Text)
                    {
                        System.Windows.Forms.DialogResult dialogResult = System.Windows.Forms.DialogResult.No;

                        dialogResult =
                            MessageBox.Show(
                                "Produto já inserido anteriormente, continuar o cadastro? ",
                                "Adicionar produto",
                                System.Windows.Forms.MessageBoxButtons.YesNo,
                                System.Windows.Forms.MessageBoxIcon.Question,
                                System.Windows.Forms.MessageBoxDefaultButton.Button1);

                        if (dialogResult == System.Windows.Forms.DialogResult.No)
                        {
                            return;
                        }
                    }
                }
                catch
                {}
            }
            try
            {
                if (pdQtde.Text.Length > 0)
                {
                    val4 = Convert.ToDouble(pdQtde.Text);
                }
            }
            catch
            { }

            // The quantity must parse to a non-zero number. Negative quantities pass this check.
            if (val4 == 0)
            {
                MessageBox.Show("Favor digitar a quantidade para o produto");
                pdQtde.Focus();
                return;
            }

            try
            {
                val1 = Convert.ToDouble(PrecoUnitarioProduto);
            }
            catch
            {
                val1 = 0;
            }

            if (val1 == 0)
            {
                MessageBox.Show("Favor digitar o preço para o produto");
                pdPrecoUnitario.Focus();
                return;
            }

            // A typed discount replaces PrecoUnitarioProduto with the discounted unit price, using
            // the same rounding rule as CalculaValorUnitario. For example, 9.99 with 15% under
            // billing "C" becomes 8.5. The text follows the current culture.
            if (pdDescontoItem.Text.Length > 0)
            {
                val2 = Convert.ToDouble(pdDescontoItem.Text);
                val2 = (100 - val2) / 100;

                if (cbFaturar.SelectedValue.ToString() == "C")
                {
                    val3 = arredondar(val1 * val2, 2, 0);
                }
                else
                {
                    val3 = val1 * val2;
                }

                PrecoUnitarioProduto = System.Convert.ToString(val3);
            }

            GravarItem = "I";

            //valida se produto é um kit 
            string textokit;
            // The product is a kit only when its master flag is "S" and enge_kit holds a kit code
            // for this company and branch; a null flag reads as "N". Because RetornaValorConsulta
            // returns "" on failure, a failed lookup treats the product as a plain item.
            textokit = "select to_char(nvl(kit, 'N')) from enge_produto_mestre where empresa = :p_empresa and codigo = :p_produto";

            string temkit = RetornaValorConsulta(textokit,
                new System.Data.OracleClient.OracleParameter("p_empresa", _empresa),
                new System.Data.OracleClient.OracleParameter("p_produto", pdProduto.Text));
            string codigoKit = "";
            string descontoKit = "";

            if (temkit == "S")
            {
                textokit = "select to_char(codigo_kit) from enge_kit "
                            + " where empresa = :p_empresa and filial = :p_filial"
                            + " and produto = :p_produto";

                codigoKit = RetornaValorConsulta(textokit,
                    new System.Data.OracleClient.OracleParameter("p_empresa", _empresa),
                    new System.Data.OracleClient.OracleParameter("p_filial", _filial),
                    new System.Data.OracleClient.OracleParameter("p_produto", pdProduto.Text));

                if (codigoKit.Length > 0)
                {
                    textokit = "select to_char(desconto) from enge_kit "
                                + " where empresa = :p_empresa and filial = :p_filial"
                                + " and produto = :p_produto";

                    descontoKit = RetornaValorConsulta(textokit,
                        new System.Data.OracleClient.OracleParameter("p_empresa", _empresa),
                        new System.Data.OracleClient.OracleParameter("p_filial", _filial),
                        new System.Data.OracleClient.OracleParameter("p_produto", pdProduto.Text));

                }
            }

            // The kit line itself is not added: only its components are. Their quantities are
            // multiplied in SQL, so a component quantity of 2 in a kit ordered 3 times becomes 6.
            // The connection is opened outside the try, so a failure to open propagates out of the
            // handler.
            if (codigoKit.Length > 0)
            {
                System.Data.OracleClient.OracleConnection conexao;
                conexao = Classe.ConexaoBanco();
                conexao.Open();
                System.Data.OracleClient.OracleCommand cmd = Classe.ConexaoComando("select produto,  qtde * :p_qtde qtde, valor_item " +
                                                                                    " from enge_produto_kit where empresa = :p_empresa and filial = :p_filial and codigo_kit = :p_codigo_kit");
                cmd.Connection = conexao;
                cmd.Parameters.Add("p_qtde", System.Data.OracleClient.OracleType.Number).Value = val4;
                cmd.Parameters.Add("p_empresa", System.Data.OracleClient.OracleType.Number, 5).Value = _empresa;
                cmd.Parameters.Add("p_filial", System.Data.OracleClient.OracleType.Number, 5).Value = _filial;
                cmd.Parameters.Add("p_codigo_kit", System.Data.OracleClient.OracleType.VarChar, 20).Value = codigoKit;
                // The item discount typed for the kit is applied to each component.
                string descontoItemKit = pdDescontoItem.Text;
                try
                {
                    System.Data.OracleClient.OracleDataReader resposta = Classe.DBReader();
                    resposta = cmd.ExecuteReader();

                    while (resposta.Read())
                    {
                        // Each component is written into the entry fields because AdicionaItemKit
                        // reads its values from them: its code, description and unit from its own
                        // lookup, its value from its quantity and kit price.
                        pdProduto.Text = resposta["produto"].ToString();
                        // This lookup must run before the kit quantity and price are written
                        // below, because it overwrites the price field with the product's own
                        // price.
                        VerificarProduto(pdProduto.Text, 0);
                        pdQtde.Text = resposta["qtde"].ToString();
                        pdPrecoUnitario.Text = resposta["valor_item"].ToString();
                        pdDescontoItem.Text = descontoItemKit;
                        CalculaValorUnitario();

                        // AdicionaItemKit clears the entry fields, including the item discount,
                        // which is why the discount was saved before the loop and is restored on
                        // each pass. A component with zero quantity or price is reported and
                        // skipped, and the loop continues.
                        AdicionaItemKit();

                    }
                }
                catch (Exception er)
                {
                    MessageBox.Show("Erro: " + er);
                }
                cmd.Dispose();
                conexao.Close();
                conexao.Dispose();
                if (descontoKit.Length > 0)
                {
                    // The kit's own discount goes into the order-level discount field after all
                    // components have been added, and only when enge_kit has one.
                    pdDesconto.Text = descontoKit;
                }
            }

            if (codigoKit.Length == 0)
            {
                if (_mostraLote == "S")
                {
                    var x = 0;
                    _semlotes = false;
                    // The loop relies on _qtdeLoteUsado, _numerodelotes or _semlotes changing
                    // between calls. x caps it at _numerodelotes + 1 calls; with 2 lots, for
                    // example, at most 3 calls run.
                    while (_qtdeLoteUsado < val4 && _numerodelotes >= x && _semlotes == false)
                    {
                        AdicionaItemPedido();
                        x++;
                    }
                }
                else
                {
                    AdicionaItemPedido();
                }
            }

            pdPercDesconto.Text = pdPercDesconto.Text;

            pdProduto.Text = "";
            pdDescProduto.Text = "";
            pdUnidade.Text = "";
            pdQtde.Text = "";
            pdPrecoUnitario.Text = "";
            pdValorItem.Text = "";
            pdDescontoItem.Text = "";
            // _qtdeLoteUsado is reset so the next product's lot loop starts from zero.
            _qtdeLoteUsado = 0;
            pdEstoqueAtual.Text = "";
            this.FiguraProduto.Image = null;
            pdObsProduto.Text = "";
            lblAdicionais.Text = "___";
            valorAdicionais = 0;
            pdProduto.Focus();
        }

        /// <summary>
        /// Adds the component currently in the entry fields. It repeats the price, discount and lot
        /// steps of the add button without the duplicate check or kit lookup. It clears the same
        /// entry fields, but it leaves the observation, extras label and extras value as they are.
        /// </summary>
        private void AdicionaItemKit()
        {
            UnidadeProduto = pdUnidade.Text;
            QtdeProduto = pdQtde.Text;
            PrecoUnitarioProduto = pdPrecoUnitario.Text;
            ValorItemProduto = pdValorItem.Text;
            PercDescontoProduto = pdDescontoItem.Text;
            PercICMSProduto = "0";
            PercIPIProduto = "0";
            sequenciaItem = 0;
            OrdemCompra = "";

            //00056 - 18/02/2020 - Corrige valor unitário calculado para descontos inseridos
            double val1 = 0;
            double val2 = 0;
            double val3 = 0;
            double val4 = 0;

            try
            {
                if (pdQtde.Text.Length > 0)
                {
                    val4 = Convert.ToDouble(pdQtde.Text);
                }
            }
            catch
            { }

            // An early return leaves the entry fields filled. In the kit loop, the next component
            // overwrites them.
            if (val4 == 0)
            {
                MessageBox.Show("Favor digitar a quantidade para o produto");
                pdQtde.Focus();
                return;
            }

            try
            {
                val1 = Convert.ToDouble(PrecoUnitarioProduto);
            }
            catch
            {
                val1 = 0;
            }

            if (val1 == 0)
            {
                MessageBox.Show("Favor digitar o preço para o produto");
                pdPrecoUnitario.Focus();
                return;
            }

            if (pdDescontoItem.Text.Length > 0)
            {
                val2 = Convert.ToDouble(pdDescontoItem.Text);
                val2 = (100 - val2) / 100;

                if (cbFaturar.SelectedValue.ToString() == "C")
                {
                    val3 = arredondar(val1 * val2, 2, 0);
                }
                else
                {
                    val3 = val1 * val2;
                }

                // This string becomes the unit price used by the item adds below. The discount
                // stays in PercDescontoProduto as typed.
                PrecoUnitarioProduto = System.Convert.ToString(val3);
            }

            GravarItem = "I";
            if (_mostraLote == "S")
            {
                var x = 0;
                _semlotes = false;
                // This is the same lot loop as the add button's, with the same limit of
                // _numerodelotes + 1 calls.
                while (_qtdeLoteUsado < val4 && _numerodelotes >= x && _semlotes == false)
                {
                    AdicionaItemPedido();
                    x++;
                }
            }
            else
            {
                AdicionaItemPedido();
            }

            pdPercDesconto.Text = pdPercDesconto.Text;

            pdProduto.Text = "";
            pdDescProduto.Text = "";
            pdUnidade.Text = "";
            pdQtde.Text = "";
            pdPrecoUnitario.Text = "";
            pdValorItem.Text = "";
            pdDescontoItem.Text = "";
            // Resetting _qtdeLoteUsado lets the next kit component's lot loop start from zero.
            _qtdeLoteUsado = 0;
            pdEstoqueAtual.Text = "";
            this.FiguraProduto.Image = null;
            pdProduto.Focus();
        }

        #endregion
    }
}
