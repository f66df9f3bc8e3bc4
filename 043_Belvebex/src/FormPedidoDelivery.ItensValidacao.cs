/*
 * Adds order items to the grid `fg`, keeps the order totals and discounts in step with the grid,
 * and saves the order header through a stored procedure. `AdicionaItemPedido` reads the item
 * values that callers place in form fields such as `ValorItemProduto`, `QtdeProduto` and
 * `pontos_item`, and builds one tab-separated grid row from them. It can draw lot quantities
 * through `PegarLoteAutomatico`, and it ends by calling `SomaValorPedido`. `SomaValorPedido`
 * re-totals every row not flagged "E" and sets `ValidaDesconto` back to true. The two discount
 * validators use that flag so each can write into the other's field. `GravarCabecalhoPedido` sets
 * `_cabecalhoGravado`, and callers check it before they save the items.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Windows.Forms;

using C1.Win.C1FlexGrid;
using C1.Win.C1TrueDBGrid;
using System.Net.Http;
using Newtonsoft.Json;
using ZXing;
using Telerik.WinControls.UI;
using System.Drawing.Printing;
using System.Drawing.Text;

namespace Belvebex
{
    public partial class FormPedidoDelivery : Form
    {

        /// <summary>
        /// Builds one grid row from the item fields that the caller has set, such as
        /// `codigoProduto`, `QtdeProduto`, `ValorItemProduto`, `valorCusto`, `valorOrigem` and
        /// `GravarItem`. Afterwards it clears the lot and points fields, so each call must be
        /// preceded by a fresh set of those fields.
        /// </summary>
        private void AdicionaItemPedido()
        {
            var valorItem = 0d;
            var preco = 0d;
            var percDesconto = 0d;
            var percIPI = 0d;
            var percICMS = 0d;
            var qtdeOrig = 0d;
            var g = 0d;

            valorItem = Convert.ToDouble(ValorItemProduto);
            preco = Convert.ToDouble(PrecoUnitarioProduto);
            if (PercDescontoProduto.Length > 0)
            {
                percDesconto = Convert.ToDouble(PercDescontoProduto);
            }
            if (PercIPIProduto.Length > 0)
            {
                percIPI = Convert.ToDouble(PercIPIProduto);
            }
            if (PercICMSProduto.Length > 0)
            {
                percICMS = Convert.ToDouble(PercICMSProduto);
            }

            // A non-empty description typed on screen replaces the one supplied by the caller. If
            // reading it throws, the screen field is reset from `descProduto`.
            try
            {
                if (pdDescProduto.Text.Length > 0)
                {
                    descProduto = pdDescProduto.Text;
                }
            }
            catch
            {
                pdDescProduto.Text = descProduto;
            }


            // `g` is the item value per unit of the typed quantity. It stays 0 when pdQtde is
            // empty or not numeric.
            try
            {
                if (pdQtde.Text.Length > 0)
                {
                    qtdeOrig = Convert.ToDouble(pdQtde.Text);
                    // For example, a value of 30.00 with 3 typed in pdQtde gives a `g` of 10.00.
                    g = valorItem / qtdeOrig;
                }
            }
            catch
            {
                qtdeOrig = 0;
            }

            // With `_mostraLote` set to "N" here, the quantity is always read again from pdQtde,
            // and this method never adds lot data to the row.
            _mostraLote = "N";
            try
            {
                if (_mostraLote == "N")
                {
                    qtdeOrig = Convert.ToDouble(pdQtde.Text);
                }
            }
            catch
            {
                qtdeOrig = 0;
            }

            // The per-unit value is rescaled to `QtdeProduto`. Continuing the example, a `g` of
            // 10.00 with a `QtdeProduto` of 5 gives 50.00.
            if (g != 0)
            {
                valorItem = g * Convert.ToDouble(QtdeProduto);
            }

            // When a lot was picked, the typed quantity becomes the item quantity, and it is added
            // to the running total already drawn from lots.
            if (_selecionadolote == "S")
            {
                QtdeProduto = pdQtde.Text;
                _qtdeLoteUsado = _qtdeLoteUsado + Convert.ToDouble(pdQtde.Text);
                valorItem = g * Convert.ToDouble(QtdeProduto);
            }

            // Extras are added to the item total. When there are extras, the unit price is
            // recomputed from that total. For example, 50.00 plus 2.00 of extras over a typed
            // quantity of 3 gives a price of 17.33.
            valorItem = valorItem + valorAdicionais;
            if (valorAdicionais > 0){
                preco = Math.Round(valorItem / qtdeOrig, 2);
            }

            // A row is added only for a positive quantity. With zero or a negative quantity, the
            // totals are still recomputed below.
            if (Convert.ToDouble(QtdeProduto) > 0)
            {
                string _GridItem = "";

                // The leading tab leaves column 0 empty. Columns 1 to 9 then hold code,
                // description, unit, quantity, price, value, discount, ICMS and IPI. Column 10 is
                // empty for the image. Columns 11 to 16 hold sequence, cost, the save flag,
                // origin, quantity again and origin again. `SomaValorPedido` relies on columns 4,
                // 6 and 13 being in these positions.
                _GridItem = "\t" + codigoProduto + "\t" + descProduto + "\t" + UnidadeProduto + "\t" + QtdeProduto + "\t" + preco.ToString("###,###,##0.00000") + "\t" + valorItem.ToString("###,###,##0.00") + "\t" + percDesconto.ToString("###,###,##0.0000") + "\t" + percICMS.ToString("###,###,##0.00") + "\t" + percIPI.ToString("###,###,##0.00") + "\t\t"
                    + sequenciaItem + "\t"
                    + valorCusto + "\t" + GravarItem
                    + "\t" + valorOrigem
                    + "\t" + QtdeProduto
                    + "\t" + valorOrigem;

                if(_mostraLote == "S"){
                    if (_loteProduto.Length > 0)
                    {
                        _GridItem = _GridItem + "\t" + _loteProduto + "\t" + _loteValidade + "\t" + _loteFabricacao;
                    }
                    else{
                        if (GravarItem != "N" && _qtdeLoteUsado < qtdeOrig)
                        {
                            PegarLoteAutomatico(codigoProduto, qtdeOrig);
                            _GridItem = _GridItem + "\t" + _loteProduto + "\t" + _loteValidade + "\t" + _loteFabricacao;
                        }
                        else
                        {
                            _GridItem = _GridItem + "\t\t\t";
                        }
                    }
                }

                if(_mostraLote == "N"){
                    _GridItem = _GridItem + "\t\t\t";
                }

                // Each branch adds two columns, either the purchase order and its item or two
                // blanks, so the points below keep their indexes.
                if(OrdemCompra.Length > 0){
                    _GridItem = _GridItem + "\t" + OrdemCompra + "\t" + ItemOrdemCompra;
                }else{
                    _GridItem = _GridItem + "\t\t";
                }

                _GridItem = _GridItem + "\t" + pesobruto + "\t" + pesoliquido;


                // Points are looked up only when the caller has not supplied them. Loading saved
                // items fills `pontos_item`, so in that case this query is skipped.
                if (pontos_item.Length == 0)
                {
                    // The quantity's decimal comma becomes a dot so the database reads it as a
                    // number. For example, "1,5" becomes 1.5. Quotes in the product code are
                    // doubled.
                    var sql1 = "select to_char(nvl(pontos,0) * " + QtdeProduto.Replace(",", ".") + ") from v_enge_produto_cadastro where empresa = " + _empresa + " and produto = '" + codigoProduto.Replace("'", "''") + "' and nvl(kit, 'N') = 'N'";
                    pontos_item = Classe.DBRetornaValor(sql1);
                    // No matching product, or a product outside this filter, returns empty text,
                    // which is stored as "0" so the totals can parse it.
                    if (pontos_item.Length == 0)
                    {
                        pontos_item = "0";
                    }
                }

                // Kit points use the same query, but for products flagged as kits.
                if (pontos_item_kit.Length == 0)
                {
                    var sql2 = "select to_char(nvl(pontos,0) * " + QtdeProduto.Replace(",", ".") + ") from v_enge_produto_cadastro where empresa = " + _empresa + " and produto = '" + codigoProduto.Replace("'", "''") + "' and nvl(kit, 'N') = 'S'";
                    pontos_item_kit = Classe.DBRetornaValor(sql2);
                    if (pontos_item_kit.Length == 0)
                    {
                        pontos_item_kit = "0";
                    }
                }

                _GridItem = _GridItem + "\t" + pontos_item + "\t" + pontos_item_kit;

                // Cleared so the next item does not inherit this item's lot choice.
                _selecionadolote = "N";


                // An item note is copied into the order notes under an "[ ITEM: code ]" marker. A
                // blank line separates it from existing text. The note also goes into the row's
                // last column.
                if (pdObsProduto.Text.Length > 0)
                {
                    if (pdOBS.Text.Length > 0)
                    {
                        pdOBS.AppendText("\r\n \r\n[ ITEM: " + codigoProduto + " ] \r\n" + pdObsProduto.Text);
                    }
                    else
                    {
                        pdOBS.AppendText("[ ITEM: " + codigoProduto + " ] \r\n" + pdObsProduto.Text);
                    }

                    _GridItem = _GridItem + "\t" + pdObsProduto.Text;
                }

                // `AddItem` splits the string on tabs into consecutive columns.
                fg.AddItem(_GridItem);

                cbObs.SelectedValue = -1;
            }

            // Totals are recomputed here whether or not a row was added.
            SomaValorPedido();

            // Places the delete icon in column 10 of the last grid row, which holds the row just
            // added.
            fg.SetCellImage(fg.Rows.Count - 1, 10, global::My.Resources.Resources.exclui);

            fg.Cols[0].Selected = true;

            // The lot fields are cleared so the next product starts without lot data.
            _loteQtde = 0;
            _loteProduto = "";
            _loteFabricacao = "";
            _loteValidade = "";

            // Reset to empty so the next call looks its points up again, unless a caller fills
            // them first.
            pontos_item = String.Empty;
            pontos_item_kit = String.Empty;
        }

        /// <summary>
        /// Takes quantity from the first lot row in `LOTE_PRODUTOS` that still has stock, in the
        /// order `AlimentaTabelaLote` loaded the rows. Each call uses at most one lot. It lowers
        /// that row's `qtde`, adds the amount to `_qtdeLoteUsado`, and leaves the lot's name, dates
        /// and quantity in the `_lote*` fields.
        /// </summary>
        private void PegarLoteAutomatico(string _produto, double _qtdePedido)
        {
            var _qtdeLote = 0d;

            // Records the number of lot rows loaded for this product.
            _numerodelotes = dsLote.Tables["LOTE_PRODUTOS"].Rows.Count;
            for (var i = 0; i <= dsLote.Tables["LOTE_PRODUTOS"].Rows.Count - 1; i++)
            {

                // A lot quantity that is not numeric counts as 0, so that row is skipped.
                try
                {
                    _qtdeLote = Convert.ToDouble(dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["qtde"].ToString());
                }
                catch
                {
                    _qtdeLote = 0;
                }
                if (_qtdeLote > 0)
                {

                    // The lot holds the whole ordered quantity, so what is still missing is drawn
                    // from this lot alone.
                    if (_qtdeLote >= _qtdePedido)
                    {
                        // For example, with 10 ordered and 4 already drawn, 6 is taken, and a lot
                        // of 12 is left with 6.
                        _loteQtde = _qtdePedido - _qtdeLoteUsado;
                        _qtdeLoteUsado = _qtdeLoteUsado + _loteQtde;
                        dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["qtde"] = _qtdeLote - _loteQtde;
                        _loteProduto = dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["lote"].ToString();
                        _loteValidade = dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["validade"].ToString();
                        _loteFabricacao = dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["fabricacao"].ToString();
                        return;


                    }
                    else
                    {
                        // The lot is smaller than the order. For example, with 10 ordered and lots
                        // of 4 and 8, the first call empties the first lot and draws 4. The next
                        // call skips it and draws the missing 6 from the second lot, leaving it
                        // with 2.
                        if (_qtdeLote >= _qtdePedido - _qtdeLoteUsado)
                        {
                            dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["qtde"] = _qtdeLote - (_qtdePedido - _qtdeLoteUsado);
                            _qtdeLote = _qtdePedido - _qtdeLoteUsado;
                        }
                        else
                        {
                            dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["qtde"] = 0;
                        }
                        _qtdeLoteUsado = _qtdeLoteUsado + _qtdeLote;
                        _loteQtde = _qtdeLote;
                        _loteProduto = dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["lote"].ToString();
                        _loteValidade = dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["validade"].ToString();
                        _loteFabricacao = dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["fabricacao"].ToString();
                        return;

                    }
                }
            }
        }

        /// <summary>
        /// Recomputes the order totals from the grid and writes them to the total, net value,
        /// item-count and points fields. It also sets `ValidaDesconto` to true, which lets the
        /// discount validators run again.
        /// </summary>
        private void SomaValorPedido()
        {
            // Re-arming this flag is what undoes the guard set by the discount validators.
            ValidaDesconto = true;
            var percDesconto = 0d;
            var Desconto = 0d;
            var ValorItem = 0d;
            qtdePedido = 0;
            var g = 0d;
            var icmsItem = 0d;
            var valorPedido = 0d;
            var valorProdutos = 0d;
            var ipiItem = 0d;
            var valorIcms = 0d;
            var valorIpi = 0d;
            var pontos_item = 0;
            var pontos_item_kit = 0;
            var pontos_item_usado = 0;
            var pontos_item_kit_usado = 0;

            // Starts at 1 because row 0 is the header.
            for (var i = 1; i < fg.Rows.Count; i++)
            {
                // Rows whose save flag in column 13 is "E" are left out of every total.
                if (fg[i, 13].ToString() != "E")
                {
                    g = Convert.ToDouble(fg[i, 6]);
                    valorPedido = valorPedido + g;
                    ValorItem = Convert.ToDouble(fg[i, 4]);
                    qtdePedido = qtdePedido + ValorItem;
                    icmsItem = Convert.ToDouble(fg[i, 22]);
                    ipiItem = Convert.ToDouble(fg[i, 23]);
                    icmsItem = icmsItem * ValorItem;
                    ipiItem = ipiItem * ValorItem;

                    // Points are parsed as decimals and then converted to whole numbers, because
                    // the query can return fractions for fractional quantities.
                    pontos_item = Convert.ToInt32(Convert.ToDouble(fg[i, 24]));
                    pontos_item_kit = Convert.ToInt32(Convert.ToDouble(fg[i, 25]));
                    valorIcms = valorIcms + icmsItem;
                    valorIpi = valorIpi + ipiItem;
                    pontos_item_usado = pontos_item_usado + pontos_item;
                    pontos_item_kit_usado = pontos_item_kit_usado + pontos_item_kit;
                }
            }

            // The discount is taken as a percentage of the gross total. For example, 5 on a total
            // of 200.00 gives 10.00 off and a net value of 190.00.
            if (pdPercDesconto.Text.Length > 0)
            {
                percDesconto = Convert.ToDouble(pdPercDesconto.Text);
                percDesconto = percDesconto / 100;
                Desconto = valorPedido * percDesconto;
            }
            
            TxtQtdeItens.Text = qtdePedido.ToString("###,###,##0.00");

            pdTotal.Text = valorPedido.ToString("###,###,##0.00");
            pdValorComDesconto.Text = (valorPedido - Desconto + valorProdutos).ToString("###,###,##0.00");

            // The points field is written only when the sum is positive, so a zero sum leaves the
            // earlier value shown.
            if (pontos_item_usado > 0)
            {
                tbPontos.Text = pontos_item_usado.ToString();
            }
        }

        /// <summary>
        /// Enter moves focus to the next control as Tab would, and F6 starts a new order.
        /// </summary>
        private void FormPedidoDelivery_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter)
            {
                // In the notes box, Enter is left alone so it can insert a line break.
                if (pdOBS.Focused)
                {
                    return;
                }
                else
                {
                    e.Handled = true;
                    e.SuppressKeyPress = true;
                    SendKeys.Send("{TAB}");
                }
            }


            // The click handler is called with null arguments, so it must not depend on them.
            if (e.KeyCode == Keys.F6)
            {
                btNovoPedido_Click(null, null);
            }
        }

        /// <summary>
        /// Leaving the product field with text in it looks the product up, with 0 as the second
        /// argument.
        /// </summary>
        private void pdProduto_Validating(object sender, CancelEventArgs e)
        {
            if (pdProduto.Text.Length > 0)
            {
                VerificarProduto(pdProduto.Text, 0);
            }
        }

        private void pdProduto_KeyDown(object sender, KeyEventArgs e)
        {
            // The Down arrow clears any earlier lot choice, then reloads and opens the product
            // lookup grid so the list reflects the current price table.
            if (e.KeyCode == Keys.Down)
            {
                e.Handled = true;
                e.SuppressKeyPress = true;

                _loteQtde = 0;
                _loteProduto = "";
                _loteFabricacao = "";
                _loteValidade = "";
                AlimentaComboConsultaProduto();
                c1TDBGridConsultaProduto.BringToFront();
                c1TDBGridConsultaProduto.Show();
                c1TDBGridConsultaProduto.Select();
            }

            // The Up arrow in an empty product field jumps to the save button.
            if (e.KeyCode == Keys.Up && pdProduto.Text.Length == 0)
            {
                btGravar.Focus();
            }
        }

        /// <summary>
        /// Quantity text that is not numeric counts as 0. When sales without stock are not allowed,
        /// stock and lot shortages are reported, and the unit value is not recalculated.
        /// </summary>
        private void pdQtde_Validating(object sender, CancelEventArgs e)
        {
            var qtdePedido = 0d;
            var enviarnegativo = false;

            if (pdQtde.Text.Length == 0 && pdProduto.Text.Length > 0 && pdPrecoUnitario.Text.Length > 0)
            {
                pdQtde.Focus();
            }
            try
            {
                qtdePedido = Convert.ToDouble(pdQtde.Text);
            }
            catch
            {
                qtdePedido = 0;
            }

            // Only the value "N" enforces the stock limit. Any other value skips both checks.
            if(permiteVendaSemEstoque == "N")
            {
                if (estoqueAtual < qtdePedido)
                {
                    MessageBox.Show("Não existe produto suficiente para esta quantidade. Estoque atual: " + estoqueAtual);
                    enviarnegativo = true;
                    pdQtde.Focus();
                }

                if (_mostraLote == "S" && _loteQtde < qtdePedido)
                {
                    MessageBox.Show("Não existe quantidade suficiente para o lote " + _loteProduto + ". Qtde atual: " + _loteQtde);
                    enviarnegativo = true;
                    pdQtde.Focus();
                }
            }
            

            // A shortage message leaves focus on pdQtde and skips the price calculation. The
            // validation itself is never cancelled.
            if (!enviarnegativo)
            {
                CalculaValorUnitario();
            }
        }

        /// <summary>
        /// Turns the discount percentage into an amount in pdDesconto, then re-totals and moves to
        /// the save button. Any exception, such as a total that is not numeric, is swallowed.
        /// </summary>
        private void pdPercDesconto_Validating(object sender, CancelEventArgs e)
        {
            var finalizar = false;

            try
            {
                // `ValidaDesconto` is false just after the other discount field has written into
                // this one, so the value is not converted back.
                if (ValidaDesconto)
                {


                    var percDesconto = 0d;
                    var desconto = 0d;
                    var valorPedido = 0d;

                    if (!finalizar)
                    {
                        if (pdPercDesconto.Text.Length > 0 && pdTotal.Text.Length > 0)
                        {
                            percDesconto = Convert.ToDouble(pdPercDesconto.Text);
                            // 100 percent or more is rejected, and focus returns to the field
                            // without re-totaling.
                            if (percDesconto >= 100)
                            {
                                MessageBox.Show("O desconto não pode ser maior que 100%");
                                pdPercDesconto.Focus();
                                return;
                            }
                            else
                            {
                                valorPedido = Convert.ToDouble(pdTotal.Text);
                                // For example, 5 percent of 200.00 gives 10.00. The flag is
                                // cleared before the amount field is written, and
                                // `SomaValorPedido` sets it back.
                                desconto = valorPedido * (percDesconto / 100);
                                ValidaDesconto = false;
                                pdDesconto.Text = desconto.ToString("###,###,##0.00");
                            }
                        }

                        // Also runs when either field is empty, so clearing the percentage removes
                        // the discount from the net value.
                        SomaValorPedido();
                        btGravar.Focus();
                    }
                }
            }
            catch
            {

            }
        }

        /// <summary>
        /// The inverse of the percentage validator: an amount becomes a percentage relative to
        /// pdTotal.
        /// </summary>
        private void pdDesconto_Validating(object sender, CancelEventArgs e)
        {
            var finalizar = false;
            if (ValidaDesconto)
            {
                try
                {
                    var percDesconto = 0d;
                    var desconto = 0d;
                    var valorPedido = 0d;

                    if (!finalizar)
                    {
                        if (pdDesconto.Text.Length > 0)
                        {
                            desconto = Convert.ToDouble(pdDesconto.Text);
                            valorPedido = Convert.ToDouble(pdTotal.Text);
                            // An amount equal to or larger than the order total is rejected, and
                            // the percentage is not recomputed.
                            if (desconto >= valorPedido)
                            {
                                MessageBox.Show("O valor do desconto não pode ser maior que o valor do pedido");
                                pdDesconto.Focus();
                            }
                            else
                            {
                                // For example, 10.00 off a total of 200.00 gives 5.0000 percent.
                                percDesconto = desconto / valorPedido * 100;
                                ValidaDesconto = false;
                                pdPercDesconto.Text = percDesconto.ToString("###,###,##0.0000");
                                SomaValorPedido();
                                btGravar.Focus();
                            }
                        }
                    }
                }
                catch
                {

                }
            }
        }

        /// <summary>
        /// Runs only when quantity, product, price and item discount are all filled.
        /// </summary>
        private void pdDescontoItem_Validating(object sender, CancelEventArgs e)
        {
            var percDescontoItem = 0d;

            if (pdQtde.Text.Length > 0 &&
                pdProduto.Text.Length > 0 &&
                pdPrecoUnitario.Text.Length > 0 &&
                pdDescontoItem.Text.Length > 0)
            {

                // Text that is not numeric sends focus back without a message.
                if (!double.TryParse(pdDescontoItem.Text, out percDescontoItem))
                {
                    pdDescontoItem.Focus();
                    return;
                }

                if (percDescontoItem >= 100)
                {
                    MessageBox.Show("O desconto não pode ser maior que 100%");
                    pdDescontoItem.Focus();
                }
                else
                {
                    CalculaValorUnitario();
                }
            }
        }

        /// <summary>
        /// With quantity and product filled, an empty price keeps focus on the price field, and a
        /// price triggers the unit-value calculation.
        /// </summary>
        private void pdPrecoUnitario_Validating(object sender, CancelEventArgs e)
        {

            if (pdQtde.Text.Length > 0 && pdProduto.Text.Length > 0)
            {
                if (pdPrecoUnitario.Text.Length > 0)
                {
                    CalculaValorUnitario();
                }
                else
                {
                    pdPrecoUnitario.Focus();
                }
            }
        }

        /// <summary>
        /// True only after the header procedure has run and its outputs have been read. Callers
        /// skip the item save when it is false.
        /// </summary>
        private bool _cabecalhoGravado;

        /// <summary>
        /// Saves the header with `pkgBelvebex.Belvebex_pedido` and reads back the order number,
        /// branch and customer code. Later item saves and the finalize step use those returned
        /// values.
        /// </summary>
        private void GravarCabecalhoPedido()
        {
            _cabecalhoGravado = false;

            int _tipoPedido = 0;
            int _parcelas = 0;
            var desconto = 0d;
            var percDesconto = 0d;
            var valorpedido = 0d;
            var valorfrete = 0d;
            var valordescontado = 0d;
            var _emissao = "";
            var _vencto = "";
            var transpPrimario = "";
            var cmVendEx = "";
            var issqn = "0";

            // 20 is the type for a normal save. A copy is saved as type 3, and clearing the order
            // number sends it without an existing number.
            _tipoPedido = 20;
            if(copia_pedido == "S")
            {
                _tipoPedido = 3;
                TxtPedidoGravar.Text = "";

            }

            // Each numeric field is parsed only when filled, otherwise it stays 0. Filled text
            // that is not numeric throws, and that happens outside the try below.
            if (pdParcelas.Text.Length > 0)
            {
                _parcelas = Convert.ToInt32(pdParcelas.Text);
            }
            if (pdPercDesconto.Text.Length > 0)
            {
                percDesconto = Convert.ToDouble(pdPercDesconto.Text);
            }
            if (pdDesconto.Text.Length > 0)
            {
                desconto = Convert.ToDouble(pdDesconto.Text);
            }
            if (pdTotal.Text.Length > 0)
            {
                valorpedido = Convert.ToDouble(pdTotal.Text);
            }
            if (pdValorComDesconto.Text.Length > 0)
            {
                valordescontado = Convert.ToDouble(pdValorComDesconto.Text);
            }


            // Freight defaults to "CIF". A null selection throws inside the try and keeps that
            // default.
            var frete = "CIF";

            try
            {


                if (cbFrete.SelectedValue.ToString().Length > 0)
                {
                    frete = cbFrete.SelectedValue.ToString();
                }
            }
            catch
            {

            }

            var tabelaPreco = "0";
            try
            {
                if (cbTabelaPreco.SelectedValue.ToString().Length > 0)
                {
                    tabelaPreco = cbTabelaPreco.SelectedValue.ToString();
                }
            }
            catch
            {
                tabelaPreco = "0";
            }
            

            // The dates are built as day/month/year without zero padding, so day 5 of month 3
            // becomes "5/3/" followed by the year.
            _emissao = pdEmissao.Value.Day + "/" + pdEmissao.Value.Month + "/" + pdEmissao.Value.Year;
            _vencto = pdVencto.Value.Day + "/" + pdVencto.Value.Month + "/" + pdVencto.Value.Year;

            // With `issqn` fixed at "0", the service code is always sent as an empty string.
            if(issqn == "0")
            {
                issqn = string.Empty;
            }

            var orclConn = Classe.ConexaoBanco();

            var orclComm = Classe.ConexaoComando("pkgBelvebex.Belvebex_pedido");

            try
            {

                orclComm.Connection = orclConn;
                orclComm.CommandType = CommandType.StoredProcedure;
                orclComm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                orclComm.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filialPedido;
                orclComm.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = TxtPedidoGravar.Text;
                orclComm.Parameters.Add("p_tipo_pedido", OracleType.Number, 5).Value = _tipoPedido;
                orclComm.Parameters.Add("p_emissao", OracleType.VarChar, 20).Value = _emissao;
                orclComm.Parameters.Add("p_situacao", OracleType.Number, 5).Value = pdSituacao;
                orclComm.Parameters.Add("p_cpf_cnpj", OracleType.VarChar, 20).Value = pdCPFCNPJ.Text;
                orclComm.Parameters.Add("p_insc_estadual", OracleType.VarChar, 20).Value = pdInscEstadual.Text;
                orclComm.Parameters.Add("p_nome_cliente", OracleType.VarChar, 200).Value = pdNomeCliente.Text;
                orclComm.Parameters.Add("p_endereco", OracleType.VarChar, 100).Value = pdEndereco.Text;
                orclComm.Parameters.Add("p_numero", OracleType.Number, 5).Value = pdNumeroEndereco.Text;
                orclComm.Parameters.Add("p_bairro", OracleType.VarChar, 100).Value = pdBairro.Text;
                orclComm.Parameters.Add("p_cidade", OracleType.Number, 5).Value = CbCidade.SelectedValue;
                orclComm.Parameters.Add("p_cep", OracleType.VarChar, 10).Value = pdCEP.Text;
                orclComm.Parameters.Add("p_email", OracleType.VarChar, 100).Value = pdEmail.Text;
                orclComm.Parameters.Add("p_ddd", OracleType.VarChar, 10).Value = pdDDDFone.Text;
                orclComm.Parameters.Add("p_fone", OracleType.VarChar, 15).Value = pdFone.Text;
                orclComm.Parameters.Add("p_codigo_cliente", OracleType.VarChar, 10).Value = pdCodigoCliente.Text;
                orclComm.Parameters.Add("p_repres", OracleType.Number, 10).Value = cbRepres.SelectedValue;
                orclComm.Parameters.Add("p_transp", OracleType.VarChar, 10).Value = transpPrimario;
                orclComm.Parameters.Add("p_forma_pagto", OracleType.Number, 10).Value = cbFormaPagto.SelectedValue;
                orclComm.Parameters.Add("p_parcelas", OracleType.Number, 10).Value = _parcelas;
                orclComm.Parameters.Add("p_vencto_primeira", OracleType.VarChar, 20).Value = _vencto;
                orclComm.Parameters.Add("p_placa_transp", OracleType.VarChar, 10).Value = "";
                orclComm.Parameters.Add("p_fatura_nfe", OracleType.VarChar, 15).Value = cbFaturar.SelectedValue;
                orclComm.Parameters.Add("p_total_pedido", OracleType.Number, 15).Value = valorpedido;
                orclComm.Parameters.Add("p_perc_desconto", OracleType.Number, 15).Value = percDesconto;
                orclComm.Parameters.Add("p_valor_desconto", OracleType.Number, 15).Value = desconto;
                orclComm.Parameters.Add("p_valor_pedido", OracleType.Number, 15).Value = valordescontado;
                orclComm.Parameters.Add("p_obs", OracleType.VarChar, 1000).Value = pdOBS.Text;
                orclComm.Parameters.Add("p_obs_nota", OracleType.VarChar, 1000).Value = "";


                orclComm.Parameters.Add("p_usuario", OracleType.Number, 15).Value = BelvebexConecta.Default.CodigoUsuario;
                orclComm.Parameters.Add("p_frete", OracleType.VarChar, 15).Value = frete;
                // `qtdePedido` is the quantity total left by the last run of `SomaValorPedido`.
                orclComm.Parameters.Add("p_qtde", OracleType.Number, 15).Value = qtdePedido;
                orclComm.Parameters.Add("p_vendedor_externo", OracleType.VarChar, 15).Value = cmVendEx;
                // These three outputs carry the order number, branch and customer code that the
                // procedure assigns or confirms.
                orclComm.Parameters.Add("p_pedido_retorno", OracleType.VarChar, 15).Direction = ParameterDirection.Output;

                orclComm.Parameters.Add("p_filial_retorno", OracleType.Number, 15).Direction = ParameterDirection.Output;
                orclComm.Parameters.Add("p_cliente_retorno", OracleType.Number, 15).Direction = ParameterDirection.Output;
                orclComm.Parameters.Add("p_tabela_preco", OracleType.Number, 15).Value = tabelaPreco;
                orclComm.Parameters.Add("p_complemento", OracleType.VarChar, 100).Value = pdComplemento.Text;
                orclComm.Parameters.Add("p_prazos", OracleType.VarChar, 200).Value = pdPrazos.Text;
                orclComm.Parameters.Add("p_valor_frete", OracleType.Number, 15).Value = valorfrete;
                orclComm.Parameters.Add("p_cod_issqn", OracleType.VarChar, 10).Value = issqn;
                orclComm.Parameters.Add("p_mesa", OracleType.VarChar, 10).Value = "";
                orclComm.Parameters.Add("p_valor_despesas", OracleType.Number, 15).Value = 0;
                orclComm.Parameters.Add("p_valor_entrada", OracleType.Number, 15).Value = 0;
                orclComm.Parameters.Add("p_nome_fantasia", OracleType.VarChar, 200).Value = pdNomeCliente.Text;
                orclComm.Parameters.Add("p_sos", OracleType.Number, 15).Value = "0";
                orclComm.Parameters.Add("p_qtde_especie", OracleType.Number, 15).Value = "0";
                orclComm.Parameters.Add("p_peso_bruto", OracleType.Number, 15).Value = "0";
                orclComm.Parameters.Add("p_peso_liquido", OracleType.Number, 15).Value = "0";
                orclComm.Parameters.Add("p_especie", OracleType.VarChar, 30).Value = "0";

                // The connection is opened only for the procedure call. The output values stay
                // readable on the command after it closes.
                orclConn.Open();
                orclComm.ExecuteNonQuery();
                orclConn.Close();

                // Writing the returned number into both fields makes the next save target this
                // same order.
                pdNumero.Text = orclComm.Parameters["p_pedido_retorno"].Value.ToString();
                TxtPedidoGravar.Text = pdNumero.Text;
                _filialPedido = Convert.ToDecimal(orclComm.Parameters["p_filial_retorno"].Value.ToString());
                pdCodigoCliente.Text = orclComm.Parameters["p_cliente_retorno"].Value.ToString();
                _cabecalhoGravado = true;
            }
            catch (Exception erro)
            {
                // On failure the error is shown and `_cabecalhoGravado` stays false, so callers
                // stop before saving the items.
                MessageBox.Show("Erro: " + erro);
                orclComm.Dispose();
                orclConn.Dispose();
                orclConn.Close();
            }
            orclComm.Dispose();
            orclConn.Dispose();
            orclConn.Close();
        }
    }
}
