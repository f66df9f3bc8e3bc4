/*
 * Builds the item grid fg of a store order, keeps its totals current and checks the item and
 * discount entry fields. AdicionaItemPedido turns the current product fields into one
 * tab-separated grid row. When lot control applies, it takes the quantity from the dsLote lot
 * table through PegarLoteAutomatico. It then calls SomaValorPedido, which re-reads every grid row
 * to refresh quantity, value, weight, points and the discounted total. The Validating handlers
 * check quantity, price and discounts before handing off to CalculaValorUnitario or
 * SomaValorPedido. Lot fields such as _loteQtde, _loteProduto and _qtdeLoteUsado are shared by
 * these methods, and the per-item lot and points fields are cleared after each item.
 */
using System;
using System.ComponentModel;
using System.Data.OleDb;
using System.Windows.Forms;
using C1.Win.C1List;

namespace Belvebex
{
	public partial class FormPedidoLoja : System.Windows.Forms.Form
	{

        #region Cadastro

        /// <summary>
        /// Adds one row to fg from the product fields. The row's value is rescaled when a lot
        /// supplies a different quantity. For example, an item value of 100 for a quantity of 10
        /// gives a unit value of 10, and a lot quantity of 4 turns it into a row value of 40.
        /// Totals are recalculated even when no row is added.
        /// </summary>
        private void AdicionaItemPedido()
		{


			double valoritem=0;
            double precounitario=0;
            double percdesconto=0;
            double valoripi = 0;
            double valoricms = 0;
            double valorunit=0;
            double subtotal=0;

            valoritem = Convert.ToDouble(ValorItemProduto);
			precounitario= Convert.ToDouble(PrecoUnitarioProduto);

            if (PercDescontoProduto.Length != 0)
			{
				percdesconto = Convert.ToDouble(PercDescontoProduto);
			}

			if (PercIPIProduto.Length != 0)
			{
				valoripi = Convert.ToDouble(PercIPIProduto);
			}
            
			if (PercICMSProduto.Length != 0)
			{
				valoricms = Convert.ToDouble(PercICMSProduto);
			}

            try
			{
				// A non-empty description box overrides descProduto; if reading it throws, the box
				// is refilled from descProduto.
				if (pdDescProduto.Text.Length > 0) {
					descProduto = pdDescProduto.Text;
                }
			}
			catch
			{
				pdDescProduto.Text = descProduto;
            }


            try
			{
				if (pdQtde.Text.Length > 0) {
                    
					    // A non-numeric quantity throws here and leaves subtotal and valorunit at
					    // 0, so the value is not rescaled later.
					    subtotal = Convert.ToDouble(pdQtde.Text);
					    valorunit = valoritem / subtotal;
                    
                }
			}
			catch
			{
				subtotal = 0;
            }

            // Quotes never use lots, whatever the lot parameter says.
            if (RBOrcamento.Checked)
            {
                _mostraLote = "N";
            }

            if (GravarItem != "N" & _mostraLote=="S") 
            {
                // The lot is picked automatically only when none was already chosen; the lot
                // quantity then replaces the typed quantity.
                if (_loteProduto.Length == 0)
                {
                    PegarLoteAutomatico(codigoProduto, subtotal);
                }
                QtdeProduto = _loteQtde.ToString("###,###,##0.00");
                double qtdeprod = Convert.ToDouble(QtdeProduto);
                // A zero lot quantity means no lot row had stock. The row is then skipped, because
                // QtdeProduto is no longer above zero.
                if (qtdeprod == 0)
                {
                    MessageBox.Show("Solicitado quantidade maior que o saldo dos lotes!\n\nSaldo dos lotes: " + _qtdeLoteUsado);
                    _semlotes = true;
                }

            }

			try
			{
				if (_mostraLote == "N")
                {
					subtotal = Convert.ToDouble(pdQtde.Text);
                }
			}
			catch
			{
				subtotal = 0;
            }

			// Rescales the row value from the unit value to the quantity actually used, which can
			// differ from the typed one when a lot applies.
			if (valorunit != 0) {
                valoritem = (valorunit * Convert.ToDouble(QtdeProduto));
            }

			// When a lot was selected by hand, the typed quantity is used and added to the running
			// lot usage. The flag is reset once the row is added.
			if (_selecionadolote == "S") {
				QtdeProduto = pdQtde.Text;
				_qtdeLoteUsado = _qtdeLoteUsado + Convert.ToDouble(pdQtde.Text);
                valoritem = (valorunit * Convert.ToDouble(QtdeProduto));
            }
			
			if (Convert.ToDouble(QtdeProduto) > 0) {

                string itemadd = "";

				// Column layout of the row, with column 0 left empty: 1 code, 2 description, 3
				// unit, 4 quantity, 5 unit price, 6 value, 7 discount %, 8 ICMS, 9 IPI, 10 empty
				// (delete icon), 11 sequence, 12 cost, 13 GravarItem, 14 and 16 valorOrigem, 15
				// quantity again. The text appended below fills 17–19 lot, 20–21 purchase order,
				// 22–23 weights and 24–25 points. SomaValorPedido reads these indexes.
				itemadd = "\t" + codigoProduto + "\t" + descProduto + "\t" + UnidadeProduto + "\t" + QtdeProduto + "\t" + precounitario.ToString("###,###,##0.00000") + "\t" + valoritem.ToString("###,###,##0.00") + "\t" + percdesconto.ToString("###,###,##0.0000") + "\t" + valoricms.ToString("###,###,##0.00") + "\t" + valoripi.ToString("###,###,##0.00") + "\t\t" + sequenciaItem + "\t" + valorCusto + "\t" + GravarItem + "\t" + valorOrigem + "\t" + QtdeProduto + "\t" + valorOrigem;
				
				if (_mostraLote == "S") {
					// Columns 17 to 19 get the lot number, expiry and manufacture date, or stay
					// empty so later columns keep their positions.
					if (_loteProduto.Length > 0) {
						itemadd = itemadd + "\t" + _loteProduto + "\t" + _loteValidade + "\t" + _loteFabricacao;
                    } else if (GravarItem != "N" & _qtdeLoteUsado < subtotal) {
                        PegarLoteAutomatico(codigoProduto, subtotal);
                        itemadd = itemadd + "\t" + _loteProduto + "\t" + _loteValidade + "\t" + _loteFabricacao;
                    } else {
                        itemadd = itemadd + "\t\t\t";
                    }
                }

				if (_mostraLote == "N") {
					itemadd = itemadd + "\t\t\t";
                }

				if (OrdemCompra.Length > 0) {
					itemadd = itemadd + "\t" + OrdemCompra + "\t" + ItemOrdemCompra;
                }
				else {
					itemadd = itemadd + "\t\t";
                }

                itemadd = itemadd + "\t" + pesobruto + "\t" + pesoliquido;

                if (pontos_item.Length == 0)
                {
                    // Points are looked up only when the caller has not set them. Commas in
                    // QtdeProduto become dots so the SQL multiplies by a dot-decimal literal. For
                    // example, 3 points and quantity 2 give "6". Only non-kit products count here,
                    // and an empty result becomes "0".
                    string strPontosItem = "select to_char(nvl(pontos,0) * " + Microsoft.VisualBasic.Strings.Replace(QtdeProduto, ",", ".", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary) + ") from v_enge_produto_cadastro where empresa = " + _empresa + " and produto = '" + (codigoProduto ?? "").Replace("'", "''") + "' and nvl(kit, 'N') = 'N'";
                    pontos_item = Classe.DBRetornaValor(strPontosItem);
                    if (pontos_item.Length == 0)
                    {
                        pontos_item = "0";
                    }
                }

                if (pontos_item_kit.Length == 0)
                {
                    // Same lookup restricted to kit products, stored in column 25.
                    string strPontosItemKit = "select to_char(nvl(pontos,0) * " + Microsoft.VisualBasic.Strings.Replace(QtdeProduto, ",", ".", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary) + ") from v_enge_produto_cadastro where empresa = " + _empresa + " and produto = '" + (codigoProduto ?? "").Replace("'", "''") + "' and nvl(kit, 'N') = 'S'";
                    pontos_item_kit = Classe.DBRetornaValor(strPontosItemKit);
                    if (pontos_item_kit.Length == 0)
                    {
                        pontos_item_kit = "0";
                    }
                }

                itemadd = itemadd + "\t" + pontos_item + "\t" + pontos_item_kit;
                _selecionadolote = "N";
                fg.AddItem(itemadd);
				
            }

			SomaValorPedido();
            // Column 10 of the last row, left empty in the row text, shows the delete icon.
            fg.SetCellImage(fg.Rows.Count - 1, 10, global::My.Resources.Resources.exclui);
            //Seleciona a primeira coluna
            fg.Cols[0].Selected = true;
            
			// Clears the per-item lot and points fields so the next item starts without them;
			// _qtdeLoteUsado is kept.
			_loteQtde = 0;
			_loteProduto = "";
			_loteFabricacao = "";
			_loteValidade = "";
            pontos_item = string.Empty;
            pontos_item_kit = string.Empty;
        }


        /// <summary>
        /// Takes stock from the first lot row with positive quantity, in table order, and stops
        /// there, so each call uses at most one lot. It lowers that row's qtde in dsLote and sets
        /// _loteQtde, _qtdeLoteUsado and the lot fields.
        /// </summary>
        private void PegarLoteAutomatico(string _produto, double _qtdePedido)
        {
            double qtdeTabelaLote = 0;
            _numerodelotes = dsLote.Tables["LOTE_PRODUTOS"].Rows.Count;
            for (int i = 0; i <= dsLote.Tables["LOTE_PRODUTOS"].Rows.Count - 1; i++)
            {
                try
                {
                    qtdeTabelaLote = Convert.ToDouble(dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["qtde"].ToString());
                }
                catch
                {
                    qtdeTabelaLote = 0;
                }
                if (qtdeTabelaLote > 0)
                {
                    // The lot covers the whole request. For example, a request of 10 with 0 used
                    // and a lot of 20 gives _loteQtde 10 and leaves 10 in the row.
                    if (qtdeTabelaLote >= _qtdePedido)
                    {
                        _loteQtde = _qtdePedido - _qtdeLoteUsado;
                        _qtdeLoteUsado = _qtdeLoteUsado + _loteQtde;
                        dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["qtde"] = qtdeTabelaLote - _loteQtde;
                        _loteProduto = dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["lote"].ToString();
                        _loteValidade = dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["validade"].ToString();
                        _loteFabricacao = dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["fabricacao"].ToString();
                        break;
                    }
                    else if (qtdeTabelaLote >= (_qtdePedido - _qtdeLoteUsado))
                    {
                        dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["qtde"] = qtdeTabelaLote - (_qtdePedido - _qtdeLoteUsado);
                        qtdeTabelaLote = _qtdePedido - _qtdeLoteUsado;
                    }
                    else
                    {
                        // The lot is smaller than what is missing, so all of it is taken. For
                        // example, a request of 10 against a lot of 4 empties the row and sets
                        // _loteQtde to 4.
                        dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["qtde"] = 0;
                    }
                    _qtdeLoteUsado = _qtdeLoteUsado + qtdeTabelaLote;
                    _loteQtde = qtdeTabelaLote;
                    _loteProduto = dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["lote"].ToString();
                    _loteValidade = dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["validade"].ToString();
                    _loteFabricacao = dsLote.Tables["LOTE_PRODUTOS"].Rows[i]["fabricacao"].ToString();
                    break;
                }
            }
        }

		/// <summary>
		/// Recomputes the order totals from every grid row whose column 13 is not "E". The net
		/// total is the value minus the percent discount plus freight and expenses. For example,
		/// 200 with 10%, freight 15 and expenses 5 gives 200 − 20 + 15 + 5 = 200.
		/// </summary>
		private void SomaValorPedido()
		{
			
			// The discount Validating handlers act only while this is true. They clear it before
			// writing the matching discount field, and each recalculation sets it back.
			ValidaDesconto = true;
			double percdesconto = 0;
			double valordesconto = 0;
			qtdePedido = 0;
			double qtdeitens = 0;
			double valortotalpedido = 0;
			double valortotalicms = 0;
			double valortotalipi = 0;
            double totalgeral = 0;
            double vtp = 0;
            double vti = 0;
            double pesquisabruto = 0;
            int pesquisapontos = 0;
            int pesquisapontoskit = 0;
            int xpesquisapontos = 0;
            int xpesquisapontoskit = 0;
            double tvalorfrete = 0;
            double vldespesas = 0;

            for (int x = 1; x <= fg.Rows.Count - 1; x++) {
				
				if (fg[x, 13].ToString() != "E")
                {
                    pesquisabruto = Convert.ToDouble(fg[x, 6]);
					valortotalpedido = valortotalpedido + pesquisabruto;

                    qtdeitens = Convert.ToDouble(fg[x, 4]);
                    qtdePedido = qtdePedido + qtdeitens;

                    // Columns 22 and 23 hold the per-unit gross and net weight. They are
                    // multiplied by the quantity and shown in tbPesoBruto and tbPesoLiquido.
                    vtp = Convert.ToDouble(fg[x, 22]);
                    vti = Convert.ToDouble(fg[x, 23]);

                    vtp = vtp * qtdeitens;
                    vti = vti * qtdeitens;

                    // Points in columns 24 and 25 already include the quantity, so they are summed
                    // as they are, rounded to whole numbers.
                    xpesquisapontos = Convert.ToInt32(Convert.ToDouble(fg[x, 24]));
                    xpesquisapontoskit = Convert.ToInt32(Convert.ToDouble(fg[x, 25]));

                    valortotalicms = valortotalicms + vtp;
					valortotalipi = valortotalipi + vti;

                    pesquisapontos = pesquisapontos + xpesquisapontos;
                    pesquisapontoskit = pesquisapontoskit + xpesquisapontoskit;

                }
            }

			// The discount value always comes from the percentage field, not from pdDesconto.
			if (pdPercDesconto.Text.Length != 0)
			{
				percdesconto = Convert.ToDouble(pdPercDesconto.Text);
				percdesconto = percdesconto / 100;
				valordesconto = valortotalpedido * percdesconto;
			}

            if (pdDespesas.TextLength > 0)
            {
                vldespesas = Convert.ToDouble(pdDespesas.Text);
                pdDespesas.Text = vldespesas.ToString("###,###,##0.00");
            }

            if (pdValorFrete.TextLength > 0)
            {
                tvalorfrete = Convert.ToDouble(pdValorFrete.Text);
                pdValorFrete.Text = tvalorfrete.ToString("###,###,##0.00");
            }

            // The down payment is only reformatted; invalid text becomes 0.00. It does not enter
            // the total.
            if (pdValorEntrada.TextLength > 0)
            {
                double valorEntrada = 0;

                try
                {
                    valorEntrada = System.Convert.ToDouble(pdValorEntrada.Text);
                }
                catch
                {

                }

                pdValorEntrada.Text = valorEntrada.ToString("###,###,##0.00");
            }

            TxtQtdeItens.Text = qtdePedido.ToString("###,###,##0.00");
			pdTotal.Text = valortotalpedido.ToString("###,###,##0.00");
			totalgeral = valortotalpedido - valordesconto + tvalorfrete + vldespesas;
            pdValorComDesconto.Text = totalgeral.ToString("###,###,##0.00");
           
			// Weight and points boxes are written only when the sum is positive; otherwise they
			// keep their previous text.
			if (valortotalicms > 0) {
                tbPesoBruto.Text = valortotalicms.ToString("###,###,##0.00");
            }
			
			if (valortotalipi > 0) {
                tbPesoLiquido.Text = valortotalipi.ToString("###,###,##0.00");
            }
			
			if (pesquisapontos > 0)
			{
				tbPontos.Text = pesquisapontos.ToString();
			}

            if (pesquisapontoskit > 0)
			{
				tbPontosKit.Text = pesquisapontoskit.ToString();
			}
		}
        #endregion

        #region ALERTAS DE KEYDOWN E VALIDATINGS

        private void FormPedidoLoja_KeyDown(System.Object sender, System.Windows.Forms.KeyEventArgs e)
        {

            Form m = (Form)sender;

            // Enter is swallowed and replaced by Tab, so it moves to the next field.
            if ((e.KeyCode == Keys.Return))
            {
                e.Handled = true;
                e.SuppressKeyPress = true;
                SendKeys.Send("{TAB}");
            }

            if (e.KeyCode == Keys.F6)
            {
                // F6 starts a new order through the same handler as the button, passing no sender.
                btNovoPedido_Click(null, null);
            }
        }

        private void pdProduto_Validating(System.Object sender, System.ComponentModel.CancelEventArgs e)
        {

            if (pdProduto.Text.Length > 0)
            {
                VerificarProduto(pdProduto.Text, 0);
            }
            // This test runs after VerificarProduto, so it sees the field as that call leaves it.
            // An empty product sends focus to the save button.
            if (pdProduto.Text.Length == 0) {
                btGravar.Focus();
            }
        }

        private void pdQtde_Validating(System.Object sender, System.ComponentModel.CancelEventArgs e)
        {
            double qtdemaiorqueestoque=0;
            bool passar = false;
            
            // An empty quantity with product and price filled sends focus back to the quantity
            // field.
            if (pdQtde.Text.Length ==0 & pdProduto.Text.Length > 0 & pdPrecoUnitario.Text.Length > 0)
			{
				pdQtde.Focus();
			}
			
            try
			{
				qtdemaiorqueestoque = Convert.ToDouble(pdQtde.Text);
			}
			catch
			{
				qtdemaiorqueestoque = 0;
			}

			// Stock and lot limits apply only to non-quote orders when sale without stock is not
			// allowed. Non-numeric quantity counts as 0 and always passes.
			if (RBOrcamento.Checked == false && permiteVendaSemEstoque == "N")
            {
                if (estoqueAtual < qtdemaiorqueestoque)
                {
                    MessageBox.Show("Não existe produto suficiente para esta quantidade. Estoque atual: " + estoqueAtual);
                    passar = true;
                    pdQtde.Focus();
                }
                if (_mostraLote == "S" & _loteQtde < qtdemaiorqueestoque)
                {
                    MessageBox.Show("Não existe quantidade suficiente para o lote " + _loteProduto + ". Qtde atual: " + _loteQtde);
                    passar = true;
                    pdQtde.Focus();
                }
            }

			// Either failed check skips CalculaValorUnitario, so the item value is not updated for
			// a refused quantity.
			if (passar == false) {
                CalculaValorUnitario();
            }
        }

        private void pdPercDesconto_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {

            bool passar = false;

            try
            {
                if (ValidaDesconto == true)
                {
                    double porcentagemdesconto = 0;
                    double porcentagemp = 0;
                    double totaldocarrinho = 0;

                    // Fidelity and bonus orders cannot carry a discount, so any positive
                    // percentage is reset to 0.
                    if (RBFidelidade.Checked | RBBonificado.Checked)
                    {
                        porcentagemdesconto = Convert.ToDouble(pdPercDesconto.Text);
                        if (porcentagemdesconto > 0)
                        {
                            MessageBox.Show("Você não pode conceder desconto para este tipo de pedido");
                            pdPercDesconto.Text = "0";
                            passar = true;
                        }
                    }

                    if (passar == false)
                    {
                        if (pdPercDesconto.Text.Length > 0 & pdTotal.Text.Length > 0)
                        {
                            porcentagemp = Convert.ToDouble(pdPercDesconto.Text);
                            // Only percentages below 100 are accepted. For example, 10% of a 200
                            // total writes 20.00 into pdDesconto.
                            if (porcentagemp >= 100)
                            {
                                MessageBox.Show("O desconto não pode ser maior que 100%");
                                pdPercDesconto.Focus();
                            }
                            else
                            {
                                totaldocarrinho = Convert.ToDouble(pdTotal.Text);
                                porcentagemdesconto = totaldocarrinho * (porcentagemp / 100);
                                ValidaDesconto = false;
                                pdDesconto.Text = porcentagemdesconto.ToString("###,###,##0.00");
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

        private void pdDesconto_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {

            bool passar = false;
            
            if (ValidaDesconto == true)
            {
                try {
                    double valordesconto = 0;
                    double porcentagemdesconto = 0;
                    double totaldocarrinho = 0;


                    if (RBFidelidade.Checked | RBBonificado.Checked)
                    {
                        valordesconto = Convert.ToDouble(pdDesconto.Text);

                        if (valordesconto > 0)
                        {
                            MessageBox.Show("Você não pode conceder desconto para este tipo de pedido");
                            pdPercDesconto.Text = "0.0000";
                            pdDesconto.Text = "0.00";
                            passar = true;
                        }
                    }
                    
						// Converts a value discount into a percentage. For example, 20 off a 200
						// total gives 10.0000; a value at or above the total is refused.
						if (passar == false & pdDesconto.Text.Length > 0) {
						valordesconto = Convert.ToDouble(pdDesconto.Text);
						totaldocarrinho = Convert.ToDouble(pdTotal.Text);
						if (valordesconto >= totaldocarrinho) {
							MessageBox.Show("O valor do desconto não pode ser maior que o valor do pedido");
							pdDesconto.Focus();
						}
						else {
							porcentagemdesconto = (valordesconto / totaldocarrinho) * 100;
							ValidaDesconto = false;
							pdPercDesconto.Text = porcentagemdesconto.ToString("###,###,##0.0000");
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

        private void pdDescontoItem_Validating(System.Object sender, System.ComponentModel.CancelEventArgs e)
        {
            double porcentagemdesconto = 0;
            // The item discount is checked only when quantity, product and price are all filled.
            // Non-numeric or 100-and-above values return focus without recalculating.
            if (pdQtde.Text.Length > 0 & pdProduto.Text.Length > 0 & pdPrecoUnitario.Text.Length > 0 & pdDescontoItem.Text.Length > 0)
            {
                if (!double.TryParse(pdDescontoItem.Text, out porcentagemdesconto))
                {
                    pdDescontoItem.Focus();
                    return;
                }
                if (porcentagemdesconto >= 100)
                {
                    MessageBox.Show("O desconto não pode ser maior que 100%");
                    pdDescontoItem.Focus();
                    return;
                }
                else
                {
                    CalculaValorUnitario();
                }
            }
        }

        private void pdPrecoUnitario_Validating(System.Object sender, System.ComponentModel.CancelEventArgs e)
        {
            
            
			// Price changes recalculate only once quantity and product exist; an empty price sends
			// focus back.
			if (pdQtde.Text.Length > 0 & pdProduto.Text.Length > 0) {
				if (pdPrecoUnitario.Text.Length > 0) {
					CalculaValorUnitario();
				}
				else {
					pdPrecoUnitario.Focus();
				}
			}

		}
		#endregion

	}
}
