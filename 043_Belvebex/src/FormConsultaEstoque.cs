/*
 * Shows a stock query screen over an Oracle database. On load, each filter combo is filled with a
 * list that includes a sentinel "all" entry, and a C1FlexGrid inside the stock panel is bound to
 * the DataSet table "produtos_estoque". The Consultar and Modelo buttons set modelo and call
 * Preenche, which turns the current combo selections into SQL conditions, picks one of three
 * SELECTs and refills that table; each handler then rewrites the grid headers and column
 * visibility. The two K200 handlers run their own query into the same table, which appends columns
 * 20 to 28. Load must run first, because it sets Sessao, _empresa and _filial for every query.
 */
using ClasseBelvebex;
using ComboBelvebex;
using SControle;
using System;
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Imaging;
using C1.Win.C1FlexGrid;

namespace Belvebex
{
	/// <summary>
	/// Form with an optional shared instance: the first form constructed becomes Default until it
	/// is closed.
	/// </summary>
	public class FormConsultaEstoque : Form
	{
		public int CodigoEmpresa;
		public int CodigoFilial;
		public C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;
		/// <summary>
		/// Company code copied from the shared connection settings in Load; every query in this
		/// form filters on it, so it is 0 until Load has run.
		/// </summary>
		private int _empresa;
		/// <summary>
		/// Branch code from the connection; only the K200 queries use it, both for the stock
		/// functions and for the movement check.
		/// </summary>
		private int _filial;
		/// <summary>
		/// Replaced by a new adapter on every query; it is only kept until Fill has run.
		/// </summary>
		private OracleDataAdapter adapterEstoque;
		/// <summary>
		/// Created in Load by Classe.CriaGrade and bound to the same table as fg.
		/// </summary>
		private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEstoque;
		/// <summary>
		/// Created in InicializaFlex from the constructor, so it exists before Load configures and
		/// binds it.
		/// </summary>
		private C1FlexGrid fg;
		private double percentual;
		private double valorCusto;
		private double valorTitulo;
		/// <summary>
		/// Holds the first instance constructed; defaultInstance_FormClosed sets it back to null.
		/// </summary>
		private static FormConsultaEstoque defaultInstance;
		private IContainer components;
		private Panel painelCabecalho;
		private Panel painelEstoque;
		private Panel painelRodape;
		private C1.Win.C1List.C1Combo cbProduto;
		private Label LblProduto;
		private C1.Win.C1List.C1Combo cbFamilia;
		private Label LblFamilia;
		private C1.Win.C1List.C1Combo cbGrupoProduto;
		private Label LblGrupo;
		private C1.Win.C1List.C1Combo cbFilial;
		private Label LblFilial;
		private C1.Win.C1Input.C1Button BtConsultar;
		private PictureBox pictureBox1;
		private Label LblPartedoNome;
		private C1.Win.C1Input.C1TextBox TxtParteNome;
		private C1.Win.C1InputPanel.InputLabel LblProdutoConsultar;
		private C1.Win.C1List.C1Combo cbEstoque;
		private Label LblEstoque;
		private C1.Win.C1List.C1Combo cbEstoqueNegativo;
		private Label LblEstoqueNegativo;
		private C1.Win.C1Input.C1TextBox TxtCodigoProduto;
		private C1.Win.C1List.C1Combo cbTipoProduto;
		private Label LblTipoProduto;
		private C1.Win.C1Input.C1Button c1Button1;
		private SaveFileDialog DialogoBox;
		private Label label1;
		private C1.Win.C1List.C1Combo cbProdMin;
		private Label label2;
		private C1.Win.C1List.C1Combo cbFornecedor;
		private C1.Win.C1List.C1Combo cbCusto;
		private Label label3;
		private C1.Win.C1List.C1Combo cbSubGrupo;
		private Label label5;
		private C1.Win.C1List.C1Combo cbGrupo;
		private Label label4;
		private C1.Win.C1Input.C1Button c1Button2;
		private C1.Win.C1List.C1Combo cbMarcaConsulta;
		private Label label6;
		private C1.Win.C1Input.C1Button c1Button3;
		private GroupBox groupBox1;
		private C1.Win.C1Input.C1Button btSped;
		private Label label15;
		private DateTimePicker DataInicial_1;
		private C1.Win.C1Input.C1Button c1Button4;
		private C1.Win.C1Input.C1Button btSpedB;
		private Label label7;
		private C1.Win.C1List.C1Combo cbContaCusto;
		/// <summary>
		/// Supplies SQL_CONSULTA, which turns a session and SQL text into the adapter that fills
		/// ds.
		/// </summary>
		private readonly SControle.SControle SControle = new SControle.SControle();
		/// <summary>
		/// Shared by every query; table "produtos_estoque" does not exist until the first Fill
		/// creates it.
		/// </summary>
		private readonly DataSet ds = new DataSet();
		public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
		private ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
		/// <summary>
		/// Style value passed to Classe.CriaGrade when the second grid is built.
		/// </summary>
		public decimal MeuEstilo = 1m;
		/// <summary>
		/// Empty until Load copies the connection session; the queries must not run before that.
		/// </summary>
		private string Sessao = "";
		private string tituloConsultado = "";
		public string tituloConsultar = "";
		private string tituloPrograma = "";
		/// <summary>
		/// Chooses the SELECT in Preenche: 1 and 3 have their own branches, and any other value
		/// (the Modelo 2 button sets 2) takes the third branch.
		/// </summary>
		public int modelo = 1;

		/// <summary>
		/// InitializeComponent must run before InicializaFlex, because InicializaFlex adds fg to
		/// painelEstoque, which the designer code creates.
		/// </summary>
		public FormConsultaEstoque()
		{
			InitializeComponent();
			// Only the first instance registers itself, so a form made with new while another is
			// open never becomes Default.
			if (defaultInstance == null)
			{
				defaultInstance = this;
				FormClosed += defaultInstance_FormClosed;
			}
			InicializaFlex();
		}

		#region Default Instance

		/// <summary>
		/// Creates the form lazily; after the shared form is closed, the next access builds a new
		/// one.
		/// </summary>
		public static FormConsultaEstoque Default
		{
			get
			{
				if (defaultInstance == null)
				{
					defaultInstance = new FormConsultaEstoque();
				}

				return defaultInstance;
			}
		}

		/// <summary>
		/// Static, so it can clear the shared field no matter which instance raised the event.
		/// </summary>
		private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
		{
			defaultInstance = null;
		}

		#endregion

		/// <summary>
		/// Builds fg in code and places it in the stock panel. Load later clears it, restyles it
		/// and binds it to data.
		/// </summary>
		private void InicializaFlex()
		{
			fg = new C1FlexGrid();
			((System.ComponentModel.ISupportInitialize)(this.fg)).BeginInit();
			this.SuspendLayout();

			//fg
			this.fg.BackColor = System.Drawing.SystemColors.Window;
			// The layout and style strings are the library's serialized settings; Load replaces
			// the columns when it binds the DataSource.
			this.fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
			this.fg.Location = new System.Drawing.Point(8, 32);
			this.fg.Name = "fg";
			this.fg.Size = new System.Drawing.Size(536, 280);
			this.fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
			this.fg.TabIndex = 0;
			this.fg.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
			// Dock Fill makes the grid fill painelEstoque, so the Location and Size set above have
			// no visible effect.
			this.fg.Dock = System.Windows.Forms.DockStyle.Fill;
			this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;

			this.painelEstoque.Controls.Add(fg);
			((System.ComponentModel.ISupportInitialize)(this.fg)).EndInit();
			this.ResumeLayout(false);
		}

		/// <summary>
		/// Reads the session and company, fills every filter combo with its default selection, then
		/// runs an empty query so the table exists before the grids are bound to it.
		/// </summary>
		private void FormConsultaEstoque_Load(object sender, EventArgs e)
		{
			// Copied first because every later query, including those inside Classe, needs the
			// session.
			Sessao = BelvebexConecta.Default.Sessao;
			Classe.Sessao = BelvebexConecta.Default.Sessao;
			painelRodape.Visible = false;
			_empresa = BelvebexConecta.Default.CodigoEmpresa;
			_filial = BelvebexConecta.Default.CodigoFilial;

			// Builds a title such as "Name(1/2)" from the current company and branch and appends
			// it to the program description.
			string tituloEmpresa = Classe.DBRetornaValor(@"Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
			tituloPrograma = Belvebex.Default.DescricaoPrograma;
			Text = tituloPrograma + " - " + tituloEmpresa;

			string sql = "";

			// Each code is empresa and filial padded to 3 digits each: empresa 1 and filial 12
			// give "001012". Preenche splits the code back with Substring(0,3) and Substring(3,3).
			// The list holds only branches linked to the current user and company, plus "000000"
			// meaning all.
			sql = @"select to_char(lpad(b.empresa,3,'0')||lpad(b.filial,3,'0')) codigo_empresa, " +
				" b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa "
				+ " from sist_empresa_usuario a, "
				+ " sist_empresa b "
				+ " where(a.empresa = b.empresa) and "
				+ " a.filial = b.filial and "
				+ " a.usuario = " + BelvebexConecta.Default.CodigoUsuario;

			sql += " and b.empresa = " + _empresa;

			sql += " union all select '000000' codigo_empresa, 'Todas' nome_empresa from dual ";
			sql += " order by 2 ";

			// The sentinel "000000" is selected, so by default no branch filter is applied.
			Belvebex.Default.PreencherC1Combo(cbFilial, "codigo_empresa", "nome_empresa", sql);
			cbFilial.SelectedValue = "000000";

			// Codes join grupo and sub_grupo, each padded to 4 characters: grupo "AB" and
			// sub_grupo "7" give "AB  7   ". rpad cuts values longer than 4, and Preenche takes
			// the halves back with Substring(0,4) and Substring(4,4) plus Trim. "00000000" means
			// all.
			sql = "select rpad(a.codigo,4,' ')||rpad(b.sub_grupo,4,' ') codigo, a.nome||' / '||b.nome descricao " +
				" from admm_grupo a, admm_sub_grupo b " +
				" where a.empresa = b.empresa " +
				" and a.codigo = b.grupo " +
				" and a.empresa = "+_empresa +" union all select '00000000' codigo, 'Todos' descricao from dual " +
				" order by 2";
			Belvebex.Default.PreencherC1Combo(cbGrupoProduto, "codigo", "descricao", sql);
			cbGrupoProduto.SelectedValue = "00000000";

			sql = @"select a.codigo codigo, a.nome||' ('||a.codigo||')' descricao " +
				" from admm_grupo a " +
				" where a.empresa = " + _empresa +" union all select '00000000' codigo, 'Todos' descricao from dual " +
				" order by 2";
			// Lists groups alone. Its "00000000" sentinel is also what
			// cbGrupo_SelectedValueChanged tests for.
			Belvebex.Default.PreencherC1Combo(cbGrupo, "codigo", "descricao", sql);
			cbGrupo.SelectedValue = "00000000";

			sql = @"select b.sub_grupo codigo, b.nome||' ('||b.sub_grupo||')' descricao " +
				" from admm_sub_grupo b " +
				" where b.empresa = " + _empresa +" union all select '00000000' codigo, 'Todos' descricao from dual " +
				" order by 2";
			// First fill lists sub-groups of every group; cbGrupo_SelectedValueChanged later
			// narrows the list to the chosen group.
			Belvebex.Default.PreencherC1Combo(cbSubGrupo, "codigo", "descricao", sql);
			cbSubGrupo.SelectedValue = "00000000";

			// Numeric codes with -1 meaning all; Preenche inserts the selected value into SQL
			// without quotes.
			sql = "select codigo, nome from admm_familia_produto " +
				" where empresa = "+_empresa +" union all select -1 codigo, 'Todas' nome from dual " +
				" order by nome";
			Belvebex.Default.PreencherC1Combo(cbFamilia, "codigo", "nome", sql);
			cbFamilia.SelectedValue = "-1";

			// Product codes are strings; "-1" means all, and TxtCodigoProduto_Validating selects
			// entries here by typed code.
			sql = "select produto, desc_produto from v_enge_produto_cadastro a where a.empresa = " + _empresa;
			sql += " union all select '-1' produto, 'Todos' desc_produto from dual ";
			sql += " order by 2 ";
			Belvebex.Default.PreencherC1Combo(cbProduto, "produto", "desc_produto", sql);
			cbProduto.SelectedValue = "-1";

			// Two sentinels: -2 means stock 1, plus products with no stock row; -1 means all
			// stocks. Preenche converts the choice into both a filter and the cbestoque argument.
			sql = "select estoque, nome from esto_tipo ";
			sql += " union all select -2 estoque, 'Produtos para venda (Estoque 1)' nome from dual ";
			sql += " union all select -1 estoque, 'Todos estoques' nome from dual ";
			sql += " order by 2 ";
			Belvebex.Default.PreencherC1Combo(cbEstoque, "estoque", "nome", sql);
			cbEstoque.SelectedValue = "-2";

			sql = "select codigo, descricao from enge_produto_tipo";
			sql += " union all select '-1' codigo, 'Todos os tipos' descricao from dual ";
			sql += " order by 2 ";
			Belvebex.Default.PreencherC1Combo(cbTipoProduto, "codigo", "descricao", sql);
			cbTipoProduto.SelectedValue = "-1";

			// Lists only suppliers that appear in admm_produto_fornecedor; -1 means all.
			sql = "select codigo, nome from sist_correntista where codigo in ( select fornecedor from admm_produto_fornecedor)";
			sql += " union all select -1 codigo, 'Todos' descricao from dual ";
			sql += " order by 2 ";
			Belvebex.Default.PreencherC1Combo(cbFornecedor, "codigo", "nome", sql);
			cbFornecedor.SelectedValue = "-1";

			// Lists only cost accounts used by some product of the company; the code goes into SQL
			// unquoted.
			sql = "select codigo, codigo ||'-'||titulo nome " +
				" from cust_plano_contas " +
				" where empresa = " + _empresa +
				" and codigo in(select conta_custo " +
				" from enge_produto_mestre " +
				" where empresa = " + _empresa +") ";
			sql += " union all select -1 codigo, 'Todos' nome from dual ";
			sql += " order by 2 ";
			Belvebex.Default.PreencherC1Combo(cbContaCusto, "codigo", "nome", sql);
			cbContaCusto.SelectedValue = "-1";

			// S/N choice for the below-minimum filter, defaulting to N, which adds no condition.
			sql = "select 'S' codigo, 'Sim' descricao from dual ";
			sql += " union all select 'N' codigo, 'Não' descricao from dual ";
			sql += " order by 2 ";
			Belvebex.Default.PreencherC1Combo(cbProdMin, "codigo", "descricao", sql);
			cbProdMin.SelectedValue = "N";

			// S/N choice whose code Preenche passes as the last argument of the average-cost
			// function.
			sql = "select 'S' codigo, 'Sim' descricao from dual ";
			sql += " union all select 'N' codigo, 'Não' descricao from dual ";
			sql += " order by 2 ";
			Belvebex.Default.PreencherC1Combo(cbCusto, "codigo", "descricao", sql);
			cbCusto.SelectedValue = "N";

			// Only "N" changes the query, by adding b.qtde > 0; both "S" and "T" list every
			// product.
			sql = "select 'S' codigo, 'Sim' descricao from dual ";
			sql += " union all select 'N' codigo, 'Não' descricao from dual ";
			sql += " union all select 'T' codigo, 'Todos' descricao  from dual ";
			sql += " order by 2 ";
			Belvebex.Default.PreencherC1Combo(cbEstoqueNegativo, "codigo", "descricao", sql);
			cbEstoqueNegativo.SelectedValue = "T";

			string sqlMarca;
			sqlMarca = @"select codigo, descricao||' - '||codigo nome " +
				" from enge_produto_marca " +
				" where empresa = " + _empresa +
				" union all select -1 codigo, 'Todas as Marcas' nome from dual " +
				" order by nome";
			Belvebex.Default.PreencherC1Combo(cbMarcaConsulta, "codigo", "nome", sqlMarca);
			// Set as an int, unlike the string sentinels above; Preenche reads it with
			// Convert.ToInt32.
			cbMarcaConsulta.SelectedValue = -1;

			c1TDBGridEstoque = Classe.CriaGrade(MeuEstilo);
			// The controle false path filters on a fixed product code, so the table is created
			// with the 19 query columns and, unless that code exists, no rows. Headers and formats
			// for columns 1 to 19 below depend on those columns existing.
			Preenche(false);
			c1TDBGridEstoque.AllowAddNew = false;
			c1TDBGridEstoque.AllowDelete = false;
			c1TDBGridEstoque.AllowUpdate = false;
			c1TDBGridEstoque.ExtendRightColumn = true;
			c1TDBGridEstoque.DataSource = ds.Tables["produtos_estoque"];

			// Clears the tree and content of the grid before it is bound to the table.
			fg.Tree.Clear();
			fg.Clear();
			fg.AllowSorting = AllowSortingEnum.None;
			fg.AllowMerging = AllowMergingEnum.Nodes;
			fg.SelectionMode = SelectionModeEnum.Cell;
            // Column 0 is the fixed row-header column; a quarter of the default width keeps it
            // narrow.
            fg.Cols[0].Width = fg.Cols.DefaultSize / 4; 
			fg.Tree.Style = TreeStyleFlags.Complete;
			fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised;
			fg.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;

			var flexStyle = fg.Styles.Add("Vermelho");
			flexStyle.ForeColor = Color.Red;

			var flexStyleAzul = fg.Styles.Add("Azul");
			flexStyleAzul.ForeColor = Color.Blue;

			// Branco2 and Azul2 are the styles that _flex_OwnerDrawCell switches between for
			// alternate rows.
			C1.Win.C1FlexGrid.CellStyle cellStyle1 = fg.Styles.Add("Branco2");
			cellStyle1.BackColor = Color.White;

			C1.Win.C1FlexGrid.CellStyle cellStyle2 = fg.Styles.Add("Azul2");
			cellStyle2.BackColor = Color.SkyBlue;
			// Owner drawing must be on, or the OwnerDrawCell handler is never raised.
			fg.DrawMode = DrawModeEnum.OwnerDraw;
			fg.OwnerDrawCell += new OwnerDrawCellEventHandler(_flex_OwnerDrawCell);

			fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
			// Data columns start at 1 because column 0 is fixed: 1 is produto, 2 is descricao, and
			// so on up to 19 for validade, in SELECT order.
			fg.DataSource = ds.Tables["produtos_estoque"];
			// The tree outline is drawn in the produto column.
			fg.Tree.Column = 1;
			fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;


			// Replaces the database column names in header row 0 with display captions; the button
			// handlers rewrite the same captions after each query.
			fg[0, 1] = "Produto";
			fg[0, 2] = "Descrição do Produto";
			fg[0, 3] = "Estoque";
			fg[0, 4] = "Filial/loja";
			fg[0, 5] = "Complemento";
			fg[0, 6] = "Qtde";
			fg[0, 7] = "Qtde em todas lojas";
			fg[0, 8] = "Valor";
            fg[0, 9] = "Unidade";
            fg[0, 10] = "Código Fabricante";
            fg[0, 11] = "Minimo";
            fg[0, 12] = "Máximo";
            fg[0, 13] = "Custo Compra";
			fg[0, 14] = "Marca";
			fg[0, 15] = "Fator BR";
			fg[0, 16] = "Fator MT";
			fg[0, 17] = "Ordem de Compra";
			fg[0, 18] = "Ficha Carimbo";
			fg[0, 19] = "Validade Cadastro";

			// Quantity-like columns show 4 decimals; column 8, valor, shows 2.
			fg.Cols[6].Format = "##,###,###,##0.0000";
			fg.Cols[7].Format = "##,###,###,##0.0000";
            fg.Cols[8].Format = "##,###,###,##0.00";
            fg.Cols[11].Format = "##,###,###,##0.0000";
            fg.Cols[12].Format = "##,###,###,##0.0000";
            fg.Cols[13].Format = "##,###,###,##0.0000";
			fg.Cols[15].Format = "##,###,###,##0.0000";
			fg.Cols[16].Format = "##,###,###,##0.0000";
		}

		/// <summary>
		/// Alternates row backgrounds: even rows get Branco2 (white) and odd rows get Azul2 (sky
		/// blue). The header row 0 keeps its own style, and the colour depends only on e.Row.
		/// </summary>
		private void _flex_OwnerDrawCell(object sender, OwnerDrawCellEventArgs e)
		{
			// leave the header alone.
			if (e.Row > 0)
			{
				for (int r = 1; r < fg.Rows.Count; r++)
				{
					if (e.Row % 2 == 0)
					{
						e.Style = fg.Styles["Branco2"];
					}
					else
					{
						e.Style = fg.Styles["Azul2"];
					}
				}
			}
		}

		/// <summary>
		/// Colours cells by comparing the values in columns 7, 8 and 9 of the row as quantity,
		/// minimum and maximum. A value that cannot be converted stays 0. Example: 3, 5, 10 gives
		/// red bold (below minimum); 12, 5, 10 gives blue bold. The blue test runs second, so it
		/// wins when both hold.
		/// </summary>
		private void c1TDBGridEstoque_FetchCellStyle(object sender, C1.Win.C1TrueDBGrid.FetchCellStyleEventArgs e)
		{
			var mystyle = new C1.Win.C1TrueDBGrid.Style();
			// The new Style is only used to get a default font to make bold.
			var estilo1 = new Font(mystyle.Font, FontStyle.Bold);

			var qtde = 0.0;
			var qtde_min = 0.0;
			var qtde_max = 0.0;

			try
			{
				qtde = System.Convert.ToDouble(c1TDBGridEstoque[e.Row, 7].ToString());
			}
			catch
			{
			}

			try
			{
				qtde_min = System.Convert.ToDouble(c1TDBGridEstoque[e.Row, 8].ToString());
			}
			catch
			{
			}

			try
			{
				qtde_max = System.Convert.ToDouble(c1TDBGridEstoque[e.Row, 9].ToString());
			}
			catch
			{
			}

			if (qtde < qtde_min)
			{
				e.CellStyle.ForeColor = Color.Red;
				e.CellStyle.Font = estilo1;
			}

			if (qtde > qtde_max)
			{
				e.CellStyle.ForeColor = Color.Blue;
				e.CellStyle.Font = estilo1;
			}
		}


		/// <summary>
		/// Builds the WHERE fragment from the filters, picks the SELECT for modelo and refills the
		/// table. Most filters sit in their own try block, so a combo with no selection only drops
		/// that filter.
		/// </summary>
		private void Preenche(bool controle)
		{
			var strsql = "";
			string strWhere = "";
            string cbestoque = "-1";

            try
            {
                // Clear empties the existing table while keeping its columns and bindings; on the
                // first call the table is missing, the lookup returns null and the exception is
                // swallowed.
                ds.Tables["produtos_estoque"].Clear();
            }
            catch
            {
            }

            if (controle == false)
            {
                // Only Load passes false; this fixed product code replaces every filter in the
                // controle branch.
                strWhere = " and a.produto = '----0000000'";
            }
            else
            {
                try
                {
                    // Example: "001012" gives filial 1 and loja 12. Only the "000000" entry skips
                    // the filter, and b.filial is null keeps products with no stock row from the
                    // outer join.
                    int filial = int.Parse(cbFilial.SelectedValue.ToString().Substring(0, 3));
                    int loja = int.Parse(cbFilial.SelectedValue.ToString().Substring(3, 3));

                    if (filial != 0)
                        strWhere += " and (b.filial is null or b.filial = " + loja + ")";
                }
                catch
                {
                }

                try
                {
                    // Only "N" adds a condition; it drops zero, negative and missing (null)
                    // quantities.
                    if (cbEstoqueNegativo.SelectedValue.ToString() == "N")
                        strWhere += " and b.qtde > 0";
                }
                catch
                {
                }

                try
                {
                    if (cbFamilia.SelectedValue.ToString() != "-1")
                        strWhere += " and a.familia_produto = " + cbFamilia.SelectedValue;
                }
                catch
                {
                }

                try
                {
                    if (cbContaCusto.SelectedValue.ToString() != "-1")
                        strWhere += " and a.conta_custo = " + cbContaCusto.SelectedValue;
                }
                catch
                {
                }


                try
                {
                    // "AB  7   " becomes a.grupo = 'AB' and a.sub_grupo = '7'. The cbGrupo and
                    // cbSubGrupo conditions below are ANDed with this one, so conflicting choices
                    // give no rows.
                    if (cbGrupoProduto.SelectedValue.ToString() != "00000000")
                        strWhere += " and a.grupo = '" + TextoLiteral(cbGrupoProduto.SelectedValue.ToString().Substring(0, 4).Trim()) +
                                    "' and a.sub_grupo = '" +
                                    TextoLiteral(cbGrupoProduto.SelectedValue.ToString().Substring(4, 4).Trim()) + "'";
                }
                catch
                {
                }

                try
                {
                    if (cbGrupo.SelectedValue.ToString() != "00000000")
                        strWhere += " and a.grupo = '" + TextoLiteral(cbGrupo.SelectedValue) + "'";
                }
                catch
                {
                }


                try
                {
                    if (cbSubGrupo.SelectedValue.ToString() != "00000000")
                        strWhere += " and a.sub_grupo = '" + TextoLiteral(cbSubGrupo.SelectedValue) + "'";
                }
                catch
                {
                }

                try
                {
                    // Typed name text takes precedence: when it is present, the product combo is
                    // ignored. The text is upper-cased and quotes are doubled; % and _ typed by
                    // the user keep their LIKE meaning.
                    if (TxtParteNome.Text.Length > 0)
                    {
                        strWhere += " and upper(a.desc_produto) like('%" + TxtParteNome.Text.ToUpper().Replace("'", "''") + "%')";
                    }
                    else if (cbProduto.SelectedValue.ToString() != "-1")
                    {
                        strWhere += " and upper(a.produto) = '" + TextoLiteral(cbProduto.SelectedValue.ToString().ToUpper()) + "'";
                    }
                }
                catch
                {
                }

                try
                {
                    // Besides the filter, this block sets cbestoque, the stock argument for
                    // f_esto_qtde: "-2" maps to 1, a real stock maps to its own code, and "-1"
                    // stays "-1".
                    if (cbEstoque.SelectedValue.ToString() == "-2")
                    {
                        strWhere += " and (b.estoque is null or b.estoque = 1) ";
                        cbestoque = "1";

                    }
                    else if (cbEstoque.SelectedValue.ToString() != "-1")
                    {
                        strWhere += " and b.estoque = " + cbEstoque.SelectedValue;
                        cbestoque = cbEstoque.SelectedValue.ToString();

                    }
                    else
                    {
                        cbestoque = "-1";
                    }
                }
                catch
                {
                }

                try
                {
                    //estoque_minimo
                    if (cbProdMin.SelectedValue.ToString() == "S")
                    {
                        // Runs after the stock block because it needs the cbestoque value chosen
                        // there.
                        strWhere += " and a.estoque_minimo > f_esto_qtde(b.empresa, -1," + cbestoque + ", a.produto)";
                    }
                }
                catch
                {
                }
            }

            // Sits outside the controle branch and outside any try, so it also applies to the Load
            // call. A null value converts to 0 and adds a.marca = 0, and a non-numeric value
            // throws out of Preenche.
            if (Convert.ToInt32(cbMarcaConsulta.SelectedValue) != -1)
                strWhere += " and a.marca = " + Convert.ToInt32(cbMarcaConsulta.SelectedValue);


            try
			{
				// Like the next filter, this one also runs when controle is false.
				if (cbTipoProduto.SelectedValue.ToString() != "-1")
					strWhere += " and a.tipo_produto = '" + TextoLiteral(cbTipoProduto.SelectedValue) + "'";
			}
			catch
			{
			}

			try
			{
				// Matches products linked to the chosen supplier in admm_produto_fornecedor.
				if (cbFornecedor.SelectedValue.ToString() != "-1")
					strWhere += " and a.produto in (select produto from admm_produto_fornecedor where fornecedor = " +
								cbFornecedor.SelectedValue + " and produto = a.produto and rownum = 1)";
			}
			catch
			{
			}

		    // modelo 1 uses outer joins (+), so products without a stock row still appear, and
		    // takes valor from the sale-price function. modelo 3 uses inner joins, sets valor to
		    // average cost times b.qtde and nulls several columns. Any other value works like 1
		    // but with valor 0. All three return the same 19 columns in the same order. For unit
		    // KG, fator_br is qtde / peso_bruto / (comprimento/1000), reading null or zero as 1:
		    // qtde 100, peso 2, comprimento 500 give 100, and fator_mt gives 100/2 = 50.
		    if (modelo == 1)
                strsql = @"select a.produto, a.desc_produto descricao, c.nome desc_estoque,
 decode(e.fantasia, null, '', e.fantasia||'( '||e.empresa||'/'||e.filial||')') desc_filial,
 a.complemento, 
 b.qtde, f_esto_qtde(b.empresa, -1," + cbestoque + @", a.produto) total_em_estoque,
 F_CUST_PRECO_VENDA(a.empresa , b.filial, a.produto, 0) valor, 
 a.unidade_uso, a.codigo_fabricante, a.estoque_minimo, a.estoque_maximo,
 decode(F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario +
                      @", 105, 'S'),'N', 0, F_CUST_CUSTO_MEDIO_COMPRA_DATA( b.empresa, b.filial, a.produto, null, '" +
                      TextoLiteral(cbCusto.SelectedValue) +
                      @"')) custo_compra, F_ENGE_PRODUTO_MARCA(a.empresa,a.marca) marca, 
                        round(decode(a.unidade_uso, 'KG', 
                        decode(nvl(b.qtde,1),0,1,nvl(b.qtde,1)) / 
                        decode(nvl(a.peso_bruto,1),0,1,nvl(a.peso_bruto,1)) /
                        (decode(nvl(a.comprimento,1),0,1,nvl(a.comprimento,1)) / 1000), b.qtde), 4) fator_br,
                        round(decode(a.unidade_uso, 'KG', decode(nvl(b.qtde,1),0,1,nvl(b.qtde,1)) / 
                        decode(nvl(a.peso_bruto,1),0,1,nvl(a.peso_bruto,1)), b.qtde), 4) fator_mt,
                       
                        F_ADMM_COMPRAS_SALDO(a.empresa, b.filial, a.produto) saldo_oc,
                        F_POSSUI_FICHA_CARIMBO(a.empresa, a.produto) possui_ficha, a.validade
 from v_enge_produto_cadastro a, esto_estoque b, esto_tipo c, sist_empresa e
 where a.empresa = b.empresa(+)
 and a.produto = b.produto(+)
 and b.estoque = c.estoque(+)
 and b.empresa = e.empresa(+)
 and b.filial = e.filial(+)
 and a.data_inativo is null
 and a.empresa = " + _empresa + " " + strWhere + "  order by 2, 1";
		    else if (modelo == 3)
		        strsql = @"select a.produto, a.desc_produto descricao, NULL desc_estoque,
 decode(e.fantasia, null, '', e.fantasia||'( '||e.empresa||'/'||e.filial||')') desc_filial,
 a.complemento, 
 b.qtde, null total_em_estoque, F_CUST_CUSTO_MEDIO_COMPRA_DATA( b.empresa, b.filial, a.produto, null, '" +
                          TextoLiteral(cbCusto.SelectedValue) +
                          @"') * b.qtde valor, 
 a.unidade_uso, a.codigo_fabricante, a.estoque_minimo, a.estoque_maximo,
 F_CUST_CUSTO_MEDIO_COMPRA_DATA( b.empresa, b.filial, a.produto, null, '" + TextoLiteral(cbCusto.SelectedValue) +
                          @"') custo_compra, null marca, null fator_br,  null fator_mt,
 null saldo_oc, null possui_ficha, a.validade
 from v_enge_produto_cadastro a, esto_estoque b, sist_empresa e
 where a.empresa = b.empresa
 and a.produto = b.produto
 and b.empresa = e.empresa
 and b.filial = e.filial
 and a.data_inativo is null
 and a.empresa = " + _empresa + " " + strWhere + "  order by 2, 1";
            else
		        strsql =
                    @"select a.produto, a.desc_produto descricao, c.nome desc_estoque,
 decode(e.fantasia, null, '', e.fantasia||'( '||e.empresa||'/'||e.filial||')') desc_filial,
 a.complemento, 
 b.qtde, f_esto_qtde(b.empresa, -1," + cbestoque + @", a.produto) total_em_estoque, 0 valor, 
 a.unidade_uso, a.codigo_fabricante, a.estoque_minimo, a.estoque_maximo,
 decode(F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario +
                @", 105, 'S'),'N', 0, F_CUST_CUSTO_MEDIO_COMPRA_DATA( b.empresa, b.filial, a.produto, null, '" +
                TextoLiteral(cbCusto.SelectedValue) +
                @"')) custo_compra, F_ENGE_PRODUTO_MARCA(a.empresa,a.marca) marca, 
                        round(decode(a.unidade_uso, 'KG', 
                        decode(nvl(b.qtde,1),0,1,nvl(b.qtde,1)) / 
                        decode(nvl(a.peso_bruto,1),0,1,nvl(a.peso_bruto,1)) /
                        (decode(nvl(a.comprimento,1),0,1,nvl(a.comprimento,1)) / 1000), b.qtde), 4) fator_br,
                        
                        round(decode(a.unidade_uso, 'KG', decode(nvl(b.qtde,1),0,1,nvl(b.qtde,1)) / 
                        decode(nvl(a.peso_bruto,1),0,1,nvl(a.peso_bruto,1)), b.qtde), 4) fator_mt,
                       F_ADMM_COMPRAS_SALDO(a.empresa, b.filial, a.produto) saldo_oc,
                       F_POSSUI_FICHA_CARIMBO(a.empresa, a.produto) possui_ficha, a.validade
 from v_enge_produto_cadastro a, esto_estoque b, esto_tipo c, sist_empresa e
 where a.empresa = b.empresa(+)
 and a.produto = b.produto(+)
 and b.estoque = c.estoque(+)
 and b.empresa = e.empresa(+)
 and b.filial = e.filial(+)
 and a.data_inativo is null
 and a.empresa = " + _empresa + " " + strWhere + "  order by 2, 1";

			// In modelos 1 and 2, custo_compra is 0 when user parameter 105 resolves to 'N'. The
			// adapter runs the statement on Sessao.
			adapterEstoque = SControle.SQL_CONSULTA(Sessao, strsql);
			// The first Fill creates the table; later calls add rows to the cleared table, and any
			// new column names are appended after the existing ones.
			adapterEstoque.Fill(ds, "produtos_estoque");
		}

		/// <summary>
		/// Doubles single quotes so a value fits inside a SQL string literal, e.g. O'B becomes
		/// O''B; a null value becomes an empty string.
		/// </summary>
		private static string TextoLiteral(object valor)
		{
			return Convert.ToString(valor).Replace("'", "''");
		}

		/// <summary>
		/// Runs the modelo 1 query, then restores headers and visibility, since a K200 query may
		/// have blanked the headers and hidden columns 2 to 19.
		/// </summary>
		private void BtConsultar_Click(object sender, EventArgs e)
		{
			try
			{
				// Rows are removed from the bottom up so the remaining indexes stay valid; row 0,
				// the header, is kept. Failures are ignored because Preenche clears the bound
				// table anyway.
				for (var row = fg.Rows.Count - 1; row > 0; row--)
				{
					fg.RemoveItem(row);
				}
			}
			catch
			{
			}
            // Must be set before Preenche, which reads it to choose the SELECT.
            modelo = 1;
            Preenche(true);

            fg[0, 1] = "Produto";
            fg[0, 2] = "Descrição do Produto";
            fg[0, 3] = "Estoque";
            fg[0, 4] = "Filial/loja";
            fg[0, 5] = "Complemento";
            fg[0, 6] = "Qtde";
            fg[0, 7] = "Qtde em todas lojas";
            fg[0, 8] = "Valor";
            fg[0, 9] = "Unidade";
            fg[0, 10] = "Código Fabricante";
            fg[0, 11] = "Minimo";
            fg[0, 12] = "Máximo";
            fg[0, 13] = "Custo Compra";
            fg[0, 14] = "Marca";
            fg[0, 15] = "Fator BR";
            fg[0, 16] = "Fator MT";
            fg[0, 17] = "Ordem de Compra";
            fg[0, 18] = "Ficha Carimbo";
            fg[0, 19] = "Validade Cadastro";

            fg.Cols[6].Format = "##,###,###,##0.0000";
            fg.Cols[7].Format = "##,###,###,##0.0000";
            fg.Cols[8].Format = "##,###,###,##0.00";
            fg.Cols[11].Format = "##,###,###,##0.0000";
            fg.Cols[12].Format = "##,###,###,##0.0000";
            fg.Cols[13].Format = "##,###,###,##0.0000";
            fg.Cols[15].Format = "##,###,###,##0.0000";
			fg.Cols[16].Format = "##,###,###,##0.0000";
			fg.AllowEditing = false;

			fg.Cols[2].Visible = true;
			fg.Cols[3].Visible = true;
			fg.Cols[4].Visible = true;
			fg.Cols[5].Visible = true;
			fg.Cols[6].Visible = true;
			fg.Cols[7].Visible = true;
			fg.Cols[8].Visible = true;
			fg.Cols[9].Visible = true;
			fg.Cols[10].Visible = true;
			fg.Cols[11].Visible = true;
			fg.Cols[12].Visible = true;
            fg.Cols[13].Visible = true;
			fg.Cols[14].Visible = true;
			fg.Cols[15].Visible = true;
			fg.Cols[16].Visible = true;
			fg.Cols[17].Visible = true;
			fg.Cols[18].Visible = true;
			fg.Cols[19].Visible = true;

			try
			{
				// Columns 20 and up exist only after a K200 query has added them to the table, so
				// this block may throw and is then skipped.
				fg.Cols[20].Visible = false;
				fg.Cols[21].Visible = false;
				fg.Cols[22].Visible = false;
				fg.Cols[23].Visible = false;
				fg.Cols[24].Visible = false;
				fg.Cols[25].Visible = false;
				fg.Cols[26].Visible = false;
				fg.Cols[27].Visible = false;
			}
			catch
			{
			}

			// This final block decides what differs between models: modelo 1 shows filial,
			// complemento, totals, valor, cost and marca, and hides the two factor columns.
			fg.Cols[4].Visible = true; 
			fg.Cols[5].Visible = true; 
			fg.Cols[7].Visible = true;
			fg.Cols[8].Visible = true; 
			fg.Cols[13].Visible = true; 
			fg.Cols[14].Visible = true; 
			fg.Cols[15].Visible = false; 
			fg.Cols[16].Visible = false; 
		}

		/// <summary>
		/// Selects the product whose code was typed. If the combo finds no entry, its Text stays
		/// empty, so the user is told and both fields return to "all".
		/// </summary>
		private void TxtCodigoProduto_Validating(object sender, CancelEventArgs e)
		{
			try
			{
				if (TxtCodigoProduto.Text.Length > 0)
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
			catch
			{
			}
		}

		/// <summary>
		/// KeyPreview is on, so the form sees Enter first and moves focus to the next tab stop,
		/// wrapping at the end; sender is the form itself.
		/// </summary>
		private void FormConsultaEstoque_KeyDown(object sender, KeyEventArgs e)
		{
			var ActiveForm = (Form) sender;

			if (e.KeyCode == Keys.Return)
			{
				SelectNextControl(ActiveForm.ActiveControl, true, false, true, true);
			}
		}

		/// <summary>
		/// Writes the grid, header row included, to the chosen .xls file. Any exception, such as a
		/// folder without write permission, shows a message instead of propagating.
		/// </summary>
		private void c1Button1_Click(object sender, EventArgs e)
		{
			try
			{
				DialogoBox.FileName = "Rel1153.xls";
				DialogoBox.Filter = "Arquivos de Excel |*.xls";
				if (DialogoBox.ShowDialog() == DialogResult.OK && (DialogoBox.FileName.Length > 0))
				{
					Cursor = Cursors.WaitCursor;
					fg.SaveExcel(DialogoBox.FileName, FileFlags.IncludeFixedCells);
					Cursor = Cursors.Default;
					MessageBox.Show("Planilha exportada com sucesso");
				}
			}
			catch
			{
				MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
			}
		}

		/// <summary>
		/// Keeps the sub-group list consistent with the group: a real group lists only its
		/// sub-groups, "all" lists every sub-group, and both paths reset the choice to "00000000".
		/// A null selection throws and is ignored.
		/// </summary>
		private void cbGrupo_SelectedValueChanged(object sender, EventArgs e)
		{
			try
			{
				string strsql = "";

				if (cbGrupo.SelectedValue.ToString() != "00000000")
				{
					strsql =
						@"select b.sub_grupo codigo, b.nome||' ('||b.sub_grupo||')' descricao " +
						" from admm_sub_grupo b " +
						" where b.empresa = " + _empresa +
						" and b.grupo = '" + TextoLiteral(cbGrupo.SelectedValue) + "' " +
						" union all select '00000000' codigo, 'Todos' descricao from dual " +
						" order by 2";

					Belvebex.Default.PreencherC1Combo(cbSubGrupo, "codigo", "descricao", strsql);
					cbSubGrupo.SelectedValue = "00000000";
				}
				else
				{
					strsql = @"select b.sub_grupo codigo, b.nome||' ('||b.sub_grupo||')' descricao " +
								" from admm_sub_grupo b " +
								" where b.empresa = " + _empresa +
								" union all select '00000000' codigo, 'Todos' descricao from dual " +
								" order by 2";

					Belvebex.Default.PreencherC1Combo(cbSubGrupo, "codigo", "descricao", strsql);
					cbSubGrupo.SelectedValue = "00000000";
				}
			}
			catch
			{
			}
		}

		/// <summary>
		/// Same flow as Consultar with modelo 2, so the third SELECT runs with valor 0.
		/// </summary>
		private void c1Button2_Click(object sender, EventArgs e)
		{
			try
			{
				for (var row = fg.Rows.Count - 1; row > 0; row--)
				{
					fg.RemoveItem(row);
				}
			}
			catch
			{
			}
			modelo = 2;
			Preenche(true);
            fg[0, 1] = "Produto";
            fg[0, 2] = "Descrição do Produto";
            fg[0, 3] = "Estoque";
            fg[0, 4] = "Filial/loja";
            fg[0, 5] = "Complemento";
            fg[0, 6] = "Qtde";
            fg[0, 7] = "Qtde em todas lojas";
            fg[0, 8] = "Valor";
            fg[0, 9] = "Unidade";
            fg[0, 10] = "Código Fabricante";
            fg[0, 11] = "Minimo";
            fg[0, 12] = "Máximo";
            fg[0, 13] = "Custo Compra";
            fg[0, 14] = "Marca";
            fg[0, 15] = "Fator BR";
            fg[0, 16] = "Fator MT";
            fg[0, 17] = "Ordem de Compra";
            fg[0, 18] = "Ficha Carimbo";
            fg[0, 19] = "Validade Cadastro";

            fg.Cols[6].Format = "##,###,###,##0.0000";
            fg.Cols[7].Format = "##,###,###,##0.0000";
            fg.Cols[8].Format = "##,###,###,##0.00";
            fg.Cols[11].Format = "##,###,###,##0.0000";
            fg.Cols[12].Format = "##,###,###,##0.0000";
            fg.Cols[13].Format = "##,###,###,##0.0000";
            fg.Cols[15].Format = "##,###,###,##0.0000";
            fg.Cols[16].Format = "##,###,###,##0.0000";
			fg.AllowEditing = false;

			fg.Cols[2].Visible = true;
			fg.Cols[3].Visible = true;
			fg.Cols[4].Visible = true;
			fg.Cols[5].Visible = true;
			fg.Cols[6].Visible = true;
			fg.Cols[7].Visible = true;
			fg.Cols[8].Visible = true;
			fg.Cols[9].Visible = true;
			fg.Cols[10].Visible = true;
			fg.Cols[11].Visible = true;
			fg.Cols[12].Visible = true;
			fg.Cols[13].Visible = true;
			fg.Cols[14].Visible = true;
			fg.Cols[15].Visible = true;
			fg.Cols[16].Visible = true;
			fg.Cols[17].Visible = true;
			fg.Cols[18].Visible = true;
			fg.Cols[19].Visible = true;

			try
			{
				fg.Cols[20].Visible = false;
				fg.Cols[21].Visible = false;
				fg.Cols[22].Visible = false;
				fg.Cols[23].Visible = false;
				fg.Cols[24].Visible = false;
				fg.Cols[25].Visible = false;
				fg.Cols[26].Visible = false;
				fg.Cols[27].Visible = false;
			}
			catch
			{
			}

			// Opposite of modelo 1: hides filial, complemento, totals, valor, cost and marca, and
			// shows Fator BR and Fator MT.
			fg.Cols[4].Visible = false;
			fg.Cols[5].Visible = false;
			fg.Cols[7].Visible = false;
			fg.Cols[8].Visible = false;
			fg.Cols[13].Visible = false;
			fg.Cols[14].Visible = false;
			fg.Cols[15].Visible = true;
			fg.Cols[16].Visible = true;
		}

		/// <summary>
		/// Prints the grid scaled to the page width after a page setup dialog. The grid fills the
		/// {0} and {1} placeholders in the footer with the page number and page count.
		/// </summary>
		private void c1Button3_Click(object sender, EventArgs e)
		{
			PrintGridFlags flags = PrintGridFlags.FitToPageWidth |
				                       PrintGridFlags.ShowPageSetupDialog;


		    fg.PrintParameters.HeaderFont = new System.Drawing.Font("Arial Narrow", 6f,
		        System.Drawing.FontStyle.Bold);
		    fg.PrintParameters.FooterFont = new System.Drawing.Font("Arial Narrow", 6f,
		        System.Drawing.FontStyle.Italic);

		    // The header includes the current date and time as text in the current culture's
		    // format.
		    fg.PrintGrid("rel1153", flags, "  [1153] Relatorio de Saldo de Estoque \t\t" +
				"Impresso em: " + System.Convert.ToDateTime(DateTime.Now),
				"\t - Página {0} de {1}\t" + "Belvebex Tecnologia");
		}

		/// <summary>
		/// Runs the K200 stock position at the date in DataInicial_1, for _empresa and _filial.
		/// Only the cost-account and family filters apply. The date goes into the SQL as the
		/// picker's short-format text.
		/// </summary>
		private void btSped_Click(object sender, EventArgs e)
		{
			string strsql = "";
			string strWhere = "";

			try
			{
				for (var row = fg.Rows.Count - 1; row > 0; row--)
				{
					fg.RemoveItem(row);
				}
			}
			catch
			{
			}

			try
			{
				// The table keeps its columns after Clear; this query's new column names are
				// appended after them, which is why its data lands at grid columns 20 to 28.
				ds.Tables["produtos_estoque"].Clear();
			}
			catch
			{
			}
			try
			{
				if (cbContaCusto.SelectedValue.ToString() != "-1")
					strWhere += " and conta_custo = " + cbContaCusto.SelectedValue;
			}
			catch
			{
			}

			try
			{
				if (cbFamilia.SelectedValue.ToString() != "-1")
					strWhere += " and familia_produto = " + cbFamilia.SelectedValue;
			}
			catch
			{
			}

			// Keeps rows whose value and quantity at the date are both above zero, whose type is V
			// or is A marked as raw material, and that have at least one esto_entrada_saida row
			// for this company and branch. The two functions are evaluated both in the filter and
			// in the select list.
			strsql = "select produto, " +
					" desc_produto, " +
					" unidade_uso unidade, " +
					" conta_ativo, " +
					" round(F_ESTO_QTDE_ANTERIOR(empresa, " + _filial + ", produto, '" + DataInicial_1.Text +
					"'),3) qtde_estoque, " +
					" F_ESTO_SALDO_ANTERIOR_VALOR(empresa, " + _filial + ", produto, '" + DataInicial_1.Text +
					"') valor_estoque, " +
					" tipo_produto, nvl(materia_prima,'N'), '" + DataInicial_1.Text +
					"' data_estoque , classif_fiscal " +
					" from v_enge_produto_cadastro " +
					" where empresa = " + _empresa +
					" and data_inativo is null " +
					" and F_ESTO_SALDO_ANTERIOR_VALOR(" + _empresa + ", " + _filial + ", produto, '" + DataInicial_1.Text +
					"') > 0" +
					" and F_ESTO_QTDE_ANTERIOR(" + _empresa + ", " + _filial + ", produto, '" + DataInicial_1.Text +
					"') > 0" +
					" and (tipo_produto = 'V' or (tipo_produto = 'A' and nvl(materia_prima,'N') = 'S')) " +
					strWhere +
					" and exists (select 1 " +
					" from esto_entrada_saida " +
					" where esto_entrada_saida.empresa = v_enge_produto_cadastro.empresa " +
					" and esto_entrada_saida.produto = v_enge_produto_cadastro.produto " +
					" and esto_entrada_saida.empresa = " + _empresa +
					" and esto_entrada_saida.filial = " + _filial + ")" +
					" order by 2 asc ";

			adapterEstoque = SControle.SQL_CONSULTA(Sessao, strsql);
			adapterEstoque.Fill(ds, "produtos_estoque");

		    fg[0, 1] = "Produto";
		    // Columns 20 to 28 line up with desc_produto through classif_fiscal, the order in
		    // which Fill appended them; produto reuses column 1.
		    fg[0, 20] = "Descrição";
		    fg[0, 21] = "Unidade";
		    fg[0, 22] = "Conta Contábil";
		    fg[0, 23] = "Qtde";
		    fg[0, 24] = "Valor Estoque";
		    fg[0, 25] = "Tipo Produto";
		    fg[0, 26] = "Matéria Prima";
		    fg[0, 27] = "Data Estoque";
		    fg[0, 28] = "NCM";
		    // Columns 2 to 19 hold no data for this query, so their captions are blanked as well
		    // as hidden below.
		    fg[0, 2] = "";
		    fg[0, 3] = "";
		    fg[0, 4] = "";
		    fg[0, 5] = "";
		    fg[0, 6] = "";
		    fg[0, 7] = "";
		    fg[0, 8] = "";
		    fg[0, 9] = "";
		    fg[0, 10] = "";
		    fg[0, 11] = "";
		    fg[0, 12] = "";
		    fg[0, 13] = "";
		    fg[0, 14] = "";
		    fg[0, 15] = "";
		    fg[0, 16] = "";
		    fg[0, 17] = "";
		    fg[0, 18] = "";
		    fg[0, 19] = "";
			fg.Cols[23].Format = "##,###,###,##0.0000";
			fg.Cols[24].Format = "##,###,###,##0.00";
		    fg.AllowEditing = false;

            // Shows only produto and the appended K200 columns 20 to 28.
            fg.Cols[02].Visible = false;
		    fg.Cols[03].Visible = false;
			fg.Cols[04].Visible = false;
			fg.Cols[05].Visible = false;
			fg.Cols[06].Visible = false;
			fg.Cols[07].Visible = false;
			fg.Cols[08].Visible = false;
			fg.Cols[09].Visible = false;
			fg.Cols[10].Visible = false;
            fg.Cols[11].Visible = false;
            fg.Cols[12].Visible = false;
            fg.Cols[13].Visible = false;
			fg.Cols[14].Visible = false;
			fg.Cols[15].Visible = false;
			fg.Cols[16].Visible = false;
			fg.Cols[17].Visible = false;
			fg.Cols[18].Visible = false;
			fg.Cols[19].Visible = false;
			fg.Cols[20].Visible = true;
            fg.Cols[21].Visible = true;
			fg.Cols[22].Visible = true;
            fg.Cols[23].Visible = true;
			fg.Cols[24].Visible = true;
			fg.Cols[25].Visible = true;
            fg.Cols[26].Visible = true;
			fg.Cols[27].Visible = true;
			fg.Cols[28].Visible = true;
		}

		/// <summary>
		/// Runs modelo 3, the cost-valued query, and hides the cost, factor, order, stamp-record
		/// and validity columns, which that query leaves null or already folds into valor.
		/// </summary>
		private void c1Button4_Click(object sender, EventArgs e)
		{
			try
			{
				for (var row = fg.Rows.Count - 1; row > 0; row--)
				{
					fg.RemoveItem(row);
				}
			}
			catch
			{
			}
			// Set before Preenche, which selects the inner-join SELECT for the value 3.
			modelo = 3;
			Preenche(true);
            fg[0, 1] = "Produto";
            fg[0, 2] = "Descrição do Produto";
            fg[0, 3] = "Estoque";
            fg[0, 4] = "Filial/loja";
            fg[0, 5] = "Complemento";
            fg[0, 6] = "Qtde";
            fg[0, 7] = "Qtde em todas lojas";
            fg[0, 8] = "Valor";
            fg[0, 9] = "Unidade";
            fg[0, 10] = "Código Fabricante";
            fg[0, 11] = "Minimo";
            fg[0, 12] = "Máximo";
            fg[0, 13] = "Custo Compra";
            fg[0, 14] = "Marca";
            fg[0, 15] = "Fator BR";
            fg[0, 16] = "Fator MT";
            fg[0, 17] = "Ordem de Compra";
            fg[0, 18] = "Ficha Carimbo";
            fg[0, 19] = "Validade Cadastro";

            fg.Cols[6].Format = "##,###,###,##0.0000";
            fg.Cols[7].Format = "##,###,###,##0.0000";
            fg.Cols[8].Format = "##,###,###,##0.00";
            fg.Cols[11].Format = "##,###,###,##0.0000";
            fg.Cols[12].Format = "##,###,###,##0.0000";
            fg.Cols[13].Format = "##,###,###,##0.0000";
            fg.Cols[15].Format = "##,###,###,##0.0000";
            fg.Cols[16].Format = "##,###,###,##0.0000";
			fg.AllowEditing = false;

            fg.Cols[2].Visible = true;
            fg.Cols[3].Visible = true;
            fg.Cols[4].Visible = true;
            fg.Cols[5].Visible = true;
            fg.Cols[6].Visible = true;
            fg.Cols[7].Visible = true;
            fg.Cols[8].Visible = true;
            fg.Cols[9].Visible = true;
            fg.Cols[10].Visible = true;
            fg.Cols[11].Visible = true;
            fg.Cols[12].Visible = true;
            fg.Cols[13].Visible = false;
            fg.Cols[14].Visible = true;
            fg.Cols[15].Visible = false;
            fg.Cols[16].Visible = false;
            fg.Cols[17].Visible = false;
            fg.Cols[18].Visible = false;
            fg.Cols[19].Visible = false;

            try
            {
                fg.Cols[20].Visible = false;
                fg.Cols[21].Visible = false;
                fg.Cols[22].Visible = false;
                fg.Cols[23].Visible = false;
                fg.Cols[24].Visible = false;
                fg.Cols[25].Visible = false;
                fg.Cols[26].Visible = false;
                fg.Cols[27].Visible = false;
            }
            catch
            {
            }
        }

		/// <summary>
		/// Variant of btSped: keeps any non-zero value and quantity, negatives included, with no
		/// product-type restriction and no movement check.
		/// </summary>
		private void btSpedB_Click(object sender, EventArgs e)
		{
			string strsql = "";
			string strWhere = "";

			try
			{
				for (var row = fg.Rows.Count - 1; row > 0; row--)
				{
					fg.RemoveItem(row);
				}
			}
			catch
			{
			}

			try
			{
				ds.Tables["produtos_estoque"].Clear();
			}
			catch
			{
			}
			try
			{
				if (cbContaCusto.SelectedValue.ToString() != "-1")
					strWhere += " and conta_custo = " + cbContaCusto.SelectedValue;
			}
			catch
			{
			}

			try
			{
				if (cbFamilia.SelectedValue.ToString() != "-1")
					strWhere += " and familia_produto = " + cbFamilia.SelectedValue;
			}
			catch
			{
			}

			strsql = "select produto, " +
					" desc_produto, " +
					" unidade_uso unidade, " +
					" conta_ativo, " +
					" round(F_ESTO_QTDE_ANTERIOR(empresa, " + _filial + ", produto, '" + DataInicial_1.Text +
					"'),3) qtde_estoque, " +
					" F_ESTO_SALDO_ANTERIOR_VALOR(empresa, " + _filial + ", produto, '" + DataInicial_1.Text +
					"') valor_estoque, " +
					" tipo_produto, nvl(materia_prima,'N'), '" + DataInicial_1.Text +
					"' data_estoque, classif_fiscal " +
					" from v_enge_produto_cadastro " +
					" where empresa = " + _empresa +
					" and data_inativo is null " +
					" and F_ESTO_SALDO_ANTERIOR_VALOR(" + _empresa + ", " + _filial + ", produto, '" + DataInicial_1.Text +
					"') <> 0" +
					" and F_ESTO_QTDE_ANTERIOR(" + _empresa + ", " + _filial + ", produto, '" + DataInicial_1.Text +
					"') <> 0" +
					strWhere +
					" order by 2 asc ";

			adapterEstoque = SControle.SQL_CONSULTA(Sessao, strsql);
			adapterEstoque.Fill(ds, "produtos_estoque");

            fg[0, 1] = "Produto";
            fg[0, 20] = "Descrição";
            fg[0, 21] = "Unidade";
            fg[0, 22] = "Conta Contábil";
            fg[0, 23] = "Qtde";
            fg[0, 24] = "Valor Estoque";
            fg[0, 25] = "Tipo Produto";
            fg[0, 26] = "Matéria Prima";
            fg[0, 27] = "Data Estoque";
            fg[0, 28] = "NCM";
            fg[0, 2] = "";
            fg[0, 3] = "";
            fg[0, 4] = "";
            fg[0, 5] = "";
            fg[0, 6] = "";
            fg[0, 7] = "";
            fg[0, 8] = "";
            fg[0, 9] = "";
            fg[0, 10] = "";
            fg[0, 11] = "";
            fg[0, 12] = "";
            fg[0, 13] = "";
            fg[0, 14] = "";
            fg[0, 15] = "";
            fg[0, 16] = "";
            fg[0, 17] = "";
            fg[0, 18] = "";
            fg[0, 19] = "";
            fg.Cols[23].Format = "##,###,###,##0.0000";
			fg.Cols[24].Format = "##,###,###,##0.00";
            fg.AllowEditing = false;

			fg.Cols[02].Visible = false;
			fg.Cols[03].Visible = false;
			fg.Cols[04].Visible = false;
			fg.Cols[05].Visible = false;
			fg.Cols[06].Visible = false;
			fg.Cols[07].Visible = false;
			fg.Cols[08].Visible = false;
			fg.Cols[09].Visible = false;
			fg.Cols[10].Visible = false;
			fg.Cols[11].Visible = false;
			fg.Cols[12].Visible = false;
			fg.Cols[13].Visible = false;
			fg.Cols[14].Visible = false;
			fg.Cols[15].Visible = false;
			fg.Cols[16].Visible = false;
			fg.Cols[17].Visible = false;
			fg.Cols[18].Visible = false;
			fg.Cols[19].Visible = false;
			fg.Cols[20].Visible = true;
			fg.Cols[21].Visible = true;
			fg.Cols[22].Visible = true;
			fg.Cols[23].Visible = true;
			fg.Cols[24].Visible = true;
			fg.Cols[25].Visible = true;
			fg.Cols[26].Visible = true;
			fg.Cols[27].Visible = true;
			fg.Cols[28].Visible = true;
		}

		/// <summary>
		/// Disposes the designer components before the base form is disposed.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Designer layout: the header panel holds the filters and buttons (147 pixels, docked
		/// top), the stock panel fills the middle and is empty until InicializaFlex adds fg, and
		/// the footer panel is docked at the bottom and hidden in Load. Handlers for Load, KeyDown,
		/// the buttons, the cbGrupo change and the code validation are wired here.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormConsultaEstoque));
			this.painelCabecalho = new System.Windows.Forms.Panel();
			this.label7 = new System.Windows.Forms.Label();
			this.cbContaCusto = new C1.Win.C1List.C1Combo();
			this.c1Button4 = new C1.Win.C1Input.C1Button();
			this.groupBox1 = new System.Windows.Forms.GroupBox();
			this.btSpedB = new C1.Win.C1Input.C1Button();
			this.label15 = new System.Windows.Forms.Label();
			this.DataInicial_1 = new System.Windows.Forms.DateTimePicker();
			this.btSped = new C1.Win.C1Input.C1Button();
			this.c1Button3 = new C1.Win.C1Input.C1Button();
			this.cbMarcaConsulta = new C1.Win.C1List.C1Combo();
			this.label6 = new System.Windows.Forms.Label();
			this.c1Button2 = new C1.Win.C1Input.C1Button();
			this.cbSubGrupo = new C1.Win.C1List.C1Combo();
			this.label5 = new System.Windows.Forms.Label();
			this.cbGrupo = new C1.Win.C1List.C1Combo();
			this.label4 = new System.Windows.Forms.Label();
			this.cbCusto = new C1.Win.C1List.C1Combo();
			this.label3 = new System.Windows.Forms.Label();
			this.cbFornecedor = new C1.Win.C1List.C1Combo();
			this.cbProdMin = new C1.Win.C1List.C1Combo();
			this.label2 = new System.Windows.Forms.Label();
			this.label1 = new System.Windows.Forms.Label();
			this.c1Button1 = new C1.Win.C1Input.C1Button();
			this.cbTipoProduto = new C1.Win.C1List.C1Combo();
			this.LblTipoProduto = new System.Windows.Forms.Label();
			this.TxtCodigoProduto = new C1.Win.C1Input.C1TextBox();
			this.cbEstoqueNegativo = new C1.Win.C1List.C1Combo();
			this.LblEstoqueNegativo = new System.Windows.Forms.Label();
			this.cbEstoque = new C1.Win.C1List.C1Combo();
			this.LblEstoque = new System.Windows.Forms.Label();
			this.LblPartedoNome = new System.Windows.Forms.Label();
			this.TxtParteNome = new C1.Win.C1Input.C1TextBox();
			this.BtConsultar = new C1.Win.C1Input.C1Button();
			this.cbProduto = new C1.Win.C1List.C1Combo();
			this.LblProduto = new System.Windows.Forms.Label();
			this.cbFamilia = new C1.Win.C1List.C1Combo();
			this.LblFamilia = new System.Windows.Forms.Label();
			this.cbGrupoProduto = new C1.Win.C1List.C1Combo();
			this.LblGrupo = new System.Windows.Forms.Label();
			this.cbFilial = new C1.Win.C1List.C1Combo();
			this.LblFilial = new System.Windows.Forms.Label();
			this.painelEstoque = new System.Windows.Forms.Panel();
			this.painelRodape = new System.Windows.Forms.Panel();
			this.pictureBox1 = new System.Windows.Forms.PictureBox();
			this.LblProdutoConsultar = new C1.Win.C1InputPanel.InputLabel();
			this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
			this.painelCabecalho.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.cbContaCusto)).BeginInit();
			this.groupBox1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.cbMarcaConsulta)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbSubGrupo)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbGrupo)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbCusto)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbFornecedor)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbProdMin)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbTipoProduto)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.TxtCodigoProduto)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbEstoqueNegativo)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbEstoque)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.TxtParteNome)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbProduto)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbFamilia)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbGrupoProduto)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbFilial)).BeginInit();
			this.painelRodape.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
			this.SuspendLayout();
			// 
			// painelCabecalho
			// 
			this.painelCabecalho.BackColor = System.Drawing.Color.White;
			this.painelCabecalho.Controls.Add(this.label7);
			this.painelCabecalho.Controls.Add(this.cbContaCusto);
			this.painelCabecalho.Controls.Add(this.c1Button4);
			this.painelCabecalho.Controls.Add(this.groupBox1);
			this.painelCabecalho.Controls.Add(this.c1Button3);
			this.painelCabecalho.Controls.Add(this.cbMarcaConsulta);
			this.painelCabecalho.Controls.Add(this.label6);
			this.painelCabecalho.Controls.Add(this.c1Button2);
			this.painelCabecalho.Controls.Add(this.cbSubGrupo);
			this.painelCabecalho.Controls.Add(this.label5);
			this.painelCabecalho.Controls.Add(this.cbGrupo);
			this.painelCabecalho.Controls.Add(this.label4);
			this.painelCabecalho.Controls.Add(this.cbCusto);
			this.painelCabecalho.Controls.Add(this.label3);
			this.painelCabecalho.Controls.Add(this.cbFornecedor);
			this.painelCabecalho.Controls.Add(this.cbProdMin);
			this.painelCabecalho.Controls.Add(this.label2);
			this.painelCabecalho.Controls.Add(this.label1);
			this.painelCabecalho.Controls.Add(this.c1Button1);
			this.painelCabecalho.Controls.Add(this.cbTipoProduto);
			this.painelCabecalho.Controls.Add(this.LblTipoProduto);
			this.painelCabecalho.Controls.Add(this.TxtCodigoProduto);
			this.painelCabecalho.Controls.Add(this.cbEstoqueNegativo);
			this.painelCabecalho.Controls.Add(this.LblEstoqueNegativo);
			this.painelCabecalho.Controls.Add(this.cbEstoque);
			this.painelCabecalho.Controls.Add(this.LblEstoque);
			this.painelCabecalho.Controls.Add(this.LblPartedoNome);
			this.painelCabecalho.Controls.Add(this.TxtParteNome);
			this.painelCabecalho.Controls.Add(this.BtConsultar);
			this.painelCabecalho.Controls.Add(this.cbProduto);
			this.painelCabecalho.Controls.Add(this.LblProduto);
			this.painelCabecalho.Controls.Add(this.cbFamilia);
			this.painelCabecalho.Controls.Add(this.LblFamilia);
			this.painelCabecalho.Controls.Add(this.cbGrupoProduto);
			this.painelCabecalho.Controls.Add(this.LblGrupo);
			this.painelCabecalho.Controls.Add(this.cbFilial);
			this.painelCabecalho.Controls.Add(this.LblFilial);
			this.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top;
			this.painelCabecalho.Location = new System.Drawing.Point(0, 0);
			this.painelCabecalho.Name = "painelCabecalho";
			this.painelCabecalho.Size = new System.Drawing.Size(1172, 147);
			this.painelCabecalho.TabIndex = 0;
			// 
			// label7
			// 
			this.label7.AutoSize = true;
			this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label7.Location = new System.Drawing.Point(754, 104);
			this.label7.Name = "label7";
			this.label7.Size = new System.Drawing.Size(65, 13);
			this.label7.TabIndex = 190;
			this.label7.Text = "Conta Custo";
			// 
			// cbContaCusto
			// 
			this.cbContaCusto.AddItemSeparator = ';';
			this.cbContaCusto.AutoCompletion = true;
			this.cbContaCusto.AutoDropDown = true;
			this.cbContaCusto.AutoSelect = true;
			this.cbContaCusto.AutoSize = false;
			this.cbContaCusto.Caption = "";
			this.cbContaCusto.CaptionHeight = 14;
			this.cbContaCusto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.cbContaCusto.ColumnCaptionHeight = 14;
			this.cbContaCusto.ColumnFooterHeight = 14;
			this.cbContaCusto.ContentHeight = 13;
			this.cbContaCusto.DeadAreaBackColor = System.Drawing.Color.Empty;
			this.cbContaCusto.EditorBackColor = System.Drawing.SystemColors.Window;
			this.cbContaCusto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.cbContaCusto.EditorForeColor = System.Drawing.SystemColors.WindowText;
			this.cbContaCusto.EditorHeight = 13;
			this.cbContaCusto.Images.Add(((System.Drawing.Image)(resources.GetObject("cbContaCusto.Images"))));
			this.cbContaCusto.ItemHeight = 15;
			this.cbContaCusto.Location = new System.Drawing.Point(825, 102);
			this.cbContaCusto.MatchEntryTimeout = ((long)(2000));
			this.cbContaCusto.MaxDropDownItems = ((short)(5));
			this.cbContaCusto.MaxLength = 32767;
			this.cbContaCusto.MouseCursor = System.Windows.Forms.Cursors.Default;
			this.cbContaCusto.Name = "cbContaCusto";
			this.cbContaCusto.RowDivider.Color = System.Drawing.Color.DarkGray;
			this.cbContaCusto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
			this.cbContaCusto.RowSubDividerColor = System.Drawing.Color.DarkGray;
			this.cbContaCusto.Size = new System.Drawing.Size(95, 19);
			this.cbContaCusto.TabIndex = 189;
			this.cbContaCusto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
			this.cbContaCusto.PropBag = resources.GetString("cbContaCusto.PropBag");
			// 
			// c1Button4
			// 
			this.c1Button4.Location = new System.Drawing.Point(927, 76);
			this.c1Button4.Name = "c1Button4";
			this.c1Button4.Size = new System.Drawing.Size(98, 25);
			this.c1Button4.TabIndex = 188;
			this.c1Button4.Text = "Modelo 3";
			this.c1Button4.UseVisualStyleBackColor = true;
			this.c1Button4.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
			this.c1Button4.Click += new System.EventHandler(this.c1Button4_Click);
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.btSpedB);
			this.groupBox1.Controls.Add(this.label15);
			this.groupBox1.Controls.Add(this.DataInicial_1);
			this.groupBox1.Controls.Add(this.btSped);
			this.groupBox1.Location = new System.Drawing.Point(1030, 15);
			this.groupBox1.Margin = new System.Windows.Forms.Padding(2);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Padding = new System.Windows.Forms.Padding(2);
			this.groupBox1.Size = new System.Drawing.Size(136, 130);
			this.groupBox1.TabIndex = 187;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Sped Bloco K200";
			// 
			// btSpedB
			// 
			this.btSpedB.Location = new System.Drawing.Point(20, 92);
			this.btSpedB.Name = "btSpedB";
			this.btSpedB.Size = new System.Drawing.Size(98, 29);
			this.btSpedB.TabIndex = 191;
			this.btSpedB.Text = "Consultar\r\nBloco K200 B";
			this.btSpedB.UseVisualStyleBackColor = true;
			this.btSpedB.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
			this.btSpedB.Click += new System.EventHandler(this.btSpedB_Click);
			// 
			// label15
			// 
			this.label15.AutoSize = true;
			this.label15.BackColor = System.Drawing.Color.White;
			this.label15.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label15.Location = new System.Drawing.Point(38, 16);
			this.label15.Name = "label15";
			this.label15.Size = new System.Drawing.Size(57, 13);
			this.label15.TabIndex = 189;
			this.label15.Text = "Data Base";
			// 
			// DataInicial_1
			// 
			this.DataInicial_1.Format = System.Windows.Forms.DateTimePickerFormat.Short;
			this.DataInicial_1.Location = new System.Drawing.Point(19, 30);
			this.DataInicial_1.Name = "DataInicial_1";
			this.DataInicial_1.Size = new System.Drawing.Size(99, 20);
			this.DataInicial_1.TabIndex = 190;
			// 
			// btSped
			// 
			this.btSped.Location = new System.Drawing.Point(19, 57);
			this.btSped.Name = "btSped";
			this.btSped.Size = new System.Drawing.Size(98, 29);
			this.btSped.TabIndex = 188;
			this.btSped.Text = "Consultar\r\nBloco K200";
			this.btSped.UseVisualStyleBackColor = true;
			this.btSped.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
			this.btSped.Click += new System.EventHandler(this.btSped_Click);
			// 
			// c1Button3
			// 
			this.c1Button3.Image = global::My.Resources.Resources.printer1_1_;
			this.c1Button3.Location = new System.Drawing.Point(980, 107);
			this.c1Button3.Name = "c1Button3";
			this.c1Button3.Size = new System.Drawing.Size(44, 37);
			this.c1Button3.TabIndex = 186;
			this.c1Button3.UseVisualStyleBackColor = true;
			this.c1Button3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
			this.c1Button3.Click += new System.EventHandler(this.c1Button3_Click);
			// 
			// cbMarcaConsulta
			// 
			this.cbMarcaConsulta.AddItemSeparator = ';';
			this.cbMarcaConsulta.AutoCompletion = true;
			this.cbMarcaConsulta.AutoDropDown = true;
			this.cbMarcaConsulta.AutoSelect = true;
			this.cbMarcaConsulta.AutoSize = false;
			this.cbMarcaConsulta.Caption = "";
			this.cbMarcaConsulta.CaptionHeight = 14;
			this.cbMarcaConsulta.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.cbMarcaConsulta.ColumnCaptionHeight = 14;
			this.cbMarcaConsulta.ColumnFooterHeight = 14;
			this.cbMarcaConsulta.ContentHeight = 13;
			this.cbMarcaConsulta.DeadAreaBackColor = System.Drawing.Color.Empty;
			this.cbMarcaConsulta.EditorBackColor = System.Drawing.SystemColors.Window;
			this.cbMarcaConsulta.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.cbMarcaConsulta.EditorForeColor = System.Drawing.SystemColors.WindowText;
			this.cbMarcaConsulta.EditorHeight = 13;
			this.cbMarcaConsulta.Images.Add(((System.Drawing.Image)(resources.GetObject("cbMarcaConsulta.Images"))));
			this.cbMarcaConsulta.ItemHeight = 15;
			this.cbMarcaConsulta.Location = new System.Drawing.Point(350, 102);
			this.cbMarcaConsulta.MatchEntryTimeout = ((long)(2000));
			this.cbMarcaConsulta.MaxDropDownItems = ((short)(5));
			this.cbMarcaConsulta.MaxLength = 32767;
			this.cbMarcaConsulta.MouseCursor = System.Windows.Forms.Cursors.Default;
			this.cbMarcaConsulta.Name = "cbMarcaConsulta";
			this.cbMarcaConsulta.RowDivider.Color = System.Drawing.Color.DarkGray;
			this.cbMarcaConsulta.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
			this.cbMarcaConsulta.RowSubDividerColor = System.Drawing.Color.DarkGray;
			this.cbMarcaConsulta.Size = new System.Drawing.Size(132, 19);
			this.cbMarcaConsulta.TabIndex = 184;
			this.cbMarcaConsulta.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
			this.cbMarcaConsulta.PropBag = resources.GetString("cbMarcaConsulta.PropBag");
			// 
			// label6
			// 
			this.label6.AutoSize = true;
			this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label6.Location = new System.Drawing.Point(305, 104);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(37, 13);
			this.label6.TabIndex = 185;
			this.label6.Text = "Marca";
			// 
			// c1Button2
			// 
			this.c1Button2.Location = new System.Drawing.Point(926, 45);
			this.c1Button2.Name = "c1Button2";
			this.c1Button2.Size = new System.Drawing.Size(98, 25);
			this.c1Button2.TabIndex = 183;
			this.c1Button2.Text = "Modelo 2";
			this.c1Button2.UseVisualStyleBackColor = true;
			this.c1Button2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
			this.c1Button2.Click += new System.EventHandler(this.c1Button2_Click);
			// 
			// cbSubGrupo
			// 
			this.cbSubGrupo.AddItemSeparator = ';';
			this.cbSubGrupo.AutoCompletion = true;
			this.cbSubGrupo.AutoDropDown = true;
			this.cbSubGrupo.AutoSelect = true;
			this.cbSubGrupo.AutoSize = false;
			this.cbSubGrupo.Caption = "";
			this.cbSubGrupo.CaptionHeight = 14;
			this.cbSubGrupo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.cbSubGrupo.ColumnCaptionHeight = 14;
			this.cbSubGrupo.ColumnFooterHeight = 14;
			this.cbSubGrupo.ContentHeight = 13;
			this.cbSubGrupo.DeadAreaBackColor = System.Drawing.Color.Empty;
			this.cbSubGrupo.EditorBackColor = System.Drawing.SystemColors.Window;
			this.cbSubGrupo.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.cbSubGrupo.EditorForeColor = System.Drawing.SystemColors.WindowText;
			this.cbSubGrupo.EditorHeight = 13;
			this.cbSubGrupo.Images.Add(((System.Drawing.Image)(resources.GetObject("cbSubGrupo.Images"))));
			this.cbSubGrupo.ItemHeight = 15;
			this.cbSubGrupo.Location = new System.Drawing.Point(143, 58);
			this.cbSubGrupo.MatchEntryTimeout = ((long)(2000));
			this.cbSubGrupo.MaxDropDownItems = ((short)(5));
			this.cbSubGrupo.MaxLength = 32767;
			this.cbSubGrupo.MouseCursor = System.Windows.Forms.Cursors.Default;
			this.cbSubGrupo.Name = "cbSubGrupo";
			this.cbSubGrupo.RowDivider.Color = System.Drawing.Color.DarkGray;
			this.cbSubGrupo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
			this.cbSubGrupo.RowSubDividerColor = System.Drawing.Color.DarkGray;
			this.cbSubGrupo.Size = new System.Drawing.Size(339, 19);
			this.cbSubGrupo.TabIndex = 181;
			this.cbSubGrupo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
			this.cbSubGrupo.PropBag = resources.GetString("cbSubGrupo.PropBag");
			// 
			// label5
			// 
			this.label5.AutoSize = true;
			this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label5.Location = new System.Drawing.Point(82, 61);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(58, 13);
			this.label5.TabIndex = 182;
			this.label5.Text = "Sub-Grupo";
			// 
			// cbGrupo
			// 
			this.cbGrupo.AddItemSeparator = ';';
			this.cbGrupo.AutoCompletion = true;
			this.cbGrupo.AutoDropDown = true;
			this.cbGrupo.AutoSelect = true;
			this.cbGrupo.AutoSize = false;
			this.cbGrupo.Caption = "";
			this.cbGrupo.CaptionHeight = 14;
			this.cbGrupo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.cbGrupo.ColumnCaptionHeight = 14;
			this.cbGrupo.ColumnFooterHeight = 14;
			this.cbGrupo.ContentHeight = 13;
			this.cbGrupo.DeadAreaBackColor = System.Drawing.Color.Empty;
			this.cbGrupo.EditorBackColor = System.Drawing.SystemColors.Window;
			this.cbGrupo.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.cbGrupo.EditorForeColor = System.Drawing.SystemColors.WindowText;
			this.cbGrupo.EditorHeight = 13;
			this.cbGrupo.Images.Add(((System.Drawing.Image)(resources.GetObject("cbGrupo.Images"))));
			this.cbGrupo.ItemHeight = 15;
			this.cbGrupo.Location = new System.Drawing.Point(143, 36);
			this.cbGrupo.MatchEntryTimeout = ((long)(2000));
			this.cbGrupo.MaxDropDownItems = ((short)(5));
			this.cbGrupo.MaxLength = 32767;
			this.cbGrupo.MouseCursor = System.Windows.Forms.Cursors.Default;
			this.cbGrupo.Name = "cbGrupo";
			this.cbGrupo.RowDivider.Color = System.Drawing.Color.DarkGray;
			this.cbGrupo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
			this.cbGrupo.RowSubDividerColor = System.Drawing.Color.DarkGray;
			this.cbGrupo.Size = new System.Drawing.Size(339, 19);
			this.cbGrupo.TabIndex = 179;
			this.cbGrupo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
			this.cbGrupo.SelectedValueChanged += new System.EventHandler(this.cbGrupo_SelectedValueChanged);
			this.cbGrupo.PropBag = resources.GetString("cbGrupo.PropBag");
			// 
			// label4
			// 
			this.label4.AutoSize = true;
			this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label4.Location = new System.Drawing.Point(104, 41);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(36, 13);
			this.label4.TabIndex = 180;
			this.label4.Text = "Grupo";
			// 
			// cbCusto
			// 
			this.cbCusto.AddItemSeparator = ';';
			this.cbCusto.AutoCompletion = true;
			this.cbCusto.AutoDropDown = true;
			this.cbCusto.AutoSelect = true;
			this.cbCusto.AutoSize = false;
			this.cbCusto.Caption = "";
			this.cbCusto.CaptionHeight = 14;
			this.cbCusto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.cbCusto.ColumnCaptionHeight = 14;
			this.cbCusto.ColumnFooterHeight = 14;
			this.cbCusto.ContentHeight = 13;
			this.cbCusto.DeadAreaBackColor = System.Drawing.Color.Empty;
			this.cbCusto.EditorBackColor = System.Drawing.SystemColors.Window;
			this.cbCusto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.cbCusto.EditorForeColor = System.Drawing.SystemColors.WindowText;
			this.cbCusto.EditorHeight = 13;
			this.cbCusto.Images.Add(((System.Drawing.Image)(resources.GetObject("cbCusto.Images"))));
			this.cbCusto.ItemHeight = 15;
			this.cbCusto.Location = new System.Drawing.Point(387, 124);
			this.cbCusto.MatchEntryTimeout = ((long)(2000));
			this.cbCusto.MaxDropDownItems = ((short)(5));
			this.cbCusto.MaxLength = 32767;
			this.cbCusto.MouseCursor = System.Windows.Forms.Cursors.Default;
			this.cbCusto.Name = "cbCusto";
			this.cbCusto.RowDivider.Color = System.Drawing.Color.DarkGray;
			this.cbCusto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
			this.cbCusto.RowSubDividerColor = System.Drawing.Color.DarkGray;
			this.cbCusto.Size = new System.Drawing.Size(95, 19);
			this.cbCusto.TabIndex = 178;
			this.cbCusto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
			this.cbCusto.PropBag = resources.GetString("cbCusto.PropBag");
			// 
			// label3
			// 
			this.label3.AutoSize = true;
			this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label3.Location = new System.Drawing.Point(247, 126);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(137, 13);
			this.label3.TabIndex = 177;
			this.label3.Text = "Considerar custo adicional?";
			// 
			// cbFornecedor
			// 
			this.cbFornecedor.AddItemSeparator = ';';
			this.cbFornecedor.AutoCompletion = true;
			this.cbFornecedor.AutoDropDown = true;
			this.cbFornecedor.AutoSelect = true;
			this.cbFornecedor.AutoSize = false;
			this.cbFornecedor.Caption = "";
			this.cbFornecedor.CaptionHeight = 14;
			this.cbFornecedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.cbFornecedor.ColumnCaptionHeight = 14;
			this.cbFornecedor.ColumnFooterHeight = 14;
			this.cbFornecedor.ContentHeight = 13;
			this.cbFornecedor.DeadAreaBackColor = System.Drawing.Color.Empty;
			this.cbFornecedor.EditorBackColor = System.Drawing.SystemColors.Window;
			this.cbFornecedor.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.cbFornecedor.EditorForeColor = System.Drawing.SystemColors.WindowText;
			this.cbFornecedor.EditorHeight = 13;
			this.cbFornecedor.Images.Add(((System.Drawing.Image)(resources.GetObject("cbFornecedor.Images"))));
			this.cbFornecedor.ItemHeight = 15;
			this.cbFornecedor.Location = new System.Drawing.Point(638, 36);
			this.cbFornecedor.MatchEntryTimeout = ((long)(2000));
			this.cbFornecedor.MaxDropDownItems = ((short)(5));
			this.cbFornecedor.MaxLength = 32767;
			this.cbFornecedor.MouseCursor = System.Windows.Forms.Cursors.Default;
			this.cbFornecedor.Name = "cbFornecedor";
			this.cbFornecedor.RowDivider.Color = System.Drawing.Color.DarkGray;
			this.cbFornecedor.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
			this.cbFornecedor.RowSubDividerColor = System.Drawing.Color.DarkGray;
			this.cbFornecedor.Size = new System.Drawing.Size(282, 19);
			this.cbFornecedor.TabIndex = 176;
			this.cbFornecedor.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
			this.cbFornecedor.PropBag = resources.GetString("cbFornecedor.PropBag");
			// 
			// cbProdMin
			// 
			this.cbProdMin.AddItemSeparator = ';';
			this.cbProdMin.AutoCompletion = true;
			this.cbProdMin.AutoDropDown = true;
			this.cbProdMin.AutoSelect = true;
			this.cbProdMin.AutoSize = false;
			this.cbProdMin.Caption = "";
			this.cbProdMin.CaptionHeight = 14;
			this.cbProdMin.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.cbProdMin.ColumnCaptionHeight = 14;
			this.cbProdMin.ColumnFooterHeight = 14;
			this.cbProdMin.ContentHeight = 13;
			this.cbProdMin.DeadAreaBackColor = System.Drawing.Color.Empty;
			this.cbProdMin.EditorBackColor = System.Drawing.SystemColors.Window;
			this.cbProdMin.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.cbProdMin.EditorForeColor = System.Drawing.SystemColors.WindowText;
			this.cbProdMin.EditorHeight = 13;
			this.cbProdMin.Images.Add(((System.Drawing.Image)(resources.GetObject("cbProdMin.Images"))));
			this.cbProdMin.ItemHeight = 15;
			this.cbProdMin.Location = new System.Drawing.Point(825, 124);
			this.cbProdMin.MatchEntryTimeout = ((long)(2000));
			this.cbProdMin.MaxDropDownItems = ((short)(5));
			this.cbProdMin.MaxLength = 32767;
			this.cbProdMin.MouseCursor = System.Windows.Forms.Cursors.Default;
			this.cbProdMin.Name = "cbProdMin";
			this.cbProdMin.RowDivider.Color = System.Drawing.Color.DarkGray;
			this.cbProdMin.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
			this.cbProdMin.RowSubDividerColor = System.Drawing.Color.DarkGray;
			this.cbProdMin.Size = new System.Drawing.Size(95, 19);
			this.cbProdMin.TabIndex = 174;
			this.cbProdMin.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
			this.cbProdMin.PropBag = resources.GetString("cbProdMin.PropBag");
			// 
			// label2
			// 
			this.label2.AutoSize = true;
			this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label2.Location = new System.Drawing.Point(571, 126);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(247, 13);
			this.label2.TabIndex = 175;
			this.label2.Text = "Somente produtos com estoque abaixo do minimo?";
			// 
			// label1
			// 
			this.label1.AutoSize = true;
			this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label1.Location = new System.Drawing.Point(571, 41);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(61, 13);
			this.label1.TabIndex = 173;
			this.label1.Text = "Fornecedor";
			// 
			// c1Button1
			// 
			this.c1Button1.Image = global::My.Resources.Resources.office2007__12_;
			this.c1Button1.Location = new System.Drawing.Point(926, 107);
			this.c1Button1.Name = "c1Button1";
			this.c1Button1.Size = new System.Drawing.Size(48, 37);
			this.c1Button1.TabIndex = 171;
			this.c1Button1.UseVisualStyleBackColor = true;
			this.c1Button1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
			this.c1Button1.Click += new System.EventHandler(this.c1Button1_Click);
			// 
			// cbTipoProduto
			// 
			this.cbTipoProduto.AddItemSeparator = ';';
			this.cbTipoProduto.AutoCompletion = true;
			this.cbTipoProduto.AutoDropDown = true;
			this.cbTipoProduto.AutoSelect = true;
			this.cbTipoProduto.AutoSize = false;
			this.cbTipoProduto.Caption = "";
			this.cbTipoProduto.CaptionHeight = 14;
			this.cbTipoProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.cbTipoProduto.ColumnCaptionHeight = 14;
			this.cbTipoProduto.ColumnFooterHeight = 14;
			this.cbTipoProduto.ContentHeight = 13;
			this.cbTipoProduto.DeadAreaBackColor = System.Drawing.Color.Empty;
			this.cbTipoProduto.EditorBackColor = System.Drawing.SystemColors.Window;
			this.cbTipoProduto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.cbTipoProduto.EditorForeColor = System.Drawing.SystemColors.WindowText;
			this.cbTipoProduto.EditorHeight = 13;
			this.cbTipoProduto.Images.Add(((System.Drawing.Image)(resources.GetObject("cbTipoProduto.Images"))));
			this.cbTipoProduto.ItemHeight = 15;
			this.cbTipoProduto.Location = new System.Drawing.Point(638, 102);
			this.cbTipoProduto.MatchEntryTimeout = ((long)(2000));
			this.cbTipoProduto.MaxDropDownItems = ((short)(5));
			this.cbTipoProduto.MaxLength = 32767;
			this.cbTipoProduto.MouseCursor = System.Windows.Forms.Cursors.Default;
			this.cbTipoProduto.Name = "cbTipoProduto";
			this.cbTipoProduto.RowDivider.Color = System.Drawing.Color.DarkGray;
			this.cbTipoProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
			this.cbTipoProduto.RowSubDividerColor = System.Drawing.Color.DarkGray;
			this.cbTipoProduto.Size = new System.Drawing.Size(110, 19);
			this.cbTipoProduto.TabIndex = 169;
			this.cbTipoProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
			this.cbTipoProduto.PropBag = resources.GetString("cbTipoProduto.PropBag");
			// 
			// LblTipoProduto
			// 
			this.LblTipoProduto.AutoSize = true;
			this.LblTipoProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblTipoProduto.Location = new System.Drawing.Point(554, 104);
			this.LblTipoProduto.Name = "LblTipoProduto";
			this.LblTipoProduto.Size = new System.Drawing.Size(82, 13);
			this.LblTipoProduto.TabIndex = 170;
			this.LblTipoProduto.Text = "Tipo de produto";
			// 
			// TxtCodigoProduto
			// 
			this.TxtCodigoProduto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.TxtCodigoProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
			this.TxtCodigoProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.TxtCodigoProduto.Location = new System.Drawing.Point(552, 15);
			this.TxtCodigoProduto.MaxLength = 20;
			this.TxtCodigoProduto.Name = "TxtCodigoProduto";
			this.TxtCodigoProduto.Size = new System.Drawing.Size(84, 18);
			this.TxtCodigoProduto.TabIndex = 0;
			this.TxtCodigoProduto.Tag = null;
			this.TxtCodigoProduto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.TxtCodigoProduto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
			this.TxtCodigoProduto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
			this.TxtCodigoProduto.Validating += new System.ComponentModel.CancelEventHandler(this.TxtCodigoProduto_Validating);
			// 
			// cbEstoqueNegativo
			// 
			this.cbEstoqueNegativo.AddItemSeparator = ';';
			this.cbEstoqueNegativo.AutoCompletion = true;
			this.cbEstoqueNegativo.AutoDropDown = true;
			this.cbEstoqueNegativo.AutoSelect = true;
			this.cbEstoqueNegativo.AutoSize = false;
			this.cbEstoqueNegativo.Caption = "";
			this.cbEstoqueNegativo.CaptionHeight = 14;
			this.cbEstoqueNegativo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.cbEstoqueNegativo.ColumnCaptionHeight = 14;
			this.cbEstoqueNegativo.ColumnFooterHeight = 14;
			this.cbEstoqueNegativo.ContentHeight = 13;
			this.cbEstoqueNegativo.DeadAreaBackColor = System.Drawing.Color.Empty;
			this.cbEstoqueNegativo.EditorBackColor = System.Drawing.SystemColors.Window;
			this.cbEstoqueNegativo.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.cbEstoqueNegativo.EditorForeColor = System.Drawing.SystemColors.WindowText;
			this.cbEstoqueNegativo.EditorHeight = 13;
			this.cbEstoqueNegativo.Images.Add(((System.Drawing.Image)(resources.GetObject("cbEstoqueNegativo.Images"))));
			this.cbEstoqueNegativo.ItemHeight = 15;
			this.cbEstoqueNegativo.Location = new System.Drawing.Point(143, 124);
			this.cbEstoqueNegativo.MatchEntryTimeout = ((long)(2000));
			this.cbEstoqueNegativo.MaxDropDownItems = ((short)(5));
			this.cbEstoqueNegativo.MaxLength = 32767;
			this.cbEstoqueNegativo.MouseCursor = System.Windows.Forms.Cursors.Default;
			this.cbEstoqueNegativo.Name = "cbEstoqueNegativo";
			this.cbEstoqueNegativo.RowDivider.Color = System.Drawing.Color.DarkGray;
			this.cbEstoqueNegativo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
			this.cbEstoqueNegativo.RowSubDividerColor = System.Drawing.Color.DarkGray;
			this.cbEstoqueNegativo.Size = new System.Drawing.Size(95, 19);
			this.cbEstoqueNegativo.TabIndex = 8;
			this.cbEstoqueNegativo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
			this.cbEstoqueNegativo.PropBag = resources.GetString("cbEstoqueNegativo.PropBag");
			// 
			// LblEstoqueNegativo
			// 
			this.LblEstoqueNegativo.AutoSize = true;
			this.LblEstoqueNegativo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblEstoqueNegativo.Location = new System.Drawing.Point(1, 126);
			this.LblEstoqueNegativo.Name = "LblEstoqueNegativo";
			this.LblEstoqueNegativo.Size = new System.Drawing.Size(142, 13);
			this.LblEstoqueNegativo.TabIndex = 168;
			this.LblEstoqueNegativo.Text = "Lista produtos sem estoque?";
			// 
			// cbEstoque
			// 
			this.cbEstoque.AddItemSeparator = ';';
			this.cbEstoque.AutoCompletion = true;
			this.cbEstoque.AutoDropDown = true;
			this.cbEstoque.AutoSelect = true;
			this.cbEstoque.AutoSize = false;
			this.cbEstoque.Caption = "";
			this.cbEstoque.CaptionHeight = 14;
			this.cbEstoque.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.cbEstoque.ColumnCaptionHeight = 14;
			this.cbEstoque.ColumnFooterHeight = 14;
			this.cbEstoque.ContentHeight = 13;
			this.cbEstoque.DeadAreaBackColor = System.Drawing.Color.Empty;
			this.cbEstoque.EditorBackColor = System.Drawing.SystemColors.Window;
			this.cbEstoque.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.cbEstoque.EditorForeColor = System.Drawing.SystemColors.WindowText;
			this.cbEstoque.EditorHeight = 13;
			this.cbEstoque.Images.Add(((System.Drawing.Image)(resources.GetObject("cbEstoque.Images"))));
			this.cbEstoque.ItemHeight = 15;
			this.cbEstoque.Location = new System.Drawing.Point(638, 80);
			this.cbEstoque.MatchEntryTimeout = ((long)(2000));
			this.cbEstoque.MaxDropDownItems = ((short)(5));
			this.cbEstoque.MaxLength = 32767;
			this.cbEstoque.MouseCursor = System.Windows.Forms.Cursors.Default;
			this.cbEstoque.Name = "cbEstoque";
			this.cbEstoque.RowDivider.Color = System.Drawing.Color.DarkGray;
			this.cbEstoque.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
			this.cbEstoque.RowSubDividerColor = System.Drawing.Color.DarkGray;
			this.cbEstoque.Size = new System.Drawing.Size(282, 19);
			this.cbEstoque.TabIndex = 4;
			this.cbEstoque.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
			this.cbEstoque.PropBag = resources.GetString("cbEstoque.PropBag");
			// 
			// LblEstoque
			// 
			this.LblEstoque.AutoSize = true;
			this.LblEstoque.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblEstoque.Location = new System.Drawing.Point(589, 83);
			this.LblEstoque.Name = "LblEstoque";
			this.LblEstoque.Size = new System.Drawing.Size(46, 13);
			this.LblEstoque.TabIndex = 166;
			this.LblEstoque.Text = "Estoque";
			// 
			// LblPartedoNome
			// 
			this.LblPartedoNome.AutoSize = true;
			this.LblPartedoNome.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblPartedoNome.Location = new System.Drawing.Point(505, 60);
			this.LblPartedoNome.Name = "LblPartedoNome";
			this.LblPartedoNome.Size = new System.Drawing.Size(130, 13);
			this.LblPartedoNome.TabIndex = 165;
			this.LblPartedoNome.Text = "Parte do nome do produto";
			// 
			// TxtParteNome
			// 
			this.TxtParteNome.BackColor = System.Drawing.Color.White;
			this.TxtParteNome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.TxtParteNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
			this.TxtParteNome.Location = new System.Drawing.Point(638, 59);
			this.TxtParteNome.MaxLength = 50;
			this.TxtParteNome.Name = "TxtParteNome";
			this.TxtParteNome.Size = new System.Drawing.Size(282, 18);
			this.TxtParteNome.TabIndex = 2;
			this.TxtParteNome.Tag = null;
			this.TxtParteNome.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
			// 
			// BtConsultar
			// 
			this.BtConsultar.Location = new System.Drawing.Point(926, 14);
			this.BtConsultar.Name = "BtConsultar";
			this.BtConsultar.Size = new System.Drawing.Size(98, 25);
			this.BtConsultar.TabIndex = 3;
			this.BtConsultar.Text = "Consultar";
			this.BtConsultar.UseVisualStyleBackColor = true;
			this.BtConsultar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
			this.BtConsultar.Click += new System.EventHandler(this.BtConsultar_Click);
			// 
			// cbProduto
			// 
			this.cbProduto.AddItemSeparator = ';';
			this.cbProduto.AutoCompletion = true;
			this.cbProduto.AutoDropDown = true;
			this.cbProduto.AutoSelect = true;
			this.cbProduto.AutoSize = false;
			this.cbProduto.Caption = "";
			this.cbProduto.CaptionHeight = 14;
			this.cbProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.cbProduto.ColumnCaptionHeight = 14;
			this.cbProduto.ColumnFooterHeight = 14;
			this.cbProduto.ContentHeight = 13;
			this.cbProduto.DeadAreaBackColor = System.Drawing.Color.Empty;
			this.cbProduto.EditorBackColor = System.Drawing.SystemColors.Window;
			this.cbProduto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.cbProduto.EditorForeColor = System.Drawing.SystemColors.WindowText;
			this.cbProduto.EditorHeight = 13;
			this.cbProduto.Images.Add(((System.Drawing.Image)(resources.GetObject("cbProduto.Images"))));
			this.cbProduto.ItemHeight = 15;
			this.cbProduto.Location = new System.Drawing.Point(638, 15);
			this.cbProduto.MatchEntryTimeout = ((long)(2000));
			this.cbProduto.MaxDropDownItems = ((short)(5));
			this.cbProduto.MaxLength = 32767;
			this.cbProduto.MouseCursor = System.Windows.Forms.Cursors.Default;
			this.cbProduto.Name = "cbProduto";
			this.cbProduto.RowDivider.Color = System.Drawing.Color.DarkGray;
			this.cbProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
			this.cbProduto.RowSubDividerColor = System.Drawing.Color.DarkGray;
			this.cbProduto.Size = new System.Drawing.Size(282, 19);
			this.cbProduto.TabIndex = 1;
			this.cbProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
			this.cbProduto.PropBag = resources.GetString("cbProduto.PropBag");
			// 
			// LblProduto
			// 
			this.LblProduto.AutoSize = true;
			this.LblProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblProduto.Location = new System.Drawing.Point(506, 17);
			this.LblProduto.Name = "LblProduto";
			this.LblProduto.Size = new System.Drawing.Size(44, 13);
			this.LblProduto.TabIndex = 161;
			this.LblProduto.Text = "Produto";
			// 
			// cbFamilia
			// 
			this.cbFamilia.AddItemSeparator = ';';
			this.cbFamilia.AutoCompletion = true;
			this.cbFamilia.AutoDropDown = true;
			this.cbFamilia.AutoSelect = true;
			this.cbFamilia.AutoSize = false;
			this.cbFamilia.Caption = "";
			this.cbFamilia.CaptionHeight = 14;
			this.cbFamilia.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.cbFamilia.ColumnCaptionHeight = 14;
			this.cbFamilia.ColumnFooterHeight = 14;
			this.cbFamilia.ContentHeight = 13;
			this.cbFamilia.DeadAreaBackColor = System.Drawing.Color.Empty;
			this.cbFamilia.EditorBackColor = System.Drawing.SystemColors.Window;
			this.cbFamilia.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.cbFamilia.EditorForeColor = System.Drawing.SystemColors.WindowText;
			this.cbFamilia.EditorHeight = 13;
			this.cbFamilia.Images.Add(((System.Drawing.Image)(resources.GetObject("cbFamilia.Images"))));
			this.cbFamilia.ItemHeight = 15;
			this.cbFamilia.Location = new System.Drawing.Point(143, 102);
			this.cbFamilia.MatchEntryTimeout = ((long)(2000));
			this.cbFamilia.MaxDropDownItems = ((short)(5));
			this.cbFamilia.MaxLength = 32767;
			this.cbFamilia.MouseCursor = System.Windows.Forms.Cursors.Default;
			this.cbFamilia.Name = "cbFamilia";
			this.cbFamilia.RowDivider.Color = System.Drawing.Color.DarkGray;
			this.cbFamilia.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
			this.cbFamilia.RowSubDividerColor = System.Drawing.Color.DarkGray;
			this.cbFamilia.Size = new System.Drawing.Size(156, 19);
			this.cbFamilia.TabIndex = 7;
			this.cbFamilia.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
			this.cbFamilia.PropBag = resources.GetString("cbFamilia.PropBag");
			// 
			// LblFamilia
			// 
			this.LblFamilia.AutoSize = true;
			this.LblFamilia.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblFamilia.Location = new System.Drawing.Point(99, 104);
			this.LblFamilia.Name = "LblFamilia";
			this.LblFamilia.Size = new System.Drawing.Size(41, 13);
			this.LblFamilia.TabIndex = 159;
			this.LblFamilia.Text = "Família";
			// 
			// cbGrupoProduto
			// 
			this.cbGrupoProduto.AddItemSeparator = ';';
			this.cbGrupoProduto.AutoCompletion = true;
			this.cbGrupoProduto.AutoDropDown = true;
			this.cbGrupoProduto.AutoSelect = true;
			this.cbGrupoProduto.AutoSize = false;
			this.cbGrupoProduto.Caption = "";
			this.cbGrupoProduto.CaptionHeight = 14;
			this.cbGrupoProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.cbGrupoProduto.ColumnCaptionHeight = 14;
			this.cbGrupoProduto.ColumnFooterHeight = 14;
			this.cbGrupoProduto.ContentHeight = 13;
			this.cbGrupoProduto.DeadAreaBackColor = System.Drawing.Color.Empty;
			this.cbGrupoProduto.EditorBackColor = System.Drawing.SystemColors.Window;
			this.cbGrupoProduto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.cbGrupoProduto.EditorForeColor = System.Drawing.SystemColors.WindowText;
			this.cbGrupoProduto.EditorHeight = 13;
			this.cbGrupoProduto.Images.Add(((System.Drawing.Image)(resources.GetObject("cbGrupoProduto.Images"))));
			this.cbGrupoProduto.ItemHeight = 15;
			this.cbGrupoProduto.Location = new System.Drawing.Point(143, 80);
			this.cbGrupoProduto.MatchEntryTimeout = ((long)(2000));
			this.cbGrupoProduto.MaxDropDownItems = ((short)(5));
			this.cbGrupoProduto.MaxLength = 32767;
			this.cbGrupoProduto.MouseCursor = System.Windows.Forms.Cursors.Default;
			this.cbGrupoProduto.Name = "cbGrupoProduto";
			this.cbGrupoProduto.RowDivider.Color = System.Drawing.Color.DarkGray;
			this.cbGrupoProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
			this.cbGrupoProduto.RowSubDividerColor = System.Drawing.Color.DarkGray;
			this.cbGrupoProduto.Size = new System.Drawing.Size(339, 19);
			this.cbGrupoProduto.TabIndex = 6;
			this.cbGrupoProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
			this.cbGrupoProduto.PropBag = resources.GetString("cbGrupoProduto.PropBag");
			// 
			// LblGrupo
			// 
			this.LblGrupo.AutoSize = true;
			this.LblGrupo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblGrupo.Location = new System.Drawing.Point(53, 83);
			this.LblGrupo.Name = "LblGrupo";
			this.LblGrupo.Size = new System.Drawing.Size(88, 13);
			this.LblGrupo.TabIndex = 157;
			this.LblGrupo.Text = "Grupo/sub-grupo";
			// 
			// cbFilial
			// 
			this.cbFilial.AddItemSeparator = ';';
			this.cbFilial.AutoCompletion = true;
			this.cbFilial.AutoDropDown = true;
			this.cbFilial.AutoSelect = true;
			this.cbFilial.AutoSize = false;
			this.cbFilial.Caption = "";
			this.cbFilial.CaptionHeight = 14;
			this.cbFilial.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.cbFilial.ColumnCaptionHeight = 14;
			this.cbFilial.ColumnFooterHeight = 14;
			this.cbFilial.ContentHeight = 13;
			this.cbFilial.DeadAreaBackColor = System.Drawing.Color.Empty;
			this.cbFilial.EditorBackColor = System.Drawing.SystemColors.Window;
			this.cbFilial.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.cbFilial.EditorForeColor = System.Drawing.SystemColors.WindowText;
			this.cbFilial.EditorHeight = 13;
			this.cbFilial.Images.Add(((System.Drawing.Image)(resources.GetObject("cbFilial.Images"))));
			this.cbFilial.ItemHeight = 15;
			this.cbFilial.Location = new System.Drawing.Point(143, 14);
			this.cbFilial.MatchEntryTimeout = ((long)(2000));
			this.cbFilial.MaxDropDownItems = ((short)(5));
			this.cbFilial.MaxLength = 32767;
			this.cbFilial.MouseCursor = System.Windows.Forms.Cursors.Default;
			this.cbFilial.Name = "cbFilial";
			this.cbFilial.RowDivider.Color = System.Drawing.Color.DarkGray;
			this.cbFilial.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
			this.cbFilial.RowSubDividerColor = System.Drawing.Color.DarkGray;
			this.cbFilial.Size = new System.Drawing.Size(339, 19);
			this.cbFilial.TabIndex = 5;
			this.cbFilial.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
			this.cbFilial.PropBag = resources.GetString("cbFilial.PropBag");
			// 
			// LblFilial
			// 
			this.LblFilial.AutoSize = true;
			this.LblFilial.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblFilial.Location = new System.Drawing.Point(93, 17);
			this.LblFilial.Name = "LblFilial";
			this.LblFilial.Size = new System.Drawing.Size(48, 13);
			this.LblFilial.TabIndex = 155;
			this.LblFilial.Text = "Filial/loja";
			// 
			// painelEstoque
			// 
			this.painelEstoque.BackColor = System.Drawing.Color.White;
			this.painelEstoque.Dock = System.Windows.Forms.DockStyle.Fill;
			this.painelEstoque.Location = new System.Drawing.Point(0, 147);
			this.painelEstoque.Name = "painelEstoque";
			this.painelEstoque.Size = new System.Drawing.Size(1172, 455);
			this.painelEstoque.TabIndex = 1;
			// 
			// painelRodape
			// 
			this.painelRodape.BackColor = System.Drawing.Color.White;
			this.painelRodape.Controls.Add(this.pictureBox1);
			this.painelRodape.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.painelRodape.Location = new System.Drawing.Point(0, 602);
			this.painelRodape.Name = "painelRodape";
			this.painelRodape.Size = new System.Drawing.Size(1172, 37);
			this.painelRodape.TabIndex = 2;
			// 
			// pictureBox1
			// 
			this.pictureBox1.Image = global::My.Resources.Resources.Carrinho;
			this.pictureBox1.Location = new System.Drawing.Point(900, 3);
			this.pictureBox1.Name = "pictureBox1";
			this.pictureBox1.Size = new System.Drawing.Size(41, 31);
			this.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.pictureBox1.TabIndex = 0;
			this.pictureBox1.TabStop = false;
			// 
			// LblProdutoConsultar
			// 
			this.LblProdutoConsultar.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblProdutoConsultar.Name = "LblProdutoConsultar";
			this.LblProdutoConsultar.Text = "Código do produto a consultar:";
			this.LblProdutoConsultar.Width = 181;
			// 
			// FormConsultaEstoque
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(1172, 639);
			this.Controls.Add(this.painelEstoque);
			this.Controls.Add(this.painelRodape);
			this.Controls.Add(this.painelCabecalho);
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.KeyPreview = true;
			this.Name = "FormConsultaEstoque";
			this.Text = "Consulta de estoque";
			this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
			this.Load += new System.EventHandler(this.FormConsultaEstoque_Load);
			this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.FormConsultaEstoque_KeyDown);
			this.painelCabecalho.ResumeLayout(false);
			this.painelCabecalho.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.cbContaCusto)).EndInit();
			this.groupBox1.ResumeLayout(false);
			this.groupBox1.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.cbMarcaConsulta)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbSubGrupo)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbGrupo)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbCusto)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbFornecedor)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbProdMin)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbTipoProduto)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.TxtCodigoProduto)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbEstoqueNegativo)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbEstoque)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.TxtParteNome)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbProduto)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbFamilia)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbGrupoProduto)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbFilial)).EndInit();
			this.painelRodape.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
			this.ResumeLayout(false);
		}
	}
}
