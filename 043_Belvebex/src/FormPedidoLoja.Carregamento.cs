/*
 * Prepares an order entry form when it loads and holds the item grid's pre-edit hook. The load
 * handler copies the connection session into Classe, then runs single-value queries for per-user
 * and per-company/branch parameters. It uses them to switch buttons, show or hide lot columns,
 * pick the branch used for prices and stock, and choose default combo values. Next it lays out the
 * 26-column item grid, fills the combos, and creates three lookup grids (orders, products,
 * customers) bound to tables in ds. fg_BeforeEdit is hooked only during load and relies on
 * _mostraLote and _filialEstoque set there; it leaves a stock quantity in _loteQtde.
 */
using ClasseBelvebex;
using ComboBelvebex;
using DevExpress.Utils;
using DevExpress.XtraBars;
using DevExpress.XtraEditors;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using System;
using System.Linq;
using System.Net.Http;
using System.Net.NetworkInformation;
using System.Runtime.CompilerServices;
using System.ServiceProcess;
using System.Windows.Forms;
using SControle;
namespace Belvebex
{
	public partial class FormPedidoLoja : Form
	{
		/// <summary>
		/// Runs once when the form loads, and the order of its steps matters. The session has to
		/// reach Classe before the first query. The fields read here (_mostraLote, _filialEstoque,
		/// _filialTabelaPreco, permite_desconto_total) are used later by other handlers. The grid
		/// events are only attached once the grid columns exist.
		/// </summary>
		private void FormPedidoLoja_Load(object sender, EventArgs e)
		{
			Sessao = BelvebexConecta.Default.Sessao;
			// Every Classe.DBRetornaValor call below goes through this session, so this must stay
			// ahead of the title query.
			Classe.Sessao = Sessao;
			string sNFPrinter = "S";
			string perm_reabir = "S";
			string perm_cancelar = "S";
			string sSql = "";
			_empresa = BelvebexConecta.Default.CodigoEmpresa;
			_filial = BelvebexConecta.Default.CodigoFilial;
			// The Oracle || concatenation yields text such as "Fantasia(1/2)" for empresa 1 and
			// filial 2, which is appended to the window title with the application version.
			string nomeEmpresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
			Text = this.Text + " - " + nomeEmpresa + " - Versão: " + Application.ProductVersion.Trim();
			// dis_NFPrinter
			try
			{
				// Reads user parameter 65 with default 'S'. If the query throws, the catch
				// restores "S", so the buttons stay enabled and only an explicit "N" turns them
				// off.
				sSql = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario + ", 65, 'S') from dual";
				sNFPrinter = Classe.DBRetornaValor(sSql);
			}
			catch
			{
				sNFPrinter = "S";
			}
			// Any value other than exactly "N" leaves both Finalizar and Reabrir as they were.
			if (sNFPrinter == "N")
			{
				btFinalizar.Enabled = false;
				bt_reabrir.Enabled = false;
			}
			// dis_reabrir pedido
			try
			{
				// Same pattern with user parameter 126. Reabrir can be disabled either here or by
				// the check above, and nothing in this method turns it back on.
				sSql = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario + ", 126, 'S') from dual";
				perm_reabir = Classe.DBRetornaValor(sSql);
			}
			catch
			{
				perm_reabir = "S";
			}
			// perm_reabrir
			if (perm_reabir == "N")
			{
				bt_reabrir.Enabled = false;
			}
			// dis_cancelar
			try
			{
				// Same pattern with user parameter 127, which governs only the cancel button.
				sSql = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario + ", 127, 'S') from dual";
				perm_cancelar = Classe.DBRetornaValor(sSql);
			}
			catch
			{
				perm_cancelar = "S";
			}
			// perm_cancelar
			if (perm_cancelar == "N")
			{
				btCancelar.Enabled = false;
			}
			// mostra_colunNaGradeItens - mostra lote
			sSql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 920,'N')) from dual ";
			// Unlike the user parameters, these company/branch lookups have no catch, so a failing
			// query aborts the rest of Load. _mostraLote is later tested against both "N" and "S",
			// so a value that is neither leaves the lot columns visible but skips lot widths and
			// lot stock lookups.
			_mostraLote = Classe.DBRetornaValor(sSql);
			//tabela preco por filial
			sSql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 322," + _filial + ")) from dual ";
			// Parameters 322 and 345 default to the current branch, so if nothing is configured,
			// prices and stock use this branch. Convert.ToInt32 throws if the returned text is not
			// an integer.
			_filialTabelaPreco = Convert.ToInt32(Classe.DBRetornaValor(sSql));
			//estoque por filial
			sSql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 345," + _filial + ")) from dual ";
			_filialEstoque = Convert.ToInt32(Classe.DBRetornaValor(sSql));
			// permitir alterar o desconto total
			sSql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 1033, 'N')) from dual ";
			permite_desconto_total = Classe.DBRetornaValor(sSql);
			// Limpa o fg
			fg.Cols.Count = 26;
			fg.Rows.Count = 1;
			fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Standard;
			descricaoPrograma = Belvebex.Default.DescricaoPrograma;
			ProgramaExecutar = Belvebex.Default.PathPrograma;
			// Nomeia cabeçalho
			fg[0, 1] = "Produto";
			fg[0, 2] = "Descrição";
			fg[0, 3] = "UN";
			fg[0, 4] = "Qtde";
			fg[0, 5] = "Preço unit.";
			fg[0, 6] = "Valor item";
			fg[0, 7] = "% desc.";
			fg[0, 8] = "% ICMS";
			fg[0, 9] = "% IPI";
			fg[0, 10] = "Excluir";
			fg[0, 11] = "Seq";
			fg[0, 12] = "Valor custo";
			fg[0, 13] = "ControleItem";
			fg[0, 14] = "Valor origem";
			fg[0, 15] = "Qtde anterior";
			fg[0, 16] = "valor tabela";
			fg[0, 17] = "Lote";
			fg[0, 18] = "Validade";
			fg[0, 19] = "Fabricação";
			fg[0, 20] = "Ordem Compra";
			fg[0, 21] = "Item Ordem Compra";
			fg[0, 24] = "Pontos";
			fg[0, 25] = "Pontos Kit";
			// Muda tamanho de colunas
			fg.Cols[1].Width = 60;
			fg.Cols[2].Width = 220;
			fg.Cols[3].Width = 25;
			fg.Cols[4].Width = 50;
			fg.Cols[5].Width = 75;
			fg.Cols[6].Width = 75;
			fg.Cols[7].Width = 60;
			fg.Cols[8].Width = 60;
			fg.Cols[9].Width = 40;
			fg.Cols[10].Width = 50;
			fg.Cols[17].Width = 70;
			fg.Cols[18].Width = 70;
			fg.Cols[20].Width = 90;
			fg.Cols[21].Width = 110;
			fg.Cols[24].Width = 90;
			fg.Cols[25].Width = 90;
			// Coluna com visible False
			fg.Cols[0].Visible = false;
			fg.Cols[11].Visible = false;
			fg.Cols[12].Visible = false;
			fg.Cols[13].Visible = false;
			fg.Cols[14].Visible = false;
			fg.Cols[15].Visible = false;
			fg.Cols[16].Visible = false;
			fg.Cols[19].Visible = false;
			fg.Cols[22].Visible = false;
			fg.Cols[23].Visible = false;
			// Verificar colunas que podem alterar
			fg.Cols[1].AllowEditing = false;
			fg.Cols[2].AllowEditing = true;
			fg.Cols[3].AllowEditing = false;
			fg.Cols[4].AllowEditing = true;
			fg.Cols[11].AllowEditing = false;
			fg.Cols[12].AllowEditing = false;
			fg.Cols[13].AllowEditing = false;
			fg.Cols[6].AllowEditing = false;
			fg.Cols[7].AllowEditing = true;
			fg.Cols[8].AllowEditing = false;
			fg.Cols[9].AllowEditing = false;
			fg.Cols[17].AllowEditing = false;
			fg.Cols[18].AllowEditing = false;
			fg.Cols[17].AllowEditing = true;
			fg.Cols[18].AllowEditing = true;
			// Only an exact "N" hides the lot, validity and manufacturing columns. Column 19 is
			// already hidden above whatever the value.
			if (_mostraLote == "N")
			{
				fg.Cols[17].Visible = false;
				fg.Cols[18].Visible = false;
				fg.Cols[19].Visible = false;
			}
			fg.Cols[10].ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter;
			fg.Dock = DockStyle.Fill;
			fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Standard;
			// Unit price shows five decimal places, while the totals and percentage columns show
			// two.
			fg.Cols[5].Format = "###,###,##0.00000";
			fg.Cols[6].Format = "###,###,##0.00";
			fg.Cols[7].Format = "###,###,##0.00";
			fg.Cols[8].Format = "###,###,##0.00";
			fg.Cols[9].Format = "###,###,##0.00";
			Desabilita();
			// Parameter 1134 defaults to 'S'. "N" fills the representative combo with the
			// company-wide list; any other value uses the branch-filtered list. The external
			// seller combo always gets the company-wide list.
			sSql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 1134, 'S')) from dual ";
			filtra_representante = Classe.DBRetornaValor(sSql);
			if (filtra_representante == "N")
			{
				this.ComboBelvebex.ComboRepresentante(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbRepres, false);
			}
			else
			{
				this.ComboBelvebex.ComboRepresentantePedidos(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial, cbRepres, false);
			}
			this.ComboBelvebex.ComboRepresentante(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbVendedorExterno, false);
			sSql = "select F_SIST_VALOR_PARAMETRO(" + _empresa + ", " + _filial + ", 355) from dual ";
			// Parameter 355 is read without a default, and its value is applied as the preselected
			// representative.
			_representantePrincipal = Classe.DBRetornaValor(sSql);
			cbRepres.SelectedValue = _representantePrincipal;
			this.ComboBelvebex.ComboFrete(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbFrete);
			cbFrete.SelectedValue = "CIF";
			this.ComboBelvebex.ComboFaturar(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbFaturar);
			sSql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 930,'S')) from dual ";
			string faturarFilial = Classe.DBRetornaValor(sSql);
			// Maps parameter 930 to a cbFaturar value. "S" becomes "1", "C" stays "C", and
			// anything else becomes "3"; for example "N" selects "3".
			if (faturarFilial == "S")
			{
				faturarFilial = "1";
			}
			else if (faturarFilial == "C")
			{
				faturarFilial = "C";
			}
			else
			{
				faturarFilial = "3";
			}
			cbFaturar.SelectedValue = faturarFilial;
			string enderecoIP = Classe.EnderecoIP();
			sSql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 959,'1.1.1.1')) from dual ";
			string enderecoIPFilial = Classe.DBRetornaValor(sSql);
			_filialPedido = _filial;
			if (_filialPedido < 500m)
			{
				if (Conversions.ToString(cbFaturar.SelectedValue) == "C")
				{
					if (enderecoIP == enderecoIPFilial)
					{
						Belvebex.Default.ExecutaPrograma("2401");
					}
				}
			}
			this.ComboBelvebex.ComboCidade(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, CbCidade);
			sSql = "select to_char(cidade) from sist_empresa  where empresa = " + _empresa + " and filial = " + _filial;
			cidadeEmpresa = Classe.DBRetornaValor(sSql);
			// Looks up the item whose text contains the branch city code in parentheses. If none
			// matches, FindString gives -1 and the selection is cleared before SelectedValue tries
			// again by value.
			int indexCid = CbCidade.FindString("(" + cidadeEmpresa + ")");
			CbCidade.SelectedIndex = indexCid;
			CbCidade.SelectedValue = cidadeEmpresa;
			this.ComboBelvebex.ComboCodIssqn(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial, cbCodIssqn);
			cbCodIssqn.SelectedValue = '0';
			this.ComboBelvebex.ComboTransportadora(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbTransp);
			this.ComboBelvebex.ComboComlCondicoesPagto(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbFormaPagto, false);
			// Tries payment condition 5 first; if setting it throws, condition 1 is used instead.
			try
			{
				cbFormaPagto.SelectedValue = 5;
			}
			catch
			{
				cbFormaPagto.SelectedValue = 1;
			}
			this.ComboBelvebex.ComboTabelaPreco(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial, cbTabelaPreco);
			cbTabelaPreco.SelectedValue = 0;
			// Attached only after the columns are configured, so clicks and edits never see a
			// half-built grid.
			fg.Click += fg_Click;
			fg.AfterEdit += fg_AfterEdit;
			fg.BeforeEdit += fg_BeforeEdit;
			// Called before the lookup grid is bound to ds.Tables["sist_combo_pedido"]. The
			// captions below are set by column name, so the bound table needs those columns.
			AlimentaComboConsultaPedido();
			c1TDBGridConsultaPedido = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
			painelCabecalho.Controls.Add(c1TDBGridConsultaPedido);
			c1TDBGridConsultaPedido.Width = 900;
			c1TDBGridConsultaPedido.DataSource = ds.Tables["sist_combo_pedido"];
			// Propriedade das colunas
			Cols = c1TDBGridConsultaPedido.Splits[0].DisplayColumns;
			Cols[0].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;
			Cols[1].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;
			Cols[0].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;
			Cols[1].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;
			Cols[0].Width = 70;
			Cols[1].Width = 70;
			Cols[2].Width = 400;
			Cols[3].Width = 100;
			Cols[4].Width = 100;
			Cols[5].Width = 90;
			Cols[6].Width = 250;
			Cols[7].Width = 70;
			c1TDBGridConsultaPedido.Columns["pedido"].Caption = "Pedido";
			c1TDBGridConsultaPedido.Columns["emissao"].Caption = "Emissão";
			c1TDBGridConsultaPedido.Columns["nome_cliente"].Caption = "Nome do cliente";
			c1TDBGridConsultaPedido.Columns["tipo_venda"].Caption = "Tipo venda";
			c1TDBGridConsultaPedido.Columns["situacao_pedido"].Caption = "Situação";
			c1TDBGridConsultaPedido.Columns["valor"].Caption = "Valor";
			c1TDBGridConsultaPedido.Columns["nome_repres"].Caption = "Representante";
			c1TDBGridConsultaPedido.Columns["filial"].Caption = "Filial";
			c1TDBGridConsultaPedido.MouseDoubleClick += c1TDBGridConsultaPedido_MouseDoubleClick;
			c1TDBGridConsultaPedido.LostFocus += c1TDBGridConsultaPedido_LostFocus;
			c1TDBGridConsultaPedido.AllowFilter = true;
			c1TDBGridConsultaPedido.FilterBar = true;
			c1TDBGridConsultaPedido.AllowDelete = false;
			c1TDBGridConsultaPedido.AllowAddNew = false;
			c1TDBGridConsultaPedido.AllowUpdate = false;
			AlimentaComboConsultaProduto();
			string replicaNomeProduto = "";
			// User parameter 44 defaults to 'N'. With "N", display column 5 of the product grid is
			// hidden further down.
			sSql = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario + ", 44, 'N') from dual";
			replicaNomeProduto = Classe.DBRetornaValor(sSql);
			c1TDBGridConsultaProduto = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
			painelPedido.Controls.Add(c1TDBGridConsultaProduto);
			c1TDBGridConsultaProduto.Width = 900;
			c1TDBGridConsultaProduto.DataSource = ds.Tables["sist_combo_produto"];
			// Propriedade das colunas
			Cols = c1TDBGridConsultaProduto.Splits[0].DisplayColumns;
			Cols[0].Width = 400;
			Cols[1].Width = 90;
			Cols[2].Width = 50;
			Cols[3].Width = 90;
			Cols[4].Width = 90;
			Cols[5].Width = 90;
			c1TDBGridConsultaProduto.Columns["nome"].Caption = "Descrição produto";
			c1TDBGridConsultaProduto.Columns["codigo"].Caption = "Código";
			c1TDBGridConsultaProduto.Columns["unidade"].Caption = "UN";
			c1TDBGridConsultaProduto.Columns["qtde"].Caption = "Qtde Estoque";
			c1TDBGridConsultaProduto.Columns["preco_venda"].Caption = "Preço venda";
			c1TDBGridConsultaProduto.Columns["preco_custo"].Caption = "Preço custo";
			// Widths for display columns 6–9 and the lot captions are set only when _mostraLote is
			// "S".
			if (_mostraLote == "S")
			{
				Cols[6].Width = 90;
				Cols[7].Width = 100;
				Cols[8].Width = 70;
				Cols[9].Width = 70;
				c1TDBGridConsultaProduto.Columns["qtde_lote"].Caption = "Qtde do lote";
				c1TDBGridConsultaProduto.Columns["lote"].Caption = "Lote";
				c1TDBGridConsultaProduto.Columns["fabricacao"].Caption = "Fabricação";
				c1TDBGridConsultaProduto.Columns["validade"].Caption = "Validade";
			}
			if (replicaNomeProduto == "N")
			{
				Cols[5].Visible = false;
			}
			c1TDBGridConsultaProduto.MouseDoubleClick += c1TDBGridConsultaProduto_MouseDoubleClick;
			// The handler is attached to KeyPress, so it runs on every key typed in the product
			// grid.
			c1TDBGridConsultaProduto.KeyPress += c1TDBGridConsultaProduto_Enter;
			c1TDBGridConsultaProduto.LostFocus += c1TDBGridConsultaProduto_LostFocus;
			c1TDBGridConsultaProduto.FilterBar = true;
			c1TDBGridConsultaProduto.AllowFilter = true;
			c1TDBGridConsultaProduto.AllowDelete = false;
			c1TDBGridConsultaProduto.AllowAddNew = false;
			c1TDBGridConsultaProduto.AllowUpdate = false;
			c1TDBGridConsultaCliente = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
			painelCabecalho.Controls.Add(c1TDBGridConsultaCliente);
			c1TDBGridConsultaCliente.Width = 900;
			c1TDBGridConsultaCliente.DataSource = ds.Tables["sist_combo_cliente"];
			// Propriedade das colunas
			Cols = c1TDBGridConsultaCliente.Splits[0].DisplayColumns;
			Cols = c1TDBGridConsultaCliente.Splits[0].DisplayColumns;
			Cols[0].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;
			Cols[0].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;
			Cols[1].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;
			Cols[1].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;
			Cols[2].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;
			Cols[2].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;
			Cols[3].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;
			Cols[3].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;
			Cols[6].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;
			Cols[6].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;
			Cols[0].Width = 280;
			Cols[1].Width = 100;
			Cols[2].Width = 70;
			Cols[3].Width = 90;
			Cols[4].Width = 100;
			Cols[5].Width = 100;
			Cols[6].Width = 280;
			c1TDBGridConsultaCliente.Columns["nome"].Caption = "Cliente";
			c1TDBGridConsultaCliente.Columns["cpf_cnpj"].Caption = "CPF/CNPJ";
			c1TDBGridConsultaCliente.Columns["codigo"].Caption = "Código";
			c1TDBGridConsultaCliente.Columns["pedidos"].Caption = "Total Pedidos";
			c1TDBGridConsultaCliente.Columns["valor_faturado"].Caption = "Total faturado";
			c1TDBGridConsultaCliente.Columns["ultima_compra"].Caption = "Última compra";
			c1TDBGridConsultaCliente.Columns["razao"].Caption = "Razão Social";
			c1TDBGridConsultaCliente.MouseDoubleClick += c1TDBGridConsultaCliente_MouseDoubleClick;
			c1TDBGridConsultaCliente.LostFocus += c1TDBGridConsultaCliente_LostFocus;
			c1TDBGridConsultaCliente.AllowFilter = true;
			c1TDBGridConsultaCliente.FilterBar = true;
			c1TDBGridConsultaCliente.AllowDelete = false;
			c1TDBGridConsultaCliente.AllowAddNew = false;
			c1TDBGridConsultaCliente.AllowUpdate = false;
			// The customer and order lookup grids start hidden; this method does not change the
			// product grid's visibility.
			c1TDBGridConsultaCliente.Visible = false;
			c1TDBGridConsultaPedido.Visible = false;
			string remove_boleto;
			// Parameter 916 defaults to 'N'; only "S" hides the boleto button.
			remove_boleto = Classe.DBRetornaValor("Select f_sist_valor_parametrodef(" + _empresa + "," + _filial + ",916, 'N') from dual");
			if (remove_boleto == "S")
			{
				btBoleto.Visible = false;
			}
			fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Standard;

		}
		/// <summary>
		/// Runs before each cell edit on the item grid and never cancels the edit. Its only effect
		/// is to leave in _loteQtde the stock quantity for the row's product in the stock branch
		/// _filialEstoque. When column 17 names a lot, only that lot is summed; otherwise all lots
		/// are summed. Each failing step (building the SQL, the query, the conversion) falls back
		/// to 0.
		/// </summary>
		private void fg_BeforeEdit(object sender, C1.Win.C1FlexGrid.RowColEventArgs e)
		{
			string sql = "";
			string qtdeFilial = "";
			try
			{
				Convert.ToDouble(fg[e.Row, 15]);
			}
			catch
			{
			}
			// Reset first so a quantity from a previous row never carries over, including when
			// lots are not shown and no query runs.
			_loteQtde = 0d;
			if (_mostraLote == "S")
			{
				try
				{
					// Convert.ToString turns a null cell into "", so a row without a lot takes the
					// all-lots query.
					if (Convert.ToString(fg[e.Row, 17]).Length > 0)
					{
						// Single quotes in product and lot codes are doubled to keep them inside
						// the SQL literals. nvl(sum(qtde),0) returns "0" when no esto_lote rows
						// match.
						sql =
							" select to_char(nvl(sum(qtde),0)) from esto_lote " +
							" where empresa = " + _empresa +
							" and filial = " + _filialEstoque +
							" and produto = '" + Convert.ToString(fg[e.Row, 1]).Replace("'", "''") + "'" +
							" and lote = '" + Convert.ToString(fg[e.Row, 17]).Replace("'", "''") + "'";
					}
					else
					{
						sql =
							" select to_char(nvl(sum(qtde),0)) from esto_lote " +
							" where empresa = " + _empresa +
							" and filial = " + _filialEstoque +
							" and produto = '" + Convert.ToString(fg[e.Row, 1]).Replace("'", "''") + "'";
					}
				}
				catch
				{
					_loteQtde = 0d;
				}
				try
				{
					qtdeFilial = Classe.DBRetornaValor(sql);
				}
				catch
				{
					_loteQtde = 0d;
				}
				try
				{
					_loteQtde = Conversions.ToDouble(qtdeFilial);
				}
				catch
				{
					_loteQtde = 0d;
				}
			}
		}
	}
}
