/*
 * Handles the events of the order form: the item grid fg, the pop-up grids for looking up clients,
 * orders and products, and the new-order button. When a cell in fg is edited, fg_AfterEdit checks
 * lot and stock balances, works out the row total, reformats the numeric columns, looks up the
 * product's points and calls SomaValorPedido. The product lookup grid copies the chosen product's
 * lot data into form fields such as _loteQtde, and the grid edit later checks against them. Column
 * 13 of fg holds a row flag: an edit sets it to "I", and a click on column 10 toggles it between
 * "I" and "E". btNovoPedido_Click enables the controls, sets defaults, clears the data, and then
 * points the order at the current filial.
 */
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;
using C1.Win.C1TrueDBGrid;
using System.Linq;
using System.Drawing.Drawing2D;
using SControle;
using ClasseBelvebex;
using Telerik.WinControls.Data;
using SCompras;
using SEngenharia;
using SEstoque;
using System.CodeDom.Compiler;
using C1.Win.C1FlexGrid;
using Microsoft.VisualBasic;
using System.Data.OracleClient;
using C1.Win.C1Input;

namespace Belvebex
{
    public partial class FormPedidoLoja : Form
    {
        /// <summary>
        /// Doubles every single quote so the value can sit inside a quoted SQL literal, so D'Agua
        /// becomes D''Agua. Convert.ToString turns null into an empty string.
        /// </summary>
        private static string EscapaSql(object valor)
        {
            return Convert.ToString(valor).Replace("'", "''");
        }

        /// <summary>
        /// Reacts to an edit in the item grid. It reads the current column from fg.Col, not from e.
        /// An edit is rejected by setting e.Cancel, and in most branches by putting the old
        /// quantity back. Column 15 holds the last accepted quantity of the row. It is only
        /// rewritten on success, so each check measures a new quantity against that value.
        /// </summary>
        private void fg_AfterEdit(object sender, RowColEventArgs e)
        {
            #region POST
            //POST
            if (fg.Col == 4 ||
                fg.Col == 5 ||
                fg.Col == 7 ||
                fg.Col == 8 ||
                fg.Col == 9 ||
                fg.Col == 17 ||
                fg.Col == 20 ||
                fg.Col == 21)
            {
                // Columns 8 and 9 pass the outer test but not this one, so edits there do no
                // further work.
                if (fg.Col == 4 || fg.Col == 5 ||
                    fg.Col == 7 || fg.Col == 17 ||
                    fg.Col == 20 || fg.Col == 21)
                {
                    //controle de lote
                    if (_mostraLote == "S")
                    {
                        // If column 17 (the lot) is empty, _sql stays empty and DBRetornaValor is
                        // called with an empty string. A result that can't be parsed leaves
                        // _loteAtual at 0.
                        string _sql = "";
                        double _loteAtual = 0;

                        double _qtde = 0;

                        //carrega qtde atual do lote
                        try
                        {
                            if (fg[e.Row, 17].ToString().Length > 0)
                            {
                                // to_char and nvl make the query return the lot balance as text,
                                // with 0 when no rows match.
                                _sql = " select to_char(nvl(sum(qtde),0)) from esto_lote "
                                     + " where empresa = " + _empresa + " and filial = " + _filialEstoque
                                     + " and produto = '" + EscapaSql(fg[e.Row, 1]) + "' and lote = '" + EscapaSql(fg[e.Row, 17]) + "'";
                            }
                        }
                        catch { _loteAtual = 0; }

                        string _saldoLote = "";
                        _saldoLote = Classe.DBRetornaValor(_sql);
                        try
                        {
                            _loteAtual = Convert.ToDouble(_saldoLote);
                        }
                        catch { _loteAtual = 0; }

                        //verifica se realmente existe quantidade
                        if (fg[e.Row, 17].ToString().Length > 0)
                        {
                            //verifica se existe disponibilidade do lote selecionado
                            try
                            {
                                _qtde = Convert.ToDouble(fg[e.Row, 4].ToString());
                            }
                            catch
                            {
                                _qtde = 0;
                            }

                            double _itenLote = 0;
                            try
                            {
                                // If column 15 can't be parsed, 1 is used as the previous
                                // quantity.
                                _itenLote = Convert.ToDouble(fg[e.Row, 15].ToString());
                            }
                            catch
                            {
                                _itenLote = 1;
                            }

                            // The edit is refused only when the new quantity is above both the lot
                            // balance and the row's previous quantity. For example, with a balance
                            // of 3 and a previous quantity of 2, a quantity of 5 is refused. With
                            // a previous quantity of 5, a quantity of 4 is accepted.
                            if ((_qtde > _loteAtual) && (_qtde > _itenLote))
                            {
                                MessageBox.Show("Saldo do lote: " + fg[e.Row, 17].ToString() + " = " + _loteAtual + " é menor que a quantidade solicitada.");
                                // The lot cell is cleared and the handler returns, so nothing
                                // below runs: no total, no points, and no change to the column 13
                                // flag.
                                fg[e.Row, 17] = "";
                                e.Cancel = true;
                                return;
                            }

                            string _fabric = "";
                            string _valid = "";

                            // Expiry and manufacturing dates are fetched as dd/mm/yyyy text and
                            // shown in columns 18 and 19. An empty result leaves those cells
                            // empty.
                            _sql = " select to_char(validade, 'dd/mm/yyyy') from esto_lote "
                                 + " where empresa = " + _empresa + " and filial = " + _filialEstoque
                                 + " and produto = '" + EscapaSql(fg[e.Row, 1]) + "' and lote = '" + EscapaSql(fg[e.Row, 17]) + "'";
                            _saldoLote = Classe.DBRetornaValor(_sql);
                            _valid = _saldoLote;

                            _sql = " select to_char(fabricacao, 'dd/mm/yyyy') from esto_lote "
                                 + " where empresa = " + _empresa + " and filial = " + _filialEstoque
                                 + " and produto = '" + EscapaSql(fg[e.Row, 1]) + "' and lote = '" + EscapaSql(fg[e.Row, 17]) + "'";
                            _saldoLote = Classe.DBRetornaValor(_sql);
                            _fabric = _saldoLote;

                            fg[e.Row, 18] = _valid;
                            fg[e.Row, 19] = _fabric;
                        }
                    }

                    double _quantMaterial = 0;
                    double _vlUnit = 0;
                    double _desconto = 0;
                    double _tDesc = 1;

                    double _eMaterial = 0;

                    bool _periteAux = false;

                    //apresenta a quantidade do produto
                    if ((fg[e.Row, 4].ToString().Length == 0) && (((string)pdProduto.Text).Length > 0) &&
                        (fg[e.Row, 5].ToString().Length > 0))
                    {
                        // e.Cancel is set, but the handler keeps going. An empty quantity then
                        // parses to 0 below.
                        MessageBox.Show("Favor informar a quantidade");
                        e.Cancel = true;
                    }

                    try
                    {
                        _quantMaterial = Convert.ToDouble(fg[e.Row, 4].ToString());
                    }
                    catch
                    {
                        _quantMaterial = 0;
                    }

                    double _qtdeAnterior = 0;
                    try
                    {
                        _qtdeAnterior = Convert.ToDouble(fg[e.Row, 15].ToString());
                    }
                    catch
                    {
                        // When column 15 can't be parsed, the previous quantity is taken as 1, the
                        // same fallback used in the lot check.
                        _qtdeAnterior = 1;
                    }

                    //carrega qtde atual do produto
                    VerificarProduto(fg[e.Row, 1].ToString(), 1);

                    //verifica se realmente existe quantidade
                    if (!RBOrcamento.Checked)
                    {
                        // The stock checks are skipped for quotes (RBOrcamento) and when selling
                        // without stock is allowed.
                        if (permiteVendaSemEstoque == "N")
                        {
                            // The row's previous quantity is added back, so a re-edit is measured
                            // against stock plus what this row already held. For example, stock 3
                            // with a previous quantity of 2 allows up to 5; asking for 6 is
                            // refused and column 4 goes back to 2.
                            if ((estoqueAtual + _qtdeAnterior) < _quantMaterial)
                            {
                                MessageBox.Show("Não existe saldo em estoque suficiente do produto " + fg[e.Row, 1] + " para esta quantidade. Estoque atual: " + estoqueAtual);
                                fg[e.Row, 4] = _qtdeAnterior;
                                _periteAux = true;
                                e.Cancel = true;
                            }

                            if (_periteAux == false)
                            {
                                // _loteQtde comes from the lot chosen in the product lookup grid,
                                // not from the query above.
                                if ((_mostraLote == "S") && (_loteQtde + _qtdeAnterior < _quantMaterial))
                                {
                                    MessageBox.Show("Não existe quantidade suficiente para o lote. " + fg[e.Row, 17] + ". Qtde atual: " + _loteQtde);
                                    fg[e.Row, 4] = _qtdeAnterior;
                                    _periteAux = true;
                                    e.Cancel = true;
                                }
                            }
                        }
                    }

                    // When either stock check failed, the total, formatting, column 15 and points
                    // are left as they were. The flag and the order sum below still run.
                    if (_periteAux == false)
                    {
                        if (fg[e.Row, 7].ToString().Length != 0)
                        {
                            _tDesc = Convert.ToDouble(fg[e.Row, 7].ToString());
                            // Turns a percentage into a multiplier. For example, 15 becomes 0.85.
                            _tDesc = (100 - _tDesc) / 100;
                        }

                        //apresenta o valor total
                        if (fg[e.Row, 5].ToString().Length != 0)
                        {
                            try
                            {
                                _desconto = Convert.ToDouble(fg[e.Row, 5].ToString());
                            }
                            catch
                            {
                                _desconto = 0;
                            }
                        }
                        // _desconto holds column 5 and is multiplied by the quantity. For example,
                        // a quantity of 3 and 10.00 in column 5 give 30, and with 15 in column 7
                        // the row total in column 6 becomes 25.5.
                        _eMaterial = _quantMaterial * _desconto;

                        // An empty column 7 leaves the multiplier at 1, so the full total is kept.
                        // A 100% entry gives a total of zero.
                        if (_tDesc >= 0)
                        {
                            // A percentage above 100 makes the multiplier negative, so this step
                            // is skipped and the undiscounted total is kept.
                            _eMaterial = _eMaterial * _tDesc;
                        }

                        fg[e.Row, 6] = _eMaterial.ToString();

                        //Padroniza valores
                        _vlUnit = fg[e.Row, 7].ToString().Length != 0 ? Convert.ToDouble(fg[e.Row, 7].ToString()) : 0;
                        // The formats group by thousands and use the current culture's separators.
                        // Column 7 keeps four decimals and the others two, and the next edit
                        // parses these strings again.
                        fg[e.Row, 7] = _vlUnit.ToString("###,###,##0.0000");

                        _vlUnit = Convert.ToDouble(fg[e.Row, 8].ToString());
                        fg[e.Row, 8] = _vlUnit.ToString("###,###,##0.00");

                        _vlUnit = Convert.ToDouble(fg[e.Row, 9].ToString());
                        fg[e.Row, 9] = _vlUnit.ToString("###,###,##0.00");

                        _vlUnit = Convert.ToDouble(fg[e.Row, 5].ToString());
                        fg[e.Row, 5] = _vlUnit.ToString("###,###,##0.00");

                        // Column 14 keeps the first non-zero value found among columns 14, 16 and
                        // 5, so once it is set, later edits don't change it.
                        double _mDesc = 0;
                        try
                        {
                            _mDesc = Convert.ToDouble(fg[e.Row, 14].ToString());
                        }
                        catch
                        {
                            _mDesc = 0;
                        }

                        if (_mDesc == 0)
                        {
                            try
                            {
                                _mDesc = Convert.ToDouble(fg[e.Row, 16].ToString());
                            }
                            catch
                            {
                                _mDesc = 0;
                            }

                            if (_mDesc == 0)
                            {
                                _mDesc = _desconto;
                            }
                        }

                        fg[e.Row, 14] = _mDesc.ToString("###,###,##0.00");
                        // Saving the quantity here makes it the previous quantity for the next
                        // edit of this row.
                        fg[e.Row, 15] = _quantMaterial;

                        //calcula e armazena a pontuacao
                        string _sqlGroup;

                        //calcula e armazena a pontuacao item
                        _sqlGroup = "select to_char(nvl(pontos,0) * " + (_quantMaterial.ToString().Replace(",", ".")) + ") " +
                            "from v_enge_produto_cadastro " +
                            "where empresa = " + _empresa + " and produto = '" + EscapaSql(fg[e.Row, 1].ToString()) +
                            "' and nvl(kit, 'N') = 'N'";
                        pontos_item = Classe.DBRetornaValor(_sqlGroup);
                        // A product that doesn't match this kit filter yields an empty result,
                        // which is stored as 0.
                        if (pontos_item.Length == 0) pontos_item = "0";
                        fg[e.Row, 24] = pontos_item;
                        pontos_item = string.Empty;

                        //calcula e armazena a pontuacao item kit
                        _sqlGroup = "select to_char(nvl(pontos,0) * " + (_quantMaterial.ToString().Replace(",", ".")) + ") " +
                            "from v_enge_produto_cadastro " +
                            "where empresa = " + _empresa + " and produto = '" + EscapaSql(fg[e.Row, 1].ToString()) +
                            "' and nvl(kit, 'N') = 'S'";
                        pontos_item_kit = Classe.DBRetornaValor(_sqlGroup);
                        if (pontos_item_kit.Length == 0) pontos_item_kit = "0";
                        fg[e.Row, 25] = pontos_item_kit;
                        pontos_item_kit = string.Empty;

                    }

                    // This runs even when a stock check failed, and it also turns an "E" (removed)
                    // flag back to "I".
                    fg[e.Row, 13] = "I";
                    SomaValorPedido();
                }
            }
            #endregion
        }

        /// <summary>
        /// Mirrors HabilitaCampos, except that painelItens stays enabled and the order type isn't
        /// reset.
        /// </summary>
        private void Desabilita()
        {
            //Itens
            fg.Enabled = false;
            gpItens.Enabled = false;

            //Cliente
            gpCliente.Enabled = false;

            //Fatura
            gpFatura.Enabled = false;

            //Produtos
            gpProdutos.Enabled = false;

            //Tipo de Pedido
            gpTipoPedido.Enabled = false;

            //Aba Cabeçalho
            pdEmissao.Enabled = false;
            pdValidade.Enabled = false;
            pdEntrega.Enabled = false;
            pdOBS.Enabled = false;
            pdObsNota.Enabled = false;
            LblObs.Enabled = false;
            pdValorFrete.Enabled = false;
            pdValorEntrada.Enabled = false;
            pdDespesas.Enabled = false;
        }
        /// <summary>
        /// The lookup grid is hidden only when focus has left the grid and all its child controls.
        /// Clearing the filter on column 0 makes it open unfiltered next time.
        /// </summary>
        private void c1TDBGridConsultaCliente_LostFocus(object sender, System.EventArgs e)
        {
            if (!c1TDBGridConsultaCliente.ContainsFocus)
            {
                c1TDBGridConsultaCliente.Visible = false;
                c1TDBGridConsultaCliente.Columns[0].FilterText = "";
            }
        }
        private void c1TDBGridConsultaCliente_MouseDoubleClick(System.Object sender, System.Windows.Forms.MouseEventArgs e)
        {
            String _codigo = "";
            // The client code is read from column 2 of the selected row and passed to
            // ConsultaCliente with an empty second argument.
            _codigo = c1TDBGridConsultaCliente.Columns[2].CellValue(c1TDBGridConsultaCliente.Row).ToString();

            c1TDBGridConsultaCliente.Visible = false;
            ConsultaCliente(_codigo, "");
        }
        private void c1TDBGridConsultaPedido_LostFocus(object sender, System.EventArgs e)
        {
            if (!c1TDBGridConsultaPedido.ContainsFocus)
            {
                c1TDBGridConsultaPedido.Visible = false;
            }
        }
        private void c1TDBGridConsultaPedido_MouseDoubleClick(System.Object sender, System.Windows.Forms.MouseEventArgs e)
        {
            pdNumero.Text = c1TDBGridConsultaPedido.Columns[0].CellValue(c1TDBGridConsultaPedido.Row).ToString();
            // The order's filial comes from column 7 and is set before the header and item loads
            // run, in that order. A value that can't be converted to decimal throws here.
            _filialPedido = Convert.ToDecimal(c1TDBGridConsultaPedido.Columns[7].CellValue(c1TDBGridConsultaPedido.Row).ToString());
            c1TDBGridConsultaPedido.Visible = false;
            ConsultaPedido();
            ConsultaPedidoItens();
        }
        private void c1TDBGridConsultaProduto_MouseDoubleClick(System.Object sender, System.Windows.Forms.MouseEventArgs e)
        {
            // Nothing happens while a filter is active on the grid.
            if (c1TDBGridConsultaProduto.FilterActive == false)
            {
                pdProduto.Text = c1TDBGridConsultaProduto.Columns[1].CellValue(c1TDBGridConsultaProduto.Row).ToString();

                if (_mostraLote == "S")
                {
                    try
                    {
                        // Lot columns 6 to 9 of the chosen row supply the balance, lot code and
                        // dates that fg_AfterEdit checks later. If any of them fails, all lot
                        // fields reset, and _selecionadolote keeps its old value.
                        _loteQtde = Convert.ToDouble(c1TDBGridConsultaProduto.Columns[6].CellValue(c1TDBGridConsultaProduto.Row).ToString());
                        _loteProduto = c1TDBGridConsultaProduto.Columns[7].CellValue(c1TDBGridConsultaProduto.Row).ToString();
                        _loteFabricacao = c1TDBGridConsultaProduto.Columns[8].CellValue(c1TDBGridConsultaProduto.Row).ToString();
                        _loteValidade = c1TDBGridConsultaProduto.Columns[9].CellValue(c1TDBGridConsultaProduto.Row).ToString();
                        _selecionadolote = "S";
                    }
                    catch
                    {
                        _loteQtde = 0; _loteFabricacao = "";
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
        /// Does the same as the double-click handler, so moving focus into the grid also picks the
        /// current row.
        /// </summary>
        private void c1TDBGridConsultaProduto_Enter(object sender, System.EventArgs e)
        {
            if (c1TDBGridConsultaProduto.FilterActive == false)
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
                        _loteQtde = 0; _loteFabricacao = "";
                        _loteProduto = "";
                        _loteValidade = "";
                        _qtdeLoteUsado = 0;
                    }
                }
                c1TDBGridConsultaProduto.Visible = false;
                pdQtde.Focus();
            }
        }
        private void c1TDBGridConsultaProduto_LostFocus(object sender, System.EventArgs e)
        {
            if (!c1TDBGridConsultaProduto.ContainsFocus)
            {
                c1TDBGridConsultaProduto.Visible = false;
            }
        }

        //funções do grid
        private void CalculaFG()
        {
            // Gives column 2 whatever width of painelItens is left after the other visible
            // columns. For example, a panel of 900 with 700 used elsewhere gives column 2 a width
            // of 190. Columns 17 and 18 count only when lots are shown. Errors are ignored.
            int _colSoma = 0;
            try
            {
                if (_mostraLote == "S")
                {
                    _colSoma = fg.Cols[1].Width
                                + fg.Cols[3].Width
                                + fg.Cols[4].Width
                                + fg.Cols[5].Width
                                + fg.Cols[6].Width
                                + fg.Cols[7].Width
                                + fg.Cols[8].Width
                                + fg.Cols[9].Width
                                + fg.Cols[10].Width
                                + fg.Cols[17].Width
                                + fg.Cols[18].Width;
                }
                else
                {
                    _colSoma = fg.Cols[1].Width
                                + fg.Cols[3].Width
                                + fg.Cols[4].Width
                                + fg.Cols[5].Width
                                + fg.Cols[6].Width
                                + fg.Cols[7].Width
                                + fg.Cols[8].Width
                                + fg.Cols[9].Width
                                + fg.Cols[10].Width;
                }

                int _colW = (painelItens.Width - _colSoma);
                fg.Cols[2].Width = _colW - 10;
            }
            catch
            {
            }
        }
        private void fg_Click(object sender, System.EventArgs e)
        {
            try
            {
                #region Seta plano de fundo do FG
                // The style is added again on every click, and its setup always runs before the
                // column check.
                C1.Win.C1FlexGrid.CellStyle estilo = fg.Styles.Add("EstiloNormal");
                estilo.Font = new Font(fg.Font, FontStyle.Regular);
                estilo.BackColor = Color.White;
                estilo.ForeColor = Color.Black;

                fg.Styles.Highlight.BackColor = Color.Blue;
                fg.Styles.Highlight.ForeColor = Color.White;
                fg.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always;
                fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
                #endregion

                //Excluir Item
                if (fg.Col == 10)
                {
                    // Clicking column 10 toggles the row between "E" (red and bold) and "I"
                    // (normal style), then totals the order again.
                    if (fg[fg.Row, 13].ToString() != "E")
                    {
                        fg[fg.Row, 13] = "E";
                        #region Seta plano de fundo do FG - EXCLUIR
                        estilo = fg.Styles.Add("EstiloExclui");
                        estilo.Font = new Font(fg.Font, FontStyle.Bold);
                        estilo.BackColor = Color.Red;
                        estilo.ForeColor = Color.Black;

                        fg.Rows[fg.Row].Style = fg.Styles["EstiloExclui"];
                        #endregion
                    }
                    else
                    {
                        fg[fg.Row, 13] = "I";
                        #region Seta plano de fundo do FG
                        fg.Rows[fg.Row].Style = fg.Styles["EstiloNormal"];
                        #endregion
                    }
                    SomaValorPedido();

                    //dispara o calculo para atualizar o valor informado para o desconto
                    pdPercDesconto.Text = pdPercDesconto.Text;
                }
            }
            catch { }
        }
        //fim
        private void btNovoPedido_Click(object sender, EventArgs e)
        {
            // Fields are enabled, then given defaults, then cleared by LimpaDados, in that order.
            HabilitaCampos();
            InicializaCampos();
            LblControleCFOP.Visible = false;
            LimpaDados();

            pdNumero.Text = "";
            inserirClicado = true;
            pdCPFCNPJ.Focus();
            if (c1TDBGridConsultaCliente.Visible == true)
            {
                c1TDBGridConsultaCliente.Visible = false;
            }

            if (c1TDBGridConsultaPedido.Visible == true)
            {
                c1TDBGridConsultaPedido.Visible = false;
            }

            // New orders use the current filial, while opening an existing order takes the filial
            // from the order grid.
            _filialPedido = _filial;
        }
        private void HabilitaCampos()
        {
            painelItens.Enabled = true;

            //Itens
            gpItens.Enabled = true;
            fg.Enabled = true;

            //Cliente
            gpCliente.Enabled = true;

            //Fatura
            gpFatura.Enabled = true;

            //Produtos
            gpProdutos.Enabled = true;

            //Tipo de Pedido
            gpTipoPedido.Enabled = true;

            //Aba Cabeçalho
            pdEmissao.Enabled = true;
            pdValidade.Enabled = true;
            pdEntrega.Enabled = true;
            pdOBS.Enabled = true;
            pdObsNota.Enabled = true;
            LblObs.Enabled = true;
            pdValorFrete.Enabled = true;
            pdValorEntrada.Enabled = true;
            pdDespesas.Enabled = true;
            RBVenda.Checked = true;
        }
        private void InicializaCampos()
        {
            pdSituacao = 0;
            pdDescSituacao.Text = ControleSituacaoPedido(pdSituacao);

            try
            {
                // If setting payment form 5 throws, payment form 1 is used instead.
                cbFormaPagto.SelectedValue = 5;
            }
            catch
            {
                cbFormaPagto.SelectedValue = 1;
            }
            cbCodIssqn.SelectedValue = "0";
        }
        /// <summary>
        /// Maps order status codes to labels: 0, 1, 2, 3 and 8 have names, and any other value,
        /// such as 4, gives "Situação não definida".
        /// </summary>
        public String ControleSituacaoPedido(decimal _situacao)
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
    }
}
