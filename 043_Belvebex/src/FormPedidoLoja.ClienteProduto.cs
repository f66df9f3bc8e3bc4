/*
 * Runs the customer and product steps of the order form. ConsultaCliente loads a customer by code
 * or CPF/CNPJ through the pkgBelvebex.Belvebex_clientes procedure and fills the header fields, the
 * price table and the representatives. ChecarProduto and VerificarProduto send the typed product,
 * representative, price table, order type and customer to pkgBelvebex.Dorriria_pedido, which
 * returns price, taxes, stock and a status code. btAddProduto_Click validates the entry boxes and
 * either adds the item through AdicionaItemPedido or expands a kit, running VerificarProduto,
 * CalculaValorUnitario and AdicionaItemKit for each component. The steps share form-level fields
 * such as _tipoPedido, codigoProduto, PrecoUnitarioProduto and _qtdeLoteUsado.
 */
using System;
using System.Data;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using C1.Win.C1Input;
using C1.Win.C1TrueDBGrid;
using System.Security.Cryptography;
using System.Data.OracleClient;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Xml.Serialization;
using System.Security;
using ClasseBelvebex;
using ComboBelvebex;

namespace Belvebex
{
    /// <summary>
    /// Classe principal para a tela de pedido da Loja virtual
    /// </summary>
    public partial class FormPedidoLoja : Form
    {
        /// <summary>
        /// Metodo principal para consulta do cliente
        /// </summary>
        /// <param name="codigo"></param>
        /// <param name="cpfCNPJ"></param>
        private void ConsultaCliente(string codigo, string cpfCNPJ)
        {
            // "-1" is the value sent as p_cliente whenever codigo is empty; a typed code replaces
            // it.
            string cliente = "-1";

            if (codigo.Length > 0)
            {
                cliente = codigo;
            }

            // These boxes are cleared so a lookup that returns no row leaves them empty instead of
            // showing the previous customer. pdCPFCNPJ, cbFormaPagto, pdPrazos, tbSOS,
            // pdComplemento and the representative combos are not cleared here, so they keep their
            // earlier values when no row comes back. The city combo goes back to cidadeEmpresa.
            pdNomeCliente.Text = "";
            pdNomeFantasia.Text = "";
            pdEndereco.Text = "";
            pdNumeroEndereco.Text = "";
            pdDDDFone.Text = "";
            pdFone.Text = "";
            pdBairro.Text = "";
            pdCodigoCliente.Text = "";
            pdInscEstadual.Text = "";
            pdEmail.Text = "";
            pdCEP.Text = "";
            txtLimiteDisponivel.Text = ""; 
            txtPedidoMinimo.Text = ""; 
            CbCidade.SelectedValue = cidadeEmpresa;

            OracleConnection connection = Classe.ConexaoBanco();
            // The procedure returns its data through the cursor_cliente output parameter, and
            // ExecuteReader reads that cursor.
            OracleCommand cmd = Classe.ConexaoComando("pkgBelvebex.Belvebex_clientes");

            cmd.Connection = connection;
            cmd.CommandType = CommandType.StoredProcedure;

            cmd.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
            cmd.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
            // cliente is a string, either "-1" or the typed code, and it is bound to a numeric
            // parameter.
            cmd.Parameters.Add("p_cliente", OracleType.Number, 10).Value = cliente;
            cmd.Parameters.Add("p_cpf_cnpj", OracleType.VarChar, 20).Value = cpfCNPJ;
            cmd.Parameters.Add("cursor_cliente", OracleType.Cursor).Direction = ParameterDirection.Output;

            try
            {
                connection.Open();
                OracleDataReader DbReader = Classe.DBReader();
                // The reader from Classe.DBReader is replaced right away by the one from
                // ExecuteReader.
                DbReader = cmd.ExecuteReader();

                // Each row overwrites every field, so if several rows come back the last one is
                // what stays on screen. The credit messages and the multi-point query run once per
                // row.
                while (DbReader.Read())
                {
                    pdNomeCliente.Text = DbReader["nome"].ToString();
                    pdNomeFantasia.Text = DbReader["nome_fantasia"].ToString();
                    pdEndereco.Text = DbReader["endereco"].ToString();
                    pdNumeroEndereco.Text = DbReader["numero"].ToString();
                    pdCPFCNPJ.Text = DbReader["cpf_cnpj"].ToString();
                    pdDDDFone.Text = DbReader["ddd_fone"].ToString();
                    pdFone.Text = DbReader["fone"].ToString();
                    pdBairro.Text = DbReader["bairro"].ToString();
                    pdCodigoCliente.Text = DbReader["codigo"].ToString();
                    pdInscEstadual.Text = DbReader["insc_estadual"].ToString();
                    pdEmail.Text = DbReader["e_mail"].ToString();
                    pdCEP.Text = DbReader["cep"].ToString();
                    CbCidade.SelectedValue = DbReader["cidade"].ToString();
                    txtLimiteDisponivel.Text = DbReader["limite_disponivel"].ToString();
                    cbFormaPagto.SelectedValue = DbReader["condicao_pagto"].ToString();
                    pdPrazos.Text = DbReader["prazo_pagto"].ToString();
                    tbSOS.Text = DbReader["sos"].ToString();
                    pdComplemento.Text = DbReader["complemento"].ToString();
                    // The representative is set only when the row has one. If setting
                    // SelectedValue throws, _representantePrincipal is selected instead.
                    if (DbReader["repres"].ToString().Length > 0)
                    {
                        try
                        {
                            this.cbRepres.SelectedValue = DbReader["repres"].ToString();
                        }
                        catch
                        {
                            this.cbRepres.SelectedValue = _representantePrincipal;
                        }
                    }
                    // Same fallback as the representative: an external seller that cannot be
                    // selected is replaced by _representantePrincipal.
                    if (DbReader["vendedor_externo"].ToString().Length > 0)
                    {
                        try
                        {
                            this.cbVendedorExterno.SelectedValue = DbReader["vendedor_externo"].ToString();
                        }
                        catch
                        {
                            this.cbVendedorExterno.SelectedValue = _representantePrincipal;
                        }
                    }
                    string _comissao = DbReader["comissao"].ToString();
                    // A tabela_preco that is empty or not numeric makes Convert.ToInt32 throw.
                    // Control then jumps to the outer catch, which shows the error, and the
                    // columns after this one are not read.
                    this.cbTabelaPreco.SelectedValue = Convert.ToInt32(DbReader["tabela_preco"].ToString());
                    string Credito = DbReader["credito"].ToString();
                    // Credit codes 1 to 4 each show a warning about overdue bills or returned
                    // cheques. Any other value shows nothing.
                    if (Credito == "1")
                    {
                        MessageBox.Show("Cliente possui 1 titulo vencido");
                    }
                    else if (Credito == "2")
                    {
                        MessageBox.Show("Cliente possui mais de 1 titulo vencido");
                    }
                    else if (Credito == "3")
                    {
                        MessageBox.Show("Cliente possui 1 cheque devolvido");
                    }
                    else if (Credito == "4")
                    {
                        MessageBox.Show("Cliente possui mais de 1 cheque devolvido");
                    }
                    string retorno = "";
                    try
                    {
                        // The customer code just written to pdCodigoCliente is passed to
                        // F_MULTI_PONTO_ATIVADO. If the code is not numeric, or the query fails,
                        // retorno stays "".
                        string sql = "select F_MULTI_PONTO_ATIVADO(" + _empresa + ", " + _filial + ", " + Convert.ToInt64(pdCodigoCliente.Text) + ") from dual";
                        retorno = Classe.DBRetornaValor(sql);
                    }
                    catch
                    {
                        retorno = "";
                    }
                    // "S" shows "Ativado" and "N" shows "Não Ativo". Any other result leaves
                    // txtPedidoMinimo as it was cleared above.
                    if (retorno == "S")
                    {
                        txtPedidoMinimo.Text = "Ativado";
                    }
                    else if (retorno == "N")
                    {
                        txtPedidoMinimo.Text = "Não Ativo";
                    }
                }
                // ValidaDesconto is reset only for non-bonus orders; with RBBonificado checked it
                // keeps its current value.
                if (RBBonificado.Checked == false)
                {
                    ValidaDesconto = false;
                }
            }
            catch (Exception ex)
            {
                // After the message, execution goes on to the cleanup and the price-table default
                // below, just as it does after a successful read.
                MessageBox.Show("Erro: " + ex);
                cmd.Dispose();
                connection.Dispose();
                connection.Close();
            }

            cmd.Dispose();
            connection.Dispose();
            connection.Close();

            try
            {
                // A null SelectedValue throws on ToString and lands in the catch, so both an empty
                // value and a null one end up with price table "0".
                if (this.cbTabelaPreco.SelectedValue.ToString().Length == 0)
                {
                    this.cbTabelaPreco.SelectedValue = "0";
                }
            }
            catch
            {
                this.cbTabelaPreco.SelectedValue = "0";
            }

            // _cpfCnpj takes whatever pdCPFCNPJ shows: the row's cpf_cnpj, or the previous text
            // when no row was read. AlimentaComboConsultaProduto runs only after the customer,
            // price table and _cpfCnpj are set.
            _cpfCnpj = pdCPFCNPJ.Text; 
            AlimentaComboConsultaProduto();
        }
    

         /// <summary>
         /// The radio buttons set the order type: Bonificado gives 5, Orçamento 3, Consignado 4,
         /// Fidelidade 6 and Serviços 1, with 0 when none of them is checked. They are tested in
         /// that order, so the first checked one decides.
         /// </summary>
         private void ChecarProduto()
        {
            if (RBBonificado.Checked == true)
            {
                _tipoPedido = 5;
            }
            else if (RBOrcamento.Checked == true)
            {
                _tipoPedido = 3;
            }
            else if (RBConsignado.Checked == true)
            {
                _tipoPedido = 4;
            }
            else if (RBFidelidade.Checked == true)
            {
                _tipoPedido = 6;
            }
            else if (RBServicos.Checked == true)
            {
                _tipoPedido = 1;
            }
            else
            {
                _tipoPedido = 0;
            }

            // The lookup is refused while no price table is selected, and focus goes to the combo.
            if (this.cbTabelaPreco.SelectedValue.ToString().Length == 0)
            {
                MessageBox.Show("Favor informar a tabela de preço");
                cbTabelaPreco.Focus();
                return;
            }
            // Nothing is queried when the product box is empty.
            if (pdProduto.Text.Length > 0)
            {
                int situacao = 0;

                try
                {
                    OracleConnection dbConnection = Classe.ConexaoBanco();
                    OracleCommand dbCommand = Classe.ConexaoComando("pkgBelvebex.Dorriria_pedido");

                    dbCommand.Connection = dbConnection;
                    dbCommand.CommandType = CommandType.StoredProcedure;

                    dbCommand.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                    dbCommand.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                    dbCommand.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = pdProduto.Text;
                    dbCommand.Parameters.Add("p_repres", OracleType.Number, 20).Value = this.cbRepres.SelectedValue;
                    dbCommand.Parameters.Add("p_tabela_preco", OracleType.Number, 20).Value = this.cbTabelaPreco.SelectedValue;
                    dbCommand.Parameters.Add("p_tipo_pedido", OracleType.Number, 5).Value = _tipoPedido;

                    // An order with no customer loaded sends 0 as p_cliente.
                    if (pdCodigoCliente.Text.Length > 0)
                    {
                        dbCommand.Parameters.Add("p_cliente", OracleType.Number, 20).Value = pdCodigoCliente.Text;
                    }
                    else
                    {
                        dbCommand.Parameters.Add("p_cliente", OracleType.Number, 20).Value = 0;
                    }

                    // Product data comes back through the cursor_produto output parameter.
                    dbCommand.Parameters.Add("cursor_produto", OracleType.Cursor).Direction = ParameterDirection.Output;
                    try
                    {
                        dbConnection.Open();
                        OracleDataReader dbReader = Classe.DBReader();
                        dbReader = dbCommand.ExecuteReader();

                        while (dbReader.Read())
                        {
                            // preco stays 0 when preco_produto is empty or not numeric. The format
                            // gives five decimals with group separators, for example 1234.5 shown
                            // as 1,234.50000 under an en-US culture.
                            double preco = 0;
                            try
                            {
                                preco = Convert.ToDouble(dbReader["preco_produto"].ToString());
                            }
                            catch
                            { }

                            // codigoProduto and descProduto hold the procedure's values in fields,
                            // apart from what the text boxes show.
                            this.codigoProduto = dbReader["produto"].ToString();
                            this.pdUnidade.Text = dbReader["unidade"].ToString();
                            this.pdPrecoUnitario.Text = preco.ToString("###,###,##0.00000");
                            this.pdPercICMS.Text = dbReader["perc_icms"].ToString();
                            this.pdPercIPI.Text = dbReader["perc_ipi"].ToString();
                            this.descProduto = dbReader["desc_produto"].ToString();
                            this.pdDescProduto.Text = dbReader["desc_produto"].ToString();
                            this.permiteVendaSemEstoque = dbReader["permite_venda_sem_estoque"].ToString();
                            // Cost, stock and origin price each keep their previous field values
                            // when their column cannot be converted.
                            try
                            {
                                this.valorCusto = Convert.ToDouble(dbReader["valor_custo"].ToString());
                            }
                            catch
                            { }
                            try
                            {
                                this.estoqueAtual = Convert.ToDouble(dbReader["qtde_em_estoque"].ToString());
                                this.pdEstoqueAtual.Text = this.estoqueAtual.ToString();
                            }
                            catch
                            { }
                            try
                            {
                                this.valorOrigem = Convert.ToDouble(dbReader["preco_produto"].ToString());
                            }
                            catch
                            { }
                            // situacao_retorno must be numeric. Otherwise the conversion throws,
                            // the inner catch shows the error, and situacao keeps its last value.
                            situacao = Convert.ToInt32(dbReader["situacao_retorno"].ToString());
                        }
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show("Erro: " + ex);
                        dbCommand.Dispose();
                        dbConnection.Dispose();
                        dbConnection.Close();
                    }

                    dbCommand.Dispose();
                    dbConnection.Dispose();
                    dbConnection.Close();
                    // When lots are enabled (_mostraLote "S"), the lot table is loaded for the
                    // typed code even after a read error.
                    if (this._mostraLote == "S")
                    {
                        this.AlimentaTabelaLote(pdProduto.Text);
                    }
                }
                catch
                {
                }

                // Status 1 means not registered, 2 out of stock and 3 no price. Any positive
                // status sends focus back to the product box.
                if (situacao > 0)
                {
                    if (situacao == 1)
                    {
                        MessageBox.Show("Produto não cadastrado");
                    }
                    else if (situacao == 2)
                    {
                        MessageBox.Show("Produto em falta no estoque");
                    }
                    else if (situacao == 3)
                    {
                        MessageBox.Show("Produto sem preço cadastrado");
                    }
                    pdProduto.Focus();
                    return;

                }
            }
        }
        /// <summary>
        /// Does the same lookup as ChecarProduto, but for an explicit code, after a representative
        /// check and barcode resolution. With p_controle_item 0 it also fills the visible product
        /// boxes; any other value updates only the form fields such as stock, cost, weights and
        /// stock branch. The kit expansion calls it with 0 for each component.
        /// </summary>
        private void VerificarProduto(string p_produto, int p_controle_item)
        {
            if (RBBonificado.Checked == true)
            {
                _tipoPedido = 5;
            }
            else if (RBOrcamento.Checked == true)
            {
                _tipoPedido = 3;
            }
            else if (RBConsignado.Checked == true)
            {
                _tipoPedido = 4;
            }
            else if (RBFidelidade.Checked == true)
            {
                _tipoPedido = 6;
            }
            else if (RBServicos.Checked == true)
            {
                _tipoPedido = 1;
            }
            else
            {
                _tipoPedido = 0;
            }

            try
            {
                // A null representative throws on ToString, and the catch handles it with the same
                // message as an empty one.
                if (this.cbRepres.SelectedValue.ToString().Length == 0)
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
            // Any text longer than 11 characters, such as a 13-character code, is also looked up
            // as a barcode. The match uses the product's own barcode or, when that is null, the
            // master product's. If a code is found it replaces p_produto; otherwise the code that
            // was passed in is used.
            if (pdProduto.Text.Length > 11)
            {
                string p_Codigo = "";
                string sql;
                // Single quotes in the typed text are doubled so the value stays inside its SQL
                // string literal.
                sql = @"select produto " +
                      " from v_enge_produto_cadastro " +
                       " where empresa = " + _empresa +
                       " and nvl(cod_barra_produto, cod_barra_prod_mestre) = '" + pdProduto.Text.Replace("'", "''") + "'";

                try
                {
                    p_Codigo = Classe.DBRetornaValor(sql);
                }
                catch
                {
                    p_Codigo = "";
                }

                if (p_Codigo.Length > 0)
                {
                    p_produto = p_Codigo;
                }
            }
            // This check comes after the barcode lookup, so a missing price table stops the method
            // only after that query has run.
            if (this.cbTabelaPreco.SelectedValue.ToString().Length == 0)
            {
                MessageBox.Show("Favor informar a tabela de preço");
                cbTabelaPreco.Focus();
                return;
            }

            if (p_produto.Length > 0)
            {
                int situacao = 0;
                try
                {
                    OracleConnection dbConnection = Classe.ConexaoBanco();
                    OracleCommand dbCommand = Classe.ConexaoComando("pkgBelvebex.Dorriria_pedido");

                    dbCommand.Connection = dbConnection;
                    dbCommand.CommandType = CommandType.StoredProcedure;

                    dbCommand.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                    dbCommand.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                    dbCommand.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = p_produto;
                    dbCommand.Parameters.Add("p_repres", OracleType.Number, 20).Value = this.cbRepres.SelectedValue;
                    dbCommand.Parameters.Add("p_tabela_preco", OracleType.Number, 20).Value = this.cbTabelaPreco.SelectedValue;
                    dbCommand.Parameters.Add("p_tipo_pedido", OracleType.Number, 5).Value = _tipoPedido;

                    if (pdCodigoCliente.Text.Length > 0)
                    {
                        dbCommand.Parameters.Add("p_cliente", OracleType.Number, 20).Value = pdCodigoCliente.Text;
                    }
                    else
                    {
                        dbCommand.Parameters.Add("p_cliente", OracleType.Number, 20).Value = 0;
                    }

                    dbCommand.Parameters.Add("cursor_produto", OracleType.Cursor).Direction = ParameterDirection.Output;
                    try
                    {
                        dbConnection.Open();
                        OracleDataReader dbReader = Classe.DBReader();
                        dbReader = dbCommand.ExecuteReader();

                        while (dbReader.Read())
                        {
                            double preco = 0;
                            try
                            {
                                preco = Convert.ToDouble(dbReader["preco_produto"].ToString());
                            }
                            catch
                            { }

                            // Only with p_controle_item 0 are the code, unit, price, taxes and
                            // description copied to the screen and to codigoProduto and
                            // descProduto.
                            if (p_controle_item == 0)
                            {
                                this.codigoProduto = dbReader["produto"].ToString();
                                this.pdUnidade.Text = dbReader["unidade"].ToString();
                                this.pdPrecoUnitario.Text = preco.ToString("###,###,##0.00000");
                                this.pdPercICMS.Text = dbReader["perc_icms"].ToString();
                                this.pdPercIPI.Text = dbReader["perc_ipi"].ToString();
                                this.descProduto = dbReader["desc_produto"].ToString();
                                this.pdDescProduto.Text = dbReader["desc_produto"].ToString();
                            }

                            this.permiteVendaSemEstoque = dbReader["permite_venda_sem_estoque"].ToString();
                            try
                            {
                                this.valorCusto = Convert.ToDouble(dbReader["valor_custo"].ToString());
                            }
                            catch
                            { }
                            try
                            {
                                this.estoqueAtual = Convert.ToDouble(dbReader["qtde_em_estoque"].ToString());
                                if (p_controle_item == 0)
                                {
                                    this.pdEstoqueAtual.Text = this.estoqueAtual.ToString();
                                }
                            }
                            catch
                            { }
                            try
                            {
                                this.valorOrigem = Convert.ToDouble(dbReader["preco_produto"].ToString());
                            }
                            catch
                            { }
                            // Gross and net weight default to 0 when their column is empty or not
                            // numeric.
                            try
                            {
                                this.pesobruto = Convert.ToDouble(dbReader["peso_bruto"].ToString());
                            }
                            catch
                            {
                                this.pesobruto = 0;
                            }
                            try
                            {
                                this.pesoliquido = Convert.ToDouble(dbReader["peso_liquido"].ToString());
                            }
                            catch
                            {
                                this.pesoliquido = 0;
                            }
                            try
                            {
                                // When filial_estoque cannot be converted, the stock branch is the
                                // form's own branch, _filial.
                                this._filialEstoque = Convert.ToInt32(dbReader["filial_estoque"].ToString());
                            }
                            catch
                            {
                                this._filialEstoque = _filial; 
                            }
                            situacao = Convert.ToInt32(dbReader["situacao_retorno"].ToString());
                        }
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show("Erro: " + ex);
                        dbCommand.Dispose();
                        dbConnection.Dispose();
                        dbConnection.Close();
                    }

                    dbCommand.Dispose();
                    dbConnection.Dispose();
                    dbConnection.Close();

                    // The lot table is loaded only when lots are enabled and no lot has been
                    // chosen yet, that is, when _loteProduto is empty.
                    if (this._mostraLote == "S" && this._loteProduto.Length == 0)
                    {
                        this.AlimentaTabelaLote(p_produto);
                    }
                }
                catch
                {
                }

                // Status 2, out of stock, shows no message here, unlike in ChecarProduto, but it
                // still sends focus back to the product box.
                if (situacao > 0)
                {
                    if (situacao == 1)
                    {
                        MessageBox.Show("Produto não cadastrado");
                    }
                    else if (situacao == 3)
                    {
                        MessageBox.Show("Produto sem preço cadastrado");
                    }
                    pdProduto.Focus();
                    return;

                }
            }
        }
         /// <summary>
         /// Computes the line value as quantity × unit price × (100 − discount) / 100 and shows it
         /// with two decimals. With invoicing type "C" the discounted unit price is rounded up to
         /// cents first. For example, quantity 10, price 1.001 and discount 10 give 0.9009, rounded
         /// up to 0.91, for a value of 9.10; other types give 9.009, shown as 9.01.
         /// </summary>
         private void CalculaValorUnitario()
        {
            double Qtde = 0;
            double preco = 0;
            double Total_item_sem_desconto = 0;
            double perc_desconto = 0;

            try
            {
                // An unparsable quantity is treated as 0, which makes the value 0.
                if (pdQtde.Text.Length > 0)
                {
                    Qtde = Convert.ToDouble(pdQtde.Text);
                }
            }
            catch
            {
            }

            // The discount text is converted without a try, so a non-numeric discount throws to
            // the caller. A discount of 10 becomes the factor 0.9.
            if (pdDescontoItem.Text.Length > 0)
            {
                perc_desconto = Convert.ToDouble(pdDescontoItem.Text);
                perc_desconto = (100 - perc_desconto) / 100;
            }

            if (pdPrecoUnitario.Text.Length > 0)
            {
                try
                {
                    preco = Convert.ToDouble(pdPrecoUnitario.Text);
                }
                catch
                {
                    preco = 0;
                }
            }

            Total_item_sem_desconto = Qtde * preco;

            // A factor of 0 or less means no discount is applied. That covers an empty discount,
            // and also 100 or more, so a 100% discount leaves the full price.
            if (perc_desconto > 0)
            {
                if (this.cbFaturar.SelectedValue.ToString() == "C")
                {
                    Total_item_sem_desconto = Qtde * arredondar(preco * perc_desconto, 2, 0);
                }
                else
                {
                    Total_item_sem_desconto = Total_item_sem_desconto * perc_desconto;
                }
            }

            pdValorItem.Text = Total_item_sem_desconto.ToString("###,###,##0.00");
        }
        /// <summary>
        /// Rounds to casas decimals, up when ceilOrFloor is 0 and down for any other value. The
        /// scaling multiplies in decimal, so 0.07 with 2 decimals becomes exactly 7 and rounds up
        /// to 0.07. In double, 0.07 × 100 is 7.000000000000001, whose ceiling would give 0.08.
        /// </summary>
        private double arredondar(double valor, int casas, int ceilOrFloor)
        {
            double segur = valor;
            segur = (double)((decimal)segur * (decimal)Math.Pow(10, casas));
            if (ceilOrFloor == 0)
            {
                segur = Math.Ceiling(segur);
            }
            else
            {
                segur = Math.Floor(segur);
            }
            segur = segur / Math.Pow(10, casas);
            return segur;
        }
         /// <summary>
         /// Adds the product in the entry boxes to the order. The boxes are first copied into
         /// form-level fields, then quantity and price are validated. A kit is split into its
         /// components; any other product goes through AdicionaItemPedido, once or per lot. The
         /// entry boxes are cleared at the end.
         /// </summary>
         private void btAddProduto_Click(object sender, EventArgs e)
        {
            UnidadeProduto = this.pdUnidade.Text;
            QtdeProduto = pdQtde.Text;
            PrecoUnitarioProduto = pdPrecoUnitario.Text;
            ValorItemProduto = pdValorItem.Text;
            PercDescontoProduto = pdDescontoItem.Text;
            PercICMSProduto = pdPercICMS.Text;
            PercIPIProduto = pdPercIPI.Text;
            this.sequenciaItem = 0;
            OrdemCompra = pdOrdemCompra.Text;
            // A non-integer purchase-order item stops the add before anything is inserted. When
            // the box is empty, ItemOrdemCompra keeps its previous value.
            if (pdItemOC.Text.Length > 0)
            {
                try
                {
                    ItemOrdemCompra = Convert.ToInt32(pdItemOC.Text);
                }
                catch
                {
                    MessageBox.Show("Item da Ordem de Compra, deve ter somente números!");
                    return;
                }
            }
            double preco = 0;
            double perc_desconto = 0;
            double qtde = 0;
            double preco_com_desconto = 0;
            // Row 0 of the grid is skipped, and column 1 is compared with the typed code. The
            // question is asked once per matching row, and any "No" cancels the add.
            for (int i = 1; i < this.fg.Rows.Count; i++)
            {
                try
                {
                    if (this.fg[i, 1].ToString() == this.pdProduto.Text)
                    {
                        DialogResult Resposta = DialogResult.No;
                        Resposta = MessageBox.Show("Produto já inserido anteriormente, continuar o cadastro? ",
                                    "Adicionar produto",
                                    MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Question,
                                    MessageBoxDefaultButton.Button1);
                        if (Resposta == DialogResult.No)
                        {
                            return;
                        }
                    }
                }
                catch
                {
                }
            }
            try
            {
                if (pdQtde.Text.Length > 0)
                {
                    qtde = Convert.ToDouble(pdQtde.Text);
                }
            }
            catch
            {
            }
            // A quantity that is empty, unparsable or 0 stops the add.
            if (qtde == 0)
            {
                MessageBox.Show("Favor digitar a quantidade para o produto");
                pdQtde.Focus();
                return;
            }
            try
            {
                // The price is read from the copy of pdPrecoUnitario taken above, not from the box
                // itself.
                preco = Convert.ToDouble(PrecoUnitarioProduto);
            }
            catch
            {
                preco = 0;
            }
            if (preco == 0)
            {
                MessageBox.Show("Favor digitar o preço para o produto");
                pdPrecoUnitario.Focus();
                return;
            }

            // The discounted unit price replaces PrecoUnitarioProduto. With invoicing type "C" it
            // is rounded up to cents, so 10.001 at 10% gives 9.0009, stored as 9.01.
            if (pdDescontoItem.Text.Length > 0)
            {
                perc_desconto = Convert.ToDouble(pdDescontoItem.Text);
                perc_desconto = (100 - perc_desconto) / 100;

                if (this.cbFaturar.SelectedValue.ToString() == "C")
                {
                    preco_com_desconto = arredondar(preco * perc_desconto, 2, 0);
                }
                else
                {
                    preco_com_desconto = preco * perc_desconto;
                }
                PrecoUnitarioProduto = Convert.ToString(preco_com_desconto);
            }
            // The item is marked for insertion ("I").
            this.GravarItem = "I";
            string qr_sql;
            string mk = null;
            string codigo_kit = "";
            string desconto_kit = "";

            // The kit flag falls back to 'N' when the master product has it null. Only "S" goes on
            // to look for a kit code.
            qr_sql =
                "select to_char(nvl(kit, 'N')) from enge_produto_mestre where empresa = " + _empresa +
                " and codigo = '" + pdProduto.Text.Replace("'", "''") + "'";
            mk = Classe.DBRetornaValor(qr_sql);
            codigo_kit = "";
            desconto_kit = "";
            if (mk == "S")
            {
                // The kit code and the kit discount are read from enge_kit for this company,
                // branch and product. The discount is read only when a kit code exists.
                qr_sql = "select to_char(codigo_kit) from enge_kit " +
                    " where empresa = " + _empresa +
                    " and filial = " + this._filial +
                    " and produto = '" + this.pdProduto.Text.Replace("'", "''") + "'";
                codigo_kit = Classe.DBRetornaValor(qr_sql);

                if (codigo_kit.Length > 0)
                {
                    qr_sql = "select to_char(desconto) from enge_kit " +
                             " where empresa = " + _empresa +
                             " and filial = " + this._filial +
                             " and produto = '" + this.pdProduto.Text.Replace("'", "''") + "'";
                    desconto_kit = Classe.DBRetornaValor(qr_sql);
                }
            }
            // Kit path: each component's quantity is its quantity per kit times the typed
            // quantity, so 2 per kit with 3 typed gives 6.
            if (codigo_kit.Length > 0)
            {
                OracleConnection connection;
                OracleCommand cmd;
                OracleDataReader DbReader;
                connection = Classe.ConexaoBanco();
                connection.Open();

                cmd = Classe.ConexaoComando(@"select produto, 
                                                qtde * " + qtde + @" qtde, 
                                                valor_item 
                                                from enge_produto_kit where empresa = " + _empresa + @"
                                                and filial = " + this._filial + @"
                                                and codigo_kit = '" + codigo_kit.Replace("'", "''") + "'");
                cmd.Connection = connection;
                // The typed discount is saved here because AdicionaItemKit clears pdDescontoItem
                // after each component, and every later component still needs it.
                string descontoItemKit = pdDescontoItem.Text;
                try
                {
                    DbReader = Classe.DBReader();
                    DbReader = cmd.ExecuteReader();

                    // Every component goes through AdicionaItemKit with its own code, description,
                    // unit and taxes from its lookup, the component's own price from the kit table
                    // and the item discount typed for the kit; its value is worked out from them.
                    while (DbReader.Read())
                    {
                        pdProduto.Text = DbReader["produto"].ToString();
                        // Running the lookup before the quantity and price are set lets the kit's
                        // quantity and valor_item overwrite what the lookup put in those boxes.
                        this.VerificarProduto(pdProduto.Text, 0);
                        this.pdQtde.Text = DbReader["qtde"].ToString();
                        this.pdPrecoUnitario.Text = DbReader["valor_item"].ToString();
                        this.pdDescontoItem.Text = descontoItemKit;
                        this.CalculaValorUnitario();
                        this.AdicionaItemKit();
                    }
                }
                catch (Exception ex)
                {
                    MessageBox.Show("Erro: " + ex);
                }
                cmd.Dispose();
                connection.Close();
                connection.Dispose();
                // When the kit has its own discount, it goes into pdDesconto, a different box from
                // the per-item discount.
                if (desconto_kit.Length > 0)
                {
                    pdDesconto.Text = desconto_kit;
                }
            }

            // Non-kit path. With lots enabled, AdicionaItemPedido is called again while the lot
            // quantity used is below the typed quantity and _semlotes is false. The counter i caps
            // the calls at _numerodelotes + 1, even if those two fields do not change.
            if (codigo_kit.Length == 0)
            { 
                if (this._mostraLote == "S")
                {
                    int i = 0;
                    this._semlotes = false;
                    while (this._qtdeLoteUsado < qtde && this._numerodelotes >= i && this._semlotes == false)
                    {
                        this.AdicionaItemPedido();
                        i++;
                    }
                }
                else
                {
                    this.AdicionaItemPedido();
                }
            }

            pdPercDesconto.Text = pdPercDesconto.Text;
            // The entry boxes and _qtdeLoteUsado are reset so the next product starts from
            // nothing, and focus goes back to the product box.
            pdProduto.Text = "";
            pdDescProduto.Text = "";
            pdUnidade.Text = "";
            pdQtde.Text = "";
            pdPrecoUnitario.Text = "";
            pdValorItem.Text = "";
            pdDescontoItem.Text = "";
            pdPercICMS.Text = "";
            pdPercIPI.Text = "";
            this._qtdeLoteUsado = 0;
            pdOrdemCompra.Text = "";
            pdItemOC.Text = "";
            pdEstoqueAtual.Text = "";
            pdProduto.Focus();
        }
         /// <summary>
         /// Adds one kit component from the entry boxes, using the same steps as btAddProduto_Click
         /// but without the duplicate check or the kit lookup. A zero quantity or price shows a
         /// message and returns without clearing the boxes, and the kit loop then goes on to the
         /// next component.
         /// </summary>
         private void AdicionaItemKit()
        {
            UnidadeProduto = this.pdUnidade.Text;
            QtdeProduto = pdQtde.Text;
            PrecoUnitarioProduto = pdPrecoUnitario.Text;
            ValorItemProduto = pdValorItem.Text;
            PercDescontoProduto = pdDescontoItem.Text;
            PercICMSProduto = pdPercICMS.Text;
            PercIPIProduto = pdPercIPI.Text;
            this.sequenciaItem = 0;
            OrdemCompra = pdOrdemCompra.Text;
            if (pdItemOC.Text.Length > 0)
            {
                try
                {
                    ItemOrdemCompra = Convert.ToInt32(pdItemOC.Text);
                }
                catch
                {
                    MessageBox.Show("Item da Ordem de Compra, deve ter somente números!");
                    return;
                }
            }
            double preco = 0;
            double perc_desconto = 0;
            double qtde = 0;
            double preco_com_desconto = 0;
            try
            {
                if (pdQtde.Text.Length > 0)
                {
                    qtde = Convert.ToDouble(pdQtde.Text);
                }
            }
            catch
            {
            }
            if (qtde == 0)
            {
                MessageBox.Show("Favor digitar a quantidade para o produto");
                pdQtde.Focus();
                return;
            }
            try
            {
                preco = Convert.ToDouble(PrecoUnitarioProduto);
            }
            catch
            {
                preco = 0;
            }
            if (preco == 0)
            {
                MessageBox.Show("Favor digitar o preço para o produto");
                pdPrecoUnitario.Focus();
                return;
            }

            // The component gets the kit's typed discount in the same way as a single item:
            // rounded up to cents for type "C", exact otherwise.
            if (pdDescontoItem.Text.Length > 0)
            {
                perc_desconto = Convert.ToDouble(pdDescontoItem.Text);
                perc_desconto = (100 - perc_desconto) / 100;
                if (this.cbFaturar.SelectedValue.ToString() == "C")
                {
                    preco_com_desconto = arredondar(preco * perc_desconto, 2, 0);
                }
                else
                {
                    preco_com_desconto = preco * perc_desconto;
                }
                PrecoUnitarioProduto = Convert.ToString(preco_com_desconto);
            }
            this.GravarItem = "I";
            // Lot handling matches the single-item path: repeated calls while lot quantity
            // remains, capped at _numerodelotes + 1.
            if (this._mostraLote == "S")
            {
                int i = 0;
                this._semlotes = false;
                while (this._qtdeLoteUsado < qtde && this._numerodelotes >= i && this._semlotes == false)
                {
                    this.AdicionaItemPedido();
                    i++;
                }
            }
            else
            {
                this.AdicionaItemPedido();
            }

            pdPercDesconto.Text = pdPercDesconto.Text;
            pdProduto.Text = "";
            pdDescProduto.Text = "";
            pdUnidade.Text = "";
            pdQtde.Text = "";
            pdPrecoUnitario.Text = "";
            pdValorItem.Text = "";
            pdDescontoItem.Text = "";
            pdPercICMS.Text = "";
            pdPercIPI.Text = "";
            // Clearing _qtdeLoteUsado here lets each kit component start its lot count from zero.
            this._qtdeLoteUsado = 0;
            pdOrdemCompra.Text = "";
            pdItemOC.Text = "";
            pdEstoqueAtual.Text = "";
            pdProduto.Focus();
        }
    }
}
