/*
 * Handles item-grid edits, lookup-grid picks and form state for a retail order form. Before a cell
 * edit, the item grid reads the lot's stock balance into _loteQtde. After the edit it checks that
 * figure and the product stock, recalculates the line total, formats the cells, looks up points
 * and marks the row. The lookup grids for client, order and product hide on lost focus and copy
 * the picked row into the form. Other helpers enable or disable the controls, reset a new order,
 * size the description column and map status codes to text.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using ClasseBelvebex;

namespace Belvebex
{
	public partial class FormPedidoVarejo : Form
	{
		#region GRIDS

		/// <summary>
		/// Runs before a cell edit and sets the shared _loteQtde, which fg_AfterEdit then checks,
		/// so this must run first. It does nothing unless lots are shown. A failed query or parse
		/// leaves the value at 0.
		/// </summary>
		private void fg_BeforeEdit(object sender, C1.Win.C1FlexGrid.RowColEventArgs e)
		{
			// Consulta quantidade do estoque do lote
			var _sql = "";
			var _resul = "";
			var _quantidade = Convert.ToDouble(fg[e.Row, 15]);
			_loteQtde = 0;

			if (_mostraLote == "S")
			{
				try
				{
					// With a lot in column 17 the sum covers that lot only. With column 17 blank
					// it covers every lot of the product in column 1.
					if (fg[e.Row, 17].ToString().Length > 0)
					{
						_sql = " select to_char(nvl(sum(qtde),0)) from esto_lote " +
						" where empresa = " + _empresa +
						" and filial = " + _filialEstoque +
						" and produto = '" + EscapaAspasSql(fg[e.Row, 1]) + "'" +
						" and lote = '" + EscapaAspasSql(fg[e.Row, 17]) + "'";
					}
					else
					{
						_sql = " select to_char(nvl(sum(qtde),0)) from esto_lote " +
						" where empresa = " + _empresa +
						" and filial = " + _filialEstoque +
						" and produto = '" + EscapaAspasSql(fg[e.Row, 1]) + "'";
					}
				}
				catch
				{
					_loteQtde = 0;
				}

				try
				{
					_resul = Classe.DBRetornaValor(_sql);
				}
				catch
				{
					_loteQtde = 0;
				}
				try
				{
					_loteQtde = Convert.ToDouble(_resul);
				}
				catch
				{
					_loteQtde = 0;
				}
			}
		}

		/// <summary>
		/// Reacts only to edits in columns 4, 5, 7, 8, 9 and 17. Only 4, 5, 7 and 17 run the
		/// validation, total, formatting and points steps. Column 15 holds the row's last accepted
		/// quantity, which this method writes back at the end, so the stock checks count it as
		/// already held by the row.
		/// </summary>
		private void fg_AfterEdit(object sender, C1.Win.C1FlexGrid.RowColEventArgs e)
		{
			if (fg.Col == 4 || fg.Col == 5 || fg.Col == 7 || fg.Col == 8 || fg.Col == 9 || fg.Col == 17)
			{
				// Quantidade | Valor unitario | Desconto | Nro lote
				if (fg.Col == 4 || fg.Col == 5 || fg.Col == 7 || fg.Col == 17)
				{
					// Consulta quantidade do estoque do lote
					if (_mostraLote == "S")
					{
						var _sql = "";
						var _resul = "";
						var _saldoLote = 0.0;
						var _qtdeRetirar = 0.0;
						var _qtdeEstoque = 0.0;

						try
						{
							if (fg[e.Row, 17].ToString().Length > 0)
							{
								_sql = " select to_char(nvl(sum(qtde),0)) from esto_lote " +
									" where empresa = " + _empresa +
									" and filial = " + _filialEstoque +
									" and produto = '" + EscapaAspasSql(fg[e.Row, 1]) + "'" +
									" and lote = '" + EscapaAspasSql(fg[e.Row, 17]) + "'";
							}
						}
						catch
						{
							_saldoLote = 0;
						}

						_resul = Classe.DBRetornaValor(_sql);
						try
						{
							// The query wraps the sum in nvl and to_char, so a lot with no rows
							// yields "0". Any text that fails to parse also becomes 0.
							_saldoLote = Convert.ToDouble(_resul);
						}
						catch
						{
							_saldoLote = 0;
						}

						if (fg[e.Row, 17].ToString().Length > 0)
						{

							try
							{
								_qtdeRetirar = Convert.ToDouble(fg[e.Row, 4].ToString());
							}
							catch
							{
								_qtdeRetirar = 0;
							}

							_qtdeEstoque = 0;
							try
							{
								_qtdeEstoque = Convert.ToDouble(fg[e.Row, 15].ToString());
							}
							catch
							{
								// An unreadable column 15 counts as 1 here, not 0.
								_qtdeEstoque = 1;
							}
							// Rejects only when the new quantity exceeds both the lot balance and
							// the row's previous quantity. For example, balance 4, previous 6, new
							// 5 passes. The lot cell is cleared so the user must pick again.
							if (_qtdeRetirar > _saldoLote && _qtdeRetirar > _qtdeEstoque)
							{
								System.Windows.Forms.MessageBox.Show("Saldo do lote: " + fg[e.Row, 17].ToString() + " = " + _saldoLote + " é menor que a quantidade solicitada.");
								fg[e.Row, 17] = "";
								e.Cancel = true;
								return;
							}

							_resul = "";
							var _validade_lote = "";
							var _fabricacao_lote = "";
							// The expiry and manufacture dates come from two separate queries with
							// the same filter. They go into columns 18 and 19 as dd/mm/yyyy text.
							_sql = " select to_char(validade, 'dd/mm/yyyy') from esto_lote " +
								" where empresa = " + _empresa +
								" and filial = " + _filialEstoque +
								" and produto = '" + EscapaAspasSql(fg[e.Row, 1]) + "'" +
								" and lote = '" + EscapaAspasSql(fg[e.Row, 17]) + "'";
							_validade_lote = Classe.DBRetornaValor(_sql);

							_sql = " select to_char(fabricacao, 'dd/mm/yyyy') from esto_lote " +
								" where empresa = " + _empresa +
								" and filial = " + _filialEstoque +
								" and produto = '" + EscapaAspasSql(fg[e.Row, 1]) + "'" +
								" and lote = '" + EscapaAspasSql(fg[e.Row, 17]) + "'";
							_fabricacao_lote = Classe.DBRetornaValor(_sql);
							fg[e.Row, 18] = _validade_lote;
							fg[e.Row, 19] = _fabricacao_lote;
						}
					}
					var _qtde = 0.0;
					var _valor = 0.0;
					var _perc = 1.0;
					var _total = 0.0;
					var _qtdEstoque = 0.0;
					var _flagSaiValidacao = false;

					// Verifica se o produto foi selecionado
					if (fg[e.Row, 4].ToString().Length == 0 && pdProduto.Text.Length > 0 && fg[e.Row, 5].ToString().Length > 0)
					{
						System.Windows.Forms.MessageBox.Show("Favor informar a quantidade");
						e.Cancel = true;
					}

					// Pega a qtd
					try
					{
						_qtde = Convert.ToDouble(fg[e.Row, 4].ToString());
					}
					catch
					{
						_qtde = 0;
					}

					try
					{
						_qtdEstoque = Convert.ToDouble(fg[e.Row, 15].ToString());
					}
					catch
					{
						_qtdEstoque = 1;
					}

					// Verificar no estoque
					VerificarProduto(fg[e.Row, 1].ToString(), 1);
					if (permiteVendaSemEstoque == "N")
					{
						// Adds the row's previous quantity back before comparing. For example,
						// stock 5, previous 3, new 7: 8 ≥ 7 passes. On failure, column 4 is reset
						// to the previous quantity.
						if ((estoqueAtual + _qtdEstoque) < _qtde)
						{
							System.Windows.Forms.MessageBox.Show("Não existe saldo em estoque suficiente do produto " + fg[e.Row, 1] + " para esta quantidade. Estoque atual: " + estoqueAtual);
							fg[e.Row, 4] = _qtdEstoque;
							_flagSaiValidacao = true;
							e.Cancel = true;
						}

						// Verifica se o lote tem saldo
						if (!_flagSaiValidacao)
						{
							if (_mostraLote == "S")
							{
								// Uses the _loteQtde filled in fg_BeforeEdit or by the product
								// lookup. It is reached only when selling without stock is not
								// allowed and the stock check passed.
								if ((_loteQtde + _qtdEstoque) < _qtde)
								{
									System.Windows.Forms.MessageBox.Show("Não existe quantidade suficiente para o lote. " + fg[e.Row, 17] + ". Qtde atual: " + _loteQtde);
									fg[e.Row, 4] = _qtdEstoque;
									_flagSaiValidacao = true;
									e.Cancel = true;
								}
							}
						}
					}
					if (!_flagSaiValidacao)
					{
						// Pega percentual de desconto
						if (fg[e.Row, 7].ToString().Length != 0)
						{
							_perc = Convert.ToDouble(fg[e.Row, 7].ToString());
							// A discount of exactly 100 yields 0 here, so the line drops to zero.
							_perc = (100 - _perc) / 100;
						}

						// Pega valor unitario
						if (fg[e.Row, 5].ToString().Length != 0)
						{
							try
							{
								_valor = Convert.ToDouble(fg[e.Row, 5].ToString());
							}
							catch
							{
								_valor = 0;
							}

						}

						_total = _qtde * _valor;

						// _perc holds the remaining fraction, not the percent: a 10% discount
						// gives (100 - 10) / 100 = 0.9, so 3 × 20.00 × 0.9 = 54.00. A blank
						// discount cell leaves _perc at 1, which keeps the full total.
						if(_perc >= 0)
						{
							// A discount above 100 makes _perc negative, so this step is skipped
							// and the full total stays. For example, 150 gives -0.5.
							_total = _total * _perc;
						}

						fg[e.Row, 6] = _total.ToString();

						// Formara os campos
						var _retVal = 0.0;
						// Each cell is parsed and written back with grouping and fixed decimals:
						// four for the discount, two for columns 8, 9 and 5.
						if (fg[e.Row, 7].ToString().Length != 0)
						{
							_retVal = Convert.ToDouble(fg[e.Row, 7].ToString());
							fg[e.Row, 7] = _retVal.ToString("###,###,##0.0000");
						}

						_retVal = Convert.ToDouble(fg[e.Row, 8].ToString());
						fg[e.Row, 8] = _retVal.ToString("###,###,##0.00");

						_retVal = Convert.ToDouble(fg[e.Row, 9].ToString());
						fg[e.Row, 9] = _retVal.ToString("###,###,##0.00");

						_retVal = Convert.ToDouble(fg[e.Row, 5].ToString());
						fg[e.Row, 5] = _retVal.ToString("###,###,##0.00");

						// Column 14 falls back to column 16 and then to the unit value. It is
						// filled only when column 14 is zero or unreadable.
						var apto = 0.0;
						try
						{
							apto = Convert.ToDouble(fg[e.Row, 14].ToString());
						}
						catch
						{
							apto = 0;
						}

						if (apto == 0)
						{
							try
							{
								apto = Convert.ToDouble(fg[e.Row, 16].ToString());
							}
							catch
							{
								apto = 0;
							}
							if (apto == 0)
							{
								apto = _valor;
							}

						}
						fg[e.Row, 14] = apto.ToString("###,###,##0.00");

						// Stores the accepted quantity, which becomes the previous quantity the
						// next time this row is edited.
						fg[e.Row, 15] = _qtde;

						// The quantity goes into the SQL text as a number literal. Replacing
						// commas with dots turns "2,5", as formatted under a comma-decimal
						// culture, into 2.5.
						var _sql = "select to_char(nvl(pontos,0) * " + Microsoft.VisualBasic.Strings.Replace(_qtde.ToString(), ",", ".", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary) +
							") from v_enge_produto_cadastro where empresa = " + _empresa + 
							" and produto = '" + EscapaAspasSql(fg[e.Row, 1].ToString()) + "' and nvl(kit, 'N') = 'N'";
						// This query covers non-kit products only. The next one covers kits. A
						// product matches at most one, so the other returns empty and is stored as
						// "0".
						pontos_item = Classe.DBRetornaValor(_sql);

						if (pontos_item.Length == 0) 
						{
							pontos_item = "0";
						}

						fg[e.Row, 24] = pontos_item;
						// The field is cleared after its value is copied to the grid, so nothing
						// carries over to the next edit.
						pontos_item = string.Empty;

						_sql = "select to_char(nvl(pontos,0) * " + Microsoft.VisualBasic.Strings.Replace(_qtde.ToString(), ",", ".", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary) + 
							") from v_enge_produto_cadastro where empresa = " + _empresa + 
							" and produto = '" + EscapaAspasSql(fg[e.Row, 1].ToString()) + "' and nvl(kit, 'N') = 'S'";
						pontos_item_kit = Classe.DBRetornaValor(_sql);

						if (pontos_item_kit.Length == 0) 
						{
							pontos_item_kit = "0";
						}

						fg[e.Row, 25] = pontos_item_kit;
						pontos_item_kit = string.Empty;
				}

					// Altera estado da grid
					fg[e.Row, 13] = "I";

					// Soma o total do pedido a cada alteração
					SomaValorPedido();
				}
			}
		}

		/// <summary>
		/// Doubles each single quote so the value can sit inside a quoted SQL literal. For example,
		/// a'b becomes a''b, and null becomes an empty string.
		/// </summary>
		private static string EscapaAspasSql(object valor)
		{
			return valor == null ? "" : valor.ToString().Replace("'", "''");
		}

		#endregion GRIDS

		#region STATUS PEDIDO

		/// <summary>
		/// Locks the order for editing by disabling the item grid, the group boxes and the
		/// observation controls. HabilitaCampos re-enables these.
		/// </summary>
		private void Desabilita()
		{
			fg.Enabled = false;
			gpItens.Enabled = false;
			gpCliente.Enabled = false;
			gpFatura.Enabled = false;
			gpProdutos.Enabled = false;
			gpTipoPedido.Enabled = false;
			pdEmissao.Enabled = false;
			pdOBS.Enabled = false;
			LblObs.Enabled = false;
			cbObs.Enabled = false;
			pdObsProduto.Enabled = false;
			btAddObs.Enabled = false;
			btClearObs.Enabled = false;
		}

		#endregion STATUS PEDIDO

		/// <summary>
		/// ContainsFocus keeps the lookup open while focus is on one of its own child controls. On
		/// closing, the client-name filter in column 0 is cleared so the next search starts fresh.
		/// </summary>
		private void c1TDBGridConsultaCliente_LostFocus(object sender, EventArgs e)
		{
			if (!c1TDBGridConsultaCliente.ContainsFocus)
			{
				c1TDBGridConsultaCliente.Visible = false;
				c1TDBGridConsultaCliente.Columns[0].FilterText = "";
			}
		}

		/// <summary>
		/// Passes the value from column 2 of the current row to ConsultaCliente. The second
		/// argument is an empty string.
		/// </summary>
		private void c1TDBGridConsultaCliente_MouseDoubleClick(object sender, MouseEventArgs e)
		{
			var _clinomerq = "";
			_clinomerq = c1TDBGridConsultaCliente.Columns[2].CellValue(c1TDBGridConsultaCliente.Row).ToString();
			c1TDBGridConsultaCliente.Visible = false;
			ConsultaCliente(_clinomerq, "");
		}

		private void c1TDBGridConsultaPedido_LostFocus(object sender, EventArgs e)
		{
			if (!c1TDBGridConsultaPedido.ContainsFocus)
			{ c1TDBGridConsultaPedido.Visible = false; }
		}

		/// <summary>
		/// Takes the order number from column 0 and its branch from column 7. Then it loads the
		/// header before the items, since _filialPedido must be set before either query runs.
		/// </summary>
		private void c1TDBGridConsultaPedido_MouseDoubleClick(object sender, MouseEventArgs e)
		{
			pdNumero.Text = c1TDBGridConsultaPedido.Columns[0].CellValue(c1TDBGridConsultaPedido.Row).ToString();
			_filialPedido = Convert.ToDecimal(c1TDBGridConsultaPedido.Columns[7].CellValue(c1TDBGridConsultaPedido.Row).ToString());
			c1TDBGridConsultaPedido.Visible = false;
			ConsultaPedido();
			ConsultaPedidoItens();
		}

		#region GRIDS CONSULTAS

		/// <summary>
		/// Ignores the click while the grid's filter is active. Columns 6 to 9 hold the lot
		/// balance, code, manufacture date and expiry date. _selecionadolote is set only when all
		/// four are read without error. On failure the lot fields and _qtdeLoteUsado are reset.
		/// </summary>
		private void c1TDBGridConsultaProduto_MouseDoubleClick(object sender, MouseEventArgs e)
		{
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

		/// <summary>
		/// Does the same as the double-click, but on the Tab key. The key is marked handled and
		/// suppressed so focus does not move on its own before pdQtde gets it.
		/// </summary>
		private void c1TDBGridConsultaProduto_Enter(object sender, KeyEventArgs e)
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

		private void c1TDBGridConsultaProduto_LostFocus(object sender, EventArgs e)
		{
			if (!c1TDBGridConsultaProduto.ContainsFocus)
			{ c1TDBGridConsultaProduto.Visible = false; }
		}

		#endregion GRIDS CONSULTAS

		#region DESIGNER

		/// <summary>
		/// Gives column 2 the width left over after the other visible columns, minus 10. For
		/// example, a panel of 1000 with 800 used gives 190. Columns 17 and 18 are counted only
		/// when lots are shown. Any exception is swallowed and the width stays unchanged.
		/// </summary>
		private void CalculaFG()
		{
			var _coluna = 0;
			try
			{
				if (_mostraLote == "S")
				{
					_coluna = fg.Cols[1].Width + fg.Cols[3].Width + fg.Cols[4].Width +
						fg.Cols[5].Width + fg.Cols[6].Width + fg.Cols[7].Width + fg.Cols[8].Width +
						fg.Cols[9].Width + fg.Cols[10].Width + fg.Cols[17].Width + fg.Cols[18].Width;
				}
				else
				{
					_coluna = fg.Cols[1].Width + fg.Cols[3].Width + fg.Cols[4].Width +
						fg.Cols[5].Width + fg.Cols[6].Width + fg.Cols[7].Width + fg.Cols[8].Width +
						fg.Cols[9].Width + fg.Cols[10].Width;
				}

				var _calculo = painelItens.Width - _coluna;
				fg.Cols[2].Width = _calculo - 10;
			}
			catch
			{ }
		}

		/// <summary>
		/// Each click reapplies the normal style and row highlighting. A click in column 10 toggles
		/// column 13 between "E", which paints the row red and bold, and "I", which restores it.
		/// The order total is then summed again.
		/// </summary>
		private void fg_Click(object sender, EventArgs e)
		{
			try
			{
				var styleNouser = fg.Styles.Add("EstiloNormal");
				styleNouser.Font = new Font(fg.Font, FontStyle.Regular);
				styleNouser.BackColor = Color.White;
				styleNouser.ForeColor = Color.Black;
				fg.Styles.Highlight.BackColor = Color.Blue;
				fg.Styles.Highlight.ForeColor = Color.White;
				fg.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always; // sempre marexa a linha selecionada
				fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;

				// Habilita botao excluir item se estiver na coluna delete
				if (fg.Col == 10)
				{
					if (fg[fg.Row, 13].ToString() != "E")
					{
						fg[fg.Row, 13] = "E";
						styleNouser = fg.Styles.Add("EstiloExclui");
						styleNouser.Font = new Font(fg.Font, FontStyle.Bold);
						styleNouser.BackColor = Color.Red;
						styleNouser.ForeColor = Color.Black;
						fg.Rows[fg.Row].Style = fg.Styles["EstiloExclui"];
					}
					else
					{
						fg[fg.Row, 13] = "I";
						fg.Rows[fg.Row].Style = fg.Styles["EstiloNormal"];
					}
					// Soma o total do pedido a cada alteração
					SomaValorPedido();
					pdPercDesconto.Text = pdPercDesconto.Text;
				}
			}
			catch
			{ }
		}

		#region NOVO

		/// <summary>
		/// The order matters: HabilitaCampos, InicializaCampos and LimpaDados run before the fixed
		/// consumer defaults are written, so the cleanup cannot wipe those defaults. The last Focus
		/// call wins, so pdProduto ends up focused. The order's branch resets to the user's branch.
		/// </summary>
		private void btNovoPedido_Click(object sender, EventArgs e)
		{
			HabilitaCampos();
			InicializaCampos();
			LimpaDados();

			pdNumero.Text = "";
			inserirClicado = true;
			pdCPFCNPJ.Text = "Cons Final";
			pdInscEstadual.Text = "ISENTO";
			pdEndereco.Text = "Rua Geral";
			pdNumeroEndereco.Text = "0";
			pdBairro.Text = "Bairro";
			pdComplemento.Text = "Complemento";
			pdCEP.Text = "88800000";
			pdDDDFone.Text = "48";
			pdFone.Text = "34000000";
			pdNomeCliente.Text = "Consumidor Final";
			cbObs.SelectedValue = -1;
			pdCPFCNPJ.Focus();
			// fecha as consultas se estiverem abertas
			if (c1TDBGridConsultaCliente.Visible)
			{
				c1TDBGridConsultaCliente.Visible = false;
			}
			if (c1TDBGridConsultaPedido.Visible)
			{
				c1TDBGridConsultaPedido.Visible = false;
			}

			_filialPedido = _filial;
			pdProduto.Focus();
		}

		#endregion NOVO

		#region OPÇÕES PARA NOVO E CONSULTA

		private void HabilitaCampos()
		{
			painelItens.Enabled = true;
			gpItens.Enabled = true;
			fg.Enabled = true;
			gpCliente.Enabled = true;
			gpFatura.Enabled = true;
			gpProdutos.Enabled = true;
			gpTipoPedido.Enabled = true;
			pdEmissao.Enabled = true;
			pdOBS.Enabled = true;
			LblObs.Enabled = true;
			RBVenda.Checked = true;
			cbObs.Enabled = true;
			pdObsProduto.Enabled = true;
			btAddObs.Enabled = true;
			btClearObs.Enabled = true;
		}

		/// <summary>
		/// Sets status 0 and its text. Payment form 5 is tried first, and value 1 is used only if
		/// setting 5 throws.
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

		#endregion OPÇÕES PARA NOVO E CONSULTA

		#endregion DESIGNER

		/// <summary>
		/// Maps the codes 0, 1, 2, 3 and 8 to their labels. Any other value, including 4 to 7, gets
		/// the undefined-status text.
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
			return "Situação não definida";
		}
	}
}
