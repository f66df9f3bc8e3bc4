/*
 * Saves a delivery order's items and reloads orders on the order form, and fills the order,
 * customer and product lookup lists. Saving runs btGravar_Click: VerificaCamposObrigatorios, then
 * GravarCabecalhoPedido, then GravarPedidoItens, and a reload only when erro_gravar_itens is "N".
 * ConsultaPedidoItens reads the stored items back through a cursor procedure and fills the grid fg
 * row by row. The grid's column positions are shared by the save and the load: 1 product, 4
 * quantity, 5 unit price, 11 stored sequence, 13 row flag, 17 to 19 lot data. Lookup lists are SQL
 * queries filled into named tables of the shared DataSet ds.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1TrueDBGrid;
using C1.Win.C1Command;
using C1.Win.C1List;
using C1.Win.C1Input;
using ZXing.Common;
using ClasseBelvebex;
using C1.Win.C1FlexGrid;
using System.Data.OracleClient;

namespace Belvebex
{
    public partial class FormPedidoDelivery : Form
    {
        /// <summary>
        /// Saves every grid row marked "I" or "E" (all rows when copying an order) through one
        /// stored-procedure command inside one transaction. Any row that throws stops the loop,
        /// rolls back the rows already sent and sets erro_gravar_itens to "S", as a transaction that
        /// fails to start or commit does, with its error shown. The caller reads that flag to decide
        /// whether to refresh the screen.
        /// </summary>
        private void GravarPedidoItens()
        {
            // Starts as "S" so the final check rolls back unless the transaction has begun and
            // every row has gone through.
            string Estatus = "S";
            string controle = "";

            double PercDesconto = 0;
            double PercICMS = 0;
            double PercIPI = 0;
            double valorOrigemItem = 0;

            double valorCustoItem = 0;

            int sequenciaGrid = 0;

            string grid_lote_descricao = "";
            string grid_lote_validade = "";
            string grid_lote_fabricacao = "";

            OracleConnection upPedido;
            upPedido = Classe.ConexaoBanco();
            upPedido.Open();

            try
            {
                // One command object serves every row; its parameter list is rebuilt per row and
                // emptied after each pass.
                OracleCommand command = Classe.ConexaoComando("pkgBelvebex.Belvebex_pedido_itens");

                command.Connection = upPedido;
                command.CommandType = CommandType.StoredProcedure;
                OracleTransaction custoTransaction = upPedido.BeginTransaction(IsolationLevel.ReadCommitted);
                command.Connection = upPedido;
                command.CommandType = CommandType.StoredProcedure;
                command.Transaction = custoTransaction;

                // Set to "N" only after BeginTransaction succeeds, so a later "S" means a row
                // failed.
                Estatus = "N";

                // Row 0 is the grid's header row, so data rows start at 1.
                for (int i = 1; i < fg.Rows.Count; i++)
                {
                    try
                    {

                        string prod = fg[i, 1].ToString();

                        try
                        {
                            // Single quotes in the product code are doubled so the SQL literal
                            // stays intact.
                            string sql_lote_empresa = "select f_produto_usa_lote(" + _empresa + ", '" + prod.Replace("'", "''") + "') from dual";

                            // Any failure of this lookup is swallowed by the empty catch and never
                            // stops the row.
                            Classe.DBRetornaValor(sql_lote_empresa);
                        }
                        catch
                        { }

                        if (_mostraLote == "S")
                        {

                            try
                            {
                                grid_lote_descricao = fg[i, 17].ToString();
                            }
                            catch
                            {
                                grid_lote_descricao = "";
                            }
                        }
                        // Only rows flagged "I" or "E" in column 13 are sent, unless the order is
                        // being copied, in which case every row is sent.
                        if (fg[i, 13].ToString() == "I" || fg[i, 13].ToString() == "E" || copia_pedido == "S")
                        {

                            controle = fg[i, 13].ToString();
                            //Na copia de pedido, a procedure do Belvebex sempre considera inclusão
                            if (copia_pedido == "S")
                            {
                                controle = "I";
                            }
                            // An empty cell becomes 0. A non-empty cell that is not numeric
                            // throws, which ends the loop through the row catch and rolls back the
                            // transaction.
                            if (fg[i, 7].ToString().Length == 0)
                            {
                                PercDesconto = 0;
                            }
                            else
                            {
                                PercDesconto = Convert.ToDouble(fg[i, 7]);
                            }

                            if (fg[i, 8].ToString().Length == 0)
                            {
                                PercICMS = 0;
                            }
                            else
                            {
                                PercICMS = Convert.ToDouble(fg[i, 8]);
                            }

                            if (fg[i, 9].ToString().Length == 0)
                            {
                                PercIPI = 0;
                            }
                            else
                            {
                                PercIPI = Convert.ToDouble(fg[i, 9]);
                            }

                            if (fg[i, 11].ToString().Length == 0)
                            {
                                sequenciaGrid = 0;
                            }
                            else
                            {
                                sequenciaGrid = Convert.ToInt32(fg[i, 11]);
                            }

                            if (fg[i, 12].ToString().Length == 0)
                            {
                                valorCustoItem = 0;
                            }
                            else
                            {
                                valorCustoItem = Convert.ToDouble(fg[i, 12]);
                            }

                            // Unlike the other numeric columns, a bad origin value is not fatal:
                            // any error in reading it just gives 0.
                            try //valor origem
                            {
                                if (fg[i, 14].ToString().Length == 0)
                                {
                                    valorOrigemItem = 0;
                                }
                                else
                                {
                                    valorOrigemItem = Convert.ToDouble(fg[i, 14]);
                                }
                            }
                            catch
                            {
                                valorOrigemItem = 0;
                            }

                            // Values above 999999999 are reset to 0, and the next check then lifts
                            // them to the unit price.
                            if (valorOrigemItem > 999999999)
                            {
                                valorOrigemItem = 0;
                            }

                            // The origin value is never sent below the unit price. With origin
                            // 12.50 and unit price 15.00 in column 5, 15.00 is sent.
                            if (valorOrigemItem < Convert.ToDouble(fg[i, 5]))
                            {
                                valorOrigemItem = Convert.ToDouble(fg[i, 5]);
                            }

                            try
                            {
                                grid_lote_descricao = fg[i, 17].ToString();
                            }
                            catch
                            {
                                grid_lote_descricao = "";
                            }

                            try
                            {
                                grid_lote_validade = fg[i, 18].ToString();
                            }
                            catch
                            {
                                grid_lote_validade = "";
                            }

                            try
                            {
                                grid_lote_fabricacao = fg[i, 19].ToString();
                            }
                            catch
                            {
                                grid_lote_fabricacao = "";
                            }

                            // Parameters are added by name in the order the grid columns are read.
                            // Quantity, unit price and item value go as the raw cell objects, not
                            // converted.
                            command.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                            command.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filialPedido;
                            command.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = TxtPedidoGravar.Text;
                            command.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = fg[i, 1].ToString();
                            command.Parameters.Add("p_seq_receb", OracleType.Number, 20).Value = sequenciaGrid;
                            command.Parameters.Add("p_descricao", OracleType.VarChar, 200).Value = fg[i, 2].ToString();
                            command.Parameters.Add("p_unidade", OracleType.VarChar, 20).Value = fg[i, 3].ToString();
                            command.Parameters.Add("p_qtde", OracleType.Number, 20).Value = fg[i, 4];
                            command.Parameters.Add("p_preco_unitario", OracleType.Number, 20).Value = fg[i, 5];
                            command.Parameters.Add("p_valor_item", OracleType.Number, 20).Value = fg[i, 6];
                            command.Parameters.Add("p_perc_desconto", OracleType.Number, 7).Value = PercDesconto;
                            command.Parameters.Add("p_perc_icms", OracleType.Number, 20).Value = PercICMS;
                            command.Parameters.Add("p_perc_ipi", OracleType.Number, 20).Value = PercIPI;
                            command.Parameters.Add("p_login", OracleType.Number, 10).Value = BelvebexConecta.Default.CodigoUsuario;
                            command.Parameters.Add("p_excluido", OracleType.VarChar, 1).Value = 'N';
                            command.Parameters.Add("p_valor_custo", OracleType.Number, 10).Value = valorCustoItem;
                            // Output parameter: the procedure returns the stored sequence of the
                            // item here after ExecuteNonQuery.
                            command.Parameters.Add("p_seq_retorno", OracleType.Number, 15).Direction = ParameterDirection.Output;
                            command.Parameters.Add("p_controle", OracleType.VarChar, 1).Value = controle;
                            command.Parameters.Add("p_valor_origem", OracleType.Number, 15).Value = valorOrigemItem;
                            //Ordem de Compra
                            try
                            {
                                if (fg[i, 20].ToString().Length > 0)
                                {
                                    command.Parameters.Add("p_ordem_compra", OracleType.VarChar, 15).Value = fg[i, 20];
                                    command.Parameters.Add("p_item_compra", OracleType.Number, 7).Value =
                                        fg[i, 21];
                                }
                            }
                            catch
                            {
                            }

                            // The note in column 26 is sent only when present. Errors reading it
                            // are ignored the same way.
                            try
                            {
                                if (fg[i, 26].ToString().Length > 0)
                                {
                                    command.Parameters.Add("p_obs", OracleType.VarChar, 4000).Value = fg[i, 26];
                                }
                            }
                            catch
                            {

                            }

                            // The lot parameters are added only when the form works with lots.
                            // Otherwise the procedure gets no lot arguments at all.
                            if (_mostraLote == "S")
                            {
                                command.Parameters.Add("p_lote_produto", OracleType.VarChar, 12).Value =
                                    grid_lote_descricao;
                                command.Parameters.Add("p_lote_validade", OracleType.VarChar, 10).Value =
                                    grid_lote_validade;
                                command.Parameters.Add("p_lote_fabricacao", OracleType.VarChar, 10).Value =
                                    grid_lote_fabricacao;
                            }

                            command.ExecuteNonQuery();

                            // The returned sequence is written back into column 11, the same
                            // column later read as p_seq_receb.
                            fg[i, 11] = command.Parameters["p_seq_retorno"].Value.ToString();
                        }
                    }

                    catch (Exception e)
                    {
                        // Stops at the first failing row. The rows already executed in this
                        // transaction are rolled back below.
                        Estatus = "S";
                        erro_gravar_itens = "S";
                        MessageBox.Show("Erro: " + e);
                        break;
                    }
                    // Runs for every row, sent or skipped, so each row starts with an empty
                    // parameter list and the optional parameters of one row never carry into the
                    // next.
                    command.Parameters.Clear();

                }

                // Commit happens only if no row failed. Only then is erro_gravar_itens cleared to
                // "N".
                if (Estatus == "N")
                {
                    custoTransaction.Commit();
                    erro_gravar_itens = "N";
                    command.Dispose();

                }
                else
                {
                    custoTransaction.Rollback();
                    command.Dispose();
                }

            }
            catch (Exception ex)
            {
                // Reached when the command cannot be set up or the transaction fails to start,
                // commit or roll back. The flag stays "S", so btGravar_Click skips the reload.
                erro_gravar_itens = "S";
                MessageBox.Show("Erro: " + ex);
            }
            upPedido.Dispose();
            upPedido.Close();
        }

        /// <summary>
        /// Refreshes the delivery order list first, then loads the customer list into
        /// "sist_combo_cliente" through the session's SQL_CONSULTA adapter.
        /// </summary>
        private void AlimentaComboConsultaPedido()
        {
            string Sql = "";

            AtualizaConsultaPedido();
            // Lists active customers (baixa null) linked to the current company. Each shows an
            // order count, a sum of the value of orders with tipo_pedido 0 and the last emission
            // date. All three leave out orders in situations 1 and 8. The display name prefers the
            // fantasy name, while razao prefers the legal name, and the list is sorted by display
            // name.
            Sql = "select decode(a.nome_fantasia, null, a.nome, a.nome_fantasia) nome, a.cpf_cnpj, a.codigo, " +
                     "(select count(pedido) from coml_pedido where cliente = a.codigo and empresa = " + _empresa + " and (situacao is null or situacao not in (1,8))) pedidos, " +
                     "(select to_char(sum(decode(tipo_pedido,0,valor,0)), '999G999G990d00') from coml_pedido where cliente = a.codigo and empresa = " + _empresa + " and (situacao is null or situacao not in (1,8))) valor_faturado, " +
                     "(select max(emissao) from coml_pedido where cliente = a.codigo and empresa = " + _empresa + " and (situacao is null or situacao not in (1,8))) ultima_compra, " +
                     "decode(a.nome, null, a.nome_fantasia, a.nome) razao,a.fone from v_coml_cliente a, SIST_CORRENTISTA_EMPRESA D where a.baixa is null and A.CODIGO = d.CORRENTISTA AND D.EMPRESA = " + _empresa + "  group by decode(a.nome_fantasia, null, a.nome, a.nome_fantasia), a.cpf_cnpj, a.codigo, decode(a.nome, null, a.nome_fantasia, a.nome), a.fone  order by 1 ";

            adapterComboCliente = SControle.SQL_CONSULTA(Sessao, Sql);
            adapterComboCliente.Fill(ds, "sist_combo_cliente");
        }
        /// <summary>
        /// Reloads the delivery orders (tipo_pedido 20) of the current company and branch into
        /// "sist_combo_pedido".
        /// </summary>
        private void AtualizaConsultaPedido()
        {
            // Clearing the old rows first keeps the list from growing on each refresh. The catch
            // covers the first call, before the table exists in ds.
            try
            {
                ds.Tables["sist_combo_pedido"].Clear();
            }
            catch
            {

            }

            string Sql;
            // Order type and situation codes are turned into labels by decode. Newest emission
            // comes first, then situation, then customer name, which is select column 3.
            Sql = " select a.pedido, a.emissao, decode(b.nome_fantasia, null, b.nome, b.nome_fantasia) nome_Cliente, " +
                    " decode(a.tipo_pedido,3,'Orçamento',5,'Bonificado',4,'Consignado',6,'Pontos fidelidade',0,'Pedido',20, 'Delivery') tipo_venda, " +
                    " decode(a.situacao,0,'Aberto',1,'Cancelado',2,'Finalizado',8,'Bonificado',3,'Embarcado') situacao_pedido, " +
                    " to_char(a.valor, '999G999G990d00') VALOR, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) nome_repres, a.filial " +
                    " from coml_pedido a, v_coml_cliente b, v_coml_repres c " +
                    " where a.empresa =  " + _empresa + " and a.filial = " + _filial + " and a.cliente = b.codigo " +
                    " and a.repres = c.codigo " +
                    " and a.tipo_pedido = 20 " +
                    " and (a.pneu is null " +
                    " or a.programa is null or a.programa = 1993)" +
                    " order by a.emissao desc, a.situacao asc, 3 asc ";

            adapterComboPedido = SControle.SQL_CONSULTA(Sessao, Sql);
            adapterComboPedido.Fill(ds, "sist_combo_pedido");
        }
        /// <summary>
        /// Builds the product lookup query from two settings, lot mode and the selected price
        /// table, and fills "sist_combo_product" in ds.
        /// </summary>
        private void AlimentaComboConsultaProduto()
        {
            string SqlProd = "";
            string SqlTablesProd = "";
            string SqlCamposLote = "";

            // In lot mode, esto_lote is outer-joined on company, branch and product. Products with
            // no lot row are kept, but lots whose quantity is 0 or less are dropped.
            if (_mostraLote == "S")
            {
                SqlProd = " and b.empresa = c.empresa(+) " +
                          " and b.filial = c.filial(+) " +
                          " and b.produto = c.produto(+) " +
                          " and (c.qtde is null or c.qtde > 0)";
            }

            if (_mostraLote == "S")
            {
                SqlTablesProd = " from v_enge_produto_cadastro a, esto_estoque b, esto_lote c ";
            }
            else
            {
                SqlTablesProd = " from v_enge_produto_cadastro a, esto_estoque b ";
            }

            // Adds the lot quantity, code and dates formatted dd/mm/yyyy to the select list in lot
            // mode.
            if (_mostraLote == "S")
            {
                SqlCamposLote = ", c.qtde qtde_lote, c.lote, to_char(c.fabricacao, 'dd/mm/yyyy') fabricacao, to_char(c.validade, 'dd/mm/yyyy') validade ";
            }

            // Stays -1 when no price table is selected. A null SelectedValue throws in ToString
            // and is caught, leaving -1.
            Int32 codigoTabelaPreco = -1;
            try
            {
                if (cbTabelaPreco.SelectedValue.ToString().Length != 0)
                {
                    codigoTabelaPreco = Convert.ToInt32(cbTabelaPreco.SelectedValue);
                }
            }
            catch
            {
            }


            try
            {
                ds.Tables["sist_combo_produto"].Clear();
            }
            catch
            {

            }
            string SqlVenda;
            // Stock quantity is computed for _filialEstoque, while price and cost use
            // _filialTabelaPreco. A product must be of type V or S, or pass f_esto_venda, and must
            // have a sale price above 0 in the chosen table. The (+) marks are Oracle outer joins,
            // so products without a stock row still appear. Inactive products are left out, and
            // rows are sorted by family, name and code.
            SqlVenda = "select a.desc_produto nome, a.produto codigo, a.unidade, " +
             " f_esto_qtde_estoque_local(a.empresa, " + _filialEstoque + " , a.produto, null) qtde, " +
             "to_char(f_cust_preco_venda(a.empresa, " + _filialTabelaPreco + " , a.produto, " + codigoTabelaPreco + "),'999g999g990d00000') preco_venda, " +
             "to_char(trunc(f_cust_preco_custo(a.empresa, " + _filialTabelaPreco + " , a.produto),2),'999g999g990d00000') preco_custo " +
             SqlCamposLote +
             ", a.familia_produto F" +
             SqlTablesProd +
             " where a.empresa = " + _empresa + " and (a.tipo_produto in ('V','S') or ( f_esto_venda(a.empresa, a.tipo_produto, a.produto) > 0))" +
             " and f_cust_preco_venda(a.empresa, " + _filialTabelaPreco + " , a.produto, " + codigoTabelaPreco + ") > 0" +
             " and a.empresa = b.empresa(+) " +
             " and a.produto = b.produto(+) " +
             " and 1 = b.estoque(+) " + SqlProd +
             " and a.data_inativo is null " +
             " order by a.familia_produto, 1, 2 ";

            adapterComboProduto = SControle.SQL_CONSULTA(Sessao, SqlVenda);
            adapterComboProduto.Fill(ds, "sist_combo_produto");
        }
        /// <summary>
        /// Order search button. It can save pending work first, then opens either the order list or
        /// the order whose number is typed.
        /// </summary>
        private void button3_Click(object sender, EventArgs e)
        {
            ConsultouCliente = true;
            DialogResult Resposta = DialogResult.No;
            // With unsaved input, a Yes runs the full save path of btGravar_Click. The search
            // continues afterwards either way, even if that save was refused.
            if (inserirClicado)
            {
                Resposta = MessageBox.Show("O pedido não foi gravado. Deseja gravar ? ", "Salvar Cadastro",
                   MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                   MessageBoxDefaultButton.Button1);

                if (Resposta == DialogResult.Yes)
                {
                    btGravar_Click(null, null);
                }
            }
            // With no number typed, the form is cleared and the order list grid is shown on top.
            if (pdNumero.Text.Length == 0)
            {
                LimpaDados();
                c1TDBGridConsultaPedido.BringToFront();
                c1TDBGridConsultaPedido.Show();
            }
            else
            {
                LimpaDados();
                // A typed number is looked up in the login branch: _filialPedido is reset to
                // _filial before the header and items are loaded.
                _filialPedido = _filial;
                ConsultaPedido();
                ConsultaPedidoItens();
                btConsultaPedido.Focus();
            }

        }

        /// <summary>
        /// Save button. Nothing is written unless validation passes, the user confirms and the
        /// header saves. Items are saved only after the header.
        /// </summary>
        private void btGravar_Click(object sender, System.EventArgs e)
        {
            // VerificaCamposObrigatorios returns true when it found errors, not when the fields
            // are valid.
            bool ValidaCampos = VerificaCamposObrigatorios();
            if (ValidaCampos)
            {
                MessageBox.Show("Favor corrigir os erros antes de gravar");
            }
            else
            {

                DialogResult Resposta = DialogResult.No;
                Resposta = MessageBox.Show("Confirma a gravação do pedido? ", "Salvar Cadastro",
                MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                MessageBoxDefaultButton.Button1);
                if (Resposta == DialogResult.Yes)
                {
                    GravarCabecalhoPedido();
                    // If the header was not saved, the items are not attempted.
                    if (!_cabecalhoGravado)
                    {
                        return;
                    }
                    GravarPedidoItens();
                    if (erro_gravar_itens == "N")
                    {
                        inserirClicado = false;
                        AtualizaConsultaPedido();
                        // Rows are removed from the last one down to row 1, so the header row 0
                        // remains and removals do not shift the rows still to be removed.
                        int totalLinhas = fg.Rows.Count - 1; ;
                        for (int i = totalLinhas; i > 0; i--)
                        {
                            fg.RemoveItem(i);
                        }
                        // The order is reloaded from the database, so the grid shows the stored
                        // values, including the sequences the procedure assigned.
                        ConsultaPedido();
                        ConsultaPedidoItens();

                        pdProduto.Focus();
                    }

                }
            }
        }
        /// <summary>
        /// Returns true when something is missing, after showing a message for it.
        /// </summary>
        private Boolean VerificaCamposObrigatorios()
        {
            Boolean errosCampos = false;
            // This chain stops at the first missing customer field, so only one of these messages
            // appears per call.
            if (pdCPFCNPJ.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o CPF/CNPJ");
                errosCampos = true;
            }
            else if (pdNomeCliente.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o nome do cliente");
                errosCampos = true;
            }
            else if (pdEndereco.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o endereço do cliente");
                errosCampos = true;
            }
            else if (pdNumeroEndereco.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o número do endereço do cliente");
                errosCampos = true;
            }
            else if (pdBairro.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o bairro do cliente");
                errosCampos = true;
            }
            else if (Convert.ToString(CbCidade.SelectedValue).Length == 0)
            {
                MessageBox.Show("Favor informar a cidade do cliente");
                errosCampos = true;
            }
            else if (pdCEP.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o CEP do cliente");
                errosCampos = true;
            }
            else if (pdInscEstadual.Text.Length == 0)
            {
                // An empty state registration is filled with "ISENTO" instead of being an error.
                // This is reached only when every earlier field is present.
                pdInscEstadual.Text = "ISENTO";
            }
            // The phone, area code and representative checks run only when no earlier error was
            // found. A null SelectedValue gives an empty string and counts as missing.
            if (!errosCampos && pdFone.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o telefone do cliente");
                errosCampos = true;
            }
            else if (!errosCampos && pdDDDFone.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o DDD do cliente");
                errosCampos = true;
            }
            else if (!errosCampos && Convert.ToString(cbRepres.SelectedValue).Length == 0)
            {
                MessageBox.Show("Favor informar o vendedor/representante do pedido");
                errosCampos = true;
            }
            // The payment and zero-total checks run even after an earlier error, so up to three
            // messages can appear. A null payment selection throws in ToString and lands in the
            // catch with the same message.
            try
            {
                if (cbFormaPagto.SelectedValue.ToString().Length == 0)
                {
                    MessageBox.Show("Favor informar a forma de pagamento do pedido");
                    errosCampos = true;
                }
            }
            catch
            {
                MessageBox.Show("Favor informar a forma de pagamento do pedido");
                errosCampos = true;
            }

            Double valorPedidoZerado = 0;
            try
            {
                // Both an empty total and a total of 0 block saving. Text that is not a number
                // throws, and the empty catch lets it pass without an error.
                if (pdValorComDesconto.Text.Length > 0)
                {
                    valorPedidoZerado = Convert.ToDouble(pdValorComDesconto.Text);

                    if (valorPedidoZerado == 0)
                    {
                        MessageBox.Show("O pedido não pode ser gravado zerado");
                        errosCampos = true;
                    }

                }
                else
                {
                    MessageBox.Show("O pedido não pode ser gravado zerado");
                    errosCampos = true;
                }
            }
            catch
            {
            }

            return errosCampos;
        }
        /// <summary>
        /// Resets the form for a new order: fields cleared, defaults set from company settings, and
        /// all grid data rows removed.
        /// </summary>
        private void LimpaDados()
        {
            HabilitaCampos();
            InicializaCampos();

            TxtPedidoGravar.Text = "";
            pdBairro.Text = "";
            pdCEP.Text = "";
            pdCodigoCliente.Text = "";
            pdCPFCNPJ.Text = "";
            pdDDDFone.Text = "";
            pdDesconto.Text = "";
            pdDescontoItem.Text = "";
            pdDescSituacao.Text = "";
            pdSituacao = 0;
            pdCupom.Text = "";
            pdEmail.Text = "";
            pdEmissao.Text = "";
            pdEndereco.Text = "";
            FiguraProduto.DataField = string.Empty;
            pdFone.Text = "";
            pdInscEstadual.Text = "";
            pdNomeCliente.Text = "";
            pdNumeroEndereco.Text = "";
            pdOBS.Text = "";
            pdParcelas.Text = "";
            pdPercDesconto.Text = "";
            pdPrecoUnitario.Text = "";
            pdProduto.Text = "";
            pdDescProduto.Text = "";
            pdQtde.Text = "";
            pdTotal.Text = "";
            pdUnidade.Text = "";
            pdValorComDesconto.Text = "";
            pdValorItem.Text = "";
            pdVencto.Text = "";
            PercDescontoPedido = "";
            TxtQtdeItens.Text = "";
            qtdePedido = 0;
            pdComplemento.Text = "";
            pdEstoqueAtual.Text = "";
            tbPontos.Text = "";

            FiguraProduto.Image = null;

            cbRepres.SelectedValue = _representantePrincipal;
            cbFrete.SelectedValue = "CIF";

            String sql_faturar;
            String faturarEmpresa;
            // Reads parameter 930 of the company and branch, with 'S' passed as the last argument.
            sql_faturar = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 930,'S')) from dual ";
            faturarEmpresa = Classe.DBRetornaValor(sql_faturar);

            // Maps the parameter to the billing combo value: "S" becomes "1", "C" stays "C", and
            // anything else, including an empty result, becomes "3".
            if (faturarEmpresa == "S")
            {
                faturarEmpresa = "1";
            }
            else if (faturarEmpresa == "C")
            {
                faturarEmpresa = "C";
            }
            else
            {
                faturarEmpresa = "3";
            }
            cbFaturar.SelectedValue = faturarEmpresa;
            CbCidade.SelectedValue = cidadeEmpresa;
            cbFormaPagto.SelectedValue = 1;

            HabilitaCampos();

            // Deletes the data rows bottom-up and keeps header row 0, as btGravar_Click does.
            int totalLinhas = fg.Rows.Count - 1; ;
            for (int i = totalLinhas; i > 0; i--)
            {
                fg.RemoveItem(i);
            }
        }
        /// <summary>
        /// Loads the items of the order typed in pdNumero, in branch _filialPedido, through a
        /// procedure that returns a cursor. Each row is copied into form fields, and then
        /// AdicionaItemPedido is called.
        /// </summary>
        private void ConsultaPedidoItens()
        {
            double qtde = 0;

            OracleConnection itemPedido;
            itemPedido = Classe.ConexaoBanco();
            itemPedido.Open();

            OracleCommand command = Classe.ConexaoComando("pkgBelvebex.belvebex_consulta_pedido_itens");

            command.Connection = itemPedido;
            command.CommandType = CommandType.StoredProcedure;
            command.Parameters.Add("p_empresa", OracleType.Number, 20).Value = _empresa;
            command.Parameters.Add("p_filial", OracleType.Number, 20).Value = _filialPedido;
            command.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = pdNumero.Text;
            command.Parameters.Add("cursor_pedido", OracleType.Cursor).Direction = ParameterDirection.Output;

            try
            {
                OracleDataReader dr = Classe.DBReader();
                dr = command.ExecuteReader();
                while (dr.Read())
                {
                    // All these fields are set before AdicionaItemPedido is called for the row.
                    // valor_custo, valor_origem and sequencia are converted, so a non-numeric
                    // value throws and ends the load in the catch below.
                    codigoProduto = dr["produto"].ToString();
                    descProduto = dr["descricao"].ToString();
                    UnidadeProduto = (dr["unidade_uso"].ToString());
                    QtdeProduto = (dr["qtde"].ToString());
                    PrecoUnitarioProduto = (dr["preco_unitario"].ToString());
                    ValorItemProduto = (dr["valor_item"].ToString());
                    PercDescontoProduto = (dr["perc_desconto"].ToString());
                    PercICMSProduto = (dr["perc_icms"].ToString());
                    PercIPIProduto = (dr["perc_ipi"].ToString());
                    valorCusto = Convert.ToDouble(dr["valor_custo"].ToString());
                    valorOrigem = Convert.ToDouble(dr["valor_origem"].ToString());
                    _loteProduto = (dr["lote_estoque"].ToString());
                    _loteFabricacao = (dr["lote_fabricacao"].ToString());
                    _loteValidade = (dr["lote_validade"].ToString());
                    pontos_item = (dr["pontos"].ToString());
                    pontos_item_kit = (dr["pontos_kit"].ToString());

                    // Set to "N" for every item read back from the database.
                    GravarItem = "N";
                    sequenciaItem = Convert.ToInt32(dr["sequencia"].ToString());
                    // The order number and its item are assigned only when the cursor row has
                    // them.
                    if (dr["ordem_compra"].ToString().Length > 0)
                    {
                        OrdemCompra = (dr["ordem_compra"].ToString());
                        if (dr["item_compra"].ToString().Length > 0)
                        {
                            ItemOrdemCompra = Convert.ToInt32(dr["item_compra"].ToString());
                        }
                    }
                    try
                    {
                        // A quantity that cannot be converted is treated as 1, which leaves the
                        // origin value unchanged.
                        qtde = Convert.ToDouble(QtdeProduto);
                    }
                    catch
                    {
                        qtde = 1;
                    }
                    // The stored origin value is a line total, divided here into a per-unit value.
                    // With 30.00 for quantity 3, valorOrigem becomes 10.00.
                    valorOrigem = valorOrigem / qtde;

                    AdicionaItemPedido();
                    // The points are cleared after each item is added, so they are empty once the
                    // loop ends.
                    pontos_item = string.Empty;
                    pontos_item_kit = string.Empty;
                }
            }
            catch (Exception e)
            {
                // A failure stops reading the remaining items. The command and connection below
                // are still released.
                MessageBox.Show("Erro: " + e);
            }

            command.Dispose();
            itemPedido.Close();
            itemPedido.Dispose();

            // Copies PercDescontoPedido into the discount box after all items have been added.
            pdPercDesconto.Text = PercDescontoPedido;

            //Nos pedidos FATURADOS ou CANCELADOS, desabilita o grid e a inclus?o de novos itens
            if (pdSituacao == 2 || pdSituacao == 1 || pdSituacao == 3)
            {
                // Situation 3, labelled Embarcado in the order list, is locked the same way as
                // cancelled (1) and finished (2) orders.
                Desabilita();
            }

        }


    }
}
