/*
 * Shows a lookup of order lots filtered by branch, product group, family, product, type, client,
 * order, lot and manufacturing date. On load it reads the session's company and branch, fills each
 * filter combo from an Oracle query with a catch-all entry preselected, and binds two grids to one
 * shared DataTable. Each Consultar click rebuilds a WHERE clause from the filters and refills that
 * same table, so the bound grids refresh without rebinding. InicializaFlex must run after
 * InitializeComponent because it docks the flex grid into a panel created there. The flex grid can
 * then be exported to an .xls file or printed with a preview.
 */
#pragma warning disable CS0168
#pragma warning disable 108
#pragma warning disable 114
#pragma warning disable CS0108
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Data.OracleClient;
using Telerik.WinControls.UI;
using ClasseBelvebex;
using ComboBelvebex;

namespace Belvebex
{
	public class FormConsultaPedidoLote : Form
    {
        public int CodigoEmpresa, CodigoFilial;
        public C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;
        /// <summary>
        /// Company and branch copied from the session on Load; every query filters by _empresa, and
        /// the title and print header also use _filial.
        /// </summary>
        private int _empresa, _filial;
        /// <summary>
        /// Holds the single "produtos_estoque" table; both grids are bound to it, and Preenche
        /// clears and refills it in place.
        /// </summary>
        readonly DataSet ds = new DataSet();
        /// <summary>
        /// Replaced on every Preenche call with the adapter returned for the freshly built query.
        /// </summary>
        OracleDataAdapter adapterEstoque;
        readonly SControle.SControle SControle = new SControle.SControle();
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEstoque;
        ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        /// <summary>
        /// Passed to Classe.CriaGrade when the second grid is built.
        /// </summary>
        public decimal MeuEstilo = 1;
        string Sessao = "";
        public string tituloConsultar = "";
        string tituloPrograma = "";
        C1.Win.C1FlexGrid.C1FlexGrid fg;
        /// <summary>
        /// Shared instance behind Default; it is set to null again when that form closes.
        /// </summary>
        static FormConsultaPedidoLote defaultInstance;
		private System.ComponentModel.IContainer components;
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
		private Label LblPartedoNome;
		private C1.Win.C1Input.C1TextBox TxtParteNome;
		private C1.Win.C1InputPanel.InputLabel LblProdutoConsultar;
		private Label LblEstoque;
		private C1.Win.C1Input.C1TextBox TxtCodigoProduto;
		private C1.Win.C1List.C1Combo cbTipoProduto;
		private Label LblTipoProduto;
		private C1.Win.C1Input.C1Button c1Button1;
		private SaveFileDialog DialogoBox;
		private C1.Win.C1Input.C1TextBox TxtLote;
		private C1.Win.C1Input.C1Button c1Button2;
		private DateTimePicker DataFinal_1;
		private Label label14;
		private Label label15;
		private DateTimePicker DataInicial_1;
        private C1.Win.C1Input.C1TextBox txtPedido;
        private Label label1;
        private C1.Win.C1List.C1Combo cbCliente;
        private Label label2;


		public static FormConsultaPedidoLote Default
		{
			// Creates the form lazily, so a closed Default is rebuilt on the next access instead
			// of handing back a disposed form.
			get
			{
				if (defaultInstance == null)
				{
					defaultInstance = new FormConsultaPedidoLote();
					defaultInstance.FormClosed += new FormClosedEventHandler(defaultInstance_FormClosed);
				}

				return defaultInstance;
			}
		}

		private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
		{
			defaultInstance = null;
		}

		public FormConsultaPedidoLote()
		{
			InitializeComponent();
			// The first form constructed while no default exists becomes the default, even when it
			// was made with new rather than through Default.
			if (defaultInstance == null)
			{
				defaultInstance = this;
            }
            // Runs after InitializeComponent because the grid is added to painelEstoque, which
            // only exists after that call.
            InicializaFlex();
        }

        private void InicializaFlex()
        {
            fg = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(this.fg)).BeginInit();
            this.SuspendLayout();
            // 
            // fg
            // 
            this.fg.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            this.fg.BackColor = System.Drawing.SystemColors.Window;
            this.fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fg.Location = new System.Drawing.Point(8, 32);
            this.fg.Name = "fg";
            this.fg.Size = new System.Drawing.Size(536, 280);
            this.fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHigh" +
        "light{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;" +
        "ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorks" +
        "pace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor" +
        ":White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackC" +
        "olor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;Fore" +
        "Color:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{" +
        "BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark" +
        ";ForeColor:Black;}\t");
            this.fg.TabIndex = 0;
            // Dock Fill overrides the Anchor, Location and Size set above, so the grid fills the
            // result panel.
            this.fg.Dock = DockStyle.Fill;
            this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            this.painelEstoque.Controls.Add(this.fg);
            ((System.ComponentModel.ISupportInitialize)(this.fg)).EndInit();
            this.ResumeLayout(false);
        }



		private void FormConsultaEstoque_Load(object sender, EventArgs e)
        {
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            // The footer panel is hidden, which leaves the results panel to fill the space below
            // the filter header.
            painelRodape.Visible = false;
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;
            string nomeEmpresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
            tituloPrograma = Belvebex.Default.DescricaoPrograma;
            Text = tituloPrograma + " - " + nomeEmpresa;
            // Lists the company/branch pairs the current user may access within the current
            // company. The code is zero-padded to three plus three digits, so company 1 and branch
            // 2 become "001002"; Preenche later splits it with Substring(0,3) and Substring(3,3).
            var select = "select to_char(lpad(b.empresa,3,'0')||lpad(b.filial,3,'0')) codigo_empresa,  b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a,  sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " + BelvebexConecta.Default.CodigoUsuario;
            select += " and b.empresa = " + _empresa;
            // Adds the "000000" catch-all; Preenche parses its company part as 0 and adds no
            // branch filter.
            select += " union all select '000000' codigo_empresa, 'Todas' nome_empresa from dual ";
            select += " order by 2 ";
            Belvebex.Default.PreencherC1Combo(cbFilial, "codigo_empresa", "nome_empresa", select);
            cbFilial.SelectedValue = "000000";
            // preenche grupo
            select = "select rpad(a.codigo,4,' ')||rpad(b.sub_grupo,4,' ') codigo, a.nome||' / '||b.nome descricao  from admm_grupo a, admm_sub_grupo b  where a.empresa = b.empresa  and a.codigo = b.grupo  and a.empresa = " + _empresa + " union all select '00000000' codigo, 'Todos' descricao from dual  order by 2";
            Belvebex.Default.PreencherC1Combo(cbGrupoProduto, "codigo", "descricao", select);
            cbGrupoProduto.SelectedValue = "00000000";
            // preenche família
            select = "select codigo, nome from admm_familia_produto  where empresa = " + _empresa + " union all select -1 codigo, 'Todas' nome from dual  order by nome";
            Belvebex.Default.PreencherC1Combo(cbFamilia, "codigo", "nome", select);
            // The catch-all family has code -1, and Preenche compares the selected value's text
            // with "-1" to skip this filter.
            cbFamilia.SelectedValue = "-1";
            // preenche produto 
            select = "select produto, desc_produto from v_enge_produto_cadastro a where a.empresa = " + _empresa;
            select += " union all select '-1' produto, 'Todos' desc_produto from dual ";
            select += " order by 2 ";
            Belvebex.Default.PreencherC1Combo(cbProduto, "produto", "desc_produto", select);
            cbProduto.SelectedValue = "-1";
            // preenche tipo de produto 
            select = "select codigo, descricao from enge_produto_tipo";
            select += " union all select '-1' codigo, 'Todos os tipos' descricao from dual ";
            select += " order by 2 ";
            Belvebex.Default.PreencherC1Combo(cbTipoProduto, "codigo", "descricao", select);
            cbTipoProduto.SelectedValue = "-1";
            // preenche cliente 
            select = " select codigo, decode(nome,null,nome_fantasia,nome)||' ('||codigo||')' descricao  from v_coml_cliente  where baixa is null  union all  select -1 codigo, 'Todos os clientes' nome from dual  order by 2";
            Belvebex.Default.PreencherC1Combo(cbCliente, "codigo", "descricao", select);
            cbCliente.SelectedValue = "-1";
            // preenche datas
            DataInicial_1.Text = System.DateTime.Now.AddDays(-(System.DateTime.Now.Day - 1)).ToShortDateString();
            // From the first of the month, adding one month and subtracting one day gives the last
            // day of the current month, whatever its length.
            DataFinal_1.Text = System.DateTime.Now.AddDays(-(System.DateTime.Now.Day - 1)).AddMonths(1).AddDays(-1).ToShortDateString();
            // preenche grid
            c1TDBGridEstoque = Classe.CriaGrade(MeuEstilo);
            // Runs the query with the placeholder product clause so the table and its columns
            // exist before both grids are bound to it.
            Preenche(false);
            c1TDBGridEstoque.AllowAddNew = false;
            c1TDBGridEstoque.AllowDelete = false;
            c1TDBGridEstoque.AllowUpdate = false;
            c1TDBGridEstoque.ExtendRightColumn = true;
            c1TDBGridEstoque.DataSource = ds.Tables["produtos_estoque"];
            // preenche flex
            // zera todos objetos do flex
            fg.Tree.Clear();
            fg.Clear();
            // solta
            fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictAll;
            // seleciona uma linha e não uma célula por vez
            fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            // corrige o tamanho
            fg.Cols[0].Width = fg.Cols.DefaultSize * 1 / 4;
            // muda o modo da árvore
            fg.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Symbols;
            // tipo de borda
            fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised;
            fg.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            // cria estilos
            fg.Styles.Add("Vermelho").ForeColor = System.Drawing.Color.Red;
            fg.Styles.Add("Azul").ForeColor = System.Drawing.Color.Blue;
            fg.Styles.Add("Branco2").BackColor = System.Drawing.Color.White;
            fg.Styles.Add("Azul2").BackColor = System.Drawing.Color.LightCyan;

            // estilos alternados
            fg.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw;
            // OwnerDraw mode is what makes the grid raise OwnerDrawCell for every cell, which is
            // where the alternating row colours come from.
            fg.OwnerDrawCell += new C1.Win.C1FlexGrid.OwnerDrawCellEventHandler(_flex_OwnerDrawCell);

            // tipo visual
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue;
            // preenche flex
            fg.DataSource = ds.Tables["produtos_estoque"];
            // The tree symbols are drawn in the first data column, the product code.
            fg.Tree.Column = 1;
            fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fg.AllowAddNew = false;
            fg.AllowDelete = false;
            // Header captions follow the column order of the SELECT in Preenche: product,
            // description, order, client, lot, manufacturing date and count. A change to that
            // select list must be mirrored here.
            fg[0, 1] = "Produto";
            fg[0, 2] = "Descrição";
            fg[0, 3] = "Pedido";
            fg[0, 4] = "Cliente";
            fg[0, 5] = "Lote";
            fg[0, 6] = "Data Fabricação";
            fg[0, 7] = "Qtde";
            fg.AllowEditing = false;

        }


        private void _flex_OwnerDrawCell(object sender, C1.Win.C1FlexGrid.OwnerDrawCellEventArgs e)
        {
            // Row 0 is the header row and keeps its fixed style. Data rows alternate: even rows
            // use white "Branco2" and odd rows use light cyan "Azul2".
            if (e.Row > 0)
            {
                for (int i = 1; i < fg.Rows.Count; i++)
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




        private void c1TDBGridEstoque_FetchCellStyle(object sender, C1.Win.C1TrueDBGrid.FetchCellStyleEventArgs e)
        {
            C1.Win.C1TrueDBGrid.Style style = new C1.Win.C1TrueDBGrid.Style();
            var font = new Font(style.Font, FontStyle.Bold);
        }
		/// <summary>
		/// Preenche dataset general
		/// </summary>
		void Preenche(bool controle)
        {
            // limpa dataset
            string query = "";
            // cria clausulas
            string clausula = "";
            try
            {
                // On the first call the table does not exist yet, so the exception is swallowed.
                // Later calls empty it so Fill does not append to the previous result.
                ds.Tables["produtos_estoque"].Clear();
            }
            catch { }
            // With false, the Load call uses a fixed product-code clause in place of the combo and
            // text filters. The type, order and date filters below are still added in both cases.
            if (!controle)
            {
                clausula = "and a.produto = '----0000000'";
            }
            else
            {
                // Each filter has its own try block, so an exception in one (a null SelectedValue,
                // or a value too short for Substring) drops only that filter.
                try
                {
                    int codigoEmpresa = int.Parse(cbFilial.SelectedValue.ToString().Substring(0, 3));
                    int codigoFilial = int.Parse(cbFilial.SelectedValue.ToString().Substring(3, 3));
                    // A selected branch still keeps rows whose filial is null.
                    if (codigoEmpresa != 0) clausula = clausula + " and (a.filial is null or a.filial = " + codigoFilial + ")";
                }
                catch { }
                try
                {
                    if (cbFamilia.SelectedValue.ToString() != "-1") clausula = clausula + " and b.familia_produto = " + cbFamilia.SelectedValue;
                }
                catch { }
                try
                {
                    if (cbCliente.SelectedValue.ToString() != "-1") clausula = clausula + " and d.cliente = " + cbCliente.SelectedValue;
                }
                catch { }
                try
                {
                    if (cbGrupoProduto.SelectedValue.ToString() != "00000000") clausula = clausula + " and b.grupo = '" + cbGrupoProduto.SelectedValue.ToString().Substring(0, 4).Trim() + "' and b.sub_grupo = '" + cbGrupoProduto.SelectedValue.ToString().Substring(4, 4).Trim() + "'";
                }
                catch { }
                // nome do produto
                try
                {
                    // Text typed in the part-of-name box takes precedence, so the product combo is
                    // ignored whenever that box is not empty. Single quotes are doubled so the
                    // typed text stays inside the SQL literal.
                    if (TxtParteNome.Text.Length > 0)
                        clausula = clausula + " and upper(b.desc_produto) like('%" + TxtParteNome.Text.ToUpper().Replace("'", "''") + "%')";
                    else
                        if (cbProduto.SelectedValue.ToString() != "-1") clausula = clausula + " and upper(b.produto) = '" + cbProduto.SelectedValue.ToString().ToUpper().Replace("'", "''") +"'";
                }
                catch { }
                // lote
                try
                {
                    if (TxtLote.Text.Length > 0) clausula = clausula + " and a.lote = '" + TxtLote.Text.Replace("'", "''") + "' ";
                }
                catch { }

            }
            try
            {
                if (cbTipoProduto.SelectedValue.ToString() != "-1") clausula = clausula + " and b.tipo_produto = '" + cbTipoProduto.SelectedValue + "'";
            }
            catch { }
            try
            {
                if (txtPedido.Text.Length > 0) clausula = clausula + " and a.pedido = '" + txtPedido.Text.Replace("'", "''") + "' ";
            }
            catch { }
            // The pickers' short-date text goes into the literals unchanged, so the database's
            // implicit date conversion must accept that format. trunc drops the time so the whole
            // final day is included.
            clausula = clausula + " and trunc(a.data_fabricacao) between '" + DataInicial_1.Text + "' and '" + DataFinal_1.Text + "'";
            // select principal
            query = "SELECT a.produto, b.desc_produto||' - '||b.desc_cor descricao, a.pedido, e.nome||' ('||e.codigo||')' cliente, a.lote, a.data_fabricacao, count(*) qtde " +
                    "FROM coml_pedido_lote a, v_enge_produto_cadastro b, coml_pedido d, v_coml_cliente e  " +
                    "where a.empresa = b.empresa  and b.produto = a.produto  and a.empresa = " + _empresa + 
                    "  and d.empresa = a.empresa  and d.filial = a.filial  and d.pedido = a.pedido  and e.codigo = d.cliente " + clausula +
                    " group by a.produto, b.desc_produto||' - '||b.desc_cor, a.pedido, e.nome||' ('||e.codigo||')', a.lote,  a.data_fabricacao  order by 1, a.data_fabricacao, a.lote";

            adapterEstoque = SControle.SQL_CONSULTA(Sessao, query);
            // Fill writes into the table the grids are already bound to, so the new rows show up
            // without any rebinding.
            adapterEstoque.Fill(ds, "produtos_estoque");
        }


        /// <summary>
        /// Filtra casdastro
        /// </summary>
        private void BtConsultar_Click(object sender, EventArgs e)
        {
            // Runs the query with every filter taken from the header controls.
            Preenche(true);
        }

        /// <summary>
        /// Seleciona o produto
        /// </summary>
        private void TxtCodigoProduto_Validating(object sender, CancelEventArgs e)
        {
            try
            {
                if (TxtCodigoProduto.Text.Length > 0)
                {
                    // Selecting by value and then reading Text works as a lookup. If the typed
                    // code matches no item, Text stays empty, and the combo is reset to "-1" (all
                    // products) and the box cleared.
                    cbProduto.SelectedValue = TxtCodigoProduto.Text;
                    if (cbProduto.Text.Length == 0)
                    {
                        MessageBox.Show("Código de produto não existe.");
                        cbProduto.SelectedValue = "-1";
                        TxtCodigoProduto.Text = "";
                    }
                }
            }
            catch { }
        }


        /// <summary>
        /// Permite seleção da linha
        /// </summary>
        private void FormConsultaEstoque_KeyDown(object sender, KeyEventArgs e)
        {
            // KeyPreview is on, so the form sees Enter before the focused control.
            Form form = (Form)sender;
            if (e.KeyCode == Keys.Return)
            {
                // Enter moves focus forward like Tab, but with tabStopOnly false it also reaches
                // controls without a tab stop, and it wraps around at the end.
                SelectNextControl(form.ActiveControl, true, false, true, true);
            }

        }


        private void c1Button1_Click(object sender, EventArgs e)
        {

            try
            {
                DialogoBox.FileName = "Rel2174.xls";
                DialogoBox.Filter = "Arquivos de Excel |*.xls";
                if (DialogoBox.ShowDialog() == DialogResult.OK)
                {
                    if (DialogoBox.FileName.Length > 0)
                    {
                        this.Cursor = Cursors.WaitCursor;
                        // IncludeFixedCells writes the header row, so the sheet carries the column
                        // captions set on Load.
                        fg.SaveExcel(DialogoBox.FileName, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells);
                        this.Cursor = Cursors.Default;
                        MessageBox.Show("Planilha exportada com sucesso");
                    }
                }
            }
            catch
            {
                MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
            }

        }

        private void c1Button2_Click(object sender, EventArgs e)
        {
            // The printout is scaled to one page width and opened in a preview dialog before
            // printing.
            C1.Win.C1FlexGrid.PrintGridFlags printFlags = C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth | C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog;
            fg.PrintParameters.HeaderFont = new System.Drawing.Font("Arial Narrow", 6f, System.Drawing.FontStyle.Bold);
            fg.PrintParameters.FooterFont = new System.Drawing.Font("Arial Narrow", 6f, System.Drawing.FontStyle.Italic);
            string empresa = "";
            // Re-reads the company display name as fantasia(empresa/filial) for the printed
            // header.
            empresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
            // Tab characters split the header and footer into aligned sections, and {0} and {1}
            // are filled with the page number and page count.
            fg.PrintGrid("rel2174", printFlags, empresa + "  [2174] Relatório de Lotes por Pedido \t\tImpresso em: " + Convert.ToDateTime(System.DateTime.Now), "\t - Página {0} de {1}\tBelvebex Tecnologia");
        }




        #region Codigo gerado pelo designer


        protected override void Dispose(bool disposing)
		{
			// Managed components are released only on an explicit Dispose, not from the finalizer
			// path.
			if (disposing)
			{
				if (components != null)
					components.Dispose();
			}
			base.Dispose(disposing);
		}
		/// <summary>
		/// OBRIGATRIO para suporte do Designer - no modifique
		/// o contedo deste mtodo com o editor de cdigo.
		/// </summary>
		private void InitializeComponent()
		{
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormConsultaPedidoLote));
            this.painelCabecalho = new System.Windows.Forms.Panel();
            this.cbCliente = new C1.Win.C1List.C1Combo();
            this.label2 = new System.Windows.Forms.Label();
            this.txtPedido = new C1.Win.C1Input.C1TextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.DataFinal_1 = new System.Windows.Forms.DateTimePicker();
            this.label14 = new System.Windows.Forms.Label();
            this.label15 = new System.Windows.Forms.Label();
            this.DataInicial_1 = new System.Windows.Forms.DateTimePicker();
            this.c1Button2 = new C1.Win.C1Input.C1Button();
            this.TxtLote = new C1.Win.C1Input.C1TextBox();
            this.c1Button1 = new C1.Win.C1Input.C1Button();
            this.cbTipoProduto = new C1.Win.C1List.C1Combo();
            this.LblTipoProduto = new System.Windows.Forms.Label();
            this.TxtCodigoProduto = new C1.Win.C1Input.C1TextBox();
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
            this.LblProdutoConsultar = new C1.Win.C1InputPanel.InputLabel();
            this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
            this.painelCabecalho.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbCliente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtPedido)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtLote)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTipoProduto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCodigoProduto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtParteNome)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFamilia)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbGrupoProduto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFilial)).BeginInit();
            this.SuspendLayout();
            // 
            // painelCabecalho
            // 
            this.painelCabecalho.BackColor = System.Drawing.Color.White;
            this.painelCabecalho.Controls.Add(this.cbCliente);
            this.painelCabecalho.Controls.Add(this.label2);
            this.painelCabecalho.Controls.Add(this.txtPedido);
            this.painelCabecalho.Controls.Add(this.label1);
            this.painelCabecalho.Controls.Add(this.DataFinal_1);
            this.painelCabecalho.Controls.Add(this.label14);
            this.painelCabecalho.Controls.Add(this.label15);
            this.painelCabecalho.Controls.Add(this.DataInicial_1);
            this.painelCabecalho.Controls.Add(this.c1Button2);
            this.painelCabecalho.Controls.Add(this.TxtLote);
            this.painelCabecalho.Controls.Add(this.c1Button1);
            this.painelCabecalho.Controls.Add(this.cbTipoProduto);
            this.painelCabecalho.Controls.Add(this.LblTipoProduto);
            this.painelCabecalho.Controls.Add(this.TxtCodigoProduto);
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
            this.painelCabecalho.Size = new System.Drawing.Size(1191, 101);
            this.painelCabecalho.TabIndex = 0;
            // 
            // cbCliente
            // 
            this.cbCliente.AddItemSeparator = ';';
            this.cbCliente.AutoCompletion = true;
            this.cbCliente.AutoDropDown = true;
            this.cbCliente.AutoSelect = true;
            this.cbCliente.AutoSize = false;
            this.cbCliente.Caption = "";
            this.cbCliente.CaptionHeight = 14;
            this.cbCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbCliente.ColumnCaptionHeight = 14;
            this.cbCliente.ColumnFooterHeight = 14;
            this.cbCliente.ContentHeight = 12;
            this.cbCliente.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbCliente.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbCliente.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbCliente.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbCliente.EditorHeight = 12;
            this.cbCliente.Images.Add(((System.Drawing.Image)(resources.GetObject("cbCliente.Images"))));
            this.cbCliente.ItemHeight = 15;
            this.cbCliente.Location = new System.Drawing.Point(555, 78);
            this.cbCliente.MatchEntryTimeout = ((long)(2000));
            this.cbCliente.MaxDropDownItems = ((short)(5));
            this.cbCliente.MaxLength = 32767;
            this.cbCliente.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbCliente.Name = "cbCliente";
            this.cbCliente.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbCliente.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbCliente.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbCliente.Size = new System.Drawing.Size(282, 18);
            this.cbCliente.TabIndex = 188;
            this.cbCliente.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Blue;
            this.cbCliente.PropBag = resources.GetString("cbCliente.PropBag");
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(510, 78);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(39, 13);
            this.label2.TabIndex = 189;
            this.label2.Text = "Cliente";
            // 
            // txtPedido
            // 
            this.txtPedido.BackColor = System.Drawing.Color.White;
            this.txtPedido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtPedido.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.txtPedido.Location = new System.Drawing.Point(733, 57);
            this.txtPedido.MaxLength = 50;
            this.txtPedido.Name = "txtPedido";
            this.txtPedido.Size = new System.Drawing.Size(104, 18);
            this.txtPedido.TabIndex = 187;
            this.txtPedido.Tag = null;
            this.txtPedido.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(690, 57);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(40, 13);
            this.label1.TabIndex = 186;
            this.label1.Text = "Pedido";
            // 
            // DataFinal_1
            // 
            this.DataFinal_1.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.DataFinal_1.Location = new System.Drawing.Point(1034, 32);
            this.DataFinal_1.Name = "DataFinal_1";
            this.DataFinal_1.Size = new System.Drawing.Size(104, 20);
            this.DataFinal_1.TabIndex = 184;
            // 
            // label14
            // 
            this.label14.AutoSize = true;
            this.label14.BackColor = System.Drawing.Color.White;
            this.label14.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label14.Location = new System.Drawing.Point(1017, 35);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(13, 13);
            this.label14.TabIndex = 185;
            this.label14.Text = "à";
            // 
            // label15
            // 
            this.label15.AutoSize = true;
            this.label15.BackColor = System.Drawing.Color.White;
            this.label15.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label15.Location = new System.Drawing.Point(858, 35);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(45, 13);
            this.label15.TabIndex = 182;
            this.label15.Text = "Período";
            // 
            // DataInicial_1
            // 
            this.DataInicial_1.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.DataInicial_1.Location = new System.Drawing.Point(909, 32);
            this.DataInicial_1.Name = "DataInicial_1";
            this.DataInicial_1.Size = new System.Drawing.Size(104, 20);
            this.DataInicial_1.TabIndex = 183;
            // 
            // c1Button2
            // 
            this.c1Button2.Image = global::My.Resources.Resources.printer;
            this.c1Button2.Location = new System.Drawing.Point(1067, 58);
            this.c1Button2.Name = "c1Button2";
            this.c1Button2.Size = new System.Drawing.Size(48, 37);
            this.c1Button2.TabIndex = 173;
            this.c1Button2.UseVisualStyleBackColor = true;
            this.c1Button2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
            this.c1Button2.Click += new System.EventHandler(this.c1Button2_Click);
            // 
            // TxtLote
            // 
            this.TxtLote.BackColor = System.Drawing.Color.White;
            this.TxtLote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtLote.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtLote.Location = new System.Drawing.Point(555, 57);
            this.TxtLote.MaxLength = 50;
            this.TxtLote.Name = "TxtLote";
            this.TxtLote.Size = new System.Drawing.Size(129, 18);
            this.TxtLote.TabIndex = 172;
            this.TxtLote.Tag = null;
            this.TxtLote.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // c1Button1
            // 
            this.c1Button1.Image = global::My.Resources.Resources.office2007__12_;
            this.c1Button1.Location = new System.Drawing.Point(1013, 58);
            this.c1Button1.Name = "c1Button1";
            this.c1Button1.Size = new System.Drawing.Size(48, 37);
            this.c1Button1.TabIndex = 171;
            this.c1Button1.UseVisualStyleBackColor = true;
            this.c1Button1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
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
            this.cbTipoProduto.ContentHeight = 12;
            this.cbTipoProduto.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbTipoProduto.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbTipoProduto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbTipoProduto.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbTipoProduto.EditorHeight = 12;
            this.cbTipoProduto.Images.Add(((System.Drawing.Image)(resources.GetObject("cbTipoProduto.Images"))));
            this.cbTipoProduto.ItemHeight = 15;
            this.cbTipoProduto.Location = new System.Drawing.Point(142, 77);
            this.cbTipoProduto.MatchEntryTimeout = ((long)(2000));
            this.cbTipoProduto.MaxDropDownItems = ((short)(5));
            this.cbTipoProduto.MaxLength = 32767;
            this.cbTipoProduto.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbTipoProduto.Name = "cbTipoProduto";
            this.cbTipoProduto.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbTipoProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbTipoProduto.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbTipoProduto.Size = new System.Drawing.Size(278, 18);
            this.cbTipoProduto.TabIndex = 169;
            this.cbTipoProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Blue;
            this.cbTipoProduto.PropBag = resources.GetString("cbTipoProduto.PropBag");
            // 
            // LblTipoProduto
            // 
            this.LblTipoProduto.AutoSize = true;
            this.LblTipoProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblTipoProduto.Location = new System.Drawing.Point(59, 77);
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
            this.TxtCodigoProduto.Location = new System.Drawing.Point(469, 15);
            this.TxtCodigoProduto.MaxLength = 10;
            this.TxtCodigoProduto.Name = "TxtCodigoProduto";
            this.TxtCodigoProduto.Size = new System.Drawing.Size(84, 18);
            this.TxtCodigoProduto.TabIndex = 0;
            this.TxtCodigoProduto.Tag = null;
            this.TxtCodigoProduto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TxtCodigoProduto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
            this.TxtCodigoProduto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
            this.TxtCodigoProduto.Validating += new System.ComponentModel.CancelEventHandler(this.TxtCodigoProduto_Validating);
            // 
            // LblEstoque
            // 
            this.LblEstoque.AutoSize = true;
            this.LblEstoque.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblEstoque.Location = new System.Drawing.Point(521, 57);
            this.LblEstoque.Name = "LblEstoque";
            this.LblEstoque.Size = new System.Drawing.Size(28, 13);
            this.LblEstoque.TabIndex = 166;
            this.LblEstoque.Text = "Lote";
            // 
            // LblPartedoNome
            // 
            this.LblPartedoNome.AutoSize = true;
            this.LblPartedoNome.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblPartedoNome.Location = new System.Drawing.Point(422, 38);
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
            this.TxtParteNome.Location = new System.Drawing.Point(555, 36);
            this.TxtParteNome.MaxLength = 50;
            this.TxtParteNome.Name = "TxtParteNome";
            this.TxtParteNome.Size = new System.Drawing.Size(282, 18);
            this.TxtParteNome.TabIndex = 2;
            this.TxtParteNome.Tag = null;
            this.TxtParteNome.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // BtConsultar
            // 
            this.BtConsultar.Location = new System.Drawing.Point(909, 58);
            this.BtConsultar.Name = "BtConsultar";
            this.BtConsultar.Size = new System.Drawing.Size(98, 37);
            this.BtConsultar.TabIndex = 3;
            this.BtConsultar.Text = "Consultar";
            this.BtConsultar.UseVisualStyleBackColor = true;
            this.BtConsultar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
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
            this.cbProduto.ContentHeight = 12;
            this.cbProduto.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbProduto.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbProduto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbProduto.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbProduto.EditorHeight = 12;
            this.cbProduto.Images.Add(((System.Drawing.Image)(resources.GetObject("cbProduto.Images"))));
            this.cbProduto.ItemHeight = 15;
            this.cbProduto.Location = new System.Drawing.Point(555, 15);
            this.cbProduto.MatchEntryTimeout = ((long)(2000));
            this.cbProduto.MaxDropDownItems = ((short)(5));
            this.cbProduto.MaxLength = 32767;
            this.cbProduto.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbProduto.Name = "cbProduto";
            this.cbProduto.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbProduto.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbProduto.Size = new System.Drawing.Size(282, 18);
            this.cbProduto.TabIndex = 1;
            this.cbProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Blue;
            this.cbProduto.PropBag = resources.GetString("cbProduto.PropBag");
            // 
            // LblProduto
            // 
            this.LblProduto.AutoSize = true;
            this.LblProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblProduto.Location = new System.Drawing.Point(423, 17);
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
            this.cbFamilia.ContentHeight = 12;
            this.cbFamilia.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbFamilia.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbFamilia.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbFamilia.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbFamilia.EditorHeight = 12;
            this.cbFamilia.Images.Add(((System.Drawing.Image)(resources.GetObject("cbFamilia.Images"))));
            this.cbFamilia.ItemHeight = 15;
            this.cbFamilia.Location = new System.Drawing.Point(143, 56);
            this.cbFamilia.MatchEntryTimeout = ((long)(2000));
            this.cbFamilia.MaxDropDownItems = ((short)(5));
            this.cbFamilia.MaxLength = 32767;
            this.cbFamilia.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbFamilia.Name = "cbFamilia";
            this.cbFamilia.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbFamilia.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbFamilia.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbFamilia.Size = new System.Drawing.Size(277, 18);
            this.cbFamilia.TabIndex = 7;
            this.cbFamilia.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Blue;
            this.cbFamilia.PropBag = resources.GetString("cbFamilia.PropBag");
            // 
            // LblFamilia
            // 
            this.LblFamilia.AutoSize = true;
            this.LblFamilia.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblFamilia.Location = new System.Drawing.Point(99, 58);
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
            this.cbGrupoProduto.ContentHeight = 12;
            this.cbGrupoProduto.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbGrupoProduto.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbGrupoProduto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbGrupoProduto.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbGrupoProduto.EditorHeight = 12;
            this.cbGrupoProduto.Images.Add(((System.Drawing.Image)(resources.GetObject("cbGrupoProduto.Images"))));
            this.cbGrupoProduto.ItemHeight = 15;
            this.cbGrupoProduto.Location = new System.Drawing.Point(143, 35);
            this.cbGrupoProduto.MatchEntryTimeout = ((long)(2000));
            this.cbGrupoProduto.MaxDropDownItems = ((short)(5));
            this.cbGrupoProduto.MaxLength = 32767;
            this.cbGrupoProduto.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbGrupoProduto.Name = "cbGrupoProduto";
            this.cbGrupoProduto.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbGrupoProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbGrupoProduto.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbGrupoProduto.Size = new System.Drawing.Size(277, 18);
            this.cbGrupoProduto.TabIndex = 6;
            this.cbGrupoProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Blue;
            this.cbGrupoProduto.PropBag = resources.GetString("cbGrupoProduto.PropBag");
            // 
            // LblGrupo
            // 
            this.LblGrupo.AutoSize = true;
            this.LblGrupo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblGrupo.Location = new System.Drawing.Point(53, 37);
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
            this.cbFilial.ContentHeight = 12;
            this.cbFilial.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbFilial.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbFilial.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbFilial.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbFilial.EditorHeight = 12;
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
            this.cbFilial.Size = new System.Drawing.Size(277, 18);
            this.cbFilial.TabIndex = 5;
            this.cbFilial.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Blue;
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
            this.painelEstoque.Location = new System.Drawing.Point(0, 101);
            this.painelEstoque.Name = "painelEstoque";
            this.painelEstoque.Size = new System.Drawing.Size(1191, 501);
            this.painelEstoque.TabIndex = 1;
            // 
            // painelRodape
            // 
            this.painelRodape.BackColor = System.Drawing.Color.White;
            this.painelRodape.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.painelRodape.Location = new System.Drawing.Point(0, 602);
            this.painelRodape.Name = "painelRodape";
            this.painelRodape.Size = new System.Drawing.Size(1191, 37);
            this.painelRodape.TabIndex = 2;
            // 
            // LblProdutoConsultar
            // 
            this.LblProdutoConsultar.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblProdutoConsultar.Name = "LblProdutoConsultar";
            this.LblProdutoConsultar.Text = "Código do produto a consultar:";
            this.LblProdutoConsultar.Width = 181;
            // 
            // FormConsultaPedidoLote
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1191, 639);
            this.Controls.Add(this.painelEstoque);
            this.Controls.Add(this.painelRodape);
            this.Controls.Add(this.painelCabecalho);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.Name = "FormConsultaPedidoLote";
            this.Text = "Consulta de estoque por Lote";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FormConsultaEstoque_Load);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.FormConsultaEstoque_KeyDown);
            this.painelCabecalho.ResumeLayout(false);
            this.painelCabecalho.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbCliente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtPedido)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtLote)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTipoProduto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCodigoProduto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtParteNome)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFamilia)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbGrupoProduto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFilial)).EndInit();
            this.ResumeLayout(false);

		}

		#endregion
	}
}
