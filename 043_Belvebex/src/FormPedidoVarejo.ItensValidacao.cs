/*
 * Builds order lines for the retail order form and keeps the order totals in step with them.
 * AdicionaItemPedido turns the current product fields into one tab-separated row of the grid fg,
 * fetching point values from the database when none are preset. It then calls SomaValorPedido,
 * which re-adds every row whose column 13 is not "E" into the quantity, total, discounted-total
 * and points boxes. PegarLoteAutomatico draws quantities from the LOTE_PRODUTOS table of dsLote
 * and writes the reduced balances back, so later calls see them. The remaining handlers validate
 * quantity, price, item discount and the linked order discount fields (percentage and amount),
 * recomputing through CalculaValorUnitario or SomaValorPedido.
 */
using System;
using System.Data;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using C1.Win.C1TrueDBGrid;
using ClasseBelvebex;
using Microsoft.VisualBasic;
using My.Resources;

namespace Belvebex
{
    public partial class FormPedidoVarejo : Form
    {
        /// <summary>
        /// Appends the product currently being edited to fg as a single row, then refreshes the
        /// order totals and clears the per-item lot and points state. The row is built only when
        /// QtdeProduto parses above zero; the totals are refreshed and the state is cleared either
        /// way.
        /// </summary>
        private void AdicionaItemPedido()
        {
            var valorItem = 0.0;
            var precoUnitario = 0.0;
            var percDesconto = 0.0;
            var percIpi = 0.0;
            var percIcms = 0.0;
            var quantidade = 0.0;
            var valorPorUnidade = 0.0;
            // The item value and unit price must parse; the three percentages fall back to 0 when
            // their strings are empty.
            valorItem = Convert.ToDouble(ValorItemProduto);
            precoUnitario = Convert.ToDouble(PrecoUnitarioProduto);
            if (PercDescontoProduto.Length != 0) percDesconto = Convert.ToDouble(PercDescontoProduto);
            if (PercIPIProduto.Length != 0) percIpi = Convert.ToDouble(PercIPIProduto);
            if (PercICMSProduto.Length != 0) percIcms = Convert.ToDouble(PercICMSProduto);

            try
            {
                if (pdDescProduto.Text.Length > 0) descProduto = pdDescProduto.Text;
            }
            catch
            {
                // If reading the description throws, the control is put back to the stored
                // descProduto.
                pdDescProduto.Text = descProduto;
            }

            try
            {
                if (pdQtde.Text.Length > 0)
                {
                    quantidade = Convert.ToDouble(pdQtde.Text);
                    // The per-unit value is the item value spread over the typed quantity, e.g. 30
                    // over 3 gives 10, so it can later be scaled to another quantity.
                    valorPorUnidade = valorItem/quantidade;
                }
            }
            catch
            {
                quantidade = 0.0;
            }

            if (RBOrcamento.Checked) _mostraLote = "N";
            _mostraLote = "N";
            if (GravarItem != "N" && _mostraLote == "S" && !RBOrcamento.Checked)
            {
                if (_loteProduto.Length == 0) PegarLoteAutomatico(codigoProduto, quantidade);
                QtdeProduto = _loteQtde.ToString("###,###,##0.00");
                var qtdeLote = Convert.ToDouble(QtdeProduto);
                if (qtdeLote == 0.0)
                {
                    MessageBox.Show("Solicitado quantidade maior que o saldo dos lotes!\n\nSaldo dos lotes: " + _qtdeLoteUsado);
                    _semlotes = true;
                }
            }

            // With _mostraLote forced to "N" above, the typed quantity is read again here; text
            // that cannot be parsed leaves quantidade at 0.
            try
            {
                if (_mostraLote == "N") quantidade = Convert.ToDouble(pdQtde.Text);
            }
            catch
            {
                quantidade = 0.0;
            }

            // Rescales the item value to QtdeProduto, e.g. 10 per unit with QtdeProduto "4" gives
            // 40, when it differs from the typed quantity.
            if (valorPorUnidade != 0.0) valorItem = valorPorUnidade*Convert.ToDouble(QtdeProduto);

            // When a lot was picked by hand, the typed quantity becomes the row quantity and is
            // added to the running lot usage before the value is rescaled.
            if (_selecionadolote == "S")
            {
                QtdeProduto = pdQtde.Text;
                _qtdeLoteUsado = _qtdeLoteUsado + Convert.ToDouble(pdQtde.Text);
                valorItem = valorPorUnidade*Convert.ToDouble(QtdeProduto);
            }

            valorItem = valorItem + valorAdicionais;
            // Extra charges are spread back into the unit price: 30 plus 1.50 of extras over 3
            // units gives 31.50 and a price of 10.50.
            if (valorAdicionais > 0.0) precoUnitario = Math.Round(valorItem/quantidade, 2);
            if (Convert.ToDouble(QtdeProduto) > 0.0)
            {
                // The leading tab leaves column 0 empty, so code lands in 1, quantity in 4, value
                // in 6, GravarItem in 13; the double tab after IPI leaves column 10 empty for the
                // delete icon, and QtdeProduto and valorOrigem are repeated in 15 and 16.
                var rowData = string.Concat(new object[]
                    {
                        "\t", codigoProduto, "\t", descProduto, "\t", UnidadeProduto, "\t", QtdeProduto,
                        "\t", precoUnitario.ToString("###,###,##0.00000"), "\t", valorItem.ToString("###,###,##0.00"), "\t",
                        percDesconto.ToString("###,###,##0.0000"), "\t", percIcms.ToString("###,###,##0.00"), "\t",
                        percIpi.ToString("###,###,##0.00"), "\t\t",
                        sequenciaItem, "\t", valorCusto, "\t", GravarItem, "\t", valorOrigem, "\t", QtdeProduto, "\t",
                        valorOrigem
                    });
                if (_mostraLote == "S")
                {
                    if (_loteProduto.Length > 0)
                    {
                        rowData = string.Concat(rowData, "\t", _loteProduto, "\t", _loteValidade, "\t", _loteFabricacao);
                    }
                    else if (GravarItem != "N" && _qtdeLoteUsado < quantidade)
                    {
                        PegarLoteAutomatico(codigoProduto, quantidade);
                        rowData = string.Concat(rowData, "\t", _loteProduto, "\t", _loteValidade, "\t", _loteFabricacao);
                    }
                    else rowData = rowData + "\t\t\t";
                }

                // Columns 17 to 19 hold lot, validity and manufacture date; here they are left
                // empty.
                if (_mostraLote == "N") rowData = rowData + "\t\t\t";

                // Columns 20 and 21 carry the purchase order and its item, or stay empty.
                if (OrdemCompra.Length > 0)
                    rowData = string.Concat(rowData, "\t", OrdemCompra, "\t", ItemOrdemCompra);
                else
                    rowData = rowData + "\t\t";


                // Weights go in as per-unit values in columns 22 and 23; SomaValorPedido
                // multiplies them by the quantity.
                rowData = string.Concat(rowData, "\t", pesobruto, "\t", pesoliquido);


                // Only when no point value was preset, the database is asked for the product's
                // points times the quantity, limited to non-kit products; commas in the quantity
                // become dots for the SQL number and quotes in the code are doubled.
                if (pontos_item.Length == 0)
                {
                    string query;
                    query = "select to_char(nvl(pontos,0) * "
                            + Strings.Replace(QtdeProduto, ",", ".", 1, -1, CompareMethod.Binary)
                            + ") from v_enge_produto_cadastro where empresa = " + _empresa + " and produto = '"
                            + (codigoProduto ?? string.Empty).Replace("'", "''") + "' and nvl(kit, 'N') = 'N'";

                    pontos_item = Classe.DBRetornaValor(query);
                    // No matching row gives an empty result, stored as "0" so the totals can parse
                    // it.
                    if (pontos_item.Length == 0) pontos_item = "0";
                }


                // The same lookup for kit products fills column 25 separately from the non-kit
                // points in column 24.
                if (pontos_item_kit.Length == 0)
                {
                    string query;
                    query = "select to_char(nvl(pontos,0) * "
                            + Strings.Replace(QtdeProduto, ",", ".", 1, -1, CompareMethod.Binary)
                            + ") from v_enge_produto_cadastro where empresa = " + _empresa + " and produto = '"
                            + (codigoProduto ?? string.Empty).Replace("'", "''") + "' and nvl(kit, 'N') = 'S'";

                    pontos_item_kit = Classe.DBRetornaValor(query);
                    if (pontos_item_kit.Length == 0) pontos_item_kit = "0";
                }


                rowData = rowData + "\t" + pontos_item + "\t" + pontos_item_kit;

                // Clears the manual lot flag so the next item does not reuse the typed quantity as
                // a lot quantity.
                _selecionadolote = "N";

                // An item note is appended to the order notes under an "[ ITEM: code ]" header,
                // after a blank line when notes already exist, and also stored in column 26.
                if (pdObsProduto.Text.Length > 0)
                {
                    if (pdOBS.Text.Length > 0)
                        pdOBS.AppendText("\r\n" + " " + "\r\n" + "[ ITEM: " + codigoProduto + " ] "
                                         + "\r\n" + pdObsProduto.Text);
                    else
                        pdOBS.AppendText("[ ITEM: " + codigoProduto + " ] " + "\r\n" + pdObsProduto.Text);

                    rowData = rowData + "\t" + pdObsProduto.Text;
                }

                // AddItem splits the tab-separated text across the columns starting at column 0.
                fg.AddItem(rowData);
                cbObs.SelectedValue = -1;
            }

            // Totals are recomputed from the whole grid, not incremented, so they stay consistent
            // after edits.
            SomaValorPedido();
            // Puts the delete icon in column 10 of the last grid row.
            fg.SetCellImage(checked(fg.Rows.Count - 1), 10, Resources.exclui);
            fg.Cols[0].Selected = true;
            // Lot and points fields are reset so the next item starts without values carried over
            // from this one.
            _loteQtde = 0.0;
            _loteProduto = "";
            _loteFabricacao = "";
            _loteValidade = "";

            pontos_item = string.Empty;
            pontos_item_kit = string.Empty;
        }

        /// <summary>
        /// Takes stock from the first lot row with a positive balance and stops; at most one lot is
        /// touched per call. Lots [0, 5, 10] with 8 requested and 0 used: the 5-unit lot is
        /// emptied, usage becomes 5, _loteQtde 5; a second call takes 3 from the 10-unit lot,
        /// leaving 7.
        /// </summary>
        private void PegarLoteAutomatico(string _produto, double _qtdePedido)
        {
            double qtdeLote = 0;
            _numerodelotes = dsLote.Tables["LOTE_PRODUTOS"].Rows.Count;
            int indice = 0;
            checked
            {
                while (indice <= dsLote.Tables["LOTE_PRODUTOS"].Rows.Count - 1)
                {
                    try
                    {
                        // A balance that cannot be parsed counts as 0, so that lot is skipped.
                        qtdeLote = Convert.ToDouble(dsLote.Tables["LOTE_PRODUTOS"].Rows[indice]["qtde"].ToString());
                    }
                    catch
                    {
                        qtdeLote = 0.0;
                    }

                    if (qtdeLote > 0.0)
                    {
                        // When this lot alone covers the whole order quantity, the part not yet
                        // taken from lots is taken from it and deducted from its balance.
                        if (qtdeLote >= _qtdePedido)
                        {
                            _loteQtde = _qtdePedido - _qtdeLoteUsado;
                            _qtdeLoteUsado = _qtdeLoteUsado + _loteQtde;
                            dsLote.Tables["LOTE_PRODUTOS"].Rows[indice]["qtde"] = qtdeLote - _loteQtde;
                            _loteProduto = dsLote.Tables["LOTE_PRODUTOS"].Rows[indice]["lote"].ToString();
                            _loteValidade = dsLote.Tables["LOTE_PRODUTOS"].Rows[indice]["validade"].ToString();
                            _loteFabricacao = dsLote.Tables["LOTE_PRODUTOS"].Rows[indice]["fabricacao"].ToString();
                            break;
                        }

                        // Otherwise the lot gives either the remaining need or, when it holds
                        // less, all of its balance, which is then set to 0.
                        if (qtdeLote >= _qtdePedido - _qtdeLoteUsado)
                        {
                            dsLote.Tables["LOTE_PRODUTOS"].Rows[indice]["qtde"] = qtdeLote - (_qtdePedido - _qtdeLoteUsado);
                            qtdeLote = _qtdePedido - _qtdeLoteUsado;
                        }
                        else
                        {
                            dsLote.Tables["LOTE_PRODUTOS"].Rows[indice]["qtde"] = 0.0;
                        }

                        // The amount taken is added to the running usage and reported through
                        // _loteQtde together with that lot's number and dates.
                        _qtdeLoteUsado = _qtdeLoteUsado + qtdeLote;
                        _loteQtde = qtdeLote;
                        _loteProduto = dsLote.Tables["LOTE_PRODUTOS"].Rows[indice]["lote"].ToString();
                        _loteValidade = dsLote.Tables["LOTE_PRODUTOS"].Rows[indice]["validade"].ToString();
                        _loteFabricacao = dsLote.Tables["LOTE_PRODUTOS"].Rows[indice]["fabricacao"].ToString();
                        break;
                    }

                    indice++;
                }
            }
        }

        /// <summary>
        /// Recomputes order quantity, gross total, discounted total and points from every grid row
        /// whose column 13 is not "E"; row 0 is the header.
        /// </summary>
        private void SomaValorPedido()
        {
            // Re-arms ValidaDesconto, which both discount validators check before working and
            // clear just before calling this method.
            ValidaDesconto = true;
            double percDesconto = 0.0;
            double valorDesconto = 0.0;
            qtdePedido = 0.0;
            double qtdeItem = 0.0;
            double acrescimo = 0.0;
            double valorItem = 0.0;
            double valorTotal = 0.0;
            double pesoBrutoItem = 0.0;
            double pesoLiquidoItem = 0.0;
            double pesoBrutoTotal = 0.0;
            double pesoLiquidoTotal = 0.0;
            int pontosTotal = 0;
            int pontosItem = 0;
            int pontosKitTotal = 0;
            int pontosKitItem = 0;
            checked
            {
                int linha = 1;
                while (linha < fg.Rows.Count)
                {
                    if (fg[linha, 13].ToString() != "E")
                    {
                        valorItem = Convert.ToDouble(fg[linha, 6]);
                        valorTotal = valorTotal + valorItem;
                        qtdeItem = Convert.ToDouble(fg[linha, 4]);
                        qtdePedido = qtdePedido + qtdeItem;
                        // Weights are stored per unit, so they are multiplied by the row quantity;
                        // points already include the quantity from the database query.
                        pesoBrutoItem = Convert.ToDouble(fg[linha, 22]);
                        pesoLiquidoItem = Convert.ToDouble(fg[linha, 23]);
                        pesoBrutoItem = pesoBrutoItem * qtdeItem;
                        pesoLiquidoItem = pesoLiquidoItem * qtdeItem;
                        // Points are parsed as double and then converted, which rounds halves to
                        // even: 2.5 becomes 2, 3.5 becomes 4.
                        pontosItem = Convert.ToInt32(Convert.ToDouble(fg[linha, 24]));
                        pontosKitItem = Convert.ToInt32(Convert.ToDouble(fg[linha, 25]));
                        pesoBrutoTotal = pesoBrutoTotal + pesoBrutoItem;
                        pesoLiquidoTotal = pesoLiquidoTotal + pesoLiquidoItem;
                        pontosTotal = pontosTotal + pontosItem;
                        pontosKitTotal = pontosKitTotal + pontosKitItem;
                    }

                    linha++;
                }

                // The order discount comes from the percentage box only: 10 on a 200 total gives
                // 20 off and a net of 180.
                if (pdPercDesconto.Text.Length != 0)
                {
                    percDesconto = Convert.ToDouble(pdPercDesconto.Text);
                    percDesconto = percDesconto/100.0;
                    valorDesconto = valorTotal*percDesconto;
                }

                TxtQtdeItens.Text = qtdePedido.ToString("###,###,##0.00");
                pdTotal.Text = valorTotal.ToString("###,###,##0.00");
                pdValorComDesconto.Text = (valorTotal - valorDesconto + acrescimo).ToString("###,###,##0.00");
                // The points box is left unchanged when the total is zero.
                if (pontosTotal > 0)
                {
                    tbPontos.Text = pontosTotal.ToString();
                }
            }
        }

        private void FormPedidoVarejo_KeyDown(object sender, KeyEventArgs e)
        {
            // Enter moves focus like Tab; suppressing the key stops its default handling.
            if (e.KeyCode == Keys.Return)
            {
                e.Handled = true;
                e.SuppressKeyPress = true;
                SendKeys.Send("{TAB}");
            }

            // F6 starts a new order through the same handler as its button, with null arguments.
            if (e.KeyCode != Keys.F6) return;
            btNovoPedido_Click(null, null);
        }

        private void pdProduto_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // The product is checked when focus leaves a non-empty product box.
            if (pdProduto.Text.Length != 0) VerificarProduto(pdProduto.Text, 0);
        }

        private void pdProduto_KeyDown(object sender, KeyEventArgs e)
        {
            // Down arrow discards any lot chosen earlier, loads the product lookup grid and brings
            // it to the front with focus.
            if (e.KeyCode == Keys.Down)
            {
                e.Handled = true;
                e.SuppressKeyPress = true;
                _loteQtde = 0.0;
                _loteProduto = "";
                _loteFabricacao = "";
                _loteValidade = "";
                AlimentaComboConsultaProduto();
                c1TDBGridConsultaProduto.BringToFront();
                c1TDBGridConsultaProduto.Show();
                c1TDBGridConsultaProduto.Select();
            }

            // Up arrow on an empty product box jumps to the save button.
            if (e.KeyCode == Keys.Up && pdProduto.Text.Length == 0) btGravar.Focus();
        }

        private void pdQtde_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            double quantidade = 0.0;
            var bloqueado = false;
            // Requests focus back to an empty quantity when product and price are filled; the
            // checks below still run.
            if (pdQtde.Text.Length == 0 && pdProduto.Text.Length > 0 && pdPrecoUnitario.Text.Length > 0)
                pdQtde.Focus();
            try
            {
                quantidade = Convert.ToDouble(pdQtde.Text);
            }
            catch
            {
                quantidade = 0.0;
            }

            // Stock limits apply only when selling without stock is not allowed; text that cannot
            // be parsed counts as 0 and passes.
            if (permiteVendaSemEstoque == "N")
            {
                // With 5 in stock and 8 typed the sale is blocked and the unit value is not
                // recalculated.
                if (estoqueAtual < quantidade)
                {
                    MessageBox.Show("Não existe produto suficiente para esta quantidade. Estoque atual: " + estoqueAtual);
                    bloqueado = true;
                    pdQtde.Focus();
                }

                if (_mostraLote == "S" && _loteQtde < quantidade)
                {
                    MessageBox.Show("Não existe quantidade suficiente para o lote " + _loteProduto + ". Qtde atual: " +
                                    _loteQtde);
                    bloqueado = true;
                    pdQtde.Focus();
                }
            }

            if (!bloqueado) CalculaValorUnitario();
        }

        /// <summary>
        /// Turns the order discount percentage into an amount and refreshes the totals; any
        /// conversion failure is swallowed by the empty catch, leaving the fields as they were.
        /// </summary>
        private void pdPercDesconto_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            var descontoRecusado = false;
            checked
            {
                try
                {
                    if (ValidaDesconto)
                    {
                        double percentual = 0.0;
                        double valorDesconto = 0.0;
                        double total = 0.0;
                        // Loyalty and bonus orders refuse any positive discount and reset the
                        // percentage to 0.
                        if (RBFidelidade.Checked || RBBonificado.Checked)
                        {
                            percentual = Convert.ToDouble(pdPercDesconto.Text);
                            if (percentual > 0.0)
                            {
                                MessageBox.Show("Você não pode conceder desconto para este tipo de pedido");
                                pdPercDesconto.Text = "0";
                                descontoRecusado = true;
                            }
                        }

                        if (!descontoRecusado)
                        {
                            if (pdPercDesconto.Text.Length > 0 && pdTotal.Text.Length > 0)
                            {
                                percentual = Convert.ToDouble(pdPercDesconto.Text);
                                // 100 percent or more is refused; the totals are still recomputed
                                // below.
                                if (percentual >= 100.0)
                                {
                                    MessageBox.Show("O desconto não pode ser maior que 100%");
                                    pdPercDesconto.Focus();
                                }
                                else
                                {
                                    // The amount is taken from the displayed total: 12.5 percent
                                    // of 250 gives 31.25.
                                    total = Convert.ToDouble(pdTotal.Text);
                                    valorDesconto = total*(percentual/100.0);
                                    ValidaDesconto = false;
                                    pdDesconto.Text = valorDesconto.ToString("###,###,##0.00");
                                }
                            }

                            SomaValorPedido();
                            btGravar.Focus();
                        }
                    }
                }
                catch
                {
                }
            }
        }

        /// <summary>
        /// Mirrors the percentage handler, turning a discount amount into a percentage; it does
        /// nothing while ValidaDesconto is false and swallows conversion failures.
        /// </summary>
        private void pdDesconto_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            var descontoRecusado = false;
            checked
            {
                if (!ValidaDesconto) return;
                try
                {
                    double valorDesconto = 0.0;
                    double percentual = 0.0;
                    double total = 0.0;
                    // For loyalty and bonus orders a positive amount is refused and both discount
                    // boxes are zeroed.
                    if (RBFidelidade.Checked || RBBonificado.Checked)
                    {
                        valorDesconto = Convert.ToDouble(pdDesconto.Text);
                        if (valorDesconto > 0.0)
                        {
                            MessageBox.Show("Você não pode conceder desconto para este tipo de pedido");
                            pdPercDesconto.Text = "0.0000";
                            pdDesconto.Text = "0.00";
                            descontoRecusado = true;
                        }
                    }

                    if (descontoRecusado || pdDesconto.Text.Length <= 0) return;
                    valorDesconto = Convert.ToDouble(pdDesconto.Text);
                    total = Convert.ToDouble(pdTotal.Text);
                    // The discount must stay below the order total.
                    if (valorDesconto >= total)
                    {
                        MessageBox.Show("O valor do desconto não pode ser maior que o valor do pedido");
                        pdDesconto.Focus();
                    }
                    else
                    {
                        // 30 off 200 gives 15.0000 percent.
                        percentual = valorDesconto/total*100.0;
                        ValidaDesconto = false;
                        pdPercDesconto.Text = percentual.ToString("###,###,##0.0000");
                        // The net total is then derived from the four-decimal percentage, not from
                        // the typed amount.
                        SomaValorPedido();
                        btGravar.Focus();
                    }
                }
                catch
                {
                }
            }
        }

        /// <summary>
        /// Checks the item discount only when quantity, product, price and discount are all filled;
        /// a value that cannot be parsed or reaches 100 percent keeps focus in the box.
        /// </summary>
        private void pdDescontoItem_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            double percentual = 0.0;
            if (pdQtde.Text.Length <= 0 || pdProduto.Text.Length <= 0 || pdPrecoUnitario.Text.Length <= 0 ||
                pdDescontoItem.Text.Length <= 0) return;
            if (!double.TryParse(pdDescontoItem.Text, out percentual))
            {
                pdDescontoItem.Focus();
                return;
            }
            if (percentual >= 100.0)
            {
                MessageBox.Show("O desconto não pode ser maior que 100%");
                pdDescontoItem.Focus();
            }
            else
            {
                CalculaValorUnitario();
            }
        }

        private void pdPrecoUnitario_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // The price is checked only once quantity and product are filled; an empty price asks
            // for focus back instead of recalculating.
            if (pdQtde.Text.Length <= 0 || pdProduto.Text.Length <= 0) return;
            if (pdPrecoUnitario.Text.Length > 0)
                CalculaValorUnitario();
            else
                pdPrecoUnitario.Focus();
        }
    }
}
