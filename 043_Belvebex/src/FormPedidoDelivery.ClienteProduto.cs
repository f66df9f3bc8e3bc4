/*
 * Handles the customer and product part of a delivery order form, with the form's text boxes and
 * combos as the channel between steps. ConsultaCliente fills the customer fields from a stored
 * procedure and then refreshes the product combo. ChecarProduto and VerificarProduto look up a
 * product through another stored procedure and store its unit, price, cost, stock and weights in
 * form-level fields. CalculaValorUnitario turns quantity, price and discount into the line value.
 * btAddProduto_Click validates the entry and then either adds the item, once or once per lot, or
 * expands a kit by feeding each component through VerificarProduto, CalculaValorUnitario and
 * AdicionaItemKit in that order.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using ClasseBelvebex;
using ZXing;
using ZXing.Common;
using ZXing.QrCode;
using System.Net.Http;
using System.Net.Http.Headers;
using Newtonsoft.Json;
using C1.Win.C1FlexGrid;
using DevExpress.XtraBars;
using Font = System.Drawing.Font;
using Image = System.Drawing.Image;
using C1.Win.C1Command;

namespace Belvebex
{
    public partial class FormPedidoDelivery : Form
    {
        /// <summary>
        /// Loads one customer into the header fields by code or CPF/CNPJ. When codigo is empty, -1
        /// is sent as the customer number rather than an empty value, and cpfCNPJ is passed as
        /// given.
        /// </summary>
        private void ConsultaCliente(string codigo, string cpfCNPJ)
        {
            string oraQueryCliente = "-1";
            if (codigo.Length > 0)
            {
                oraQueryCliente = codigo;
            }
            // Fields are blanked and the city reset to the company's city first, so a lookup that
            // returns no row leaves an empty customer. pdCPFCNPJ is not cleared, so the typed
            // document survives an empty result.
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
            pdComplemento.Text = "";
            CbCidade.SelectedValue = cidadeEmpresa;

                OracleConnection conn = Classe.ConexaoBanco();
                OracleCommand cmd = Classe.ConexaoComando("pkgBelvebex.Belvebex_clientes");
                cmd.Connection = conn;
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                cmd.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                cmd.Parameters.Add("p_cliente", OracleType.Number, 10).Value = oraQueryCliente;
                cmd.Parameters.Add("p_cpf_cnpj", OracleType.VarChar, 20).Value = cpfCNPJ;
                // The procedure returns its rows through this output ref cursor, which
                // ExecuteReader below reads as an ordinary result set.
                cmd.Parameters.Add("cursor_cliente", OracleType.Cursor).Direction = ParameterDirection.Output;
                try
                {
                    conn.Open();
                    OracleDataReader reader = Classe.DBReader();
                    reader = cmd.ExecuteReader();


                    // Each row overwrites every field, so with several rows the last one wins, and
                    // the credit warnings and the multi-point query run once per row.
                    while (reader.Read())
                    {
                        pdNomeCliente.Text = reader["nome"].ToString();
                        pdEndereco.Text = reader["endereco"].ToString();
                        pdNumeroEndereco.Text = reader["numero"].ToString();
                        pdCPFCNPJ.Text = reader["cpf_cnpj"].ToString();
                        pdDDDFone.Text = reader["ddd_fone"].ToString();
                        pdFone.Text = reader["fone"].ToString();
                        pdBairro.Text = reader["bairro"].ToString();
                        pdCodigoCliente.Text = reader["codigo"].ToString();
                        pdInscEstadual.Text = reader["insc_estadual"].ToString();
                        pdEmail.Text = reader["e_mail"].ToString();
                        pdCEP.Text = reader["cep"].ToString();
                        pdComplemento.Text = reader["complemento"].ToString();
                        CbCidade.SelectedValue = reader["cidade"].ToString();
                        cbFormaPagto.SelectedValue = reader["condicao_pagto"].ToString();
                        pdPrazos.Text = reader["prazo_pagto"].ToString();
                        // An empty representative keeps the current selection. If assigning the
                        // returned code throws, the main representative is selected instead.
                        if (reader["repres"].ToString().Length > 0)
                        {
                            try
                            {
                                cbRepres.SelectedValue = reader["repres"].ToString();
                            }
                            catch
                            {
                                cbRepres.SelectedValue = _representantePrincipal;
                            };
                        }

                        reader["comissao"].ToString();
                        // Convert.ToInt32 throws on an empty or non-numeric tabela_preco. Control
                        // then jumps to the error message below, and the remaining columns of that
                        // row are not read.
                        cbTabelaPreco.SelectedValue = Convert.ToInt32(reader["tabela_preco"].ToString());
                        string credito = reader["credito"].ToString();
                        // Credit codes 1 to 4 each show their own warning. Any other value,
                        // including an empty one, shows nothing.
                        if (credito == "1")
                        {
                            MessageBox.Show("Cliente possui 1 titulo vencido");
                        }
                        else if (credito == "2")
                        {
                            MessageBox.Show("Cliente possui mais de 1 titulo vencido");
                        }
                        else if (credito == "3")
                        {
                            MessageBox.Show("Cliente possui 1 cheque devolvido");
                        }
                        else if (credito == "4")
                        {
                            MessageBox.Show("Cliente possui mais de 1 cheque devolvido");
                        }
                        // Errors from this query are swallowed, so they never stop the customer
                        // load.
                        try
                        {
                            string seleMulit = "select F_MULTI_PONTO_ATIVADO(" + _empresa + ", " + _filial + ", :p_cliente) from dual";

                            RetornaValorConsulta(seleMulit, new OracleParameter("p_cliente", OracleType.Number) { Value = oraQueryCliente });
                        }
                        catch { };
                    }

                }
                catch (Exception excconn)
                {
                    MessageBox.Show("Erro: " + excconn);
                    cmd.Dispose();
                    conn.Dispose();
                    conn.Close();
                }
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
                // A null SelectedValue throws on ToString and lands in the catch. An empty one is
                // handled by the if. Both end with table "0" selected.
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
           
            // Copied from the field rather than from the row, so when nothing was found this is
            // whatever the user typed.
            _cpfCnpj = pdCPFCNPJ.Text;

            // Runs last, once the customer, representative and price table are settled.
            AlimentaComboConsultaProduto();
           
        }
        /// <summary>
        /// Looks up pdProduto through the Dorriria_pedido procedure, with order type 20, and fills
        /// the unit, price, description and stock display. Situation codes 1 to 3 returned by the
        /// procedure become messages.
        /// </summary>
        private void ChecarProduto()
        {
            _tipoPedido = 20;
            if (cbTabelaPreco.SelectedValue.ToString().Length == 0)
            {
                MessageBox.Show("Favor informar a tabela de preço");
                cbTabelaPreco.Focus();
                return;
            }
            if (pdProduto.Text.Length > 0)
            {
                int sitRetorno = 0;
                try
                {
                    OracleConnection conn = Classe.ConexaoBanco();
                    OracleCommand cmd = Classe.ConexaoComando("pkgBelvebex.Dorriria_pedido");
                    cmd.Connection = conn;
                    cmd.CommandType = CommandType.StoredProcedure;
                    cmd.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                    cmd.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                    cmd.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = pdProduto.Text;
                    cmd.Parameters.Add("p_repres", OracleType.Number, 20).Value = cbRepres.SelectedValue;
                    cmd.Parameters.Add("p_tabela_preco", OracleType.Number, 20).Value = cbTabelaPreco.SelectedValue;
                    cmd.Parameters.Add("p_tipo_pedido", OracleType.Number, 5).Value = _tipoPedido;
                    // With no customer chosen, 0 is sent as the customer number.
                    if (pdCodigoCliente.Text.Length > 0)
                    {
                        cmd.Parameters.Add("p_cliente", OracleType.Number, 20).Value = pdCodigoCliente.Text;
                    }
                    else
                    {
                        cmd.Parameters.Add("p_cliente", OracleType.Number, 20).Value = 0;
                    }

                    cmd.Parameters.Add("cursor_produto", OracleType.Cursor).Direction = ParameterDirection.Output;
                    try
                    {
                        conn.Open();
                        OracleDataReader reader = Classe.DBReader();
                        reader = cmd.ExecuteReader();
                        while (reader.Read())
                        {
                            // An unparsable price stays 0. The format gives five decimals with
                            // group separators, so 1234.5 shows as 1,234.50000, with separators
                            // following the current culture.
                            double precoItem = 0;
                            try
                            {
                                precoItem = Convert.ToDouble(reader["preco_produto"].ToString());
                            }
                            catch { };
                            codigoProduto = reader["produto"].ToString();
                            pdUnidade.Text = reader["unidade"].ToString();
                            pdPrecoUnitario.Text = precoItem.ToString("###,###,##0.00000");
                            descProduto = reader["desc_produto"].ToString();
                            pdDescProduto.Text = reader["desc_produto"].ToString();
                            permiteVendaSemEstoque = reader["permite_venda_sem_estoque"].ToString();

                            try
                            {
                                valorCusto = Convert.ToDouble(reader["valor_custo"].ToString());
                            }
                            catch { };
                            try
                            {
                                estoqueAtual = Convert.ToDouble(reader["qtde_em_estoque"].ToString());
                                pdEstoqueAtual.Text = estoqueAtual.ToString();
                            }
                            catch { };

                            try
                            {
                                valorOrigem = Convert.ToDouble(reader["preco_produto"].ToString());
                            }
                            catch { };

                            // The procedure's status for this product. A non-numeric value throws
                            // here and is caught by the inner handler.
                            sitRetorno = Convert.ToInt32(reader["situacao_retorno"].ToString());
                        }

                    }
                    catch (Exception excconn)
                    {
                        MessageBox.Show("Erro: " + excconn);
                        cmd.Dispose();
                        conn.Dispose();
                        conn.Close();
                    }
                    cmd.Dispose();
                    conn.Dispose();
                    conn.Close();

                    // Lots are loaded only when the lot display flag is "S".
                    if (_mostraLote == "S")
                    {
                        AlimentaTabelaLote(pdProduto.Text);
                    }
                }
                catch
                { }
                // Any positive code sends focus back to the product field. Only codes 1, 2 and 3
                // have a message.
                if (sitRetorno > 0)
                {
                    if (sitRetorno == 1)
                    {
                        MessageBox.Show("Produto não cadastrado");
                    }
                    else if (sitRetorno == 2)
                    {
                        MessageBox.Show("Produto em falta no estoque");
                    }
                    else if (sitRetorno == 3)
                    {
                        MessageBox.Show("Produto sem preço cadastrado");
                    }
                    pdProduto.Focus();
                }
            }
        }


        /// <summary>
        /// Same lookup as ChecarProduto, plus barcode resolution, weights, stock branch and image.
        /// When p_controle_item is 0, the on-screen product fields are refreshed. Any other value
        /// updates only the form-level values such as cost, stock and permiteVendaSemEstoque.
        /// </summary>
        private void VerificarProduto(string p_produto, int p_controle_item)
        {
            _tipoPedido = 20;
            try
            {
                // A null representative throws on ToString and goes to the catch. An empty one is
                // handled by the if. Both stop the lookup with the same message.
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
            };
            //procura por EAN
            if (pdProduto.Text.Length > 11)
            {


                string queryPesquisarPorEan = "";
                string param1 = "";
                try
                {
                    queryPesquisarPorEan = "select produto  from v_enge_produto_cadastro  where empresa = " + _empresa + " and nvl(cod_barra_produto, cod_barra_prod_mestre) = :p_cod_barra";
                    param1 = RetornaValorConsulta(queryPesquisarPorEan, new OracleParameter("p_cod_barra", OracleType.VarChar) { Value = pdProduto.Text });
                }
                catch
                {
                    param1 = "";
                };
                if (param1.Length > 0)
                {
                    p_produto = param1;
                }

            }

            // Checked after the barcode step, so a missing price table stops the lookup even when
            // the barcode resolved.
            if (cbTabelaPreco.SelectedValue.ToString().Length == 0)
            {
                MessageBox.Show("Favor informar a tabela de preço");
                cbTabelaPreco.Focus();
                return;
            }
            if (p_produto.Length > 0)
            {
                int sitRetorno = 0;
                try
                {
                    OracleConnection conn = Classe.ConexaoBanco();
                    OracleCommand cmd = Classe.ConexaoComando("pkgBelvebex.Dorriria_pedido");
                    cmd.Connection = conn;
                    cmd.CommandType = CommandType.StoredProcedure;
                    cmd.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                    cmd.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                    cmd.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = p_produto;
                    cmd.Parameters.Add("p_repres", OracleType.Number, 20).Value = cbRepres.SelectedValue;
                    cmd.Parameters.Add("p_tabela_preco", OracleType.Number, 20).Value = cbTabelaPreco.SelectedValue;
                    cmd.Parameters.Add("p_tipo_pedido", OracleType.Number, 5).Value = _tipoPedido;
                    if (pdCodigoCliente.Text.Length > 0)
                    {
                        cmd.Parameters.Add("p_cliente", OracleType.Number, 20).Value = pdCodigoCliente.Text;
                    }
                    else
                    {
                        cmd.Parameters.Add("p_cliente", OracleType.Number, 20).Value = 0;
                    }
                    cmd.Parameters.Add("cursor_produto", OracleType.Cursor).Direction = ParameterDirection.Output;
                    try
                    {
                        conn.Open();
                        OracleDataReader reader = Classe.DBReader();
                        reader = cmd.ExecuteReader();
                        while (reader.Read())
                        {
                            double precoItem = 0;
                            try
                            {
                                precoItem = Convert.ToDouble(reader["preco_produto"].ToString());
                            }
                            catch { };
                            // Display fields and codigoProduto are written only in display mode,
                            // so callers with a nonzero p_controle_item keep the screen as it is.
                            if (p_controle_item==0)
                            {
                                codigoProduto = reader["produto"].ToString();
                                pdUnidade.Text = reader["unidade"].ToString();
                                pdPrecoUnitario.Text = precoItem.ToString("###,###,##0.00000");
                                descProduto = reader["desc_produto"].ToString();
                                pdDescProduto.Text = reader["desc_produto"].ToString();
                            }

                            

                            permiteVendaSemEstoque = reader["permite_venda_sem_estoque"].ToString();

                            try
                            {
                                valorCusto = Convert.ToDouble(reader["valor_custo"].ToString());
                            }
                            catch { };
                            try
                            {
                                estoqueAtual = Convert.ToDouble(reader["qtde_em_estoque"].ToString());
                                if (p_controle_item==0)
                                {
                                    pdEstoqueAtual.Text = estoqueAtual.ToString();
                                }
                            }
                            catch { };

                            try
                            {
                                valorOrigem = Convert.ToDouble(reader["preco_produto"].ToString());
                            }
                            catch { };

                            // Missing or unparsable weights become 0 rather than keeping the
                            // previous product's values.
                            try
                            {
                                pesobruto = Convert.ToDouble(reader["peso_bruto"].ToString());
                            }
                            catch
                            {
                                pesobruto = 0;
                            };
                            try
                            {
                                pesoliquido = Convert.ToDouble(reader["peso_liquido"].ToString());
                            }
                            catch
                            {
                                pesoliquido = 0;
                            };

                            // The stock branch falls back to the form's own branch when the column
                            // is empty or not numeric.
                            try
                            {
                                _filialEstoque = Convert.ToInt32(reader["filial_estoque"].ToString());
                            }
                            catch
                            {
                                _filialEstoque = _filial;
                            };

                            sitRetorno = Convert.ToInt32(reader["situacao_retorno"].ToString());
                            // Uses codigoProduto, which this loop refreshes only when
                            // p_controle_item is 0. The image table is then bound to the picture
                            // control.
                            buscaimagemproduto(codigoProduto);
                            FiguraProduto.DataSource = ds.Tables["produto"];
                            FiguraProduto.DataField = "imagem";
                            // An empty quantity defaults to 1. The kit loop in btAddProduto_Click
                            // overwrites it right after this call.
                            if (pdQtde.Text.Length == 0)
                            {
                                pdQtde.Text = "1";
                            }
                        }

                    }
                    catch (Exception excconn)
                    {
                        MessageBox.Show("Erro: " + excconn);
                        cmd.Dispose();
                        conn.Dispose();
                        conn.Close();
                    }
                    cmd.Dispose();
                    conn.Dispose();
                    conn.Close();

                    // Lots are loaded only when the lot flag is "S" and no lot has been picked
                    // yet.
                    if (_mostraLote == "S")
                    {
                        if (_loteProduto.Length == 0)
                        {
                            AlimentaTabelaLote(p_produto);
                        }
                    }
                }
                catch
                { }
                // Here only codes 1 and 3 show a message. Code 2 just returns focus to the product
                // field.
                if (sitRetorno > 0)
                {
                    if (sitRetorno == 1)
                    {
                        MessageBox.Show("Produto não cadastrado");
                    }
                    else if (sitRetorno == 3)
                    {
                        MessageBox.Show("Produto sem preço cadastrado");
                    }
                    pdProduto.Focus();
                }
                // The observation, extras label and extras value are reset whenever a product code
                // was looked up, whatever the outcome.
                pdObsProduto.Text = "";
                lblAdicionais.Text = "___";
                valorAdicionais = 0;
                cbObs.SelectedValue = -1;
            }

        }

        /// <summary>
        /// Replaces the rows of the shared dataset table "produto" with the master image of one
        /// product and binds it to FiguraProduto.
        /// </summary>
        private void buscaimagemproduto(string p_produto)
        {

            OracleConnection conn = Classe.ConexaoBanco();

            string sql = "";

            // On the first call the table may not exist yet. The resulting exception is ignored,
            // and Fill below creates the table.
            try
            {
                ds.Tables["produto"].Clear();
            }
            catch
            {
            };

            sql = " select a.imagem_mestre imagem " +
                " from v_enge_produto_cadastro a " +
                " where a.empresa = " + _empresa +
                " and a.produto  = :p_produto";

            try
            {

                conn.Open();

                OracleCommand cmdImagem = new OracleCommand(sql, conn);
                cmdImagem.Parameters.Add("p_produto", OracleType.VarChar).Value = p_produto;
                OracleDataAdapter da = new OracleDataAdapter(cmdImagem);

                da.Fill(ds, "produto");

                conn.Close();

                // The binding happens only when at least one row came back. VerificarProduto binds
                // the same table again after calling this method.
                for (int i = 0; i <= ds.Tables["produto"].Rows.Count - 1; i++)
                {

                    FiguraProduto.DataSource = ds.Tables["produto"];
                    FiguraProduto.DataField = "imagem";

                }

            }
            catch (Exception e)
            {

                conn.Close();
                conn.Dispose();
                MessageBox.Show(e.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

            finally
            {

                conn.Close();
                conn.Dispose();
            }

        }

        /// <summary>
        /// Runs a scalar query and returns its first column of the first row as a string. Null,
        /// DBNull and any error all give "". Callers therefore treat an empty result as "not
        /// found", for example the kit flag and the barcode lookup.
        /// </summary>
        private string RetornaValorConsulta(string sql, params OracleParameter[] parametros)
        {
            string retorno = "";
            OracleConnection conn = Classe.ConexaoBanco();
            OracleCommand cmd = Classe.ConexaoComando(sql);
            cmd.Connection = conn;
            // Parameters are added as given, so their names must match the ":name" placeholders in
            // sql.
            foreach (OracleParameter parametro in parametros)
            {
                cmd.Parameters.Add(parametro);
            }
            try
            {
                conn.Open();
                object valor = cmd.ExecuteScalar();
                if (valor != null && valor != DBNull.Value)
                {
                    retorno = valor.ToString();
                }
            }
            catch
            {
                retorno = "";
            }
            finally
            {
                cmd.Dispose();
                conn.Close();
                conn.Dispose();
            }
            return retorno;
        }

        /// <summary>
        /// Computes pdValorItem from pdQtde, pdPrecoUnitario and the percent in pdDescontoItem.
        /// Empty or unparsable quantity or price count as 0.
        /// </summary>
        private void CalculaValorUnitario()
        {
            double aux = 0;
            double unitario = 0;
            double valordaoperacao = 0;
            double descontoItem = 0;
            try
            {
                if (pdQtde.Text.Length>0)
                {
                    aux = Convert.ToDouble(pdQtde.Text);
                }
            }
            catch { };
            // The percent becomes a multiplier: 10 gives 0.9. Anything above 100 is clamped to 0,
            // so the value becomes 0. This conversion is not guarded, so non-numeric text throws
            // to the caller.
            if (pdDescontoItem.Text.Length>0)
            {
                descontoItem = Convert.ToDouble(pdDescontoItem.Text);
                descontoItem = Math.Max(0, (100 - descontoItem) / 100);
            }
            if (pdPrecoUnitario.Text.Length > 0)
            {
                try
                {
                    unitario = Convert.ToDouble(pdPrecoUnitario.Text);
                }
                catch
                {
                    unitario = 0;
                }
            }
            valordaoperacao = aux * unitario;
            // With billing type "C", the discounted unit price is rounded up to cents before
            // multiplying. Example with quantity 3, price 10.005 and 10%: 10.005 × 0.9 = 9.0045,
            // rounded up to 9.01, × 3 = 27.03. Other types discount the total instead: 30.015 ×
            // 0.9 = 27.0135, shown as 27.01.
            if (pdDescontoItem.Text.Length > 0)
            {
                if (cbFaturar.SelectedValue.ToString()== "C")
                {
                    valordaoperacao = aux * arredondar(unitario * descontoItem, 2, 0); ;
                }
                else
                {
                    valordaoperacao = valordaoperacao * descontoItem;
                }
                
            }


            pdValorItem.Text = valordaoperacao.ToString("###,###,##0.00");
        }
        /// <summary>
        /// Rounds to casas decimals: up (Math.Ceiling) when ceilOrFloor is 0, down (Math.Floor) for
        /// any other value. The value is scaled by 10^casas through decimal, rounded, then divided
        /// back. For example, 9.0045 with 2 gives 900.45, which becomes 901 and then 9.01 when
        /// rounding up, or 900 and then 9.00 when rounding down. For negative values, ceiling moves
        /// toward zero.
        /// </summary>
        private double arredondar(double valor, int casas, int ceilOrFloor)
        {
            double retorno = valor;

            retorno = (double)((decimal)retorno * (decimal)Math.Pow(10, casas));

            if (ceilOrFloor == 0)
            {
                retorno = Math.Ceiling(retorno);
            }
            else
            {
                retorno = Math.Floor(retorno);
            }

            retorno = (retorno / (Math.Pow(10, casas)));

            return retorno;
        }
        /// <summary>
        /// Validates the entry line and adds it to the order. Kit products are added as their
        /// components, and other products as one item or one item per lot. The entry fields are
        /// cleared afterwards.
        /// </summary>
        private void btAddProduto_Click(object sender, EventArgs e)
        {
            //verificar se o item esta na lista
            UnidadeProduto = pdUnidade.Text;
            // The entry values are captured into form-level fields before validation. The discount
            // step below may still replace PrecoUnitarioProduto.
            QtdeProduto = pdQtde.Text;
            PrecoUnitarioProduto = pdPrecoUnitario.Text;
            ValorItemProduto = pdValorItem.Text;
            PercDescontoProduto = pdDescontoItem.Text;
            PercICMSProduto = "0";
            PercIPIProduto = "0";
            sequenciaItem = 0;
            OrdemCompra = "";

            double unitario = 0;
            double descontoItem = 0;
            double arredondado = 0;

            DialogResult resposta;

            // Row 0 of the grid is the header, and column 1 holds the product code. Each matching
            // row asks again, and any "No" cancels the whole add. A null cell throws on ToString
            // and is skipped.
            for (int linhas = 1; linhas < fg.Rows.Count; linhas++)
            {
                try
                {
                    if (fg[linhas, 1].ToString() == pdProduto.Text)
                    {
                         resposta = System.Windows.Forms.DialogResult.No;
                         resposta = MessageBox.Show("Produto já inserido anteriormente, continuar o cadastro? ", "Adicionar produto", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                        if (resposta == System.Windows.Forms.DialogResult.No)
                        {
                            return;
                        }
                    }
                }
                catch
                { }
            }
            double newQtde = 0;
            try
            {
                
                if (pdQtde.Text.Length > 0)
                {
                    newQtde = Convert.ToDouble(pdQtde.Text);
                }
            }
            catch { };
            // An empty, unparsable or zero quantity stops the add.
            if (newQtde == 0)
            {
                MessageBox.Show("Favor digitar a quantidade para o produto");
                pdQtde.Focus();
                return;
            }
            try
            {
                unitario = Convert.ToDouble(PrecoUnitarioProduto);
            }
            catch
            {
                unitario = 0;
            }
            if (unitario == 0)
            {
                MessageBox.Show("Favor digitar o preço para o produto");
                pdPrecoUnitario.Focus();
                return;
            }
            // A non-numeric discount stops the add. A valid one replaces only PrecoUnitarioProduto
            // with the discounted unit price, while pdPrecoUnitario keeps the typed price. For
            // example, 10.005 with 10% becomes 9.01 under billing type "C" and 9.0045 otherwise.
            if (pdDescontoItem.Text.Length > 0)
            {
                if (!double.TryParse(pdDescontoItem.Text, out descontoItem))
                {
                    MessageBox.Show("Favor digitar o desconto para o produto");
                    pdDescontoItem.Focus();
                    return;
                }
                descontoItem = (100 - descontoItem) / 100;

                if (cbFaturar.SelectedValue.ToString() == "C")
                {
                    arredondado = arredondar(unitario * descontoItem, 2, 0);

                }
                else
                {
                    arredondado = unitario * descontoItem;
                }
                PrecoUnitarioProduto = Convert.ToString(arredondado);

            }
            GravarItem = "I";

            string selecionaKit;
            // A null kit flag counts as 'N'. A product that is not found returns "", so it is also
            // handled as a plain product.
            selecionaKit = "select to_char(nvl(kit, 'N')) from enge_produto_mestre where empresa = " + _empresa +
                " and codigo = :p_produto";
            string  kit = RetornaValorConsulta(selecionaKit, new OracleParameter("p_produto", OracleType.VarChar) { Value = pdProduto.Text });
            string  codigokit = "";
            string  desconto = "";

            if (kit == "S")
            {
                selecionaKit = "select to_char(codigo_kit) from enge_kit "+
                                " where empresa = " + _empresa +
                                " and filial = " + _filial +
                                " and produto = :p_produto";
                // The kit code and kit discount come from the kit table for this company, branch
                // and product. The discount is fetched only when a kit code exists.
                codigokit = RetornaValorConsulta(selecionaKit, new OracleParameter("p_produto", OracleType.VarChar) { Value = pdProduto.Text });
                if (codigokit.Length > 0)
                {
                    selecionaKit = "select to_char(desconto) from enge_kit " +
                                " where empresa = " + _empresa +
                                " and filial = " + _filial +
                                " and produto = :p_produto";
                    desconto = RetornaValorConsulta(selecionaKit, new OracleParameter("p_produto", OracleType.VarChar) { Value = pdProduto.Text });
                }
            }


            // Component quantities are the kit quantity times the ordered quantity: a component
            // with quantity 2 in a kit ordered 3 times gives 6.
            if (codigokit.Length > 0)
            {
                
                //abaixo cria o pedido para a composição do produto pai

                OracleConnection conkit = Classe.ConexaoBanco();
                conkit.Open();
                OracleCommand comandokit = Classe.ConexaoComando("select produto,  qtde * :p_qtde qtde, valor_item  from enge_produto_kit where empresa = " + _empresa +
                    " and filial = " + _filial + " and codigo_kit = :p_codigo_kit");
                comandokit.Connection = conkit;
                comandokit.Parameters.Add("p_qtde", OracleType.Double).Value = newQtde;
                comandokit.Parameters.Add("p_codigo_kit", OracleType.VarChar).Value = codigokit;
                // The item discount typed for the kit is applied to each component.
                string descontoItemKit = pdDescontoItem.Text;
                try
                {



                    OracleDataReader reader = Classe.DBReader();
                    reader = comandokit.ExecuteReader();
                    while (reader.Read())
                    {
                        // Each component is put into the entry fields, because AdicionaItemKit
                        // reads its values from the screen: its code, description and unit from
                        // its own lookup, its value from its quantity and kit price.
                        pdProduto.Text = reader["produto"].ToString();
                        VerificarProduto(pdProduto.Text, 0);
                        // Set after VerificarProduto, because that call writes the looked-up price
                        // and may default the quantity to 1. The kit's own values must replace
                        // them.
                        pdQtde.Text = reader["qtde"].ToString();
                        pdPrecoUnitario.Text = reader["valor_item"].ToString();
                        // Restored for every component, because AdicionaItemKit clears
                        // pdDescontoItem after each item it adds.
                        pdDescontoItem.Text = descontoItemKit;
                        // Fills pdValorItem from the component's quantity, kit price and discount
                        // before AdicionaItemKit reads it.
                        CalculaValorUnitario();

                        AdicionaItemKit();
                    }

                }
                catch (Exception excconn)
                {
                    // An error from any component, including a bad discount in AdicionaItemKit,
                    // ends the loop. Components already added stay in the order.
                    MessageBox.Show("Erro: " + excconn);
                };
                comandokit.Dispose();
                conkit.Close();
                conkit.Dispose();
                // The kit's discount, when present, goes into pdDesconto only after all components
                // have been added.
                if (desconto.Length > 0)
                {
                    pdDesconto.Text = desconto;
                }
            }

            if (codigokit.Length == 0)
            {
                if (_mostraLote == "S")
                {

                    _semlotes = false;
                    // Adds items until the lot quantity used reaches the ordered quantity,
                    // _semlotes turns true, or the loop has run _numerodelotes + 1 times. Ending
                    // early depends on the item-adding code changing _qtdeLoteUsado or _semlotes.
                    for (int x = 0; _qtdeLoteUsado < newQtde && _numerodelotes >= x && _semlotes == false; x++)
                    {

                        //verificar se o lote do pedido tem mais itens que o usado
                        AdicionaItemPedido();
                    }

                }
                else
                {
                    AdicionaItemPedido();
                }

            }
            
      


            pdPercDesconto.Text = pdPercDesconto.Text;
            // Clearing the entry line and _qtdeLoteUsado makes the next add start from an empty
            // line and from zero used lot quantity.
            pdProduto.Text = "";
            pdDescProduto.Text = "";
            pdUnidade.Text = "";
            pdQtde.Text = "";
            pdPrecoUnitario.Text = "";
            pdValorItem.Text = "";
            pdDescontoItem.Text = "";
            _qtdeLoteUsado = 0;
            pdEstoqueAtual.Text = "";
            FiguraProduto.Image = null;
            pdObsProduto.Text = "";
            lblAdicionais.Text = "___";
            valorAdicionais = 0;
            pdProduto.Focus();
        }


        /// <summary>
        /// Adds the component currently in the entry fields, as set by the kit loop in
        /// btAddProduto_Click. It skips the duplicate check and the kit lookup, and clears the
        /// entry line afterwards.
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

            double unitario = 0;
            double descontoItem = 0;
            double arredondado = 0;

            double q_aux = 0;
            try
            {
                if (pdQtde.Text.Length > 0)
                {
                    q_aux = Convert.ToDouble(pdQtde.Text);
                }
            }
            catch { };
            // An empty, unparsable or zero component quantity shows a message and skips this
            // component only.
            if (q_aux == 0)
            {
                MessageBox.Show("Favor digitar a quantidade para o produto");
                pdQtde.Focus();
                return;
            }
            try
            {
                unitario = Convert.ToDouble(PrecoUnitarioProduto);
            }
            catch
            {
                unitario = 0;
            }
            if (unitario == 0)
            {
                MessageBox.Show("Favor digitar o preço para o produto");
                pdPrecoUnitario.Focus();
                return;
            }
            // Unlike btAddProduto_Click, the discount is converted without TryParse, so
            // non-numeric text throws into the kit loop's handler.
            if (pdDescontoItem.Text.Length > 0)
            {
                descontoItem = Convert.ToDouble(pdDescontoItem.Text);
                descontoItem = (100 - descontoItem) / 100;

                if (cbFaturar.SelectedValue.ToString() == "C")
                {
                    arredondado = arredondar(unitario * descontoItem, 2, 0);

                }
                else
                {
                    arredondado = unitario * descontoItem;
                }
                PrecoUnitarioProduto = Convert.ToString(arredondado);
            }

            GravarItem = "I";

            // The same lot loop as for a plain product, bounded here by the component's quantity.
            if (_mostraLote == "S")
            {

                _semlotes = false;
                for (int x = 0; _qtdeLoteUsado < q_aux && _numerodelotes >= x && _semlotes == false; x++)
                {

                    //verificar se o lote do pedido tem mais itens que o usado
                    AdicionaItemPedido();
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
            // Reset per component so that the next component's lot loop starts counting from zero.
            _qtdeLoteUsado = 0;
            pdEstoqueAtual.Text = "";
            FiguraProduto.Image = null;
            pdProduto.Focus();
        }

       


    }
}
