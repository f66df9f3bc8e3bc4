/*
 * Lets a user filter production orders by branch, product, raw material, order code, stock, status
 * and start or closing date, and shows the result of one of three Oracle queries in a flex grid
 * built in code. On load the filter combos are filled from lookup queries, each with a sentinel
 * entry meaning "all", and each of the three query buttons turns the current selections into a
 * WHERE suffix plus bind parameters. Each button then clears the grid's data rows, redefines its
 * columns and appends one tab-delimited row per record. The export and print buttons work on
 * whatever the grid holds at that moment. The constructor creates the grid and Load configures it,
 * so the grid exists before any handler touches it.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using System.Data;
using System.Drawing;
using Microsoft.VisualBasic;
using System.Data.OracleClient;
using C1.Win.C1Input;
using Microsoft.VisualBasic.CompilerServices;
namespace Belvebex
{
	public partial class FormConsultaEstoqueOP : Form
	{
		private OracleDataAdapter adapterEstoque;
		private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEstoque;
		/// <summary>
		/// The single grid that every query button writes into and that export and print read from;
		/// it is created in InicializaFlex and configured in Load.
		/// </summary>
		private C1.Win.C1FlexGrid.C1FlexGrid fg;
		private double percentual;
		private double valorCusto;
		private double valorTitulo;
		public decimal MeuEstilo = new decimal(1);
		public C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;
		public int CodigoEmpresa;
		public int CodigoFilial;
		/// <summary>
		/// Helper object that supplies the lookup of a single value, the connection and the command
		/// objects used by every query here; Load gives it the session value.
		/// </summary>
		public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
		public int modelo = 1;
		public string tituloConsultar = "";
		#region Default Instance
		
		/// <summary>
		/// Backing store for Default, shared by every caller of the property.
		/// </summary>
		private static FormConsultaEstoqueOP defaultInstance;
		
		/// <summary>
		/// Returns the shared form, building a new one when none exists or the previous one was
		/// disposed; the FormClosed hook drops a closed form so the next call starts fresh.
		/// </summary>
		public static FormConsultaEstoqueOP Default
		{
			get
			{
				if (defaultInstance == null || defaultInstance.IsDisposed)
				{
					defaultInstance = new FormConsultaEstoqueOP();
					defaultInstance.FormClosed += defaultInstance_FormClosed;
				}
				return defaultInstance;
			}
		}
		
		/// <summary>
		/// Clearing the reference here is what lets Default build a new form after the user closes
		/// this one.
		/// </summary>
		static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
		{
			defaultInstance = null;
		}
		#endregion
		/// <summary>
		/// Company and branch codes of the logged-in session, copied in Load and used to scope the
		/// caption and the lookup queries.
		/// </summary>
		private int _empresa;
		private int _filial;
		private string Sessao = "";
		private string tituloConsultado = "";
		private string tituloPrograma = "";
		
		/// <summary>
		/// InitializeComponent must run first because InicializaFlex adds the grid to
		/// painelEstoque, which the designer code creates; the first instance built also becomes
		/// the shared Default one when none is set yet.
		/// </summary>
		public FormConsultaEstoqueOP()
		{
			InitializeComponent();
			if (defaultInstance == null)
			{
				defaultInstance = this;
			}
			InicializaFlex();
		}

		/// <summary>
		/// Builds the grid and places it in the middle panel; Dock Fill makes it fill the space
		/// between the docked header and footer panels, so the Location and Size set here do not
		/// decide its final bounds.
		/// </summary>
		private void InicializaFlex()
		{
            fg = new C1.Win.C1FlexGrid.C1FlexGrid();
			((System.ComponentModel.ISupportInitialize)fg).BeginInit();
			SuspendLayout();
			fg.Anchor = ((AnchorStyles)((AnchorStyles.Top | AnchorStyles.Bottom) | AnchorStyles.Left) | AnchorStyles.Right);
			fg.BackColor = System.Drawing.SystemColors.Window;
			fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
			fg.Location = new System.Drawing.Point(8, 32);
			fg.Name = "fg";
			fg.Size = new System.Drawing.Size(536, 280);
			fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
			fg.TabIndex = 0;
			fg.Dock = DockStyle.Fill;
			fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
			painelEstoque.Controls.Add(fg);
			((System.ComponentModel.ISupportInitialize)fg).EndInit();
			ResumeLayout(false);
		}

		/// <summary>
		/// Prepares the form on each load: caption, filter combos with their default selections,
		/// grid styles and the row-striping draw handler, then removes any leftover data rows.
		/// </summary>
		private void FormConsultaEstoqueOP_Load(object sender, EventArgs e)
		{
			string _proid;
			string _Fil;
			string _Con;
			int _r;
			int _i;
			Sessao = BelvebexConecta.Default.Sessao;
			Classe.Sessao = BelvebexConecta.Default.Sessao;
			painelRodape.Visible = false;
			_empresa = BelvebexConecta.Default.CodigoEmpresa;
			_filial = BelvebexConecta.Default.CodigoFilial;
			// The caption suffix is the company's trade name followed by company and branch in
			// parentheses, with the numbers concatenated straight into the SQL; company 1, branch
			// 2 gives "...(1/2)".
			_Con = string.Concat(new string[] { "Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = ", Conversions.ToString(_empresa), " and filial = ", Conversions.ToString(_filial) });
			_proid = Classe.DBRetornaValor(_Con);
			tituloPrograma = Belvebex.Default.DescricaoPrograma;
			Text = string.Concat(new string[] { tituloPrograma, " - ", _proid });
			// Each branch key is company and branch left-padded to three digits each, so company
			// 1, branch 2 becomes "001002"; only branches linked to the current user within the
			// current company are listed, plus "000000" for all. The query buttons split this key
			// back into its two halves.
			_Fil = string.Concat(new string[] { "select to_char(lpad(b.empresa,3,'0')||lpad(b.filial,3,'0')) codigo_empresa,  b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a,  sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = ", BelvebexConecta.Default.CodigoUsuario, " and b.empresa = ", Conversions.ToString(_empresa), " union all select '000000' codigo_empresa, 'Todas' nome_empresa from dual " });
			_Fil = string.Concat(_Fil, " order by 2 ");
			Belvebex.Default.PreencherC1Combo(cbFilial, "codigo_empresa", "nome_empresa", _Fil);
			cbFilial.SelectedValue = "000000";
			// The '-1' row is the "all products" sentinel; each query button adds a product filter
			// only when the selected value differs from "-1".
			_Fil = string.Concat(new string[] { "select produto, desc_produto from v_enge_produto_cadastro a where a.empresa = ", Conversions.ToString(_empresa), " union all select '-1' produto, 'Todos' desc_produto from dual " });
			_Fil = string.Concat(_Fil, " order by 2 ");
			Belvebex.Default.PreencherC1Combo(cbProduto, "produto", "desc_produto", _Fil);
			cbProduto.SelectedValue = "-1";
			// The material combo lists only products flagged as raw material, plus the same '-1'
			// sentinel.
			_Fil = string.Concat(new string[] { "select produto, desc_produto from v_enge_produto_cadastro a where a.empresa = ", Conversions.ToString(_empresa), " and a.materia_prima = 'S' " });
			_Fil = string.Concat(_Fil, " union all select '-1' produto, 'Todos' desc_produto from dual ");
			_Fil = string.Concat(_Fil, " order by 2 ");
			Belvebex.Default.PreencherC1Combo(cbMaterial, "produto", "desc_produto", _Fil);
			cbMaterial.SelectedValue = "-1";
			// Two sentinels are added: -2 for sale products, which the stock query maps to stock
			// 1, and -1 for all stocks; stock 7 is selected by default.
			_Fil = "select estoque, nome from esto_tipo ";
			_Fil = string.Concat(_Fil, " union all select -2 estoque, 'Produtos para venda (Estoque 1)' nome from dual ");
			_Fil = string.Concat(_Fil, " union all select -1 estoque, 'Todos estoques' nome from dual ");
			_Fil = string.Concat(_Fil, " order by 2 ");
			Belvebex.Default.PreencherC1Combo(cbEstoque, "estoque", "nome", _Fil);
			cbEstoque.SelectedValue = "7";
			// Status values 1, 2 and 3 steer only the consumption query; sorting by column 2
			// orders them by name, not by code.
			_Fil = "select 1 situacao, 'Todas' nome from dual ";
			_Fil = string.Concat(_Fil, " union all select 2 situacao, 'Abertas' nome from dual ");
			_Fil = string.Concat(_Fil, " union all select 3 situacao, 'Finalizadas' nome from dual ");
			_Fil = string.Concat(_Fil, " order by 2 ");
			Belvebex.Default.PreencherC1Combo(cbSituacao, "situacao", "nome", _Fil);
			cbSituacao.SelectedValue = "1";
			c1TDBGridEstoque = Classe.CriaGrade((Decimal)MeuEstilo);
			c1TDBGridEstoque.AllowAddNew = false;
			c1TDBGridEstoque.AllowDelete = false;
			c1TDBGridEstoque.AllowUpdate = false;
			c1TDBGridEstoque.ExtendRightColumn = true;
			// Resets the grid before styling it; the row-header column is set to a quarter of the
			// default width.
			fg.Tree.Clear();
			fg.Clear();
			fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
			fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly;
			fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell;
			fg.Cols[0].Width = fg.Cols.DefaultSize / 4;
			fg.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Complete;
			fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised;
			fg.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
			// Branco2 and Azul2 are the two background styles the owner-draw handler alternates
			// between for data rows.
			fg.Styles.Add("Vermelho").ForeColor = System.Drawing.Color.Red;
			fg.Styles.Add("Azul").ForeColor = System.Drawing.Color.Blue;
			fg.Styles.Add("Branco2").BackColor = System.Drawing.Color.White;
			fg.Styles.Add("Azul2").BackColor = System.Drawing.Color.SkyBlue;
			fg.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw;
			fg.OwnerDrawCell += _flex_OwnerDrawCell;
			fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
			try
			{
				// Removes rows from the bottom up so that removing one does not shift the index of
				// the rows still to be removed; row 0, the header, is kept, and any error is
				// ignored.
				_r = fg.Rows.Count - 1;
				for (_i = _r; _i >= 1; _i += -1)
				{
					fg.RemoveItem(_i);
				}
			}
			catch (Exception ex)
			{
			}
		}

		/// <summary>
		/// Gives data rows alternating backgrounds: even rows use Branco2 and odd rows Azul2, so
		/// row 1 is sky blue and row 2 white; row 0 keeps its normal header style.
		/// </summary>
		private void _flex_OwnerDrawCell(object sender, C1.Win.C1FlexGrid.OwnerDrawCellEventArgs e)
		{
			if (e.Row > 0 == true)
			{
				int tot = 1;
				while (tot < fg.Rows.Count)
				{
					if (e.Row % 2 == 0)
					{
						e.Style = fg.Styles["Branco2"];
					}
					else
					{
						e.Style = fg.Styles["Azul2"];
					}
					tot += 1;
				}
			}
		}

		/// <summary>
		/// Lets the user type a product code instead of picking it: the combo is set to that code,
		/// and an empty combo text afterwards is treated as an unknown code, which resets the combo
		/// to "-1" (all) and clears the box. An empty box leaves the combo as it is.
		/// </summary>
		private void TxtCodigoProduto_Validating(object sender, CancelEventArgs e)
		{
			try
			{
				if (Operators.CompareString(TxtCodigoProduto.Text, "", false) != 0)
				{
					cbProduto.SelectedValue = TxtCodigoProduto.Text;
					if (cbProduto.Text.Length == 0)
					{
						MessageBox.Show("Código de produto não existe.");
						cbProduto.SelectedValue = "-1";
						TxtCodigoProduto.Text = "";
					}
				}
			}
			catch (Exception ex)
			{
			}
		}

		/// <summary>
		/// KeyPreview is on, so the form sees Enter before the focused control and moves focus to
		/// the next control in order, including nested ones and not only tab stops, wrapping after
		/// the last one.
		/// </summary>
		private void FormConsultaEstoqueOP_KeyDown(object sender, KeyEventArgs e)
		{
			Form _Form = (Form)sender;
			if (e.KeyCode == Keys.Return)
			{
				SelectNextControl(_Form.ActiveControl, true, false, true, true);
			}
		}

		/// <summary>
		/// Saves the current grid to an Excel file that includes the fixed header row and column;
		/// any failure during the dialog or the save shows a single message about folder
		/// permissions.
		/// </summary>
		private void c1Button1_Click(object sender, EventArgs e)
		{
			try
			{
				DialogoBox.FileName = "Rel2552.xls";
				DialogoBox.Filter = "Arquivos de Excel |*.xls";
				if (DialogoBox.ShowDialog() == DialogResult.OK)
				{
					if (Operators.CompareString(DialogoBox.FileName, "", false) != 0)
					{
						Cursor = Cursors.WaitCursor;
						fg.SaveExcel(DialogoBox.FileName, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells);
						Cursor = Cursors.Default;
						MessageBox.Show("Planilha exportada com sucesso");
					}
				}
			}
			catch (Exception ex)
			{
				MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
			}
		}

		/// <summary>
		/// Prints the current grid scaled to page width after a page-setup dialog; tabs split the
		/// header and footer into parts, and {0} and {1} in the footer receive the page number and
		/// the page count.
		/// </summary>
		private void c1Button3_Click(object sender, EventArgs e)
		{
			fg.PrintParameters.HeaderFont = new System.Drawing.Font("Arial Narrow", 6f, System.Drawing.FontStyle.Bold);
			fg.PrintParameters.FooterFont = new System.Drawing.Font("Arial Narrow", 6f, System.Drawing.FontStyle.Italic);
			fg.PrintGrid("rel2552", C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth | C1.Win.C1FlexGrid.PrintGridFlags.ShowPageSetupDialog, "  [2552] Relatorio de OPs Estoque " + "\t\t" + "Impresso em: " + Convert.ToDateTime(System.DateTime.Now), "\t - Página {0} de {1}" + "\t" + "Belvebex Tecnologia");
		}

		/// <summary>
		/// Lists each production order in the period joined with the lines of its product's
		/// standard formula, giving per material the planned, used and remaining quantities derived
		/// from the order quantities.
		/// </summary>
		private void btOPs_Click(object sender, EventArgs e)
		{
			var _condicao1 = "";
			var _parametros = new List<OracleParameter>();
			int _e;
			int _Fil;
			int _r;
			int _i;
			OracleConnection _OracleConnection;
			OracleCommand _OracleCommand;
			OracleDataReader _OracleReader;
			string _Itens;
			try
			{
                // The first three digits of the branch key are the company and the last three the
                // branch, so "001002" gives 1 and 2; "000000" yields company 0 and adds no filter.
                // A null selection throws, the catch swallows it, and no branch filter is added.
                _e = int.Parse(cbFilial.SelectedValue.ToString().Substring(0, 3));
                _Fil = int.Parse(cbFilial.SelectedValue.ToString().Substring(3, 3));
                if (_e != 0)
				{
					_condicao1 = string.Concat(new string[] { _condicao1, " and a.empresa = ", Conversions.ToString(_e), " and a.filial = ", Conversions.ToString(_Fil) });
				}
			}
			catch (Exception ex)
			{
			}
			try
			{
				// Product is compared upper-cased through the :produto bind parameter; the
				// parameter names must match the placeholders added to the condition string.
				if (Operators.CompareString(cbProduto.SelectedValue.ToString(), "-1", false) != 0)
				{
					_condicao1 = _condicao1 + " and upper(a.produto) = :produto";
					_parametros.Add(new OracleParameter("produto", Strings.UCase(cbProduto.SelectedValue.ToString())));
				}
			}
			catch (Exception ex)
			{
			}
			try
			{
				// In this query the material filter applies to the formula line's material column.
				if (Operators.CompareString(cbMaterial.SelectedValue.ToString(), "-1", false) != 0)
				{
					// o produto selecionado na ordem de produção é a matéria prima (item da ficha padrão)
					_condicao1 = _condicao1 + " and upper(b.material) = :material";
					_parametros.Add(new OracleParameter("material", Strings.UCase(cbMaterial.SelectedValue.ToString())));
				}
			}
			catch (Exception ex)
			{
			}
			try
			{
				// Any non-empty order code is bound as text and matched exactly.
				if (tbOP.TextLength > 0)
				{
					_condicao1 = _condicao1 + " and a.codigo = :op";
					_parametros.Add(new OracleParameter("op", tbOP.Text));
				}
			}
			catch (Exception ex)
			{
			}
			try
			{
				if (Operators.CompareString(cbEstoque.SelectedValue.ToString(), "-2", false) == 0)
				{
				}
				else if (Operators.CompareString(cbEstoque.SelectedValue.ToString(), "-1", false) != 0)
				{
					cbEstoque.SelectedValue.ToString();
				}
			}
			catch (Exception ex)
			{
			}
			try
			{
				// Clears the previous result, keeping the header row.
				_r = fg.Rows.Count - 1;
				for (_i = _r; _i >= 1; _i += -1)
				{
					fg.RemoveItem(_i);
				}
			}
			catch (Exception ex)
			{
			}
			// The material quantity per order scales the formula quantity by the order quantity
			// divided by the formula's quantity in pieces, with nvl treating a missing value as 1.
			// For a formula using 2 of a material per 10 pieces, an order of 50 plans 10; with 30
			// produced, 6 are used and 4 remain to be used.
			_Itens = "select a.codigo OP, a.data_inicio, a.qtde_prevista qtde_produzir, a.qtde_produzida, \r\n                  b.produto||' - '||F_SIST_RETORNA_NOME_PRODUTO(a.empresa, b.produto) produto,\r\n                  b.material||' - '||F_SIST_RETORNA_NOME_PRODUTO(a.empresa, b.material) material, \r\n                  b.sequencia, \r\n                  round(a.qtde_prevista * (b.qtde / nvl(c.qtde_em_pecas, 1)), 4) qtde_prevista_mp, \r\n                  round(a.qtde_produzida * (b.qtde / nvl(c.qtde_em_pecas, 1)), 4) qtde_utilizada_mp,\r\n                  round(a.qtde_prevista * (b.qtde / nvl(c.qtde_em_pecas, 1)), 4) - round(a.qtde_produzida * (b.qtde / nvl(c.qtde_em_pecas, 1)), 4) qtde_a_utilizar_mp                  \r\n                  from enge_ordem_producao a, enge_ficha_padrao_mat b, enge_ficha_padrao c\r\n                  where a.empresa = b.empresa\r\n                  and   a.produto = b.produto\r\n                  and   b.empresa = c.empresa\r\n                  and   c.produto = b.produto " + _condicao1;
			// The pickers' displayed short-date text is inserted as quoted literals, so the picker
			// format and the database session's date format must agree for the comparison to work.
			_Itens = string.Concat(new string[] { _Itens, " and trunc(a.data_inicio) >= '", DataInicial_1.Text, "' and trunc(a.data_inicio) <= '", dataFinal1.Text, "' order by a.data_inicio, a.codigo, b.sequencia " });
			// Column 0 is the fixed row-header column, so the ten result fields take columns 1 to
			// 10.
			fg.Cols.Count = 11;
			fg[0, 1] = "OP";
			fg[0, 2] = "Data Inicio";
			fg[0, 3] = "Qtde Produzir";
			fg[0, 4] = "Qtde Produzida";
			fg[0, 5] = "Produto";
			fg[0, 6] = "Material";
			fg[0, 7] = "Sequencia";
			fg[0, 8] = "Qtde Prevista";
			fg[0, 9] = "Qtde Utilizada";
			fg[0, 10] = "Qtde a Utilizar";
			fg.Cols[2].Format = "##,###,###,##0.0000";
			fg.Cols[8].Format = "##,###,###,##0.0000";
			fg.Cols[9].Format = "##,###,###,##0.0000";
			fg.Cols[10].Format = "##,###,###,##0.0000";

			fg.AllowEditing = false;
			fg.Cols[1].Width = 80;
			fg.Cols[2].Width = 120;
			fg.Cols[3].Width = 100;
			fg.Cols[4].Width = 100;
			fg.Cols[5].Width = 280;
			fg.Cols[6].Width = 280;
			fg.Cols[7].Width = 80;
			fg.Cols[8].Width = 100;
			fg.Cols[9].Width = 100;
			fg.Cols[10].Width = 100;
			// The filter parameters are attached only after the SQL text is complete, because
			// their placeholders live in the condition string that was appended to it.
			_OracleConnection = Classe.ConexaoBanco();
			_OracleCommand = Classe.ConexaoComando(_Itens);
			_OracleCommand.Connection = _OracleConnection;
			_OracleCommand.CommandType = CommandType.Text;
			foreach (var _parametro in _parametros)
			{
				_OracleCommand.Parameters.Add(_parametro);
			}
			try
			{
				_OracleConnection.Open();
				_OracleReader = Classe.DBReader();
				_OracleReader = _OracleCommand.ExecuteReader();
				while (_OracleReader.Read())
				{
					{
						var _with2 = _OracleReader;
						var _Linha = "";
						// AddItem splits the line on tabs; the leading tab leaves column 0 empty
						// so the first field, the order code, lands in column 1 beneath its
						// header.
						_Linha = "\t" + _with2["OP"] + "\t" + _with2["data_inicio"] + "\t" + _with2["qtde_produzir"] + "\t" + _with2["qtde_produzida"] + "\t" + _with2["produto"] + "\t" + _with2["material"] + "\t" + _with2["sequencia"] + "\t" + _with2["qtde_prevista_mp"] + "\t" + _with2["qtde_utilizada_mp"] + "\t" + _with2["qtde_a_utilizar_mp"];
						fg.AddItem(_Linha);
					}
				}
			}
			catch (Exception ex)
			{
				// The message shows the full exception text, including the Oracle error.
				MessageBox.Show("Erro: " + ex);
				_OracleCommand.Dispose();
				_OracleConnection.Dispose();
				_OracleConnection.Close();
			}
			_OracleCommand.Dispose();
			_OracleConnection.Dispose();
			_OracleConnection.Close();
		}

		/// <summary>
		/// Same lookup as the product code box, applied to the material combo: an unknown code
		/// resets the combo to "-1" and clears the box.
		/// </summary>
		private void tbMaterial_Validating(object sender, CancelEventArgs e)
		{
			try
			{
				if (Operators.CompareString(tbMaterial.Text, "", false) != 0)
				{
					cbMaterial.SelectedValue = tbMaterial.Text;
					if (cbMaterial.Text.Length == 0)
					{
						MessageBox.Show("Código de produto não existe.");
						cbMaterial.SelectedValue = "-1";
						tbMaterial.Text = "";
					}
				}
			}
			catch (Exception ex)
			{
			}
		}

		/// <summary>
		/// Sums, per material, the planned, used and remaining quantities across the filtered
		/// orders and compares the remaining need with the material's stock balance.
		/// </summary>
		private void btEstoque_Click(object sender, EventArgs e)
		{
			var _condicao1 = "";
			var _parametros = new List<OracleParameter>();
			int _e;
			int _Fil;
			int _r;
			int _i;
			string _estoque;
			OracleConnection _OracleConnection;
			OracleCommand _OracleCommand;
			OracleDataReader _OracleReader;
			string _Itens;
			try
			{
                _e = int.Parse(cbFilial.SelectedValue.ToString().Substring(0, 3));
                _Fil = int.Parse(cbFilial.SelectedValue.ToString().Substring(3, 3));
                if (_e != 0)
				{
					_condicao1 = string.Concat(new string[] { _condicao1, " and a.empresa = ", Conversions.ToString(_e), " and a.filial = ", Conversions.ToString(_Fil) });
				}
			}
			catch (Exception ex)
			{
			}
			try
			{
				if (Operators.CompareString(cbProduto.SelectedValue.ToString(), "-1", false) != 0)
				{
					_condicao1 = _condicao1 + " and upper(a.produto) = :produto";
					_parametros.Add(new OracleParameter("produto", Strings.UCase(cbProduto.SelectedValue.ToString())));
				}
			}
			catch (Exception ex)
			{
			}
			try
			{
				if (Operators.CompareString(cbMaterial.SelectedValue.ToString(), "-1", false) != 0)
				{
					_condicao1 = _condicao1 + " and upper(b.material) = :material";
					_parametros.Add(new OracleParameter("material", Strings.UCase(cbMaterial.SelectedValue.ToString())));
				}
			}
			catch (Exception ex)
			{
			}
			try
			{
				if (tbOP.TextLength > 0)
				{
					_condicao1 = _condicao1 + " and a.codigo = :op";
					_parametros.Add(new OracleParameter("op", tbOP.Text));
				}
			}
			catch (Exception ex)
			{
			}
			// Stock code passed to the balance function: "7" if the selection cannot be read, "1"
			// for the -2 sentinel, "-1" for all stocks, otherwise the chosen stock code. It goes
			// into the SQL text, not into a bind parameter.
			_estoque = "7";
			try
			{
				if (Operators.CompareString(cbEstoque.SelectedValue.ToString(), "-2", false) == 0)
				{
					_estoque = "1";
				}
				else if (Operators.CompareString(cbEstoque.SelectedValue.ToString(), "-1", false) != 0)
				{
					_estoque = cbEstoque.SelectedValue.ToString();
				}
				else
				{
					_estoque = "-1";
				}
			}
			catch (Exception ex)
			{
			}
			try
			{
				_r = fg.Rows.Count - 1;
				for (_i = _r; _i >= 1; _i += -1)
				{
					fg.RemoveItem(_i);
				}
			}
			catch (Exception ex)
			{
			}
			// Projected balance is the stock balance minus the summed remaining need, so a balance
			// of 100 against 40 still to be used gives 60. The closing quote of the final date
			// literal starts the next string, so both pieces must change together.
			_Itens = string.Concat(new string[] { "select b.material, F_SIST_RETORNA_NOME_PRODUTO(a.empresa, b.material) desc_material,\r\n                  sum(round(a.qtde_prevista * (b.qtde / nvl(c.qtde_em_pecas, 1)), 4)) qtde_prevista_mp, \r\n                  sum(round(a.qtde_produzida * (b.qtde / nvl(c.qtde_em_pecas, 1)), 4)) qtde_utilizada_mp,\r\n                  sum(round(a.qtde_prevista * (b.qtde / nvl(c.qtde_em_pecas, 1)), 4) - round(a.qtde_produzida * (b.qtde / nvl(c.qtde_em_pecas, 1)), 4)) qtde_a_utilizar_mp,  f_esto_qtde(b.empresa, -1, ", _estoque, ", b.material) estoque_saldo,  f_esto_qtde(b.empresa, -1, ", _estoque, ", b.material) -  sum(round(a.qtde_prevista * (b.qtde / nvl(c.qtde_em_pecas, 1)), 4) - round(a.qtde_produzida * (b.qtde / nvl(c.qtde_em_pecas, 1)), 4)) estoque_previsto\r\n                  from enge_ordem_producao a, enge_ficha_padrao_mat b, enge_ficha_padrao c\r\n                  where a.empresa = b.empresa\r\n                  and   a.produto = b.produto\r\n                  and   b.empresa = c.empresa\r\n                  and   c.produto = b.produto ", _condicao1, " and trunc(a.data_inicio) >= '" + DataInicial_1.Text + "' and trunc(a.data_inicio) <= '" + dataFinal1.Text });
			// The balance call is repeated in GROUP BY because it is not an aggregate; its
			// arguments must match those in the SELECT list exactly.
			_Itens = string.Concat(new string[] { _Itens, "' group by b.material, F_SIST_RETORNA_NOME_PRODUTO(a.empresa, b.material), f_esto_qtde(b.empresa, -1, ", _estoque, ", b.material)  order by 2 " });
			// Eight columns: the row header plus the seven result fields.
			fg.Cols.Count = 8;
			fg[0, 1] = "Material";
			fg[0, 2] = "Descrição";
			fg[0, 3] = "Qtde Prevista";
			fg[0, 4] = "Qtde Utilizada";
			fg[0, 5] = "Qtde a Utilizar";
			fg[0, 6] = "Saldo Estoque";
			fg[0, 7] = "Saldo Previsto";
			fg.Cols[3].Format = "##,###,###,##0.0000";
			fg.Cols[4].Format = "##,###,###,##0.0000";
			fg.Cols[5].Format = "##,###,###,##0.0000";
			fg.Cols[6].Format = "##,###,###,##0.0000";
			fg.Cols[7].Format = "##,###,###,##0.0000";

			fg.AllowEditing = false;
			fg.Cols[1].Width = 80;
			fg.Cols[2].Width = 280;
			fg.Cols[3].Width = 100;
			fg.Cols[4].Width = 100;
			fg.Cols[5].Width = 100;
			fg.Cols[6].Width = 100;
			fg.Cols[7].Width = 100;
			_OracleConnection = Classe.ConexaoBanco();
			_OracleCommand = Classe.ConexaoComando(_Itens);
			_OracleCommand.Connection = _OracleConnection;
			_OracleCommand.CommandType = CommandType.Text;
			foreach (var _parametro in _parametros)
			{
				_OracleCommand.Parameters.Add(_parametro);
			}
			try
			{
				_OracleConnection.Open();
				_OracleReader = Classe.DBReader();
				_OracleReader = _OracleCommand.ExecuteReader();
				while (_OracleReader.Read())
				{
					var _Linha = "";
					{
						var _with3 = _OracleReader;
						_Linha = "\t" + _with3["material"] + "\t" + _with3["desc_material"] + "\t" + _with3["qtde_prevista_mp"] + "\t" + _with3["qtde_utilizada_mp"] + "\t" + _with3["qtde_a_utilizar_mp"] + "\t" + _with3["estoque_saldo"] + "\t" + _with3["estoque_previsto"];
						fg.AddItem(_Linha);
					}
				}
			}
			catch (Exception ex)
			{
				MessageBox.Show("Erro: " + ex);
				_OracleCommand.Dispose();
				_OracleConnection.Dispose();
				_OracleConnection.Close();
			}
			_OracleCommand.Dispose();
			_OracleConnection.Dispose();
			_OracleConnection.Close();
		}

		/// <summary>
		/// Lists the material consumption recorded against each production order: needed and
		/// consumed quantities, cost, supplier and supplier lot, filtered by status as well as by
		/// the shared filters.
		/// </summary>
		private void btApontamentoCosmeticos_Click(object sender, EventArgs e)
		{
			var _condicao1 = "";
			var _ordem = "";
			var _parametros = new List<OracleParameter>();
			int _e;
			int _Fil;
			int _r;
			int _i;
			OracleConnection _OracleConnection;
			OracleCommand _OracleCommand;
			OracleDataReader _OracleReader;
			string _Itens;
			try
			{
                _e = int.Parse(cbFilial.SelectedValue.ToString().Substring(0, 3));
                _Fil = int.Parse(cbFilial.SelectedValue.ToString().Substring(3, 3));
                if (_e != 0)
				{
					_condicao1 = string.Concat(new string[] { _condicao1, " and a.empresa = ", Conversions.ToString(_e), " and a.filial = ", Conversions.ToString(_Fil) });
				}
			}
			catch (Exception ex)
			{
			}
			try
			{
				if (Operators.CompareString(cbProduto.SelectedValue.ToString(), "-1", false) != 0)
				{
					_condicao1 = _condicao1 + " and upper(a.produto) = :produto";
					_parametros.Add(new OracleParameter("produto", Strings.UCase(cbProduto.SelectedValue.ToString())));
				}
			}
			catch (Exception ex)
			{
			}
			try
			{
				// Unlike the other two queries, this one filters on the consumption row's
				// raw-material column.
				if (Operators.CompareString(cbMaterial.SelectedValue.ToString(), "-1", false) != 0)
				{
					// o produto selecionado na ordem de produção é a matéria prima (item da ficha padrão)

					_condicao1 = _condicao1 + " and upper(b.materia_prima) = :material";
					_parametros.Add(new OracleParameter("material", Strings.UCase(cbMaterial.SelectedValue.ToString())));
				}
			}
			catch (Exception ex)
			{
			}
			// Status 1 keeps orders started in the period, 2 keeps only orders with no closing
			// date started in the period, and 3 keeps orders closed in the period, ordered by
			// closing date. If the status cannot be read, no date filter and no ordering are
			// added.
			try
			{
				if (Operators.CompareString(cbSituacao.SelectedValue.ToString(), "1", false) == 0)
				{
					_condicao1 = string.Concat(new string[] { _condicao1, " and trunc(a.data_inicio) >= '", DataInicial_1.Text, "' and trunc(a.data_inicio) <= '", dataFinal1.Text, "'" });
					_ordem = " order by a.data_inicio, a.codigo, b.sequencia ";
				}
				if (Operators.CompareString(cbSituacao.SelectedValue.ToString(), "2", false) == 0)
				{
					// a.data_fechamento é null e a.data_inicio está as datas
					_condicao1 = string.Concat(new string[] { _condicao1, " and a.data_fechamento is null ", " and trunc(a.data_inicio) >= '", DataInicial_1.Text, "' and trunc(a.data_inicio) <= '", dataFinal1.Text, "'" });
					_ordem = " order by a.data_inicio, a.codigo, b.sequencia ";
				}
				// ou estao fechadas
				if (Operators.CompareString(cbSituacao.SelectedValue.ToString(), "3", false) == 0)
				{
					_condicao1 = string.Concat(new string[] { _condicao1, " and trunc(a.data_fechamento) >= '", DataInicial_1.Text, "' and trunc(a.data_fechamento) <= '", dataFinal1.Text, "'" });
					_ordem = " order by a.data_fechamento, a.codigo, b.sequencia ";
				}
			}
			catch (Exception ex)
			{
			}
			// The order filter is added after the status block; this works because the ORDER BY
			// text is kept apart in _ordem and appended last.
			try
			{
				if (tbOP.TextLength > 0)
				{
					_condicao1 = _condicao1 + " and a.codigo = :op";
					_parametros.Add(new OracleParameter("op", tbOP.Text));
				}
			}
			catch (Exception ex)
			{
			}
			try
			{
				_r = fg.Rows.Count - 1;
				for (_i = _r; _i >= 1; _i += -1)
				{
					fg.RemoveItem(_i);
				}
			}
			catch (Exception ex)
			{
			}
			// Consumption rows are matched to their order by company, branch and order code.
			_Itens = "select a.codigo OP, a.data_inicio, a.data_fechamento, a.ficha, a.lote_producao,\r\n                  a.produto||' - '||F_SIST_RETORNA_NOME_PRODUTO(a.empresa, a.produto) produto,\r\n                  a.qtde_prevista, \r\n                  a.qtde_produzida,\r\n                  b.materia_prima||' - '||F_SIST_RETORNA_NOME_PRODUTO(a.empresa, b.materia_prima) material, \r\n                  b.sequencia, \r\n                  b.qtde_necessaria, b.qtde_consumida, b.valor_custo, \r\n                  b.fornecedor||' - '||f_sist_nome_correntista(a.empresa, b.fornecedor) fornecedor, b.lote_fornecedor lote_mp\r\n                  from enge_ordem_producao a, enge_ordem_producao_mp b\r\n                  where a.empresa = b.empresa\r\n                  and   a.filial = b.filial\r\n                  and   a.codigo = b.ordem_producao " + _condicao1 + _ordem;

			// Sixteen columns: the row header plus fifteen fields; cost uses two decimals and the
			// quantities four.
			fg.Cols.Count = 16;
			fg[0, 1] = "OP";
			fg[0, 2] = "Data Início";
			fg[0, 3] = "Data Produção";
			fg[0, 4] = "Ficha";
			fg[0, 5] = "Lote";
			fg[0, 6] = "Produto";
			fg[0, 7] = "Qtde Prevista";
			fg[0, 8] = "Qtde Produzida";
			fg[0, 9] = "Material";
			fg[0, 10] = "Sequência";
			fg[0, 11] = "Qtde Necessária";
			fg[0, 12] = "Qtde Consumida";
			fg[0, 13] = "Valor Custo";
			fg[0, 14] = "Fornecedor";
			fg[0, 15] = "Lote MP";
			fg.Cols[7].Format = "##,###,###,##0.0000";
			fg.Cols[8].Format = "##,###,###,##0.0000";
			fg.Cols[11].Format = "##,###,###,##0.0000";
			fg.Cols[12].Format = "##,###,###,##0.0000";
			fg.Cols[13].Format = "##,###,###,##0.00";

			fg.AllowEditing = false;
			fg.Cols[1].Width = 60;
			fg.Cols[2].Width = 120;
			fg.Cols[3].Width = 120;
			fg.Cols[4].Width = 80;
			fg.Cols[5].Width = 80;
			fg.Cols[6].Width = 300;
			fg.Cols[7].Width = 100;
			fg.Cols[8].Width = 100;
			fg.Cols[9].Width = 300;
			fg.Cols[10].Width = 80;
			fg.Cols[11].Width = 100;
			fg.Cols[12].Width = 100;
			fg.Cols[13].Width = 90;
			fg.Cols[14].Width = 200;
			fg.Cols[15].Width = 80;
			_OracleConnection = Classe.ConexaoBanco();
			_OracleCommand = Classe.ConexaoComando(_Itens);
			_OracleCommand.Connection = _OracleConnection;
			_OracleCommand.CommandType = CommandType.Text;
			foreach (var _parametro in _parametros)
			{
				_OracleCommand.Parameters.Add(_parametro);
			}
			try
			{
				_OracleConnection.Open();
				_OracleReader = Classe.DBReader();
				_OracleReader = _OracleCommand.ExecuteReader();
				while (_OracleReader.Read())
				{
					var _Linha = "";
					{
						var _with5 = _OracleReader;
						// Field order here must follow the header order set above, since each
						// tab-separated value goes into the next column.
						_Linha = "\t" + _with5["OP"] + "\t" + _with5["data_inicio"] + "\t" + _with5["data_fechamento"] + "\t" + _with5["ficha"] + "\t" + _with5["lote_producao"] + "\t" + _with5["produto"] + "\t" + _with5["qtde_prevista"] + "\t" + _with5["qtde_produzida"] + "\t" + _with5["material"] + "\t" + _with5["sequencia"] + "\t" + _with5["qtde_necessaria"] + "\t" + _with5["qtde_consumida"] + "\t" + _with5["valor_custo"] + "\t" + _with5["fornecedor"] + "\t" + _with5["lote_mp"];
						fg.AddItem(_Linha);
					}
				}
			}
			catch (Exception ex)
			{
				MessageBox.Show("Erro: " + ex);
				_OracleCommand.Dispose();
				_OracleConnection.Dispose();
				_OracleConnection.Close();
			}
			_OracleCommand.Dispose();
			_OracleConnection.Dispose();
			_OracleConnection.Close();
		}
	}
}
