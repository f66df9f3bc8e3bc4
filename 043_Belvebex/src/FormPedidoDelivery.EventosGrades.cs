/*
 * Handles the order's item grid fg and the pop-up lookup grids for customers, orders and products.
 * Before a cell edit it loads the lot stock balance into _loteQtde. After an edit to the quantity,
 * price, discount or lot columns it checks lot and product stock, then recomputes and formats the
 * row, fetches points and retotals the order through SomaValorPedido. Clicking column 10 toggles a
 * row between "I" and "E" and recolours it. The lookups hide when they lose focus, and on
 * selection they copy values into the header fields. Starting a new order may first offer to print
 * the current one, then enables, initializes and clears the fields in that order.
 */
using System;
using System.Drawing;
using System.Diagnostics.Eventing.Reader;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using ClasseBelvebex;
using C1.Win.C1FlexGrid;
using C1.Win.C1Command;
using C1.Win.C1List;
using C1.Win.C1TrueDBGrid;
using C1.Win.C1Input;
using Telerik.WinControls.UI;

namespace Belvebex
{
    public partial class FormPedidoDelivery : System.Windows.Forms.Form
    {
        #region Eventos de controle da consulta dos produtos
        /// <summary>
        /// Runs before a cell of fg is edited and leaves the lot balance in _loteQtde. fg_AfterEdit
        /// later adds column 15 of the same row to that balance when it checks a new quantity, so
        /// this handler must run first for the row being edited.
        /// </summary>
        private void fg_BeforeEdit(object sender, C1.Win.C1FlexGrid.RowColEventArgs e)
        {
            string sSQL = "", sret = "";
            double qtd = Convert.ToDouble(fg[e.Row, 15]);

            // Resets the balance first, so a form without lots, or a failed query, leaves zero
            // rather than the value from the previous row.
            _loteQtde = 0;
            if (_mostraLote == "S")
            {
                // Verifica qtde em esto_lote
                try
                {
                    // With a lot in column 17 the sum covers only that lot. With column 17 empty
                    // it totals every lot of the product in the _filialEstoque branch. nvl makes
                    // the query return "0" instead of nothing when no rows match.
                    if (fg[e.Row, 17].ToString().Length > 0)
                    {
                        sSQL = " select to_char(nvl(sum(qtde),0)) " +
                               " from   esto_lote " +
                               " where  empresa = " + _empresa +
                               " and    filial = " + _filialEstoque +
                               " and    produto = '" + TextoSql(fg[e.Row, 1]) + "' " +
                               " and    lote = '" + TextoSql(fg[e.Row, 17]) + "'";
                    }
                    else
                    {
                        sSQL = " select to_char(nvl(sum(qtde),0)) " +
                               " from   esto_lote " +
                               " where  empresa = " + _empresa +
                               " and    filial = " + _filialEstoque +
                               " and    produto = '" + TextoSql(fg[e.Row, 1]) + "' ";
                    }
                }
                catch {
                    _loteQtde = 0;
                }

                try
                {
                    sret = Classe.DBRetornaValor(sSQL);
                }
                catch
                {
                    _loteQtde = 0;
                }

                try
                {
                    // The query returns text. A result that does not parse as a number falls back
                    // to a zero balance.
                    _loteQtde = Convert.ToDouble(sret);
                }
                catch
                {
                    _loteQtde = 0;
                }
            }
        }
        #endregion


        #region Evento AfterEdit
        /// <summary>
        /// Acts only when the grid's current column is 4, 5, 7, 8, 9 or 17. The inner test leaves
        /// out 8 and 9, so edits there pass the outer test but trigger no recalculation. Setting
        /// e.Cancel reports a rejected value, and the column 4 reset written before it stays in the
        /// grid.
        /// </summary>
        private void fg_AfterEdit(object sender, C1.Win.C1FlexGrid.RowColEventArgs e)
        {
            if ((fg.Col == 4 || fg.Col == 5 || fg.Col == 7 || fg.Col == 8 || fg.Col == 9 || fg.Col == 17))
            {
                if (fg.Col == 4 || fg.Col == 5 || fg.Col == 7 || fg.Col == 17)
                {
                    // Lote
                    if (_mostraLote == "S")
                    {
                        string sSQL = "", sret = "";
                        double saldo_lote = 0, qtde_lote_usado = 0, qtde_item = 0;
                        // Verifica qtde em esto_lote
                        try
                        {
                            // The lot balance is only queried when a lot is set in column 17.
                            if (fg[e.Row, 17].ToString().Length > 0)
                            {
                                sSQL = " select to_char(nvl(sum(qtde),0)) " +
                                       " from   esto_lote " +
                                       " where  empresa = " + _empresa +
                                       " and    filial = " + _filialEstoque +
                                       " and    produto = '" + TextoSql(fg[e.Row, 1]) + "' " +
                                       " and    lote = '" + TextoSql(fg[e.Row, 17]) + "'";
                            }
                        }
                        catch
                        {
                            saldo_lote = 0;
                        }
                        // Because of nvl, a lot with no esto_lote rows returns "0".
                        sret = Classe.DBRetornaValor(sSQL);
                        try
                        {
                            saldo_lote = Convert.ToDouble(sret);

                        }
                        catch
                        {
                            saldo_lote = 0;
                        }

                        // A lot is chosen, so the quantity in column 4 is checked against that lot
                        // and its dates are copied into the row.
                        if (fg[e.Row, 17].ToString().Length > 0)
                        {
                            // Verifica o que já foi usado deste lote para este item na grid
                            try
                            {
                                qtde_lote_usado = Convert.ToDouble(fg[e.Row, 4].ToString());
                            }
                            catch
                            {
                                qtde_lote_usado = 0;
                            }

                            qtde_item = 0;
                            try
                            {
                                qtde_item = Convert.ToDouble(fg[e.Row, 15].ToString());
                            }
                            catch
                            {
                                // An unreadable previous quantity counts as 1 here, which is the
                                // same fallback used for estoque below.
                                qtde_item = 1;
                            }

                            // Rejects only when the new quantity exceeds both the lot balance and
                            // the row's previous quantity in column 15. Example: balance 5 and
                            // previous quantity 8. A new value of 7 passes because it is not above
                            // 8. A new value of 10 clears the lot and cancels the edit.
                            if (qtde_lote_usado > saldo_lote && qtde_lote_usado > qtde_item)
                            {
                                MessageBox.Show("Saldo do lote: " + fg[e.Row, 17].ToString() + " = " + saldo_lote + " é menor que a quantidade solicitada.");
                                fg[e.Row, 17] = "";
                                e.Cancel = true;
                                return;
                            }

                            //busca validade e fabricacao do lote
                            string validade_lote, fabric_lote;
                            validade_lote = "";
                            fabric_lote = "";

                            // Validity and manufacturing dates come from two separate queries,
                            // both formatted dd/mm/yyyy, and are written to columns 18 and 19.
                            sSQL = " select to_char(validade, 'dd/mm/yyyy') " +
                                   " from   esto_lote " +
                                   " where  empresa = " + _empresa +
                                   " and    filial = " + _filialEstoque +
                                   " and    produto = '" + TextoSql(fg[e.Row, 1]) + "' " +
                                   " and    lote = '" + TextoSql(fg[e.Row, 17]) + "'";

                            validade_lote = Classe.DBRetornaValor(sSQL);

                            sSQL = " select to_char(fabricacao, 'dd/mm/yyyy') " +
                                   " from   esto_lote " +
                                   " where  empresa = " + _empresa +
                                   " and    filial = " + _filialEstoque +
                                   " and    produto = '" + TextoSql(fg[e.Row, 1]) + "' " +
                                   " and    lote = '" + TextoSql(fg[e.Row, 17]) + "'";

                            fabric_lote = Classe.DBRetornaValor(sSQL);

                            // Grava Validade e fabricação
                            fg[e.Row, 18] = validade_lote;
                            fg[e.Row, 19] = fabric_lote;
                        }
                    }

                    // estoque holds the row's previous quantity from column 15, not a stock
                    // figure. It is added to the available stock so the row can keep what it
                    // already had.
                    double qtde = 0, valor = 0, subtotal = 0, dr = 0, estoque = 0;
                    bool _qtdeExc = false;

                    // Warns when the quantity is empty but the product field and the price are
                    // filled. Execution continues, and the quantity parses as 0.
                    if (fg[e.Row, 4].ToString().Length == 0 && pdProduto.Text.Length > 0 && fg[e.Row, 5].ToString().Length > 0)
                    {
                        MessageBox.Show("Favor informar a quantidade");
                        e.Cancel = true;
                    }
                    try
                    {
                        qtde = Convert.ToDouble(fg[e.Row, 4].ToString());
                    }
                    catch
                    {
                        qtde = 0;
                    }

                    try
                    {
                        estoque = Convert.ToDouble(fg[e.Row, 15].ToString());
                    }
                    catch
                    {
                        estoque = 1;
                    }

                    // The checks that follow read estoqueAtual and permiteVendaSemEstoque, so this
                    // call has to come before them.
                    VerificarProduto(fg[e.Row, 1].ToString(), 1);

                    if (permiteVendaSemEstoque == "N")
                    {
                        // Example: estoqueAtual 3 and previous row quantity 2. A new quantity of 6
                        // fails because 3 + 2 < 6, so column 4 goes back to 2 and _qtdeExc skips
                        // the recalculation.
                        if ((estoqueAtual + estoque) < qtde)
                        {
                            MessageBox.Show("Não existe saldo em estoque suficiente do produto " + fg[e.Row, 1] + " para esta quantidade. Estoque atual: " + estoqueAtual);
                            fg[e.Row, 4] = estoque;
                            _qtdeExc = true;
                            e.Cancel = true;
                        }

                        // The lot check runs only when the stock check passed. It uses the
                        // _loteQtde loaded by fg_BeforeEdit or by the product lookup.
                        if (!_qtdeExc && _mostraLote == "S" && (_loteQtde + estoque) < qtde)
                        {
                            MessageBox.Show("Não existe quantidade suficiente para o lote. " + fg[e.Row, 17] + ". Qtde atual: " + _loteQtde);
                            fg[e.Row, 4] = estoque;
                            _qtdeExc = true;
                            e.Cancel = true;
                        }
                    }

                    if (!_qtdeExc)
                    {
                        // Column 7 is a percentage turned into a multiplier. Example: 10 gives
                        // 0.9, and with quantity 3 at price 4.50 the subtotal of 13.50 becomes
                        // 12.15. A percentage above 100 gives a negative multiplier, which is
                        // skipped, so the subtotal stays undiscounted.
                        double perc_desc = 1;
                        if (fg[e.Row, 7].ToString().Length != 0)
                        {
                            perc_desc = Convert.ToDouble(fg[e.Row, 7].ToString());
                            perc_desc = ((100 - perc_desc) / 100);
                        }

                        if (fg[e.Row, 5].ToString().Length != 0)
                        {
                            try
                            {
                                valor = Convert.ToDouble(fg[e.Row, 5].ToString());
                            }
                            catch
                            {
                                valor = 0;
                            }
                        }

                        subtotal = qtde * valor;

                        // A multiplier of 0, which comes from a 100% discount, makes the subtotal
                        // zero.
                        if (perc_desc >= 0)
                        {
                            subtotal = (subtotal * perc_desc);
                        }
                        fg[e.Row, 6] = subtotal.ToString();

                        dr = fg[e.Row, 7].ToString().Length != 0 ? Convert.ToDouble(fg[e.Row, 7].ToString()) : 0;
                        fg[e.Row, 7] = dr.ToString("###,###,##0.0000");
                        dr = fg[e.Row, 8].ToString().Length != 0 ? Convert.ToDouble(fg[e.Row, 8].ToString()) : 0;
                        fg[e.Row, 8] = dr.ToString("###,###,##0.00");
                        dr = fg[e.Row, 9].ToString().Length != 0 ? Convert.ToDouble(fg[e.Row, 9].ToString()) : 0;
                        fg[e.Row, 9] = dr.ToString("###,###,##0.00");
                        dr = Convert.ToDouble(fg[e.Row, 5].ToString());
                        fg[e.Row, 5] = dr.ToString("###,###,##0.00");

                        // Grava o valor preço/KG
                        double prekg = 0;
                        // The price per kilo is taken from column 14, then from column 16, and
                        // falls back to the unit price when both are zero or unreadable.
                        try
                        {
                            prekg = Convert.ToDouble(fg[e.Row, 14].ToString());
                        }
                        catch
                        {
                            prekg = 0;
                        }
                        if (prekg == 0)
                        {
                            try
                            {
                                prekg = Convert.ToDouble(fg[e.Row, 16].ToString());
                            }
                            catch
                            {
                                prekg = 0;
                            }

                            if (prekg == 0)
                            {
                                prekg = valor;
                            }
                        }

                        fg[e.Row, 14] = prekg.ToString("###,###,##0.00");
                        // Storing the accepted quantity in column 15 makes it the previous
                        // quantity that the stock and lot checks add back on the next edit of this
                        // row.
                        fg[e.Row, 15] = qtde;

                        string sSQL;

                        // The quantity's decimal comma is replaced with a dot so it forms a valid
                        // numeric literal inside the query, for example 2,5 becomes 2.5. This
                        // query takes non-kit products, with a null kit flag counted as N. The
                        // result goes to column 24.
                        sSQL = "select to_char(nvl(pontos,0) * " + Strings.Replace(qtde.ToString(), ",", ".", 1, -1, CompareMethod.Binary) + ") from v_enge_produto_cadastro where empresa = " + _empresa + " and produto = '" + TextoSql(fg[e.Row, 1].ToString()) + "' and nvl(kit, 'N') = 'N'";
                        pontos_item = Classe.DBRetornaValor(sSQL);
                        // A product missing from v_enge_produto_cadastro returns nothing, which is
                        // stored as "0".
                        if (pontos_item.Length == 0)
                        {
                            pontos_item = "0";
                        }

                        fg[e.Row, 24] = pontos_item;
                        // The shared field is cleared after use, so the next row cannot pick up
                        // this row's value.
                        pontos_item = string.Empty;

                        // Same points query restricted to kit products. Its result goes to column
                        // 25.
                        sSQL = "select to_char(nvl(pontos,0) * " + Strings.Replace(qtde.ToString(), ",", ".", 1, -1, CompareMethod.Binary) + ") from v_enge_produto_cadastro where empresa = " + _empresa + " and produto = '" + TextoSql(fg[e.Row, 1].ToString()) + "' and nvl(kit, 'N') = 'S'";
                        pontos_item_kit = Classe.DBRetornaValor(sSQL);
                        if (pontos_item_kit.Length == 0)
                        {
                            pontos_item_kit = "0";
                        }
                        fg[e.Row, 25] = pontos_item_kit;
                        pontos_item_kit = string.Empty;
                    }
                    // The row is marked "I" and the order is retotalled even when a stock check
                    // cancelled the edit, so totals reflect the quantity reset written above.
                    fg[e.Row, 13] = "I";
                    SomaValorPedido();
                }
            }
        }
        #endregion

        /// <summary>
        /// Locks the item grid, the header groups and the observation controls, and clears
        /// inserirClicado. btNovoPedido_Click sets that flag back to true. HabilitaCampos also
        /// enables painelItens, which this method leaves untouched.
        /// </summary>
        private void Desabilita()
        {
            fg.Enabled = false;
            gpItens.Enabled = false;
            gpCliente.Enabled = false;
            gpFatura.Enabled = false;
            gpProdutos.Enabled = false;
            pdEmissao.Enabled = false;
            pdOBS.Enabled = false;
            LblObs.Enabled = false;
            cbObs.Enabled = false;
            pdObsProduto.Enabled = false;
            btAddObs.Enabled = false;
            btClearObs.Enabled = false;
            inserirClicado = false;
        }
        #region Fechamento da grid de cliente com o filter determinado
        private void c1TDBGridConsultaCliente_LostFocus(object sender, System.EventArgs e)
        {
            // ContainsFocus is true while the grid or one of its child controls has focus. The
            // grid is therefore hidden only when focus has left it completely. Clearing the column
            // 0 filter makes the next opening list every row.
            if (!c1TDBGridConsultaCliente.ContainsFocus)
            {
                c1TDBGridConsultaCliente.Visible = false;
                c1TDBGridConsultaCliente.Columns[0].FilterText = "";
            }
        }
        private void c1TDBGridConsultaCliente_MouseDoubleClick(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            string _Cliente = "";

            // Column 2 of the current row is passed as the first argument of ConsultaCliente, with
            // an empty second argument.
            _Cliente = c1TDBGridConsultaCliente.Columns[2].CellValue(c1TDBGridConsultaCliente.Row).ToString();
            c1TDBGridConsultaCliente.Visible = false;
            ConsultaCliente(_Cliente, "");
        }
        #endregion
        #region Grid de Consulta do Pedido de venda por codigo
        private void c1TDBGridConsultaPedido_LostFocus(object sender, System.EventArgs e)
        {
            // Unlike the customer lookup, no filter is reset here.
            if (!c1TDBGridConsultaPedido.ContainsFocus)
            {
                c1TDBGridConsultaPedido.Visible = false;
            }
        }
        #endregion
        /// <summary>
        /// Loads the chosen order: column 0 gives the number and column 7 the branch. _filialPedido
        /// is set before both loads run, and the header is loaded before the items.
        /// </summary>
        private void c1TDBGridConsultaPedido_MouseDoubleClick(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            pdNumero.Text = c1TDBGridConsultaPedido.Columns[0].CellValue(c1TDBGridConsultaPedido.Row).ToString();
            _filialPedido = Convert.ToDecimal(c1TDBGridConsultaPedido.Columns[7].CellValue(c1TDBGridConsultaPedido.Row).ToString());
            c1TDBGridConsultaPedido.Visible = false;
            ConsultaPedido();
            ConsultaPedidoItens();
        }
        #region Eventos da Grid de consulta de produtos
        private void c1TDBGridConsultaProduto_MouseDoubleClick(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            // While the filter row is active, the double-click belongs to filtering and does not
            // select a product.
            if (!c1TDBGridConsultaProduto.FilterActive)
            {
                pdProduto.Text = c1TDBGridConsultaProduto.Columns[1].CellValue(c1TDBGridConsultaProduto.Row).ToString();
                if (_mostraLote == "S")
                {
                    try
                    {
                        // With lots shown, columns 6 to 9 give the lot quantity, lot code,
                        // manufacturing date and validity of the chosen row. Any conversion error
                        // resets these fields and _qtdeLoteUsado. Focus then moves to the quantity
                        // field.
                        _loteQtde = Convert.ToDouble(c1TDBGridConsultaProduto.Columns[6].CellValue(c1TDBGridConsultaProduto.Row).ToString());
                        _loteProduto = c1TDBGridConsultaProduto.Columns[7].CellValue(c1TDBGridConsultaProduto.Row).ToString();
                        _loteFabricacao = c1TDBGridConsultaProduto.Columns[8].CellValue(c1TDBGridConsultaProduto.Row).ToString();
                        _loteValidade = c1TDBGridConsultaProduto.Columns[9].CellValue(c1TDBGridConsultaProduto.Row).ToString();
                        _selecionadolote = "S";
                    }
                    catch
                    {
                        _loteQtde = 0;
                        _loteFabricacao = "";
                        _loteProduto = "";
                        _loteValidade = "";
                        _qtdeLoteUsado = 0;
                    }
                }
                c1TDBGridConsultaProduto.Visible = false;
                pdQtde.Focus();
            }
        }

        /// <summary>
        /// Keyboard version of the double-click selection, with the same column mapping, so the two
        /// must be changed together. Tab is marked handled and its key press suppressed even while
        /// the filter is active, which stops the normal focus move.
        /// </summary>
        private void c1TDBGridConsultaProduto_Enter(object sender, System.Windows.Forms.KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Tab)
            {
                e.Handled = true;
                e.SuppressKeyPress = true;
                if (!c1TDBGridConsultaProduto.FilterActive)
                {
                    pdProduto.Text = c1TDBGridConsultaProduto.Columns[1].CellValue(c1TDBGridConsultaProduto.Row).ToString();
                    if (_mostraLote == "S")
                    {
                        try
                        {
                            _loteQtde = Convert.ToDouble(c1TDBGridConsultaProduto.Columns[6].CellValue(c1TDBGridConsultaProduto.Row).ToString());
                            _loteProduto = c1TDBGridConsultaProduto.Columns[7].CellValue(c1TDBGridConsultaProduto.Row).ToString();
                            _loteFabricacao = c1TDBGridConsultaProduto.Columns[8].CellValue(c1TDBGridConsultaProduto.Row).ToString();
                            _loteValidade = c1TDBGridConsultaProduto.Columns[9].CellValue(c1TDBGridConsultaProduto.Row).ToString();
                            _selecionadolote = "S";
                        }
                        catch
                        {
                            _loteQtde = 0;
                            _loteFabricacao = "";
                            _loteProduto = "";
                            _loteValidade = "";
                            _qtdeLoteUsado = 0;
                        }
                    }
                    c1TDBGridConsultaProduto.Visible = false;
                    pdQtde.Focus();
                }
            }
        }

        private void c1TDBGridConsultaProduto_LostFocus(object sender, System.EventArgs e)
        {
            if (!c1TDBGridConsultaProduto.ContainsFocus)
            {
                c1TDBGridConsultaProduto.Visible = false;
            }
        }
        #endregion
        #region Calcula Flexgrid
        private void CalculaFG()
        {
            // Column 2 takes whatever width of painelItens the other visible columns leave, minus
            // a 10-pixel margin. Columns 17 and 18 are counted only when lots are shown. Example:
            // a panel of 1000 with 760 used gives column 2 a width of 230. Any exception is
            // ignored, so the width stays unchanged.
            int largura_usada = 0, largura_desc = 0;
            try
            {
                if (_mostraLote == "S")
                {
                    largura_usada = fg.Cols[1].Width + fg.Cols[3].Width + fg.Cols[4].Width + fg.Cols[5].Width + fg.Cols[6].Width + fg.Cols[7].Width + fg.Cols[8].Width + fg.Cols[9].Width + fg.Cols[10].Width + fg.Cols[17].Width + fg.Cols[18].Width;
                }
                else
                {
                    largura_usada = fg.Cols[1].Width + fg.Cols[3].Width + fg.Cols[4].Width + fg.Cols[5].Width + fg.Cols[6].Width + fg.Cols[7].Width + fg.Cols[8].Width + fg.Cols[9].Width + fg.Cols[10].Width;
                }

                largura_desc = painelItens.Width - largura_usada;
                fg.Cols[2].Width = largura_desc - 10;
            }
            catch
            {
            }
        }
        #endregion

        #region Evento Click - troca situação item Exclui
        private void fg_Click(object sender, System.EventArgs e)
        {
            // Define o estilo da celula ativa
            try
            {
                // Registers the normal and highlight styles on each click before the exclusion
                // toggle uses EstiloNormal.
                CellStyle style = fg.Styles.Add("EstiloNormal");
                style.Font = new Font(fg.Font, FontStyle.Regular);
                style.BackColor = Color.White;
                style.ForeColor = Color.Black;

                fg.Styles.Highlight.BackColor = Color.Blue;
                fg.Styles.Highlight.ForeColor = Color.White;
                fg.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always;
                fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
                // Column 10 works as an exclusion toggle. Column 13 switches between "E" and "I",
                // and the row turns bold red or back to normal. SomaValorPedido runs after the
                // change, so the total follows the flag.
                if (fg.Col == 10)
                {
                    if (fg[fg.Row, 13].ToString() != "E")
                    {
                        fg[fg.Row, 13] = "E";
                        style = fg.Styles.Add("EstiloExclui");
                        style.Font = new Font(fg.Font, FontStyle.Bold);
                        style.BackColor = Color.Red;
                        style.ForeColor = Color.Black;
                        fg.Rows[fg.Row].Style = fg.Styles["EstiloExclui"];
                    }
                    else
                    {
                        fg[fg.Row, 13] = "I";
                        fg.Rows[fg.Row].Style = fg.Styles["EstiloNormal"];
                    }
                    // Chama função para recalcular o valor final do pedido
                    SomaValorPedido();

                    // Recalcula a linha de totais - se tiver desconto de rateio
                    pdPercDesconto.Text = pdPercDesconto.Text;
                }
            }
            catch
            {
            }
        }
        #endregion

        #region Evento para iniciar novo pedido
        private void btNovoPedido_Click(object sender, System.EventArgs e)
        {
            // Only when an order is loaded is its impresso flag read. A null flag counts as N, and
            // only the exact result "N" triggers the print prompt. The new-order setup below runs
            // whatever the answer.
            if (pdNumero.Text.Length > 0)
            {
                string sSQL, sret;
                DialogResult answer;
                sSQL = "select nvl(impresso, 'N') from coml_pedido " +
                    " where empresa = " + _empresa +
                    " and    filial = " + _filial +
                    " and    pedido = '" + TextoSql(pdNumero.Text) + "'";

                sret = Classe.DBRetornaValor(sSQL);

                if (sret == "N")
                {
                    answer = DialogResult.No;
                    answer = MessageBox.Show("Pedido não foi impresso para Entrega. Deseja Imprimir?", "Impressão Entrega", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                    if (answer == DialogResult.Yes)
                    {
                        // PerformClick runs the auxiliary print button's own handler before the
                        // form is cleared.
                        btImprAuxiliar.PerformClick();
                    }
                }
            }

            {
                // The order matters: fields are enabled first, then InicializaCampos sets the
                // situation and payment defaults, then LimpaDados clears the data. The number is
                // blanked and inserirClicado is set to mark a new order, and focus moves to the
                // phone field.
                HabilitaCampos();
                InicializaCampos();
                LimpaDados();
                pdNumero.Text = "";
                inserirClicado = true;
                pdtelefone.Focus();
                if (c1TDBGridConsultaCliente.Visible)
                {
                    c1TDBGridConsultaCliente.Visible = false;
                }
                if (c1TDBGridConsultaPedido.Visible)
                {
                    c1TDBGridConsultaPedido.Visible = false;
                }

                // A new order belongs to the user's branch _filial, even if the previous one was
                // loaded from another branch. SelectedValue -1 leaves the observation combo
                // without a selection.
                _filialPedido = _filial;
                cbObs.SelectedValue = -1;
            }
        }
        #endregion

        #region Função para habilitar campos

        private void HabilitaCampos()
        {
            painelItens.Enabled = true;
            gpItens.Enabled = true;
            fg.Enabled = true;
            gpCliente.Enabled = true;
            gpFatura.Enabled = true;
            gpProdutos.Enabled = true;
            pdEmissao.Enabled = true;
            pdOBS.Enabled = true;
            LblObs.Enabled = true;
            cbObs.Enabled = true;
            pdObsProduto.Enabled = true;
            btAddObs.Enabled = true;
            btClearObs.Enabled = true;
        }
        #endregion

        #region Inicializa Campos
        /// <summary>
        /// Sets the situation to 0, which displays "Em aberto", and selects payment form 5. If that
        /// assignment throws, payment form 1 is used instead.
        /// </summary>
        private void InicializaCampos()
        {

            pdSituacao = 0;
            pdDescSituacao.Text = ControleSituacaoPedido(pdSituacao);
            try
            {
                cbFormaPagto.SelectedValue = 5;
            }
            catch
            {
                cbFormaPagto.SelectedValue = 1;
            }
        }
        #endregion


        /// <summary>
        /// Maps the codes 0, 1, 2, 3 and 8 to their labels, for example 8 gives "Prêmio bônus". Any
        /// other value gives "Situação não definida".
        /// </summary>
        public string ControleSituacaoPedido(decimal _situacao)
        {
            if (_situacao == 0)
            {
                return "Em aberto";
            }
            else if (_situacao == 1)
            {
                return "Cancelado";
            }
            else if (_situacao == 2)
            {
                return "Finalizado";
            }
            else if (_situacao == 3)
            {
                return "Embarcado";
            }
            else if (_situacao == 8)
            {
                return "Prêmio bônus";
            }
            else
            {
                return "Situação não definida";
            }
        }

        // Escapa aspas simples de um valor usado como literal de texto no SQL
        private static string TextoSql(object valor)
        {
            // Convert.ToString turns a null into an empty string, so empty grid cells do not throw
            // here. Example: D'água becomes D''água, which the database reads back as one quote.
            return Convert.ToString(valor).Replace("'", "''");
        }
    }
}
