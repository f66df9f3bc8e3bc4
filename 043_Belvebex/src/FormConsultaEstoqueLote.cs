/*
 * Shows stock broken down by lot for the session's company, filtered by branch, group, sub-group,
 * family, product, product type, lot code and a validity date range. On load it fills each filter
 * combo from an SQL lookup, adds a catch-all entry (codes "000000", "00000000" or "-1"), and runs
 * a first restricted query so the DataSet table "produtos_estoque" exists before both grids are
 * bound to it. Preenche turns the filters into WHERE fragments and refills that same table. The
 * FlexGrid fg, built in code inside painelEstoque, is the grid configured for display, Excel
 * export and printing. The static Default property keeps a single shared instance that is released
 * when the form closes.
 */
#region  Imports Statements .................................................
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Data.SqlClient;
using System.Data.OleDb;
using System.Data.OracleClient;
using C1.Win.C1TrueDBGrid;
using C1.Win.C1Input;
using Telerik.WinControls.UI;
using Telerik.WinControls.Data;
using Telerik.WinControls.Primitives;
#endregion


namespace Belvebex
{
    // Herda de Form
    public class FormConsultaEstoqueLote : Form
    {
        /// <summary>
        /// InicializaFlex has to run after InitializeComponent, because it adds fg to
        /// painelEstoque, which InitializeComponent creates; Load then configures fg and would fail
        /// if it were still null.
        /// </summary>
        public FormConsultaEstoqueLote()
        {
            // Esta chamada é exigida pelo Code Designer.
            InitializeComponent();

            // Adicione qualquer inicialização após a chamada de InitializeComponent().
            if (defaultInstance == null)
            {
                // The first instance built becomes the shared one returned by Default; later
                // instances are not registered.
                defaultInstance = this;
                // Clearing the static reference on close makes the next Default access build a new
                // form instead of returning the closed one.
                FormClosed += defaultInstance_FormClosed;
            }

            InicializaFlex();
        }



        /// <summary>
        /// Supplies SQL_CONSULTA, which Preenche uses to get the adapter that fills ds for a
        /// session and SQL text.
        /// </summary>
        private readonly SControle.SControle SControle = new SControle.SControle();
        /// <summary>
        /// Holds the table "produtos_estoque" that both grids bind to; Preenche clears and refills
        /// this one table rather than replacing it, so the bindings stay attached.
        /// </summary>
        private readonly DataSet ds = new DataSet();
        private ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        /// <summary>
        /// Given the session in Load, then used for single-value lookups (DBRetornaValor) and to
        /// create the TrueDBGrid.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// Style code passed to Classe.CriaGrade when the TrueDBGrid is created.
        /// </summary>
        public decimal MeuEstilo = 1;
        /// <summary>
        /// Empty until Load copies the connection's session; Preenche passes it to SQL_CONSULTA, so
        /// queries depend on Load having run.
        /// </summary>
        private string Sessao = "";
        public string tituloConsultar = "";
        private string tituloPrograma = "";

        public int CodigoEmpresa;
        public int CodigoFilial;
        public C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;
        /// <summary>
        /// Set in Load from the connection; _empresa restricts every lookup and the main query,
        /// while _filial is used only for the company name in the title and the print header.
        /// </summary>
        private int _empresa;
        private int _filial;
        /// <summary>
        /// Replaced by a new adapter on every Preenche call.
        /// </summary>
        private System.Data.OracleClient.OracleDataAdapter adapterEstoque;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEstoque;
        /// <summary>
        /// Created in InicializaFlex rather than by the designer, so it does not appear in
        /// InitializeComponent.
        /// </summary>
        private C1.Win.C1FlexGrid.C1FlexGrid fg;


        #region "|======= UPGRADE =======|"
        private static FormConsultaEstoqueLote defaultInstance;

        /// <summary>
        /// Lazily creates the shared instance on first access and returns the same form until it is
        /// closed.
        /// </summary>
        public static FormConsultaEstoqueLote Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new FormConsultaEstoqueLote();
                    defaultInstance.FormClosed += defaultInstance_FormClosed;
                }

                return defaultInstance;
            }
        }

        /// <summary>
        /// Static, so it ignores sender and always clears the single shared reference.
        /// </summary>
        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            defaultInstance = null;
        }
        #endregion


        #region "-------------------- Início do Código ---------------------"

        /// <summary>
        /// Builds the FlexGrid in code; BeginInit/EndInit and Suspend/ResumeLayout group the
        /// property changes so the grid is laid out once when they finish.
        /// </summary>
        private void InicializaFlex()
        {
            this.fg = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(this.fg)).BeginInit();
            this.SuspendLayout();
            // 
            // fg
            // 
            this.fg.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.fg.BackColor = System.Drawing.SystemColors.Window;
            this.fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fg.Location = new System.Drawing.Point(8, 32);
            this.fg.Name = "fg";
            this.fg.Size = new System.Drawing.Size(536, 280);
            // Named cell styles in the grid's text format, one definition per tab-separated entry.
            this.fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\t" +
                    "Highlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highli" +
                    "ght;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppW" +
                    "orkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeCo" +
                    "lor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{Bac" +
                    "kColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;For" +
                    "eColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{B" +
                    "ackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;F" +
                    "oreColor:Black;}\t");
            this.fg.TabIndex = 0;
            // Dock Fill takes precedence over the Anchor, Location and Size set above, so the grid
            // fills painelEstoque.
            this.fg.Dock = DockStyle.Fill;
            this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;

            this.painelEstoque.Controls.Add(this.fg);
            ((System.ComponentModel.ISupportInitialize)(this.fg)).EndInit();
            this.ResumeLayout(false);

        }
        /// <summary>
        /// Order matters here: session and company first (every query needs them), then the combos
        /// and their defaults, then the date range, and only then Preenche(false), which reads
        /// those controls.
        /// </summary>
        private void FormConsultaEstoque_Load(object sender, System.EventArgs e)
        {

            Sessao = BelvebexConecta.Default.Sessao;

            Classe.Sessao = BelvebexConecta.Default.Sessao;

            painelRodape.Visible = false;

            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            // Builds the label as fantasia(empresa/filial); for company 1 and branch 2 the text
            // ends in "(1/2)". The same query is repeated for the print header.
            string nomeEmpresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);

            tituloPrograma = Belvebex.Default.DescricaoPrograma;

            Text = tituloPrograma + " - " + nomeEmpresa;


            // Two fixed yes/no rows from Dual; ordering by description lists 'Não' before 'Sim'.
            string stSQLCabecalho = "Select 'N' Codigo, 'Não' Descricao From Dual " +
                                    "   Union All Select 'S' Codigo, 'Sim' Descricao From Dual " +
                                    "   Order By 2 ";

            Belvebex.Default.PreencherC1Combo(cbEstoqueNegativo, "Codigo", "Descricao", stSQLCabecalho);
            // The default "N" makes Preenche add b.qtde > 0, so lots with no balance stay hidden
            // unless the user picks 'Sim'.
            cbEstoqueNegativo.SelectedValue = "N";


            // Each code is the company and branch, each left-padded to three digits, then joined:
            // company 1, branch 12 gives "001012". Preenche splits it back with Substring(0,3) and
            // Substring(3,3). Only branches linked to the current user within _empresa are listed.
            stSQLCabecalho = "select to_char(lpad(b.empresa,3,'0')||lpad(b.filial,3,'0')) codigo_empresa, " +
                              " b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa" +
                              " from sist_empresa_usuario a," +
                              " sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " + BelvebexConecta.Default.CodigoUsuario +
                              " and b.empresa = " + _empresa;

            // "000000" parses to company 0, which Preenche treats as "no branch filter".
            stSQLCabecalho = stSQLCabecalho + " Union All Select '000000' Codigo_Empresa, 'Todas' Nome_Empresa From Dual ";

            // Order da sql
            stSQLCabecalho = stSQLCabecalho + " Order By 2 ";

            Belvebex.Default.PreencherC1Combo(cbFilial, "codigo_empresa", "nome_empresa", stSQLCabecalho);

            cbFilial.SelectedValue = "000000";

            // Carrega grupo
            stSQLCabecalho = "select rpad(a.codigo,4,' ')||rpad(b.sub_grupo,4,' ') codigo, a.nome||' / '||b.nome descricao " +
                             " from admm_grupo a, admm_sub_grupo b " +
                             " where a.empresa = b.empresa " +
                             " and a.codigo = b.grupo " +
                             " and a.empresa = " + _empresa;

            // Codes are the group and the sub-group, each right-padded to 4 characters: group "12"
            // and sub-group "3" give "12  3   ". Preenche cuts them at positions 0 and 4 and
            // trims. The all-zero catch-all means no filter.
            stSQLCabecalho = stSQLCabecalho + " Union All Select '00000000' Codigo , 'Todos' Descricao From Dual ";

            // Order da sql
            stSQLCabecalho = stSQLCabecalho + " Order By 2";


            Belvebex.Default.PreencherC1Combo(cbGrupoProduto, "codigo", "descricao", stSQLCabecalho);

            cbGrupoProduto.SelectedValue = "00000000";

            // Values here are plain group codes; picking one runs cbGrupo_SelectedValueChanged,
            // which reloads cbSubGrupo for that group.
            stSQLCabecalho = "select a.codigo codigo, a.nome||' ('||a.codigo||')' descricao " +
                             " from admm_grupo a " +
                             " where a.empresa = " + _empresa;

            stSQLCabecalho = stSQLCabecalho + " Union All Select '00000000' Codigo , 'Todos' Descricao From Dual ";

            // Order da sql
            stSQLCabecalho = stSQLCabecalho + " Order By 2";


            // Because the catch-all sorts by description like any other row, it is not necessarily
            // first in the list; it is chosen explicitly by value.
            Belvebex.Default.PreencherC1Combo(cbGrupo, "codigo", "descricao", stSQLCabecalho);

            cbGrupo.SelectedValue = "00000000";

            stSQLCabecalho = "select b.sub_grupo codigo, b.nome||' ('||b.sub_grupo||')' descricao " +
                             " from admm_sub_grupo b " +
                             " where b.empresa = " + _empresa;

            stSQLCabecalho = stSQLCabecalho + " Union All Select '00000000' Codigo , 'Todos' Descricao From Dual ";

            // Order da sql
            stSQLCabecalho = stSQLCabecalho + " Order By 2";


            Belvebex.Default.PreencherC1Combo(cbSubGrupo, "codigo", "descricao", stSQLCabecalho);

            cbSubGrupo.SelectedValue = "00000000";

            stSQLCabecalho = "select codigo, nome from admm_familia_produto " +
                             " where empresa = " + _empresa;

            // Family codes are numeric, so the catch-all is the number -1, selected below with the
            // string "-1"; Preenche compares the selected value's text against "-1".
            stSQLCabecalho = stSQLCabecalho + " Union All Select -1 codigo, 'Todas' nome From Dual ";

            // Order da sql
            stSQLCabecalho = stSQLCabecalho + " Order By nome";

            Belvebex.Default.PreencherC1Combo(cbFamilia, "Codigo", "Nome", stSQLCabecalho);
            cbFamilia.SelectedValue = "-1";

            // cbProduto's values are product codes; TxtCodigoProduto_Validating selects an entry
            // here by typed code.
            stSQLCabecalho = "select produto, desc_produto from v_enge_produto_cadastro a where a.empresa = " + _empresa;

            stSQLCabecalho = stSQLCabecalho + " Union All Select '-1' Produto, 'Todos' desc_produto From Dual ";

            // Order da sql
            stSQLCabecalho = stSQLCabecalho + " Order By 2 ";

            Belvebex.Default.PreencherC1Combo(cbProduto, "Produto", "desc_produto", stSQLCabecalho);
            cbProduto.SelectedValue = "-1";


            // Unlike the other lookups, this one has no _empresa condition.
            stSQLCabecalho = "select codigo, descricao from enge_produto_tipo";
            stSQLCabecalho = stSQLCabecalho + " Union All Select '-1' Codigo, 'Todos os tipos' Descricao From Dual ";

            // Order da sql
            stSQLCabecalho = stSQLCabecalho + " Order By 2 ";

            Belvebex.Default.PreencherC1Combo(cbTipoProduto, "Codigo", "Descricao", stSQLCabecalho);
            cbTipoProduto.SelectedValue = "-1";

            // Subtracting (day - 1) days gives the first day of the current month: on the 17th,
            // AddDays(-16) lands on the 1st.
            DataInicial_1.Text = System.DateTime.Now.AddDays(-(System.DateTime.Now.Day - 1)).ToShortDateString();
            // First day plus one month minus one day gives the month's last day: 1 Feb becomes 1
            // Mar, then 28 or 29 Feb. Preenche embeds both texts in the validity BETWEEN.
            DataFinal_1.Text = System.DateTime.Now.AddDays(-(System.DateTime.Now.Day - 1)).AddMonths(1).AddDays(-1).ToShortDateString();


            //Gera SQL do grid de Estoque
            c1TDBGridEstoque = Classe.CriaGrade(MeuEstilo);

            // The false flag skips the user filters and pins the query to a single fixed product
            // code, but the type, balance and date filters still apply. The fill also creates the
            // table and its columns, which the DataSource assignments and the header captions
            // below need.
            Preenche(false);

            // Opções
            c1TDBGridEstoque.AllowAddNew = false;
            // The TrueDBGrid is made read-only; fg gets the same treatment further down.
            c1TDBGridEstoque.AllowDelete = false;
            c1TDBGridEstoque.AllowUpdate = false;
            c1TDBGridEstoque.ExtendRightColumn = true;


            // Must follow Preenche, because ds.Tables["produtos_estoque"] is null until the first
            // Fill.
            c1TDBGridEstoque.DataSource = ds.Tables["produtos_estoque"];

            // Clears the tree and all cells before setting options and binding.
            fg.Tree.Clear();
            fg.Clear();

            //define as opcoes
            fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.Free;
            // Merging is limited to tree node rows.
            fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Nodes;
            fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell;
            // Column 0 is the fixed row-header column, so it is shrunk to a quarter of the default
            // width.
            fg.Cols[0].Width = fg.Cols.DefaultSize / 4;
            fg.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Complete;
            fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised;
            fg.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
            // Branco2 and Azul2 are the backgrounds _flex_OwnerDrawCell alternates between.
            fg.Styles.Add("Vermelho").ForeColor = Color.Red;
            fg.Styles.Add("Azul").ForeColor = Color.Blue;
            fg.Styles.Add("Branco2").BackColor = Color.White;
            fg.Styles.Add("Azul2").BackColor = Color.SkyBlue;

            //colunas dentro do grid
            fg.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw; // set the grid's drawMode property
            // OwnerDraw mode is what makes the grid raise OwnerDrawCell for each cell.
            fg.OwnerDrawCell += _flex_OwnerDrawCell; // new event handler
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;




            //nomeia as colunas do grid
            fg.DataSource = ds.Tables["produtos_estoque"];
            // The tree outline is drawn in column 1, the product code.
            fg.Tree.Column = 1;
            fg.AllowAddNew = false;
            fg.AllowDelete = false;
            // Captions are set by column index in header row 0. Columns 1 to 13 follow the SELECT
            // order in Preenche (produto through espessura), so changing that column list means
            // updating these captions.
            fg[0, 1] = "Código";
            fg[0, 2] = "Descrição do Produto";
            fg[0, 3] = "Lote";
            fg[0, 4] = "Fabricação";
            fg[0, 5] = "Validade";
            fg[0, 6] = "Qtde Produzida";
            fg[0, 7] = "Saldo do Lote";
            fg[0, 8] = "Valor Unitário";
            fg[0, 9] = "Unidade";
            fg[0, 10] = "Código Fabricante";
            fg[0, 11] = "Comprimento";
            fg[0, 12] = "Largura";
            fg[0, 13] = "Espessura";

            fg.AllowEditing = false;

        }

        /// <summary>
        /// Applies banded row colors: row 2 gets Branco2 and row 3 gets Azul2. The header row 0
        /// keeps its fixed style. The loop body depends only on e.Row, so every pass assigns the
        /// same style.
        /// </summary>
        private void _flex_OwnerDrawCell(object sender, C1.Win.C1FlexGrid.OwnerDrawCellEventArgs e)
        {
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
            // Estilo de linha
            C1.Win.C1TrueDBGrid.Style s = new C1.Win.C1TrueDBGrid.Style();
            Font f = new Font(s.Font, FontStyle.Bold);

        }

        /// <summary>
        /// Builds the WHERE fragments in sql and appends them to a fixed lot query for _empresa.
        /// With controle false, only the type, balance and date filters join the fixed product
        /// filter.
        /// </summary>
        private void Preenche(bool controle)
        {
            string sqlConsulta = "";
            string sql = "";

            try
            {
                // On the first call the table does not exist yet, so the indexer returns null and
                // the exception is swallowed. Later calls empty the existing table so Fill does
                // not append to old rows.
                ds.Tables["produtos_estoque"].Clear();
            }
            catch { }


            if (controle == false)
            {
                sql = "and a.produto = '----0000000'";
            }
            else
            {
                try
                {
                    // "001012" yields company 1 and branch 12. Only the branch goes into the SQL;
                    // company 0 (the "Todas" entry) skips the filter. The condition also accepts
                    // rows whose b.filial is null.
                    int empresa = int.Parse(cbFilial.SelectedValue.ToString().Substring(0, 3));
                    int filial = int.Parse(cbFilial.SelectedValue.ToString().Substring(3, 3));

                    if (empresa != 0)
                        sql = sql + " and (b.filial is null or b.filial = " + filial + ")";
                }
                catch { }

                try
                {
                    // Convert.ToInt64 throws on a non-numeric value; the empty catch then leaves
                    // the family filter out.
                    if (cbFamilia.SelectedValue.ToString() != "-1")
                        sql = sql + " and a.familia_produto = " + Convert.ToInt64(cbFamilia.SelectedValue);
                }
                catch
                {
                }

                try
                {
                    // The padded code is split at 4: "12  3   " filters grupo '12' and sub_grupo
                    // '3'.
                    if (cbGrupoProduto.SelectedValue.ToString() != "00000000")
                        sql = sql + " and a.grupo = '" + cbGrupoProduto.SelectedValue.ToString().Substring(0, 4).Trim().Replace("'", "''") + "' and a.sub_grupo = '" + cbGrupoProduto.SelectedValue.ToString().Substring(4, 4).Trim().Replace("'", "''") + "'";
                }
                catch { }

                try
                {
                    // These group and sub-group conditions are ANDed with the cbGrupoProduto ones,
                    // so choosing different groups in both combos returns no rows.
                    if (cbGrupo.SelectedValue.ToString() != "00000000")
                    {
                        sql = sql + " and a.grupo = '" + cbGrupo.SelectedValue.ToString().Replace("'", "''") + "'";
                    }
                }
                catch { }

                try
                {
                    if (cbSubGrupo.SelectedValue.ToString() != "00000000")
                    {
                        sql = sql + " and a.sub_grupo = '" + cbSubGrupo.SelectedValue.ToString().Replace("'", "''") + "'";
                    }
                }
                catch { }

                try
                {
                    // Typed name text takes precedence: while TxtParteNome holds any text,
                    // cbProduto is ignored. The text is upper-cased and wrapped in % for a
                    // contains match.
                    if (TxtParteNome.Text.Length > 0)
                    {
                        sql = sql + " and upper(a.desc_produto) like('%" + TxtParteNome.Text.ToUpper().Replace("'", "''") + "%')";
                    }
                    else if (cbProduto.SelectedValue.ToString() != "-1")
                    {
                        sql = sql + " and upper(a.produto) = '" + cbProduto.SelectedValue.ToString().ToUpper().Replace("'", "''") + "'";
                    }
                }
                catch { }
                try
                {
                    // Exact lot match; TxtLote already upper-cases input through CharacterCasing.
                    if (TxtLote.Text.Length > 0)
                    {
                        sql = sql + " and b.lote = '" + TxtLote.Text.Replace("'", "''") + "' ";
                    }
                }
                catch { }
            }



            try
            {
                // Applies on both paths, including the initial call from Load.
                if (cbTipoProduto.SelectedValue.ToString() != "-1")
                    sql = sql + " and a.tipo_produto = '" + cbTipoProduto.SelectedValue.ToString().Replace("'", "''") + "'";
            }
            catch { }

            try
            {
                // With 'N', lots whose quantity is zero or negative are excluded.
                if (cbEstoqueNegativo.SelectedValue.ToString() == "N")
                    sql = sql + " and b.qtde > 0";
            }
            catch { }

            // trunc drops the time part so the range includes both end days; the dates are the
            // pickers' display text.
            sql = sql + " and trunc(b.validade) between '" + DataInicial_1.Text + "' and '" + DataFinal_1.Text + "'";

            // Uses Oracle (+) outer joins. Because of "b.lote is not null", every row is a lot.
            // The price comes from cust_produto_venda rows with no codigo_tabela, and inactive
            // products are left out. Rows are ordered by product code, then description.
            sqlConsulta = "select  a.produto, a.desc_produto descricao, b.lote, b.fabricacao,  b.validade, b.qtde_produzida, b.qtde total_em_estoque, d.valor_liquido valor, " +
                         " a.unidade_uso unidade, a.codigo_fabricante fornecedor, b.comprimento, b.largura, b.espessura  " +
                         " from v_enge_produto_cadastro a, esto_lote b,  cust_produto_venda d, sist_empresa e " +
                         " where a.empresa = b.empresa(+) and a.produto = b.produto(+) " +
                         " And b.empresa = d.empresa(+) " +
                         " And b.filial = d.filial(+) " +
                         " And b.produto = d.produto(+) " +
                         " and d.codigo_tabela is null " +
                         " and b.empresa = e.empresa(+) " +
                         " and b.filial = e.filial(+) " +
                         " and a.data_inativo is null " +
                         " and b.lote is not null " +
                         " and a.empresa = " + _empresa + " " + sql +
                          " order by 1, 2 ";

            // A new adapter is built for every query.
            this.adapterEstoque = this.SControle.SQL_CONSULTA(Sessao, sqlConsulta);
            // The first Fill creates the named table; later ones refill the cleared table that the
            // grids are already bound to.
            this.adapterEstoque.Fill(this.ds, "produtos_estoque");
        }

        /// <summary>
        /// The only path that applies the user's filters (controle true).
        /// </summary>
        private void BtConsultar_Click(object sender, System.EventArgs e)
        {
            Preenche(true);
        }

        /// <summary>
        /// Tries to select the typed code in cbProduto; an empty combo text afterwards means no
        /// entry matched, so both controls are reset to "all products". Exceptions are swallowed.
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
            catch { }
        }

        /// <summary>
        /// KeyPreview is set, so the form sees keys before its controls. Enter moves focus forward
        /// through all controls, not only tab stops, including nested ones and wrapping past the
        /// last.
        /// </summary>
        private void FormConsultaEstoque_KeyDown(object sender, KeyEventArgs e)
        {
            var myForm = (Form)sender;

            if (e.KeyCode == Keys.Enter)
            {

                SelectNextControl(myForm.ActiveControl, true, false, true, true);


            }

        }

        /// <summary>
        /// Saves fg, including the fixed header row and column, as an .xls file at the path the
        /// user picks.
        /// </summary>
        private void c1Button1_Click(object sender, EventArgs e)
        {
            try
            {
                DialogoBox.FileName = "Rel2135.xls";
                DialogoBox.Filter = "Arquivos de Excel |*.xls";

                if (DialogoBox.ShowDialog() == DialogResult.OK)
                {
                    if (DialogoBox.FileName.Length > 0)
                    {
                        Cursor = Cursors.WaitCursor;
                        // The wait cursor covers the export, which can take time on large results.
                        fg.SaveExcel(DialogoBox.FileName, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells);
                        Cursor = Cursors.Default;
                        MessageBox.Show("Planilha exportada com sucesso");
                    }
                }
            }
            catch
            {
                MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
            }
        }

        /// <summary>
        /// Opens a print preview of fg. In the header and footer, tabs separate the left, center
        /// and right sections, and {0} and {1} become the page number and page count.
        /// </summary>
        private void c1Button2_Click(object sender, EventArgs e)
        {

            C1.Win.C1FlexGrid.PrintGridFlags flags = (C1.Win.C1FlexGrid.PrintGridFlags.ExtendLastCol | C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog);

            fg.PrintParameters.HeaderFont = new Font("Arial Narrow", 6, FontStyle.Bold);
            fg.PrintParameters.FooterFont = new Font("Arial Narrow", 6, FontStyle.Italic);

            string nomeEmpresa = "";
            nomeEmpresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);

            this.fg.PrintGrid("rel2135", flags, Convert.ToString(nomeEmpresa + "  " + "[2135] Relatório de Saldo dos Lotes " + "\t\t" + "Impresso em: " + Convert.ToDateTime(DateTime.Now)), "\t - Página {0} de {1}" + "\t" + "Belvebex Tecnologia");

        }

        private void cbGrupo_SelectedValueChanged(object sender, System.EventArgs e)
        {
            try
            {
                if (cbGrupo.SelectedValue.ToString() != "00000000")
                {

                    //Carrega Sub Grupo
                    string stSQLCabecalho = "select b.sub_grupo codigo, b.nome||' ('||b.sub_grupo||')' descricao " +
                                            " from admm_sub_grupo b " +
                                            " where b.empresa = " + _empresa + " and b.grupo = '" + cbGrupo.SelectedValue.ToString().Replace("'", "''") + "' " +
                                            " Union All Select '00000000' Codigo , 'Todos' Descricao From Dual " +
                                            " Order By 2";

                    Belvebex.Default.PreencherC1Combo(cbSubGrupo, "codigo", "descricao", stSQLCabecalho);

                    cbSubGrupo.SelectedValue = "00000000";

                }
                else
                {


                    //Carrega Sub Grupo
                    string stSQLCabecalho = "select b.sub_grupo codigo, b.nome||' ('||b.sub_grupo||')' descricao " +
                                            " from admm_sub_grupo b " +
                                            " where b.empresa = " + _empresa +
                                          " Union All Select '00000000' Codigo , 'Todos' Descricao From Dual " +
                                         " Order By 2";

                    Belvebex.Default.PreencherC1Combo(cbSubGrupo, "codigo", "descricao", stSQLCabecalho);

                    cbSubGrupo.SelectedValue = "00000000";

                }

            }
            catch
            {

            }
        }
        #endregion

        #region "|------------- Windows Form Designer generated code -------------|"


        /// <summary>
        /// Disposes the designer's component container before the base form.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                    components.Dispose();
            }

            base.Dispose(disposing);
        }

        // Requerido pelo Windows Form Designer

        private System.ComponentModel.IContainer components;
        //NOTE: The following procedure is required by the Windows Form Designer
        //It can be modified using the Windows Form Designer.
        //Do not modify it using the code editor.
        private Panel painelCabecalho;
        /// <summary>
        /// Hosts fg, which is docked to fill it in InicializaFlex.
        /// </summary>
        private Panel painelEstoque;
        /// <summary>
        /// Hidden in Load.
        /// </summary>
        private Panel painelRodape;
        private C1.Win.C1List.C1Combo cbProduto;
        private System.Windows.Forms.Label LblProduto;
        private C1.Win.C1List.C1Combo cbFamilia;
        private System.Windows.Forms.Label LblFamilia;
        private C1.Win.C1List.C1Combo cbGrupoProduto;
        private System.Windows.Forms.Label LblGrupo;
        /// <summary>
        /// Values are the six-digit company-plus-branch codes built in Load.
        /// </summary>
        private C1.Win.C1List.C1Combo cbFilial;
        private System.Windows.Forms.Label LblFilial;
        private C1.Win.C1Input.C1Button BtConsultar;
        private System.Windows.Forms.Label LblPartedoNome;
        private C1.Win.C1Input.C1TextBox TxtParteNome;
        private C1.Win.C1InputPanel.InputLabel LblProdutoConsultar;
        private System.Windows.Forms.Label LblEstoque;
        private C1.Win.C1Input.C1TextBox TxtCodigoProduto;
        private C1.Win.C1List.C1Combo cbTipoProduto;
        private System.Windows.Forms.Label LblTipoProduto;
        private C1.Win.C1Input.C1Button c1Button1;
        /// <summary>
        /// Used only by the Excel export, which presets its file name and filter.
        /// </summary>
        private SaveFileDialog DialogoBox;
        private C1.Win.C1Input.C1TextBox TxtLote;
        private C1.Win.C1Input.C1Button c1Button2;
        /// <summary>
        /// Set in Load to the current month's last day; Preenche reads its text.
        /// </summary>
        private DateTimePicker DataFinal_1;
        private System.Windows.Forms.Label label14;
        private System.Windows.Forms.Label label15;
        private DateTimePicker DataInicial_1;
        /// <summary>
        /// Holds 'S' or 'N'; 'N' hides lots without a positive balance.
        /// </summary>
        private C1.Win.C1List.C1Combo cbEstoqueNegativo;
        private System.Windows.Forms.Label LblEstoqueNegativo;
        private C1.Win.C1List.C1Combo cbGrupo;
        private System.Windows.Forms.Label label4;
        private C1.Win.C1List.C1Combo cbSubGrupo;
        private System.Windows.Forms.Label label5;
        //Required by the Windows Form Designer

        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormConsultaEstoqueLote));
            painelCabecalho = new Panel();
            cbGrupoProduto = new C1.Win.C1List.C1Combo();
            LblGrupo = new System.Windows.Forms.Label();
            cbSubGrupo = new C1.Win.C1List.C1Combo();
            label5 = new System.Windows.Forms.Label();
            cbGrupo = new C1.Win.C1List.C1Combo();
            label4 = new System.Windows.Forms.Label();
            cbEstoqueNegativo = new C1.Win.C1List.C1Combo();
            LblEstoqueNegativo = new System.Windows.Forms.Label();
            DataFinal_1 = new DateTimePicker();
            label14 = new System.Windows.Forms.Label();
            label15 = new System.Windows.Forms.Label();
            DataInicial_1 = new DateTimePicker();
            c1Button2 = new C1.Win.C1Input.C1Button();
            TxtLote = new C1.Win.C1Input.C1TextBox();
            c1Button1 = new C1.Win.C1Input.C1Button();
            cbTipoProduto = new C1.Win.C1List.C1Combo();
            LblTipoProduto = new System.Windows.Forms.Label();
            TxtCodigoProduto = new C1.Win.C1Input.C1TextBox();
            LblEstoque = new System.Windows.Forms.Label();
            LblPartedoNome = new System.Windows.Forms.Label();
            TxtParteNome = new C1.Win.C1Input.C1TextBox();
            BtConsultar = new C1.Win.C1Input.C1Button();
            cbProduto = new C1.Win.C1List.C1Combo();
            LblProduto = new System.Windows.Forms.Label();
            cbFamilia = new C1.Win.C1List.C1Combo();
            LblFamilia = new System.Windows.Forms.Label();
            cbFilial = new C1.Win.C1List.C1Combo();
            LblFilial = new System.Windows.Forms.Label();
            painelEstoque = new Panel();
            painelRodape = new Panel();
            LblProdutoConsultar = new C1.Win.C1InputPanel.InputLabel();
            DialogoBox = new SaveFileDialog();
            painelCabecalho.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(cbGrupoProduto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(cbSubGrupo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(cbGrupo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(cbEstoqueNegativo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(TxtLote)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(cbTipoProduto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(TxtCodigoProduto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(TxtParteNome)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(cbProduto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(cbFamilia)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(cbFilial)).BeginInit();
            SuspendLayout();
            // 
            // painelCabecalho
            // 
            painelCabecalho.BackColor = System.Drawing.Color.White;
            painelCabecalho.Controls.Add(cbGrupoProduto);
            painelCabecalho.Controls.Add(LblGrupo);
            painelCabecalho.Controls.Add(cbSubGrupo);
            painelCabecalho.Controls.Add(label5);
            painelCabecalho.Controls.Add(cbGrupo);
            painelCabecalho.Controls.Add(label4);
            painelCabecalho.Controls.Add(cbEstoqueNegativo);
            painelCabecalho.Controls.Add(LblEstoqueNegativo);
            painelCabecalho.Controls.Add(DataFinal_1);
            painelCabecalho.Controls.Add(label14);
            painelCabecalho.Controls.Add(label15);
            painelCabecalho.Controls.Add(DataInicial_1);
            painelCabecalho.Controls.Add(c1Button2);
            painelCabecalho.Controls.Add(TxtLote);
            painelCabecalho.Controls.Add(c1Button1);
            painelCabecalho.Controls.Add(cbTipoProduto);
            painelCabecalho.Controls.Add(LblTipoProduto);
            painelCabecalho.Controls.Add(TxtCodigoProduto);
            painelCabecalho.Controls.Add(LblEstoque);
            painelCabecalho.Controls.Add(LblPartedoNome);
            painelCabecalho.Controls.Add(TxtParteNome);
            painelCabecalho.Controls.Add(BtConsultar);
            painelCabecalho.Controls.Add(cbProduto);
            painelCabecalho.Controls.Add(LblProduto);
            painelCabecalho.Controls.Add(cbFamilia);
            painelCabecalho.Controls.Add(LblFamilia);
            painelCabecalho.Controls.Add(cbFilial);
            painelCabecalho.Controls.Add(LblFilial);
            painelCabecalho.Dock = DockStyle.Top;
            painelCabecalho.Location = new System.Drawing.Point(0, 0);
            painelCabecalho.Name = "painelCabecalho";
            painelCabecalho.Size = new System.Drawing.Size(953, 124);
            painelCabecalho.TabIndex = 0;
            // 
            // cbGrupoProduto
            // 
            cbGrupoProduto.AddItemSeparator = ';';
            cbGrupoProduto.AutoCompletion = true;
            cbGrupoProduto.AutoDropDown = true;
            cbGrupoProduto.AutoSelect = true;
            cbGrupoProduto.AutoSize = false;
            cbGrupoProduto.Caption = "";
            cbGrupoProduto.CaptionHeight = 14;
            cbGrupoProduto.CharacterCasing = CharacterCasing.Normal;
            cbGrupoProduto.ColumnCaptionHeight = 14;
            cbGrupoProduto.ColumnFooterHeight = 14;
            cbGrupoProduto.ContentHeight = 12;
            cbGrupoProduto.DeadAreaBackColor = System.Drawing.Color.Empty;
            cbGrupoProduto.EditorBackColor = System.Drawing.SystemColors.Window;
            cbGrupoProduto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            cbGrupoProduto.EditorForeColor = System.Drawing.SystemColors.WindowText;
            cbGrupoProduto.EditorHeight = 12;
            cbGrupoProduto.Images.Add((System.Drawing.Image)(resources.GetObject("cbGrupoProduto.Images")));
            cbGrupoProduto.ItemHeight = 15;
            cbGrupoProduto.Location = new System.Drawing.Point(555, 36);
            cbGrupoProduto.MatchEntryTimeout = (long)2000;
            cbGrupoProduto.MaxDropDownItems = 5;
            cbGrupoProduto.MaxLength = 32767;
            cbGrupoProduto.MouseCursor = System.Windows.Forms.Cursors.Default;
            cbGrupoProduto.Name = "cbGrupoProduto";
            cbGrupoProduto.RowDivider.Color = System.Drawing.Color.DarkGray;
            cbGrupoProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            cbGrupoProduto.RowSubDividerColor = System.Drawing.Color.DarkGray;
            cbGrupoProduto.Size = new System.Drawing.Size(282, 18);
            cbGrupoProduto.TabIndex = 6;
            cbGrupoProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            cbGrupoProduto.PropBag = resources.GetString("cbGrupoProduto.PropBag");
            // 
            // LblGrupo
            // 
            LblGrupo.AutoSize = true;
            LblGrupo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            LblGrupo.Location = new System.Drawing.Point(465, 38);
            LblGrupo.Name = "LblGrupo";
            LblGrupo.Size = new System.Drawing.Size(88, 13);
            LblGrupo.TabIndex = 157;
            LblGrupo.Text = "Grupo/sub-grupo";
            // 
            // cbSubGrupo
            // 
            cbSubGrupo.AddItemSeparator = ';';
            cbSubGrupo.AutoCompletion = true;
            cbSubGrupo.AutoDropDown = true;
            cbSubGrupo.AutoSelect = true;
            cbSubGrupo.AutoSize = false;
            cbSubGrupo.Caption = "";
            cbSubGrupo.CaptionHeight = 14;
            cbSubGrupo.CharacterCasing = CharacterCasing.Normal;
            cbSubGrupo.ColumnCaptionHeight = 14;
            cbSubGrupo.ColumnFooterHeight = 14;
            cbSubGrupo.ContentHeight = 12;
            cbSubGrupo.DeadAreaBackColor = System.Drawing.Color.Empty;
            cbSubGrupo.EditorBackColor = System.Drawing.SystemColors.Window;
            cbSubGrupo.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            cbSubGrupo.EditorForeColor = System.Drawing.SystemColors.WindowText;
            cbSubGrupo.EditorHeight = 12;
            cbSubGrupo.Images.Add((System.Drawing.Image)(resources.GetObject("cbSubGrupo.Images")));
            cbSubGrupo.ItemHeight = 15;
            cbSubGrupo.Location = new System.Drawing.Point(143, 56);
            cbSubGrupo.MatchEntryTimeout = (long)2000;
            cbSubGrupo.MaxDropDownItems = 5;
            cbSubGrupo.MaxLength = 32767;
            cbSubGrupo.MouseCursor = System.Windows.Forms.Cursors.Default;
            cbSubGrupo.Name = "cbSubGrupo";
            cbSubGrupo.RowDivider.Color = System.Drawing.Color.DarkGray;
            cbSubGrupo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            cbSubGrupo.RowSubDividerColor = System.Drawing.Color.DarkGray;
            cbSubGrupo.Size = new System.Drawing.Size(277, 18);
            cbSubGrupo.TabIndex = 190;
            cbSubGrupo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            cbSubGrupo.PropBag = resources.GetString("cbSubGrupo.PropBag");
            // 
            // label5
            // 
            label5.AutoSize = true;
            label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            label5.Location = new System.Drawing.Point(83, 58);
            label5.Name = "label5";
            label5.Size = new System.Drawing.Size(58, 13);
            label5.TabIndex = 191;
            label5.Text = "Sub-Grupo";
            // 
            // cbGrupo
            // 
            cbGrupo.AddItemSeparator = ';';
            cbGrupo.AutoCompletion = true;
            cbGrupo.AutoDropDown = true;
            cbGrupo.AutoSelect = true;
            cbGrupo.AutoSize = false;
            cbGrupo.Caption = "";
            cbGrupo.CaptionHeight = 14;
            cbGrupo.CharacterCasing = CharacterCasing.Normal;
            cbGrupo.ColumnCaptionHeight = 14;
            cbGrupo.ColumnFooterHeight = 14;
            cbGrupo.ContentHeight = 12;
            cbGrupo.DeadAreaBackColor = System.Drawing.Color.Empty;
            cbGrupo.EditorBackColor = System.Drawing.SystemColors.Window;
            cbGrupo.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            cbGrupo.EditorForeColor = System.Drawing.SystemColors.WindowText;
            cbGrupo.EditorHeight = 12;
            cbGrupo.Images.Add((System.Drawing.Image)(resources.GetObject("cbGrupo.Images")));
            cbGrupo.ItemHeight = 15;
            cbGrupo.Location = new System.Drawing.Point(143, 35);
            cbGrupo.MatchEntryTimeout = (long)2000;
            cbGrupo.MaxDropDownItems = 5;
            cbGrupo.MaxLength = 32767;
            cbGrupo.MouseCursor = System.Windows.Forms.Cursors.Default;
            cbGrupo.Name = "cbGrupo";
            cbGrupo.RowDivider.Color = System.Drawing.Color.DarkGray;
            cbGrupo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            cbGrupo.RowSubDividerColor = System.Drawing.Color.DarkGray;
            cbGrupo.Size = new System.Drawing.Size(277, 18);
            cbGrupo.TabIndex = 188;
            cbGrupo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            cbGrupo.PropBag = resources.GetString("cbGrupo.PropBag");
            cbGrupo.SelectedValueChanged += new EventHandler(cbGrupo_SelectedValueChanged);
            // 
            // label4
            // 
            label4.AutoSize = true;
            label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            label4.Location = new System.Drawing.Point(101, 37);
            label4.Name = "label4";
            label4.Size = new System.Drawing.Size(36, 13);
            label4.TabIndex = 189;
            label4.Text = "Grupo";
            // 
            // cbEstoqueNegativo
            // 
            cbEstoqueNegativo.AddItemSeparator = ';';
            cbEstoqueNegativo.AutoCompletion = true;
            cbEstoqueNegativo.AutoDropDown = true;
            cbEstoqueNegativo.AutoSelect = true;
            cbEstoqueNegativo.AutoSize = false;
            cbEstoqueNegativo.Caption = "";
            cbEstoqueNegativo.CaptionHeight = 14;
            cbEstoqueNegativo.CharacterCasing = CharacterCasing.Normal;
            cbEstoqueNegativo.ColumnCaptionHeight = 14;
            cbEstoqueNegativo.ColumnFooterHeight = 14;
            cbEstoqueNegativo.ContentHeight = 12;
            cbEstoqueNegativo.DeadAreaBackColor = System.Drawing.Color.Empty;
            cbEstoqueNegativo.EditorBackColor = System.Drawing.SystemColors.Window;
            cbEstoqueNegativo.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            cbEstoqueNegativo.EditorForeColor = System.Drawing.SystemColors.WindowText;
            cbEstoqueNegativo.EditorHeight = 12;
            cbEstoqueNegativo.Images.Add((System.Drawing.Image)(resources.GetObject("cbEstoqueNegativo.Images")));
            cbEstoqueNegativo.ItemHeight = 15;
            cbEstoqueNegativo.Location = new System.Drawing.Point(555, 78);
            cbEstoqueNegativo.MatchEntryTimeout = (long)2000;
            cbEstoqueNegativo.MaxDropDownItems = 5;
            cbEstoqueNegativo.MaxLength = 32767;
            cbEstoqueNegativo.MouseCursor = System.Windows.Forms.Cursors.Default;
            cbEstoqueNegativo.Name = "cbEstoqueNegativo";
            cbEstoqueNegativo.RowDivider.Color = System.Drawing.Color.DarkGray;
            cbEstoqueNegativo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            cbEstoqueNegativo.RowSubDividerColor = System.Drawing.Color.DarkGray;
            cbEstoqueNegativo.Size = new System.Drawing.Size(85, 18);
            cbEstoqueNegativo.TabIndex = 186;
            cbEstoqueNegativo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            cbEstoqueNegativo.PropBag = resources.GetString("cbEstoqueNegativo.PropBag");
            // 
            // LblEstoqueNegativo
            // 
            LblEstoqueNegativo.AutoSize = true;
            LblEstoqueNegativo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            LblEstoqueNegativo.Location = new System.Drawing.Point(442, 81);
            LblEstoqueNegativo.Name = "LblEstoqueNegativo";
            LblEstoqueNegativo.Size = new System.Drawing.Size(110, 13);
            LblEstoqueNegativo.TabIndex = 187;
            LblEstoqueNegativo.Text = "Lista lotes sem saldo?";
            // 
            // DataFinal_1
            // 
            DataFinal_1.Format = DateTimePickerFormat.Short;
            DataFinal_1.Location = new System.Drawing.Point(680, 98);
            DataFinal_1.Name = "DataFinal_1";
            DataFinal_1.Size = new System.Drawing.Size(104, 20);
            DataFinal_1.TabIndex = 184;
            // 
            // label14
            // 
            label14.AutoSize = true;
            label14.BackColor = System.Drawing.Color.White;
            label14.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            label14.Location = new System.Drawing.Point(663, 102);
            label14.Name = "label14";
            label14.Size = new System.Drawing.Size(13, 13);
            label14.TabIndex = 185;
            label14.Text = "à";
            // 
            // label15
            // 
            label15.AutoSize = true;
            label15.BackColor = System.Drawing.Color.White;
            label15.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            label15.Location = new System.Drawing.Point(462, 102);
            label15.Name = "label15";
            label15.Size = new System.Drawing.Size(89, 13);
            label15.TabIndex = 182;
            label15.Text = "Período Validade";
            // 
            // DataInicial_1
            // 
            DataInicial_1.Format = DateTimePickerFormat.Short;
            DataInicial_1.Location = new System.Drawing.Point(555, 98);
            DataInicial_1.Name = "DataInicial_1";
            DataInicial_1.Size = new System.Drawing.Size(104, 20);
            DataInicial_1.TabIndex = 183;
            // 
            // c1Button2
            // 
            c1Button2.Image = global::My.Resources.Resources.printer;
            c1Button2.Location = new System.Drawing.Point(893, 59);
            c1Button2.Name = "c1Button2";
            c1Button2.Size = new System.Drawing.Size(48, 37);
            c1Button2.TabIndex = 173;
            c1Button2.UseVisualStyleBackColor = true;
            c1Button2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            c1Button2.Click += new EventHandler(c1Button2_Click);
            // 
            // TxtLote
            // 
            TxtLote.BackColor = System.Drawing.Color.White;
            TxtLote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            TxtLote.CharacterCasing = CharacterCasing.Upper;
            TxtLote.Location = new System.Drawing.Point(680, 78);
            TxtLote.MaxLength = 50;
            TxtLote.Name = "TxtLote";
            TxtLote.Size = new System.Drawing.Size(157, 18);
            TxtLote.TabIndex = 172;
            TxtLote.Tag = null;
            TxtLote.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // c1Button1
            // 
            c1Button1.Image = global::My.Resources.Resources.office2007__12_;
            c1Button1.Location = new System.Drawing.Point(843, 59);
            c1Button1.Name = "c1Button1";
            c1Button1.Size = new System.Drawing.Size(48, 37);
            c1Button1.TabIndex = 171;
            c1Button1.UseVisualStyleBackColor = true;
            c1Button1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            c1Button1.Click += new EventHandler(c1Button1_Click);
            // 
            // cbTipoProduto
            // 
            cbTipoProduto.AddItemSeparator = ';';
            cbTipoProduto.AutoCompletion = true;
            cbTipoProduto.AutoDropDown = true;
            cbTipoProduto.AutoSelect = true;
            cbTipoProduto.AutoSize = false;
            cbTipoProduto.Caption = "";
            cbTipoProduto.CaptionHeight = 14;
            cbTipoProduto.CharacterCasing = CharacterCasing.Normal;
            cbTipoProduto.ColumnCaptionHeight = 14;
            cbTipoProduto.ColumnFooterHeight = 14;
            cbTipoProduto.ContentHeight = 12;
            cbTipoProduto.DeadAreaBackColor = System.Drawing.Color.Empty;
            cbTipoProduto.EditorBackColor = System.Drawing.SystemColors.Window;
            cbTipoProduto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            cbTipoProduto.EditorForeColor = System.Drawing.SystemColors.WindowText;
            cbTipoProduto.EditorHeight = 12;
            cbTipoProduto.Images.Add((System.Drawing.Image)(resources.GetObject("cbTipoProduto.Images")));
            cbTipoProduto.ItemHeight = 15;
            cbTipoProduto.Location = new System.Drawing.Point(142, 98);
            cbTipoProduto.MatchEntryTimeout = (long)2000;
            cbTipoProduto.MaxDropDownItems = 5;
            cbTipoProduto.MaxLength = 32767;
            cbTipoProduto.MouseCursor = System.Windows.Forms.Cursors.Default;
            cbTipoProduto.Name = "cbTipoProduto";
            cbTipoProduto.RowDivider.Color = System.Drawing.Color.DarkGray;
            cbTipoProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            cbTipoProduto.RowSubDividerColor = System.Drawing.Color.DarkGray;
            cbTipoProduto.Size = new System.Drawing.Size(278, 18);
            cbTipoProduto.TabIndex = 169;
            cbTipoProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            cbTipoProduto.PropBag = resources.GetString("cbTipoProduto.PropBag");
            // 
            // LblTipoProduto
            // 
            LblTipoProduto.AutoSize = true;
            LblTipoProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            LblTipoProduto.Location = new System.Drawing.Point(59, 99);
            LblTipoProduto.Name = "LblTipoProduto";
            LblTipoProduto.Size = new System.Drawing.Size(82, 13);
            LblTipoProduto.TabIndex = 170;
            LblTipoProduto.Text = "Tipo de produto";
            // 
            // TxtCodigoProduto
            // 
            TxtCodigoProduto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            TxtCodigoProduto.CharacterCasing = CharacterCasing.Upper;
            TxtCodigoProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            TxtCodigoProduto.Location = new System.Drawing.Point(473, 15);
            TxtCodigoProduto.MaxLength = 20;
            TxtCodigoProduto.Name = "TxtCodigoProduto";
            TxtCodigoProduto.Size = new System.Drawing.Size(79, 18);
            TxtCodigoProduto.TabIndex = 0;
            TxtCodigoProduto.Tag = null;
            TxtCodigoProduto.TextAlign = HorizontalAlignment.Right;
            TxtCodigoProduto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            TxtCodigoProduto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            TxtCodigoProduto.Validating += new CancelEventHandler(TxtCodigoProduto_Validating);
            // 
            // LblEstoque
            // 
            LblEstoque.AutoSize = true;
            LblEstoque.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            LblEstoque.Location = new System.Drawing.Point(651, 81);
            LblEstoque.Name = "LblEstoque";
            LblEstoque.Size = new System.Drawing.Size(28, 13);
            LblEstoque.TabIndex = 166;
            LblEstoque.Text = "Lote";
            // 
            // LblPartedoNome
            // 
            LblPartedoNome.AutoSize = true;
            LblPartedoNome.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            LblPartedoNome.Location = new System.Drawing.Point(422, 59);
            LblPartedoNome.Name = "LblPartedoNome";
            LblPartedoNome.Size = new System.Drawing.Size(130, 13);
            LblPartedoNome.TabIndex = 165;
            LblPartedoNome.Text = "Parte do nome do produto";
            // 
            // TxtParteNome
            // 
            TxtParteNome.BackColor = System.Drawing.Color.White;
            TxtParteNome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            TxtParteNome.CharacterCasing = CharacterCasing.Upper;
            TxtParteNome.Location = new System.Drawing.Point(555, 57);
            TxtParteNome.MaxLength = 50;
            TxtParteNome.Name = "TxtParteNome";
            TxtParteNome.Size = new System.Drawing.Size(282, 18);
            TxtParteNome.TabIndex = 2;
            TxtParteNome.Tag = null;
            TxtParteNome.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // BtConsultar
            // 
            BtConsultar.Location = new System.Drawing.Point(843, 15);
            BtConsultar.Name = "BtConsultar";
            BtConsultar.Size = new System.Drawing.Size(98, 40);
            BtConsultar.TabIndex = 3;
            BtConsultar.Text = "Consultar";
            BtConsultar.UseVisualStyleBackColor = true;
            BtConsultar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            BtConsultar.Click += new EventHandler(BtConsultar_Click);
            // 
            // cbProduto
            // 
            cbProduto.AddItemSeparator = ';';
            cbProduto.AutoCompletion = true;
            cbProduto.AutoDropDown = true;
            cbProduto.AutoSelect = true;
            cbProduto.AutoSize = false;
            cbProduto.Caption = "";
            cbProduto.CaptionHeight = 14;
            cbProduto.CharacterCasing = CharacterCasing.Normal;
            cbProduto.ColumnCaptionHeight = 14;
            cbProduto.ColumnFooterHeight = 14;
            cbProduto.ContentHeight = 12;
            cbProduto.DeadAreaBackColor = System.Drawing.Color.Empty;
            cbProduto.EditorBackColor = System.Drawing.SystemColors.Window;
            cbProduto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            cbProduto.EditorForeColor = System.Drawing.SystemColors.WindowText;
            cbProduto.EditorHeight = 12;
            cbProduto.Images.Add((System.Drawing.Image)(resources.GetObject("cbProduto.Images")));
            cbProduto.ItemHeight = 15;
            cbProduto.Location = new System.Drawing.Point(555, 15);
            cbProduto.MatchEntryTimeout = (long)2000;
            cbProduto.MaxDropDownItems = 5;
            cbProduto.MaxLength = 32767;
            cbProduto.MouseCursor = System.Windows.Forms.Cursors.Default;
            cbProduto.Name = "cbProduto";
            cbProduto.RowDivider.Color = System.Drawing.Color.DarkGray;
            cbProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            cbProduto.RowSubDividerColor = System.Drawing.Color.DarkGray;
            cbProduto.Size = new System.Drawing.Size(282, 18);
            cbProduto.TabIndex = 1;
            cbProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            cbProduto.PropBag = resources.GetString("cbProduto.PropBag");
            // 
            // LblProduto
            // 
            LblProduto.AutoSize = true;
            LblProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            LblProduto.Location = new System.Drawing.Point(426, 17);
            LblProduto.Name = "LblProduto";
            LblProduto.Size = new System.Drawing.Size(44, 13);
            LblProduto.TabIndex = 161;
            LblProduto.Text = "Produto";
            // 
            // cbFamilia
            // 
            cbFamilia.AddItemSeparator = ';';
            cbFamilia.AutoCompletion = true;
            cbFamilia.AutoDropDown = true;
            cbFamilia.AutoSelect = true;
            cbFamilia.AutoSize = false;
            cbFamilia.Caption = "";
            cbFamilia.CaptionHeight = 14;
            cbFamilia.CharacterCasing = CharacterCasing.Normal;
            cbFamilia.ColumnCaptionHeight = 14;
            cbFamilia.ColumnFooterHeight = 14;
            cbFamilia.ContentHeight = 12;
            cbFamilia.DeadAreaBackColor = System.Drawing.Color.Empty;
            cbFamilia.EditorBackColor = System.Drawing.SystemColors.Window;
            cbFamilia.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            cbFamilia.EditorForeColor = System.Drawing.SystemColors.WindowText;
            cbFamilia.EditorHeight = 12;
            cbFamilia.Images.Add((System.Drawing.Image)(resources.GetObject("cbFamilia.Images")));
            cbFamilia.ItemHeight = 15;
            cbFamilia.Location = new System.Drawing.Point(143, 77);
            cbFamilia.MatchEntryTimeout = (long)2000;
            cbFamilia.MaxDropDownItems = 5;
            cbFamilia.MaxLength = 32767;
            cbFamilia.MouseCursor = System.Windows.Forms.Cursors.Default;
            cbFamilia.Name = "cbFamilia";
            cbFamilia.RowDivider.Color = System.Drawing.Color.DarkGray;
            cbFamilia.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            cbFamilia.RowSubDividerColor = System.Drawing.Color.DarkGray;
            cbFamilia.Size = new System.Drawing.Size(277, 18);
            cbFamilia.TabIndex = 7;
            cbFamilia.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            cbFamilia.PropBag = resources.GetString("cbFamilia.PropBag");
            // 
            // LblFamilia
            // 
            LblFamilia.AutoSize = true;
            LblFamilia.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            LblFamilia.Location = new System.Drawing.Point(99, 79);
            LblFamilia.Name = "LblFamilia";
            LblFamilia.Size = new System.Drawing.Size(41, 13);
            LblFamilia.TabIndex = 159;
            LblFamilia.Text = "Família";
            // 
            // cbFilial
            // 
            cbFilial.AddItemSeparator = ';';
            cbFilial.AutoCompletion = true;
            cbFilial.AutoDropDown = true;
            cbFilial.AutoSelect = true;
            cbFilial.AutoSize = false;
            cbFilial.Caption = "";
            cbFilial.CaptionHeight = 14;
            cbFilial.CharacterCasing = CharacterCasing.Normal;
            cbFilial.ColumnCaptionHeight = 14;
            cbFilial.ColumnFooterHeight = 14;
            cbFilial.ContentHeight = 12;
            cbFilial.DeadAreaBackColor = System.Drawing.Color.Empty;
            cbFilial.EditorBackColor = System.Drawing.SystemColors.Window;
            cbFilial.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            cbFilial.EditorForeColor = System.Drawing.SystemColors.WindowText;
            cbFilial.EditorHeight = 12;
            cbFilial.Images.Add((System.Drawing.Image)(resources.GetObject("cbFilial.Images")));
            cbFilial.ItemHeight = 15;
            cbFilial.Location = new System.Drawing.Point(143, 14);
            cbFilial.MatchEntryTimeout = (long)2000;
            cbFilial.MaxDropDownItems = 5;
            cbFilial.MaxLength = 32767;
            cbFilial.MouseCursor = System.Windows.Forms.Cursors.Default;
            cbFilial.Name = "cbFilial";
            cbFilial.RowDivider.Color = System.Drawing.Color.DarkGray;
            cbFilial.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            cbFilial.RowSubDividerColor = System.Drawing.Color.DarkGray;
            cbFilial.Size = new System.Drawing.Size(277, 18);
            cbFilial.TabIndex = 5;
            cbFilial.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            cbFilial.PropBag = resources.GetString("cbFilial.PropBag");
            // 
            // LblFilial
            // 
            LblFilial.AutoSize = true;
            LblFilial.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            LblFilial.Location = new System.Drawing.Point(93, 17);
            LblFilial.Name = "LblFilial";
            LblFilial.Size = new System.Drawing.Size(48, 13);
            LblFilial.TabIndex = 155;
            LblFilial.Text = "Filial/loja";
            // 
            // painelEstoque
            // 
            painelEstoque.BackColor = System.Drawing.Color.White;
            painelEstoque.Dock = DockStyle.Fill;
            painelEstoque.Location = new System.Drawing.Point(0, 124);
            painelEstoque.Name = "painelEstoque";
            painelEstoque.Size = new System.Drawing.Size(953, 478);
            painelEstoque.TabIndex = 1;
            // 
            // painelRodape
            // 
            painelRodape.BackColor = System.Drawing.Color.White;
            painelRodape.Dock = DockStyle.Bottom;
            painelRodape.Location = new System.Drawing.Point(0, 602);
            painelRodape.Name = "painelRodape";
            painelRodape.Size = new System.Drawing.Size(953, 37);
            painelRodape.TabIndex = 2;
            // 
            // LblProdutoConsultar
            // 
            LblProdutoConsultar.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            LblProdutoConsultar.Name = "LblProdutoConsultar";
            LblProdutoConsultar.Text = "Código do produto a consultar:";
            LblProdutoConsultar.Width = 181;
            // 
            // FormConsultaEstoqueLote
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(953, 639);
            Controls.Add(painelEstoque);
            Controls.Add(painelRodape);
            Controls.Add(painelCabecalho);
            Icon = (System.Drawing.Icon)(resources.GetObject("$this.Icon"));
            KeyPreview = true;
            Name = "FormConsultaEstoqueLote";
            Text = "Consulta de estoque por Lote";
            WindowState = FormWindowState.Maximized;
            Load += new EventHandler(FormConsultaEstoque_Load);
            KeyDown += new KeyEventHandler(FormConsultaEstoque_KeyDown);
            painelCabecalho.ResumeLayout(false);
            painelCabecalho.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(cbGrupoProduto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(cbSubGrupo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(cbGrupo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(cbEstoqueNegativo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(TxtLote)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(cbTipoProduto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(TxtCodigoProduto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(TxtParteNome)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(cbProduto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(cbFamilia)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(cbFilial)).EndInit();
            ResumeLayout(false);
        }
        #endregion
    }
}
