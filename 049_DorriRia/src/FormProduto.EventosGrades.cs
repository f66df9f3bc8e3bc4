/*
 * Event handlers and helpers for the product form's grids, combos, radio buttons and photo box.
 * They all work on the shared DataSet `ds` and use `_empresa`, `_filial`, `prodCodigo.Text` and
 * `Sessao` as context. New or edited grid rows get their key and audit columns filled in, and some
 * cells are computed from others. Picking a supplier row runs a stored procedure and refreshes
 * that supplier's purchase list; picking a product in the second lookup grid reloads its stock.
 * Radio-button groups mirror hidden code text fields in both directions: the TextChanged handlers
 * turn codes into checks, and the MarcaCampo methods turn checks back into codes.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Data;
using System.Data.OracleClient;
using System.IO;
using ClasseBelvebex;
using C1.Win.C1SuperTooltip;
using C1.Win.C1Input;
using SControle;
using SEngenharia;
using SCompras;
using C1.Win.C1List;
using ComboBelvebex;

namespace DorriRia
{
    public partial class FormProduto : System.Windows.Forms.Form
    {
        #region funções

        /// <summary>
        /// Fills the new certificate row's fixed columns: company in 0, the current time in 4, the
        /// session user's id in 5 and that user's name in 6. UpdateData then commits the edit so
        /// the values reach the bound row.
        /// </summary>
        private void c1TDBGridEngeProdutoCertificado_OnAddNew(object sender, EventArgs e)
        {
            c1TDBGridEngeProdutoCertificado[c1TDBGridEngeProdutoCertificado.Row, 0] = _empresa;
            c1TDBGridEngeProdutoCertificado[c1TDBGridEngeProdutoCertificado.Row, 4] = DateTime.Now;
            c1TDBGridEngeProdutoCertificado[c1TDBGridEngeProdutoCertificado.Row, 5] = usuarioAmbiente;
            // The user name is looked up from the id in usuarioAmbiente, so that field must hold a
            // numeric string or Convert.ToDecimal throws.
            c1TDBGridEngeProdutoCertificado[c1TDBGridEngeProdutoCertificado.Row, 6] = Classe.DBNomeUsuario(Convert.ToDecimal(usuarioAmbiente));

            // Without this commit the preset values stay in the grid's edit buffer and the new row
            // lacks its key columns.
            c1TDBGridEngeProdutoCertificado.UpdateData();
        }

        /// <summary>
        /// Seeds a new similar-product row with the company and the code currently in prodCodigo,
        /// then commits it.
        /// </summary>
        private void c1TDBGridEngeProdutoSimilar_OnAddNew(object sender, EventArgs e)
        {
            c1TDBGridEngeProdutoSimilar[c1TDBGridEngeProdutoSimilar.Row, 0] = _empresa;
            c1TDBGridEngeProdutoSimilar[c1TDBGridEngeProdutoSimilar.Row, 1] = prodCodigo.Text;
            c1TDBGridEngeProdutoSimilar.UpdateData();
        }

        /// <summary>
        /// The kit row's key also includes the branch, so it takes three seeded columns: company,
        /// branch and product code.
        /// </summary>
        private void c1TDBGridEngeProdutoKit_OnAddNew(object sender, EventArgs e)
        {
            c1TDBGridEngeProdutoKit[c1TDBGridEngeProdutoKit.Row, 0] = _empresa;
            c1TDBGridEngeProdutoKit[c1TDBGridEngeProdutoKit.Row, 1] = _filial;
            c1TDBGridEngeProdutoKit[c1TDBGridEngeProdutoKit.Row, 2] = prodCodigo.Text;
            c1TDBGridEngeProdutoKit.UpdateData();
        }

        private void c1TDBGridEngeProdutoAgregado_OnAddNew(object sender, EventArgs e)
        {
            c1TDBGridEngeProdutoAgregado[c1TDBGridEngeProdutoAgregado.Row, 0] = _empresa;
            c1TDBGridEngeProdutoAgregado[c1TDBGridEngeProdutoAgregado.Row, 1] = prodCodigo.Text;
            c1TDBGridEngeProdutoAgregado.UpdateData();
        }

        /// <summary>
        /// Only commits the new machining row. No key columns are preset here, unlike the other
        /// grids.
        /// </summary>
        private void c1TDBGridEngeProdutoUsinagem_OnAddNew(object sender, EventArgs e)
        {
            c1TDBGridEngeProdutoUsinagem.UpdateData();
        }

        /// <summary>
        /// Seeds a conversion-factor row with company and product code, the same way as the
        /// similar-product grid.
        /// </summary>
        private void c1TDBGridFatorConversao_OnAddNew(object sender, EventArgs e)
        {
            c1TDBGridFatorConversao[c1TDBGridFatorConversao.Row, 0] = _empresa;
            c1TDBGridFatorConversao[c1TDBGridFatorConversao.Row, 1] = prodCodigo.Text;
            c1TDBGridFatorConversao.UpdateData();
        }

        /// <summary>
        /// Keeps column 26 in step with the flag in column 25. When the flag becomes "N", column 26
        /// gets the current time; any other value clears it to DBNull.
        /// </summary>
        private void c1TDBGridEngeProduto_AfterColUpdate(object sender, C1.Win.C1TrueDBGrid.ColEventArgs e)
        {
            if (e.ColIndex == 25)
            {
                if (c1TDBGridEngeProduto[c1TDBGridEngeProduto.Row, 25].ToString() == "N")
                {
                    c1TDBGridEngeProduto[c1TDBGridEngeProduto.Row, 26] = DateTime.Now;
                }
                else
                {
                    c1TDBGridEngeProduto[c1TDBGridEngeProduto.Row, 26] = System.DBNull.Value;
                }
            }
        }
        /// <summary>
        /// Runs after every column edit, so columns 4 to 6 always show the time and user of the
        /// latest change to the row, not of its creation.
        /// </summary>
        private void c1TDBGridEngeProdutoCertificado_AfterColUpdate(object sender, C1.Win.C1TrueDBGrid.ColEventArgs e)
        {
            c1TDBGridEngeProdutoCertificado[c1TDBGridEngeProdutoCertificado.Row, 0] = _empresa;
            c1TDBGridEngeProdutoCertificado[c1TDBGridEngeProdutoCertificado.Row, 4] = DateTime.Now;
            c1TDBGridEngeProdutoCertificado[c1TDBGridEngeProdutoCertificado.Row, 5] = usuarioAmbiente;
            c1TDBGridEngeProdutoCertificado[c1TDBGridEngeProdutoCertificado.Row, 6] = Classe.DBNomeUsuario(Convert.ToDecimal(usuarioAmbiente));
        }

        private void c1TDBGridEngeProdutoSimilar_AfterColUpdate(object sender, C1.Win.C1TrueDBGrid.ColEventArgs e)
        {
            //gera os dados de empresa/produto para evitar o erro - 'nao foi possivel inserir valores nulos nas colunas deste registro'.
            c1TDBGridEngeProdutoSimilar[c1TDBGridEngeProdutoSimilar.Row, 0] = _empresa;
            c1TDBGridEngeProdutoSimilar[c1TDBGridEngeProdutoSimilar.Row, 1] = prodCodigo.Text;
            
        }

        private void c1TDBGridEngeProdutoAgregado_AfterColUpdate(object sender, C1.Win.C1TrueDBGrid.ColEventArgs e)
        {
            //gera os dados de empresa/produto para evitar o erro - 'nao foi possivel inserir valores nulos nas colunas deste registro'.
            c1TDBGridEngeProdutoAgregado[c1TDBGridEngeProdutoAgregado.Row, 0] = _empresa;
            c1TDBGridEngeProdutoAgregado[c1TDBGridEngeProdutoAgregado.Row, 1] = prodCodigo.Text;
        }

        /// <summary>
        /// When the dropdown closes, "N" writes the current time into prodInativadoEm. Any other
        /// choice clears that field and the bound data_inativo column, then forces the selection to
        /// "S".
        /// </summary>
        private void cbAtivo_Close(object sender, EventArgs e)
        {
            if (cbAtivo.SelectedValue.ToString() == "N")
            {
                prodInativadoEm.Text = DateTime.Now.ToString();
                cbAtivo.SelectedValue = "N";
            }
            else
            {
                prodInativadoEm.Text = "";
                // The row is found through the BindingContext position of enge_produto_mestre, so
                // the change goes to the record the form is currently showing.
                ds.Tables["enge_produto_mestre"].Rows[this.BindingContext[ds, "enge_produto_mestre"].Position]["data_inativo"] = DBNull.Value;
                cbAtivo.SelectedValue = "S";
            }
        }

        private void TxtCodigoProcurar_TextChanged(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Upper-cases the text typed into columns 1, 6 and 7 by reading the cell value and writing
        /// it back through the column's Text.
        /// </summary>
        private void c1TDBGridEngeProduto_AfterColEdit(object sender, C1.Win.C1TrueDBGrid.ColEventArgs e)
        {
            if (e.ColIndex == 1 || e.ColIndex == 6 || e.ColIndex == 7)
            {
                string textoMaiuscula = "";
                textoMaiuscula = c1TDBGridEngeProduto[c1TDBGridEngeProduto.Row, e.ColIndex].ToString().ToUpper();
                c1TDBGridEngeProduto.Columns[e.ColIndex].Text = textoMaiuscula;
            }

        }

        /// <summary>
        /// Recomputes column 7 whenever column 3 or 5 is edited. The quantity comes from column 3
        /// if it has text, otherwise from column 5, and it is multiplied by column 6.
        /// </summary>
        private void c1TDBGridEngeProdutoUsinagem_AfterColEdit(object sender, C1.Win.C1TrueDBGrid.ColEventArgs e)
        {
            if (e.ColIndex == 3 || e.ColIndex == 5)
            {
                double peso_bruto_liquido;
                double peso_liquido;
                double qtde;
                qtde = 0;
                //CALCULA O PESO BRUTO
                if (c1TDBGridEngeProdutoUsinagem.Columns[5].Text.Length > 0)
                {
                    // Column 5 is read first so that a non-empty column 3, read next, overrides
                    // it. Example: column 5 "10", column 3 "2" and column 6 "3" give column 7 "6".
                    qtde = Convert.ToDouble(c1TDBGridEngeProdutoUsinagem.Columns[5].Text.ToString());
                }

                if (c1TDBGridEngeProdutoUsinagem.Columns[3].Text.Length > 0)
                {
                    // This conversion is not guarded, so non-numeric text here throws out of the
                    // handler. Only the column 6 read falls back to 0.
                    qtde = Convert.ToDouble(c1TDBGridEngeProdutoUsinagem.Columns[3].Text.ToString());
                }
                try
                {
                    peso_liquido = Convert.ToDouble(c1TDBGridEngeProdutoUsinagem.Columns[6].Text.ToString());
                }
                catch
                {
                    peso_liquido = 0;
                }
                // If both quantity columns are empty, qtde stays 0 and column 7 becomes "0".
                peso_bruto_liquido = qtde * peso_liquido;
                c1TDBGridEngeProdutoUsinagem.Columns[7].Text = peso_bruto_liquido.ToString();
            }

        }

        /// <summary>
        /// Same calculation as the AfterColEdit handler above, repeated after the column update so
        /// column 7 also matches the committed value.
        /// </summary>
        private void c1TDBGridEngeProdutoUsinagem_AfterColUpdate(object sender, C1.Win.C1TrueDBGrid.ColEventArgs e)
        {
            if (e.ColIndex == 3 || e.ColIndex == 5)
            {
                double peso_bruto_liquido;
                double peso_liquido;
                double qtde;
                qtde = 0;
                //CALCULA O PESO BRUTO
                if (c1TDBGridEngeProdutoUsinagem.Columns[5].Text.Length > 0)
                {
                    qtde = Convert.ToDouble(c1TDBGridEngeProdutoUsinagem.Columns[5].Text.ToString());
                }

                if (c1TDBGridEngeProdutoUsinagem.Columns[3].Text.Length > 0)
                {
                    qtde = Convert.ToDouble(c1TDBGridEngeProdutoUsinagem.Columns[3].Text.ToString());
                }

                try
                {
                    peso_liquido = Convert.ToDouble(c1TDBGridEngeProdutoUsinagem.Columns[6].Text.ToString());
                }

                catch
                {
                    peso_liquido = 0;
                }
                peso_bruto_liquido = qtde * peso_liquido;
                c1TDBGridEngeProdutoUsinagem.Columns[7].Text = peso_bruto_liquido.ToString();
            }

        }

        /// <summary>
        /// Fills columns 9 to 13 of one supplier-grid row from a stored procedure. Passing -1 means
        /// the grid's current row.
        /// </summary>
        private void MostrarDadosFornecedor(int linha)
        {
            if (linha == -1)
            {
                linha = c1TDBGridFornecedor.Row;
            }

            // The command and connection are closed and disposed on both the success path and the
            // error path below.
            OracleCommand oraCmd = Classe.ConexaoComando("pkgBelvebex.admm_produto_fornecedor");
            OracleConnection oraCon = Classe.ConexaoBanco();
            oraCmd.Connection = oraCon;
            oraCmd.CommandType = CommandType.StoredProcedure;

            try
            {

                //'--Parâmetros de entrada
                oraCmd.Parameters.Add("p_empresa", OracleType.Number, 3).Value = _empresa;
                oraCmd.Parameters.Add("p_filial", OracleType.Number, 3).Value = _filial;
                oraCmd.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = prodCodigo.Text;
                // The supplier id comes from column 4 of the target row. The stored procedure
                // returns the other five values as output parameters.
                oraCmd.Parameters.Add("p_fornecedor", OracleType.Number, 7).Value = c1TDBGridFornecedor[linha, 4];

                //'--Parâmetros de saída
                oraCmd.Parameters.Add("p_ultima_atualizacao", OracleType.DateTime, 10).Direction = ParameterDirection.Output;
                oraCmd.Parameters.Add("p_aviso", OracleType.Number, 9).Direction = ParameterDirection.Output;
                oraCmd.Parameters.Add("p_nota_serie", OracleType.VarChar, 20).Direction = ParameterDirection.Output;
                oraCmd.Parameters.Add("p_data_ultima_compra", OracleType.VarChar, 20).Direction = ParameterDirection.Output;
                oraCmd.Parameters.Add("p_valor_ultima_compra", OracleType.Number, 10).Direction = ParameterDirection.Output;
                // Opening the connection inside the try means a connection failure shows the
                // message box and returns, instead of throwing to the caller.
                oraCon.Open();
                oraCmd.ExecuteNonQuery();

                string DataUltimaCompra = "";
                #region datas
                // Each output is copied in its own try, so a value that fails to convert or assign
                // leaves only its own cell unchanged. Column 9 takes p_ultima_atualizacao and
                // column 10 takes p_data_ultima_compra.
                try
                {
                    DataUltimaCompra = oraCmd.Parameters["p_ultima_atualizacao"].Value.ToString();
                    c1TDBGridFornecedor[linha, 9] = DataUltimaCompra;
                }
                catch
                {
                }
                try
                {
                    c1TDBGridFornecedor[linha, 10] = oraCmd.Parameters["p_data_ultima_compra"].Value.ToString();
                }
                catch
                {
                }
                #endregion
                
                try
                {
                    c1TDBGridFornecedor[linha, 11] = oraCmd.Parameters["p_aviso"].Value.ToString();
                }
                catch
                {
                }

                try
                {
                    c1TDBGridFornecedor[linha, 12] = oraCmd.Parameters["p_nota_serie"].Value.ToString();
                }
                catch
                {
                }

                try
                {
                    c1TDBGridFornecedor[linha, 13] = Convert.ToDouble(oraCmd.Parameters["p_valor_ultima_compra"].Value.ToString());
                }
                catch
                {
                }
            }
            catch (Exception ex)
            {
                // Errors from the procedure itself land here: resources are released and the
                // message is shown without rethrowing.
                oraCmd.Dispose();
                oraCon.Close();
                oraCon.Dispose();
                MessageBox.Show(ex.Message.ToString());
                return;
            }

            oraCmd.Dispose();
            oraCon.Close();
            oraCon.Dispose();
        }

        /// <summary>
        /// The first UpdateData commits the user's edit so the procedure reads the new supplier in
        /// column 4. The second commits the cells the procedure filled in.
        /// </summary>
        private void c1TDBGridFornecedor_AfterColUpdate(object sender, C1.Win.C1TrueDBGrid.ColEventArgs e)
        {
            c1TDBGridFornecedor.UpdateData();
            MostrarDadosFornecedor(-1);
            c1TDBGridFornecedor.UpdateData();

            // The table is cleared first because Fill adds rows to the existing table, and the
            // previous supplier's purchases would otherwise stay mixed in.
            ds.Tables["v_admm_aviso"].Clear();
            // Unlike the RowColChange handler, this conversion is not wrapped in a try, so an
            // empty supplier cell throws here.
            ComprasFornecedor(Convert.ToInt32(c1TDBGridFornecedor[c1TDBGridFornecedor.Row, 4].ToString()));
            c1TDBGridComprasFornecedor.UpdateData();
        }

        /// <summary>
        /// Loads the purchases of the current product from the given supplier into ds table
        /// v_admm_aviso, leaving out rows with situacao 1 and ordering them by entry day.
        /// </summary>
        private void ComprasFornecedor(int p_fornecedor)
        {
            string produto;
            // When prodCodigo is empty, "-1" is used as the product code in the query.
            produto = "-1";
            if (prodCodigo.Text.Length > 0)
            {
                produto = prodCodigo.Text;
            }
            // Single quotes are doubled so the code fits inside the quoted SQL literal. For
            // example, O'X becomes O''X.
            produto = produto.Replace("'", "''");

            string sql = "select aviso, "
                       + "       item_compra, "
                       + "       docto_entrada, "
                       + "       data_entrada, " 
                       + "       qtde, "
                       + "       preco_unitario, "
                       + "       valor_item " 
                       + "  from v_admm_aviso " 
                       + " where empresa = " + _empresa
                       + "   and produto = '" + produto + "' "
                       + "   and fornecedor = " + p_fornecedor.ToString()
                       + "   and situacao <> 1 " 
                       + " order by trunc(data_entrada)";
            // Fill adds to whatever is already in v_admm_aviso, so callers clear the table before
            // calling this method.
            adapterComprasFornecedor = SControle.SQL_CONSULTA(Sessao, sql);
            adapterComprasFornecedor.Fill(ds, "v_admm_aviso");
        }

        /// <summary>
        /// Loads stock balances into esto_estoque and stack quantities into esto_estoque_local for
        /// the product selected in the lookup grid.
        /// </summary>
        private void MostrarEstoque()
        {
            string produto;
            produto = "-1";
            if (prodCodigo.Text.Length > 0)
            {
                produto = prodCodigo.Text;
            }
            try
            {
                // The grid's "produto" column takes priority over prodCodigo. If reading it fails,
                // the earlier value, either prodCodigo or "-1", is kept.
                produto = c1TDBGridEngeProduto.Columns["produto"].Value.ToString();
            }
            catch
            {
            }
            produto = produto.Replace("'", "''");

            // The balance query joins esto_tipo for the stock name and sist_empresa for the branch
            // label. For example, fantasia "X" with filial 2 gives "X (2)".
            string sql = "select a.estoque, "
                       + "       b.nome desc_estoque, " 
                       + "       c.fantasia||' ('||a.filial||')' desc_filial, " 
                       + "       a.qtde, "
                       + "       a.ultima_compra, "
                       + "       a.ultima_venda, "
                       + "       a.saldo_anterior " 
                       + "  from esto_estoque a, "
                       + "       esto_tipo b, "
                       + "       sist_empresa c " 
                       + " where a.empresa = " + _empresa
                       + "   and a.produto = '" + produto + "' "
                       + "   and a.estoque = b.estoque "
                       + "   and a.empresa = c.empresa " 
                       + "   and a.filial = c.filial";
            adapterEstoque = SControle.SQL_CONSULTA(Sessao, sql);
            adapterEstoque.Fill(ds, "esto_estoque");

            // The second query uses the same product and branch label but reads per-stack
            // quantities from esto_produto_pilha.
            string sql2 = "select a.pilha, "
                        + "       a.qtde, "
                        + "       c.fantasia||' ('||a.filial||')' desc_filial" 
                        + "  from esto_produto_pilha a, "
                        + "       sist_empresa c " 
                        + " where a.empresa = " + _empresa
                        + "   and a.produto = '" + produto + "' "
                        + "   and a.empresa = c.empresa " 
                        + "   and a.filial = c.filial";

            adapterEstoqueLocal = SControle.SQL_CONSULTA(Sessao, sql2);
            adapterEstoqueLocal.Fill(ds, "esto_estoque_local");
        }

        /// <summary>
        /// Reloads the purchase list when the supplier grid's current row changes. Any failure,
        /// such as an empty or non-numeric supplier cell, is swallowed and leaves the list empty
        /// after the Clear.
        /// </summary>
        private void c1TDBGridFornecedor_RowColChange(object sender, C1.Win.C1TrueDBGrid.RowColChangeEventArgs e)
        {
            try
            {
                ds.Tables["v_admm_aviso"].Clear();
                ComprasFornecedor(Convert.ToInt32(c1TDBGridFornecedor[c1TDBGridFornecedor.Row, 4].ToString()));
            }
            catch
            {
            }
        }

        private void FormProduto_KeyDown(object sender, KeyEventArgs e)
        {
            // The cast assumes the handler is attached to a Form, because sender is used to find
            // the active control.
            Form tmpForm = (Form)sender;
            if (e.KeyCode == Keys.Return)
            {
                // Enter moves focus forward to the next tab-stop control, including nested ones,
                // and wraps back to the first control at the end.
                this.SelectNextControl(tmpForm.ActiveControl, true, false, true, true);
            }

            #region botões de ação da tela
            // F10 saves only when bloqueiagravar is not "S". Otherwise the user gets a permission
            // error and Gravar is not called.
            if (e.KeyCode == Keys.F10)
            {
                if (bloqueiagravar == "S")
                {
                    MessageBox.Show("Usuário sem permissão para gravar", "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                else
                {
                    Gravar();
                }

            }
            if (e.KeyCode == Keys.F8)
            {
                // The button handlers are called directly with null sender and arguments, so they
                // must not depend on either.
                BtRefresh_Click(null, null);

            }
            if (e.KeyCode == Keys.F6)
            {
                BtInserir_Click(null, null);
            }
            #endregion
        }

        /// <summary>
        /// An empty selection clears colecao and linha in the current master row and resets the
        /// combo. A value is split into two 3-character parts instead.
        /// </summary>
        private void cbColecaoLinha_Close(object sender, EventArgs e)
        {
            if (cbColecaoLinha.SelectedValue.ToString().Length < 1)
            {
                cbColecaoLinha.SelectedValue = DBNull.Value;
                ds.Tables["enge_produto_mestre"].Rows[this.BindingContext[ds, "enge_produto_mestre"].Position]["colecao"] = DBNull.Value;
                ds.Tables["enge_produto_mestre"].Rows[this.BindingContext[ds, "enge_produto_mestre"].Position]["linha"] = DBNull.Value;
                cbColecaoLinha.SelectedValue = DBNull.Value;
                cbColecaoLinha.Text = "";
            }
            else
            {
                // The selected value must be at least 6 characters long or Substring throws. For
                // example, "AB 12 " gives prodColecao "AB" and prodLinha "12".
                prodColecao.Text = cbColecaoLinha.SelectedValue.ToString().Substring(0, 3).Trim();
                prodLinha.Text = cbColecaoLinha.SelectedValue.ToString().Substring(3, 3).Trim();
            }

        }

        private void cbMaterial_SelChange(object sender, CancelEventArgs e)
        {

        }

        /// <summary>
        /// Copies column 2 of the material dropdown's selected row into prodDureza.
        /// </summary>
        private void cbMaterial_Close(object sender, EventArgs e)
        {
            prodDureza.Text = cbMaterial.Columns[2].CellValue(cbMaterial.Row).ToString();
        }

        /// <summary>
        /// Each non-special packing choice disables and empties prodEmbalagemEspecial, so no
        /// special-packing text stays with another packing type.
        /// </summary>
        private void RBEmbSolto_CheckedChanged(object sender, EventArgs e)
        {
            prodEmbalagemEspecial.Enabled = false;
            prodEmbalagemEspecial.Text = "";
        }

        private void RBEmbPallet_CheckedChanged(object sender, EventArgs e)
        {
            prodEmbalagemEspecial.Enabled = false;
            prodEmbalagemEspecial.Text = "";
        }

        private void RBEmbCaixaAberta_CheckedChanged(object sender, EventArgs e)
        {
            prodEmbalagemEspecial.Enabled = false;
            prodEmbalagemEspecial.Text = "";
        }

        private void RBEmbCaixaFechada_CheckedChanged(object sender, EventArgs e)
        {
            prodEmbalagemEspecial.Enabled = false;
            prodEmbalagemEspecial.Text = "";
        }

        /// <summary>
        /// Only the special option enables the free-text field. It does not clear the existing
        /// text.
        /// </summary>
        private void RBEmbEspecial_CheckedChanged(object sender, EventArgs e)
        {
            prodEmbalagemEspecial.Enabled = true;
        }

        /// <summary>
        /// Maps the stored packing code to a radio button: "1" to "5" check one option each. Any
        /// other value, including empty, unchecks all of them and disables the special field.
        /// MarcaCampoEmbalagem does the reverse mapping.
        /// </summary>
        private void prodTipoEmbalagem_TextChanged(object sender, EventArgs e)
        {
            if (prodTipoEmbalagem.Text == "1")
            {
                RBEmbSolto.Checked = true;
            }
            else if (prodTipoEmbalagem.Text == "2")
            {
                RBEmbPallet.Checked = true;
            }
            else if (prodTipoEmbalagem.Text == "3")
            {
                RBEmbCaixaAberta.Checked = true;
            }
            else if (prodTipoEmbalagem.Text == "4")
            {
                RBEmbCaixaFechada.Checked = true;
            }
            else if (prodTipoEmbalagem.Text == "5")
            {
                RBEmbEspecial.Checked = true;
                prodEmbalagemEspecial.Enabled = true;
            }
            else
            {
                // Every option is unchecked one by one, so no radio button stays set from the
                // previous record.
                RBEmbSolto.Checked = false;
                RBEmbPallet.Checked = false;
                RBEmbCaixaAberta.Checked = false;
                RBEmbCaixaFechada.Checked = false;
                RBEmbEspecial.Checked = false;
                prodEmbalagemEspecial.Enabled = false;
            }
        }

        /// <summary>
        /// Maps process codes "1", "4" and "9" to their radio buttons. Any other code unchecks all
        /// three.
        /// </summary>
        private void prodProcesso_TextChanged(object sender, EventArgs e)
        {
            if (prodProcesso.Text == "1")
            {
                rbProcFundido.Checked = true;
            }
            else if (prodProcesso.Text == "4")
            {
                rbProcLaminado.Checked = true;
            }
            else if (prodProcesso.Text == "9")
            {
                rbProcCalderaria.Checked = true;
            }
            else
            {
                rbProcFundido.Checked = false;
                rbProcLaminado.Checked = false;
                rbProcCalderaria.Checked = false;
            }
        }

        /// <summary>
        /// Selects the protection combo by the numeric code in prodProtecao, or by 0 when it is
        /// empty. Non-numeric text makes Convert.ToInt16 throw.
        /// </summary>
        private void prodProtecao_TextChanged(object sender, EventArgs e)
        {
            if (prodProtecao.Text.Length > 0)
            {
                cbProtecao.SelectedValue = Convert.ToInt16(prodProtecao.Text);
            }
            else
            {
                cbProtecao.SelectedValue = 0;
            }
        }

        /// <summary>
        /// Maps type codes "2" and "3" to the raw and machined radio buttons. Any other value
        /// unchecks both.
        /// </summary>
        private void prodTipoProcesso_TextChanged(object sender, EventArgs e)
        {
            if (prodTipoProcesso.Text == "2")
            {
                rbProcBruto.Checked = true;
            }
            else if (prodTipoProcesso.Text == "3")
            {
                rbProcUsinado.Checked = true;
            }
            else
            {
                rbProcBruto.Checked = false;
                rbProcUsinado.Checked = false;
            }
        }

        private void prodCertificado_TextChanged(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// This and the following certificate handlers follow one rule: "S" checks the matching
        /// radio button, and any other value, including empty or "s", unchecks it.
        /// </summary>
        private void prodCERTIF_ANALISE_QUIMICA_TextChanged(object sender, EventArgs e)
        {
            if (prodCERTIF_ANALISE_QUIMICA.Text == "S")
            {
                rbCertAQ.Checked = true;
            }
            else
            {
                rbCertAQ.Checked = false;
            }
        }

        private void prodCERTIF_TRATAMENTO_TERMICO_TextChanged(object sender, EventArgs e)
        {
            if (prodCERTIF_TRATAMENTO_TERMICO.Text == "S")
            {
                rbCertTT.Checked = true;
            }
            else
            {
                rbCertTT.Checked = false;
            }

        }

        private void prodCERTIF_PARTICULAS_MAGNETICAS_TextChanged(object sender, EventArgs e)
        {
            if (prodCERTIF_PARTICULAS_MAGNETICAS.Text == "S")
            {
                rbCertPartMagnet.Checked = true;
            }
            else
            {
                rbCertPartMagnet.Checked = false;
            }
        }

        private void prodCERTIF_OUTROS_TextChanged(object sender, EventArgs e)
        {
            if (prodCERTIF_OUTROS.Text == "S")
            {
                rbCertOutros.Checked = true;
            }
            else
            {
                rbCertOutros.Checked = false;
            }
        }

        private void prodCERTIF_DUREZA_EM_HB_TextChanged(object sender, EventArgs e)
        {
            if (prodCERTIF_DUREZA_EM_HB.Text == "S")
            {
                rbCertDureza.Checked = true;
            }
            else
            {
                rbCertDureza.Checked = false;
            }
        }

        private void prodCERTIF_BALANCEAMENTO_TextChanged(object sender, EventArgs e)
        {
            if (prodCERTIF_BALANCEAMENTO.Text == "S")
            {
                rbCertBalanceamento.Checked = true;
            }
            else
            {
                rbCertBalanceamento.Checked = false;
            }
        }

        private void prodCERTIF_LIQUIDO_PENETRANTE_TextChanged(object sender, EventArgs e)
        {
            if (prodCERTIF_LIQUIDO_PENETRANTE.Text == "S")
            {
                rbCertLP.Checked = true;
            }
            else
            {
                rbCertLP.Checked = false;
            }
        }

        private void prodCERTIF_DIMENSIONAL_TextChanged(object sender, EventArgs e)
        {
            if (prodCERTIF_DIMENSIONAL.Text == "S")
            {
                rbCertDimensional.Checked = true;
            }
            else
            {
                rbCertDimensional.Checked = false;
            }
        }

        private void prodCERTIF_ULTRA_SOM_TextChanged(object sender, EventArgs e)
        {
            if (prodCERTIF_ULTRA_SOM.Text == "S")
            {
                rbCertUltrassom.Checked = true;
            }
            else
            {
                rbCertUltrassom.Checked = false;
            }
        }

        private void prodCERTIF_ENSAIO_MECANICO_TextChanged(object sender, EventArgs e)
        {
            if (prodCERTIF_ENSAIO_MECANICO.Text == "S")
            {
                rbCertEM.Checked = true;
            }
            else
            {
                rbCertEM.Checked = false;
            }

        }

        /// <summary>
        /// Writes the code of the checked packing option back to prodTipoEmbalagem, the reverse of
        /// its TextChanged handler. The text is only written when it differs from that code.
        /// </summary>
        private void MarcaCampoEmbalagem()
        {
            if (RBEmbSolto.Checked == true && prodTipoEmbalagem.Text != "1")
            {
                prodTipoEmbalagem.Text = "1";
            }
            else if (RBEmbPallet.Checked == true && prodTipoEmbalagem.Text != "2")
            {
                prodTipoEmbalagem.Text = "2";
            }
            else if (RBEmbCaixaAberta.Checked == true && prodTipoEmbalagem.Text != "3")
            {
                prodTipoEmbalagem.Text = "3";
            }
            else if (RBEmbCaixaFechada.Checked == true && prodTipoEmbalagem.Text != "4")
            {
                prodTipoEmbalagem.Text = "4";
            }
            else if (RBEmbEspecial.Checked == true && prodTipoEmbalagem.Text != "5")
            {
                prodTipoEmbalagem.Text = "5";
            }
            else if (RBEmbSolto.Checked == false && RBEmbPallet.Checked == false && RBEmbCaixaAberta.Checked == false && RBEmbCaixaFechada.Checked == false && RBEmbEspecial.Checked == false)
            {
                // Reached only when no packing option is checked, and then the stored code is
                // cleared.
                prodTipoEmbalagem.Text = "";
            }
        }

        /// <summary>
        /// Writes the checked process option's code ("1", "4" or "9") to prodProcesso. With none
        /// checked, the existing text is left as it is, unlike the packing field.
        /// </summary>
        private void MarcaCampoProcesso()
        {
            if (rbProcFundido.Checked == true && prodProcesso.Text != "1")
            {
                prodProcesso.Text = "1";
            }
            else if (rbProcLaminado.Checked == true && prodProcesso.Text != "4")
            {
                prodProcesso.Text = "4";
            }
            else if (rbProcCalderaria.Checked == true && prodProcesso.Text != "9")
            {
                prodProcesso.Text = "9";
            }

        }

        /// <summary>
        /// Writes "2" or "3" to prodTipoProcesso for the checked option. With neither checked, the
        /// field is left unchanged.
        /// </summary>
        private void MarcaCampoTipoProcesso()
        {
            if (rbProcBruto.Checked == true && prodTipoProcesso.Text != "2")
            {
                prodTipoProcesso.Text = "2";
            }
            else if (rbProcUsinado.Checked == true && prodTipoProcesso.Text != "3")
            {
                prodTipoProcesso.Text = "3";
            }
        }

        /// <summary>
        /// Writes "S" or "N" to every one of the ten certificate fields, so each field is set to a
        /// definite value whatever it held before.
        /// </summary>
        private void MarcaCampoCertificado()
        {
            if (rbCertAQ.Checked == true)
            {
                prodCERTIF_ANALISE_QUIMICA.Text = "S";
            }
            else
            {
                prodCERTIF_ANALISE_QUIMICA.Text = "N";
            }

            if (rbCertTT.Checked == true)
            {
                prodCERTIF_TRATAMENTO_TERMICO.Text = "S";
            }
            else
            {
                prodCERTIF_TRATAMENTO_TERMICO.Text = "N";
            }

            if (rbCertPartMagnet.Checked == true)
            {
                prodCERTIF_PARTICULAS_MAGNETICAS.Text = "S";
            }
            else
            {
                prodCERTIF_PARTICULAS_MAGNETICAS.Text = "N";
            }

            if (rbCertOutros.Checked == true)
            {
                prodCERTIF_OUTROS.Text = "S";
            }
            else
            {
                prodCERTIF_OUTROS.Text = "N";
            }

            if (rbCertDureza.Checked == true)
            {
                prodCERTIF_DUREZA_EM_HB.Text = "S";
            }
            else
            {
                prodCERTIF_DUREZA_EM_HB.Text = "N";
            }

            if (rbCertBalanceamento.Checked == true)
            {
                prodCERTIF_BALANCEAMENTO.Text = "S";
            }
            else
            {
                prodCERTIF_BALANCEAMENTO.Text = "N";
            }

            if (rbCertLP.Checked == true)
            {
                prodCERTIF_LIQUIDO_PENETRANTE.Text = "S";
            }
            else
            {
                prodCERTIF_LIQUIDO_PENETRANTE.Text = "N";
            }

            if (rbCertDimensional.Checked == true)
            {
                prodCERTIF_DIMENSIONAL.Text = "S";
            }
            else
            {
                prodCERTIF_DIMENSIONAL.Text = "N";
            }

            if (rbCertUltrassom.Checked == true)
            {
                prodCERTIF_ULTRA_SOM.Text = "S";
            }
            else
            {
                prodCERTIF_ULTRA_SOM.Text = "N";
            }

            if (rbCertEM.Checked == true)
            {
                prodCERTIF_ENSAIO_MECANICO.Text = "S";
            }
            else
            {
                prodCERTIF_ENSAIO_MECANICO.Text = "N";
            }

        }

        /// <summary>
        /// Reloads the cbExtipi list for the newly selected fiscal classification. A null selection
        /// is treated as an empty classification.
        /// </summary>
        private void cbClassifFiscal_SelectedValueChanged(object sender, EventArgs e)
        {
            string classfiscal = "";

            try
            {
                classfiscal = cbClassifFiscal.SelectedValue.ToString();
            }
            catch
            { }

            // Convert.ToDecimal requires MeuEstilo to hold a numeric value.
            ComboBelvebex.ComboProdutoExtipi(Sessao, Convert.ToDecimal(MeuEstilo), _empresa, classfiscal, cbExtipi);
            // With no classification, the cbExtipi selection is also cleared.
            if (classfiscal.Length == 0)
            {
                cbExtipi.SelectedValue = "";
            }
        }

        /// <summary>
        /// A right click shrinks the photo to about 240 pixels high, re-encodes it as JPEG and
        /// saves the master table at once. Any failure shows an error message.
        /// </summary>
        private void prodFoto_MouseClick(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                try
                {
                    Image img;
                    if (prodFoto.Image.Size.Height > 0)
                    {
                        //reduz a foto para a altura de 240
                        img = prodFoto.Image;
                        double ajuste = 0;
                        // The divisor is rounded to a whole number, so the result is near 240
                        // rather than exact. A 960-pixel-high image gives 4 and a height of 240; a
                        // 1000-pixel one gives 4.17, rounded to 4, and a height of 250.
                        ajuste = (Convert.ToDouble(img.Height) / 240);
                        Bitmap newImg = new Bitmap(img, new Size(img.Width / Convert.ToInt16(ajuste), img.Height / Convert.ToInt16(ajuste)));

                        // Saving to a memory stream and reloading it makes the picture box hold
                        // the JPEG-encoded version, which is what the bound column then stores.
                        System.IO.MemoryStream ms = new System.IO.MemoryStream();
                        newImg.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg);
                        Bitmap bm = new Bitmap(ms);
                        prodFoto.Image = bm;
                        prodFoto.Update();

                        // EndCurrentEdit pushes the new image into the current row. The adapter
                        // then writes every pending change in enge_produto_mestre, not only the
                        // photo.
                        cm.EndCurrentEdit();
                        adapterProduto.Update(ds.Tables["enge_produto_mestre"]);
                        ds.Tables["enge_produto_mestre"].AcceptChanges();
                        newImg.Dispose();
                        MessageBox.Show("Imagem convertida e gravada com sucesso.");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível converter imagem.");
                }
            }
        }

        /// <summary>
        /// VerificaGravacao runs before ConsultaProduto, on the form as it is before the new row's
        /// data is queried.
        /// </summary>
        private void c1TDBGridConsultaProduto_RowColChange(object sender, C1.Win.C1TrueDBGrid.RowColChangeEventArgs e)
        {
            VerificaGravacao();  //a melhor mudança entre linhas do grid para gravar ou não
            ConsultaProduto();
        }

        /// <summary>
        /// Clears both stock tables before MostrarEstoque refills them, because Fill would
        /// otherwise add to the old rows. A failed Clear is ignored and the reload still runs.
        /// </summary>
        private void c1TDBGridConsultaProduto2_RowColChange(object sender, C1.Win.C1TrueDBGrid.RowColChangeEventArgs e)
        {
            try
            {
                ds.Tables["esto_estoque"].Clear();
                ds.Tables["esto_estoque_local"].Clear();
            }
            catch
            {
            }
            MostrarEstoque();
        }
        #endregion

    }
}
