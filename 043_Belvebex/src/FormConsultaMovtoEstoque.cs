/*
 * Shows stock movements in a C1FlexGrid, filtered by branch, group, family, product, stock,
 * product type, movement direction, document, lot, order, history text and a date period. On Load
 * the filter combos are filled, each with a catch-all entry selected by default, and
 * Preenche(false) creates the produtos_estoque table. The footer text boxes and the grid are then
 * bound to that same DataTable, and its columns get captions, hidden flags and colouring. Later
 * Consultar clicks call Preenche(true), which clears and refills the same table so the bindings
 * stay attached. Export and print work from whatever the grid currently shows.
 */
using C1.Win.C1FlexGrid;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.Windows.Forms;
using ClasseBelvebex;
using SControle;
using System.ComponentModel;

namespace Belvebex
{
    public partial class FormConsultaMovtoEstoque : Form
    {
        /// <summary>
        /// Runs the queries: SQL_CONSULTA returns an adapter built for the session string and SQL
        /// text, and Preenche fills it.
        /// </summary>
        private readonly SControle.SControle SControle = new SControle.SControle();
        /// <summary>
        /// Holds the single produtos_estoque table shared by the grid, the footer bindings and
        /// every Preenche call; it is never replaced, only cleared and refilled.
        /// </summary>
        private readonly DataSet ds = new DataSet();
        /// <summary>
        /// Used for single-value lookups through DBRetornaValor, here the company title shown in
        /// the caption and on printouts.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();

        public int CodigoEmpresa, CodigoFilial;
        private int _empresa, _filial;

        public decimal MeuEstilo = 1m;

        /// <summary>
        /// Session string copied from BelvebexConecta.Default on Load and passed to every
        /// SQL_CONSULTA call.
        /// </summary>
        private string Sessao = "";

        /// <summary>
        /// Replaced on every Preenche call; its SelectCommand receives the Oracle parameters
        /// collected for that run.
        /// </summary>
        private OracleDataAdapter adapterEstoque;

        /// <summary>
        /// Grid created in code by InicializaFlex rather than in the designer, and hosted in
        /// painelEstoque.
        /// </summary>
        private C1FlexGrid fg;

        public string tituloConsultar = "";
        private string tituloPrograma = "";

        /// <summary>
        /// InicializaFlex must run after InitializeComponent because it adds the grid to
        /// painelEstoque, which only exists once the designer code has run.
        /// </summary>
        public FormConsultaMovtoEstoque()
        {
            InitializeComponent();
            InicializaFlex();
        }

        /// <summary>
        /// Builds the grid's look and styles and places it in the central panel; its data, captions
        /// and columns are configured later in the Load handler.
        /// </summary>
        private void InicializaFlex()
        {
            // C1FlexGrid
            fg = new C1FlexGrid();

            ((ISupportInitialize)(fg)).BeginInit();
            SuspendLayout();

            fg.Anchor = (((AnchorStyles.Top
                | AnchorStyles.Bottom)
                | AnchorStyles.Left)
                | AnchorStyles.Right);
            fg.BackColor = SystemColors.Window;
            fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            fg.Location = new Point(8, 32);
            fg.Name = "fg";
            fg.Size = new Size(536, 280);
            fg.Styles =
                new C1.Win.C1FlexGrid.CellStyleCollection(
                    "Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\t" +
                    "Highlight{BackColor:Highlight;ForeColor:HighlightText;}\t" +
                    "Search{BackColor:Highlight;ForeColor:HighlightText;}\t" +
                    "Frozen{BackColor:Beige;}\t" +
                    "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\t" +
                    "GrandTotal{BackColor:Black;ForeColor:White;}\t" +
                    "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\t" +
                    "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\t" +
                    "Subtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\t" +
                    "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\t" +
                    "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\t" +
                    "Subtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t"
                    );
            fg.TabIndex = 0;
            // Dock Fill overrides the Location and Size set above, so the grid always fills
            // painelEstoque.
            fg.Dock = System.Windows.Forms.DockStyle.Fill;
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;

            painelEstoque.Controls.Add(fg);

            ((ISupportInitialize)(fg)).EndInit();
            ResumeLayout(false);
        }

        /// <summary>
        /// Order matters here: the combos must hold values before Preenche reads them, and
        /// Preenche(false) must create produtos_estoque before the DataBindings and grid setup
        /// refer to it.
        /// </summary>
        private void FormConsultaMovtoEstoque_Load(object sender, EventArgs e)
        {
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            // The footer with the per-row details starts hidden; BtOutrasInformacoes toggles it.
            painelRodape.Visible = false;

            // Recebe a empresa e a filial da sessão
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            // Busca os dados da empresa
            var NomeEmpresa = Classe.DBRetornaValor(
                "Select fantasia||'('||empresa||'/'||filial||')' " +
                "from sist_empresa where empresa = " + _empresa + " and filial = " + _filial + "");

            // Preenche o título da tela com programa + descrição da empresa conforme parâmetros
            tituloPrograma = Belvebex.Default.DescricaoPrograma;
            // The caption becomes the program description plus the result of the lookup above,
            // which is the trade name followed by company/branch in parentheses.
            Text = tituloPrograma + " - " + NomeEmpresa;

            // ----- Período -----
            DataInicial_1.Text = (DateTime.Now.AddDays(-(DateTime.Now.Day -1))).ToShortDateString();

            // The period defaults to the current month: on 15 March, AddDays(-14) gives 1 March
            // for the start, and adding a month then subtracting a day gives 31 March for the end.
            DataFinal_1.Text = (DateTime.Now.AddDays(-(DateTime.Now.Day -1)).AddMonths(1).AddDays(-1)).ToShortDateString();

            string Params;

            // ----- Combo filial -----
            Params = "select to_char(lpad(b.empresa,3,'0')||lpad(b.filial,3,'0')) codigo_empresa, " +
                " b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa" +
                " from sist_empresa_usuario a, " +
                " sist_empresa b" +
                " where(a.empresa = b.empresa)" +
                " and a.filial = b.filial" +
                " and a.usuario = " + BelvebexConecta.Default.CodigoUsuario;

            // The list only offers branches of the session company that the logged-in user is
            // linked to in sist_empresa_usuario.
            Params = Params + " and b.empresa = " + _empresa;
            // Codes are the company and branch each padded to 3 digits, so company 1 branch 2
            // gives "001002"; "000000" is the "Todas" entry, and Preenche reads these two 3-digit
            // halves back.
            Params = Params + " union all select '000000' codigo_empresa, 'Todas' nome_empresa from dual ";
            Params = Params + " order by 2 ";

            Belvebex.Default.PreencherC1Combo(cbFilial, "codigo_empresa", "nome_empresa", Params);
            cbFilial.SelectedValue = "000000";

            // ----- Combo grupo -----
            Params = "select rpad(a.codigo,4,' ')||rpad(b.sub_grupo,4,' ') codigo, a.nome||' / '||b.nome descricao " +
                " from admm_grupo a, admm_sub_grupo b " +
                " where a.empresa = b.empresa " +
                " and a.codigo = b.grupo " +
                " and a.empresa = " + _empresa + " union all select '00000000' codigo, 'Todos' descricao from dual " +
                " order by 2";

            Belvebex.Default.PreencherC1Combo(cbGrupoProduto, "codigo", "descricao", Params);
            cbGrupoProduto.SelectedValue = "00000000";

            // ----- Combo família -----
            Params = "select codigo, nome from admm_familia_produto " +
                " where empresa = " + _empresa + " union all select -1 codigo, 'Todas' nome from dual " +
                " order by nome";

            Belvebex.Default.PreencherC1Combo(cbFamilia, "codigo", "nome", Params);
            // -1 is the "Todas" family entry; Preenche adds no family filter while it is selected.
            cbFamilia.SelectedValue = "-1";

            // ----- Combo tipo movimento -----
            Params = "select 1 codigo, 'Entradas' nome from dual " +
                " union all select 2 codigo, 'Saídas' nome from dual " +
                " union all select -1 codigo, 'Todas' nome from dual " +
                " order by nome";

            // Code 1 limits the query to tipo_movto 'E', code 2 to 'S', and -1 applies no
            // direction filter.
            Belvebex.Default.PreencherC1Combo(cbMovimento, "codigo", "nome", Params);
            cbMovimento.SelectedValue = "-1";

            // ----- Combo produtos -----
            Params = "select produto, desc_produto from v_enge_produto_cadastro a where a.empresa = " + _empresa;

            Params = Params + " union all select '-1' produto, 'Todos' desc_produto from dual ";
            Params = Params + " order by 2 ";
            Belvebex.Default.PreencherC1Combo(cbProduto, "produto", "desc_produto", Params);
            cbProduto.SelectedValue = "-1";

            // ----- Combo estoque -----
            Params = "select estoque, nome from esto_tipo ";
            Params = Params + " union all select -2 estoque, 'Produtos para venda (Estoque 1)' nome from dual ";
            Params = Params + " union all select -1 estoque, 'Todos estoques' nome from dual ";
            Params = Params + " order by 2 ";
            Belvebex.Default.PreencherC1Combo(cbEstoque, "estoque", "nome", Params);
            // The default -2 entry means stock 1 or movements with no stock; Preenche translates
            // it into both a row filter and the stock number passed to the current-quantity
            // function.
            cbEstoque.SelectedValue = "-2";

            // ----- Combo tipo produto -----
            Params = "select codigo, descricao from enge_produto_tipo";
            Params = Params + " union all select '-1' codigo, 'Todos os tipos' descricao from dual ";
            Params = Params + " order by 2 ";
            Belvebex.Default.PreencherC1Combo(cbTipoProduto, "codigo", "descricao", Params);
            cbTipoProduto.SelectedValue = "-1";

            // This first run only needs to create produtos_estoque with its columns so the
            // bindings and grid setup below have a table to attach to.
            Preenche(false);

            // These footer boxes use the same DataTable as the grid's DataSource, so through the
            // form's BindingContext they follow the row selected in the grid.
            TxtDataSistema.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "data_sistema");
            TxtSeqEntradaSaida.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "seq_entrada_saida");
            TxtContaCusto.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "desc_conta_custo");
            TxtLocalConsumo.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "local_consumo");
            TxtLogin.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "login");
            TxtIPTerminal.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "ip");
            TxtPedido.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "pedido");
            TxtNotaFiscal.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "nota_fiscal");
            TxtRequisicao.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "requisicao");
            TxtAviso.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "aviso");
            TxtLoteContabil.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "lote_contabil");
            TxtFilialLote.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "filial_lote");
            TxtPercICMS.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "perc_icms");
            TxtPercIPI.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "perc_ipi");
            TxtSeqMovto.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "seq_movto");
            TxtLoteFabricacao.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "lote_fabricacao");
            TxtDataFabricacao.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "fabricacao");
            TxtDataValidade.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "validade_fabricacao");
            TxtOBS.DataBindings.Add("Text", ds.Tables["produtos_estoque"], "obs");

            // Resets the grid before it is bound, then sets the tree, merging, selection and
            // styles the rest of the form relies on.
            fg.Tree.Clear();
            fg.Clear();
            fg.AllowSorting = AllowSortingEnum.None;
            fg.AllowMerging = AllowMergingEnum.Nodes;
            fg.SelectionMode = SelectionModeEnum.Cell;
            // Column 0 is the fixed row-header column; making it a quarter of the default width
            // keeps it narrow.
            fg.Cols[0].Width = fg.Cols.DefaultSize / 4;
            fg.Tree.Style = TreeStyleFlags.Complete;
            fg.Styles.Normal.Border.Style = BorderStyleEnum.Raised;
            fg.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            fg.Styles.Add("Vermelho").ForeColor = Color.Red;
            fg.Styles.Add("Azul").ForeColor = Color.Blue;
            // OwnerDraw makes the grid raise OwnerDrawCell for each cell, which
            // _flex_OwnerDrawCell uses to colour cells by movement direction.
            fg.DrawMode = DrawModeEnum.OwnerDraw;
            fg.OwnerDrawCell += new OwnerDrawCellEventHandler(_flex_OwnerDrawCell);
            fg.VisualStyle = VisualStyle.Office2007Blue;
            // Binding to the table creates one grid column per column of the query in Preenche, in
            // the same order, after the fixed column 0.
            fg.DataSource = ds.Tables["produtos_estoque"];

            fg.Tree.Column = 1;
            fg.AllowSorting = AllowSortingEnum.None;
            fg.AllowAddNew = false;
            fg.AllowDelete = false;

            // Captions are set by position, so they only stay correct while the select list in
            // Preenche keeps this order, including its second pedido and pilha columns at
            // positions 43 and 44.
            fg[0, 1] = "Descrição do produto";
            fg[0, 2] = "Código";
            fg[0, 3] = "Un.uso";
            fg[0, 4] = "Filial";
            fg[0, 5] = "Data";
            fg[0, 6] = "Histórico";
            fg[0, 7] = "Documento";
            fg[0, 8] = "Local";
            fg[0, 9] = "Qtde";
            fg[0, 10] = "Tipo movto";
            fg[0, 11] = "Valor";
            fg[0, 12] = "Estoque atual";
            fg[0, 13] = "Saldo anterior";
            fg[0, 14] = "Qtde entrada";
            fg[0, 15] = "Valor entrada";
            fg[0, 16] = "Qtde saída";
            fg[0, 17] = "Valor saída";
            fg[0, 18] = "Qtde saldo";
            fg[0, 19] = "Valor saldo";
            fg[0, 20] = "Valor ICMS";
            fg[0, 21] = "Valor IPI";
            fg[0, 22] = "Estoque";
            fg[0, 23] = "login";
            fg[0, 24] = "IP";
            fg[0, 25] = "Pedido";
            fg[0, 26] = "% ICMS";
            fg[0, 27] = "OBS";
            fg[0, 28] = "Conta custo";
            fg[0, 29] = "Aviso";
            fg[0, 30] = "NF";
            fg[0, 31] = "Local consumo";
            fg[0, 32] = "Terminal";
            fg[0, 33] = "Data sistema";
            fg[0, 34] = "Seq. movto";
            fg[0, 35] = "Requisição";
            fg[0, 36] = "Seq.entrada saida";
            fg[0, 37] = "% IPI";
            fg[0, 38] = "Lote contábil";
            fg[0, 39] = "Filial lote";
            fg[0, 40] = "Lote fabricação";
            fg[0, 41] = "Data fabric.";
            fg[0, 42] = "Data validade";
            fg[0, 43] = "Pedido";
            fg[0, 44] = "Pilha";

            // These columns are hidden by their data column names; several of them still feed the
            // footer text boxes through the bindings made above.
            fg.Cols["qtde_entrada"].Visible = false;
            fg.Cols["valor_entrada"].Visible = false;
            fg.Cols["qtde_saida"].Visible = false;
            fg.Cols["valor_saida"].Visible = false;
            fg.Cols["estoque"].Visible = false;
            fg.Cols["login"].Visible = false;
            fg.Cols["ip"].Visible = false;
            fg.Cols["pedido"].Visible = false;
            fg.Cols["perc_icms"].Visible = false;
            fg.Cols["obs"].Visible = false;
            fg.Cols["desc_conta_custo"].Visible = false;
            fg.Cols["aviso"].Visible = false;
            fg.Cols["nota_fiscal"].Visible = false;
            fg.Cols["local_consumo"].Visible = false;
            fg.Cols["terminal"].Visible = false;
            fg.Cols["data_sistema"].Visible = false;
            fg.Cols["seq_movto"].Visible = false;
            fg.Cols["requisicao"].Visible = false;
            fg.Cols["seq_entrada_saida"].Visible = false;
            fg.Cols["perc_ipi"].Visible = false;
            fg.Cols["lote_contabil"].Visible = false;
            fg.Cols["lote_fabricacao"].Visible = false;
            fg.Cols["fabricacao"].Visible = false;
            fg.Cols["validade_fabricacao"].Visible = false;
            fg.Cols["filial_lote"].Visible = false;
            fg.Cols["tipo_movto"].Visible = false;
            fg.Cols["saldo_anterior"].Visible = false;
            fg.AllowEditing = false;
        }

        /// <summary>
        /// With controle false only the fixed product filter and the filters outside the else
        /// branch apply; with true the user's filters are turned into SQL text plus Oracle
        /// parameters, added to Params2 and appended to the base query.
        /// </summary>
        private void Preenche(bool controle)
        {
            string Params = "";
            string Params2;
            var par_estoque = "-1";
            var parametros = new List<OracleParameter>();

            // ----- Limpando dataset -----
            try
            {
                // On the first call the table does not exist yet, so the indexer returns null and
                // the resulting exception is swallowed.
                ds.Tables["produtos_estoque"].Clear();
            }
            catch { }
            // ----------------------------

            if (!controle)
            {
                // The initial load filters on this fixed literal product code instead of the
                // screen filters; the direction, type, document, lot, order and period filters
                // below still apply.
                Params2 = "and a.produto = '----0000000'";
            }
            else
            {
                Params2 = "";
                try
                {
                    // "001002" parses to company 1 and branch 2; for "000000" the company is 0, so
                    // no branch filter is added, and rows with a null filial are always kept.
                    var empresa = int.Parse(cbFilial.SelectedValue.ToString().Substring(0, 3));
                    var filial = int.Parse(cbFilial.SelectedValue.ToString().Substring(3, 3));
                    if (empresa != 0)
                        Params2 = Params2 + " and (a.filial is null or a.filial = " + filial + ")";
                }
                catch
                {
                    // Reached when the branch code cannot be read, for example with nothing
                    // selected; the query then falls back to every branch the user is linked to in
                    // the session company.
                    Params2 = Params2 + " and (a.filial is null or " +
                              "a.filial in(select filial from sist_empresa_usuario where " +
                              "empresa = " + _empresa + " and usuario = " + BelvebexConecta.Default.CodigoUsuario + "))";
                }
                try
                {
                    if (cbFamilia.SelectedValue.ToString() != "-1")
                    {
                        parametros.Add(new OracleParameter("p_familia", cbFamilia.SelectedValue.ToString()));
                        Params2 = Params2 + " and b.familia_produto = :p_familia";
                    }
                }
                catch { }
                try
                {
                    if (cbGrupoProduto.SelectedValue.ToString() != "00000000")
                    { 
                    // Reverses the padding built on Load: "12  3   " splits into "12" and "3" once
                    // each 4-character half is trimmed.
                    var grupo = cbGrupoProduto.SelectedValue.ToString().Substring(0, 4).Trim();
                    var subGrupo = cbGrupoProduto.SelectedValue.ToString().Substring(4, 4).Trim();
                    parametros.Add(new OracleParameter("p_grupo", grupo));
                    parametros.Add(new OracleParameter("p_sub_grupo", subGrupo));
                    Params2 = Params2 + " and b.grupo = :p_grupo " +
                                        "and b.sub_grupo = :p_sub_grupo";
                    }
                }
                catch { }
                try
                {
                    // Text typed in part of the name takes priority: while it is non-empty the
                    // product combo is ignored, and both sides are upper-cased so the
                    // contains-match ignores case.
                    if (TxtParteNome.Text.Length > 0)
                    {
                        parametros.Add(new OracleParameter("p_parte_nome", TxtParteNome.Text.ToUpper()));
                        Params2 = Params2 + " and upper(b.desc_produto) like('%'||:p_parte_nome||'%')";
                    }
                    else if (cbProduto.SelectedValue.ToString() != "-1")
                    {
                        parametros.Add(new OracleParameter("p_produto", cbProduto.SelectedValue.ToString().ToUpper()));
                        Params2 = Params2 + " and upper(a.produto) = :p_produto";
                    }
                }
                catch { }
                try
                {
                    if (tbHistorico.Text.Length > 0)
                    {
                        parametros.Add(new OracleParameter("p_historico", tbHistorico.Text.ToUpper()));
                        // Matches against the same expression the query shows in the Histórico
                        // column, so the user searches the text they see.
                        Params2 = Params2 + " and upper(a.desc_operacao||' - Estoque '||a.desc_nome_estoque) like('%'||:p_historico||'%')";
                    }
                }
                catch { }
                try
                {
                    // -- Parâmetros do estoque --
                    if (cbEstoque.SelectedValue.ToString() == "-2")
                    {
                        // Besides filtering the rows, par_estoque becomes 1 so the
                        // current-quantity column is calculated for stock 1.
                        Params2 = Params2 + " and (a.estoque is null or a.estoque = 1) ";
                        par_estoque = "1";
                    }
                    else if (cbEstoque.SelectedValue.ToString() != "-1")
                    {
                        var estoque = cbEstoque.SelectedValue.ToString();
                        parametros.Add(new OracleParameter("p_estoque", estoque));
                        Params2 = Params2 + " and a.estoque = :p_estoque";
                        par_estoque = estoque;
                    }
                    else
                    {
                        // For all stocks no row filter is added and -1 is passed to f_esto_qtde as
                        // the stock argument.
                        par_estoque = "-1";
                    }
                }
                catch { }
            }

            // ------ Parâmetros do tipo do produto ------
            try
            {
                // This and the filters below are applied on every call, including the initial
                // Preenche(false).
                if (cbTipoProduto.SelectedValue.ToString() != "-1")
                {
                    parametros.Add(new OracleParameter("p_tipo_produto", cbTipoProduto.SelectedValue.ToString()));
                    Params2 = Params2 + " and b.tipo_produto = :p_tipo_produto";
                }
            }
            catch { }

            // Parâmetros do tipo de movto
            try
            {
                // Values other than 1 and 2, such as the -1 "Todas" entry, add no direction
                // filter.
                if (cbMovimento.SelectedValue.ToString() == "1")
                {
                    Params2 = Params2 + " and a.tipo_movto = 'E'";
                }
                if (cbMovimento.SelectedValue.ToString() == "2")
                {
                    Params2 = Params2 + " and a.tipo_movto = 'S'";
                }
            }
            catch { }
            // Parâmetros do documento
            try
            {
                if (TxtDocumento.Text.Length > 0)
                {
                    parametros.Add(new OracleParameter("p_documento", TxtDocumento.Text.ToUpper()));
                    Params2 = Params2 + " and upper(a.documento) = :p_documento";
                }
            }
            catch { }
            // Parâmetros do lote de fabricação
            try
            {
                if (txtLote.Text.Length > 0)
                {
                    parametros.Add(new OracleParameter("p_lote", txtLote.Text));
                    Params2 = Params2 + " and a.lote_fabricacao = :p_lote";
                }
            }
            catch { }
            // Parâmetros do pedido
            try
            {
                if (txtConsPedido.Text.Length > 0)
                {
                    parametros.Add(new OracleParameter("p_pedido", txtConsPedido.Text));
                    Params2 = Params2 + " and a.pedido = :p_pedido";
                }
            }
            catch { }

            // ----- Data -----
            Params2 = Params2 + " and trunc(a.data) " +
                      "between '" + DataInicial_1.Text + "' and '" + DataFinal_1.Text + "'";

            // ----- Monta SQL -----
            Params = "select b.desc_produto, a.produto, b.unidade_uso, " +
                     " a.filial, trunc(a.data) data, a.desc_operacao||' - Estoque '||a.desc_nome_estoque historico, a.documento, a.pilha, a.qtde qtde_movto, " +
                     " a.tipo_movto, decode(a.tipo_movto, 'S', a.valor_saida, a.valor_entrada) valor, " +
                     " f_esto_qtde(a.empresa, a.filial, :p_qtde_estoque, a.produto) qtde_atual, " +
                     " a.saldo_anterior, a.qtde_entrada, a.valor_entrada, a.qtde_saida, a.valor_saida, a.qtde_saldo, a.valor_saldo, " +
                     " a.valor_do_icms, a.valor_ipi, a.estoque, f_sist_retorna_nome_usuario(a.login) login, a.ip, a.pedido, a.perc_icms, a.obs, d.titulo||' ('||a.conta_custo||')' desc_conta_custo, " +
                     " a.aviso, a.nota_fiscal, e.descricao||' ('||a.local_consumo||') ' local_consumo, a.terminal, a.data_sistema, " +
                     " a.seq_movto, a.requisicao, a.seq_entrada_saida, a.perc_ipi, a.lote_contabil, a.filial_lote, " +
                     " a.lote_fabricacao, to_char(a.fabricacao) fabricacao, to_char(a.validade_fabricacao) validade_fabricacao, a.pedido, a.pilha||'-'||F_DESCRICAO_PILHA(a.empresa, a.filial, a.pilha) pilha "+
                     " from v_esto_movto_completo a, " +
                     " v_enge_produto_cadastro b, " +
                     " cust_plano_contas d, " +
                     " rhum_setor e " +
                     " where a.empresa = b.empresa(+) " +
                     " and a.produto = b.produto(+) " +
                     " and a.empresa = d.empresa(+) " +
                     " and a.conta_custo = d.codigo(+) " +
                     " and a.empresa = e.empresa(+) " +
                     " and a.local_consumo = e.codigo(+) " +
                     " and a.empresa = " + _empresa + " " + Params2 +
                     " order by b.desc_produto, a.filial, trunc(a.data), a.seq_entrada_saida";

            // Always added, because f_esto_qtde in the select list uses :p_qtde_estoque whatever
            // filters were chosen.
            parametros.Add(new OracleParameter("p_qtde_estoque", par_estoque));

            // A new adapter is built for each query, and each collected parameter is attached to
            // its SelectCommand before Fill.
            adapterEstoque = SControle.SQL_CONSULTA(Sessao, Params);
            foreach (var parametro in parametros)
            {
                adapterEstoque.SelectCommand.Parameters.Add(parametro);
            }
            // Fill adds the rows to the existing produtos_estoque table, so the grid and the
            // footer bindings pick them up without being rebound.
            adapterEstoque.Fill(ds, "produtos_estoque");
        }

        /// <summary>
        /// Shows or hides the footer group with the extra fields of the selected row.
        /// </summary>
        private void BtOutrasInformacoes_Click(object sender, EventArgs e)
        {
            if (painelRodape.Visible)
            {
                painelRodape.Visible = false;
            }
            else
            {
                painelRodape.Visible = true;
            }
        }

        /// <summary>
        /// Colours the date, quantity and value cells of each data row by reading the movement type
        /// from column 10, which is hidden but still in the grid.
        /// </summary>
        private void _flex_OwnerDrawCell(object sender, OwnerDrawCellEventArgs e)
        {
            var produto = "S";
            if (e.Row > 0)
            {
                // Columns 5, 9 and 11 hold data, qtde_movto and valor; 'S' rows become red and all
                // others blue, which matches the red Saída and blue Entrada legend panels in the
                // header.
                if (e.Col == 5 || e.Col == 9 || e.Col == 11)
                {
                    produto = fg[e.Row, 10].ToString();

                    if (produto == "S")
                        e.Style = fg.Styles["Vermelho"];
                    else
                        e.Style = fg.Styles["Azul"];
                }
            }
        }

        /// <summary>
        /// Unlike the initial load, true makes Preenche apply every filter on screen.
        /// </summary>
        private void BtConsultar_Click(object sender, EventArgs e)
        {
            Preenche(true);
        }

        /// <summary>
        /// Lets the user type a product code instead of choosing it: the code is pushed into the
        /// product combo, which Preenche then reads.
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
        /// Saves the grid as an .xls file chosen in the save dialog; any exception ends in a
        /// message about folder permission.
        /// </summary>
        private void BtExportarExcel_1_Click(object sender, EventArgs e)
        {
            try
            {
                DialogoBox.FileName = "Rel0143.xls";
                DialogoBox.Filter = "Arquivos de Excel |*.xls";
                if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0)
                {
                    Cursor = Cursors.WaitCursor;
                    // IncludeFixedCells writes the caption row too, so the sheet carries the
                    // captions set on Load.
                    fg.SaveExcel(DialogoBox.FileName, FileFlags.IncludeFixedCells);
                    Cursor = Cursors.Default;
                    MessageBox.Show("Planilha exportada com sucesso");
                }
            }
            catch
            {
                MessageBox.Show(
                    "Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
            }
        }

        /// <summary>
        /// Prints the grid scaled to page width after the page setup dialog, with the company, the
        /// period and the print time in the header.
        /// </summary>
        private void BtImprimir_1_Click(object sender, EventArgs e)
        {
            const PrintGridFlags flags = PrintGridFlags.FitToPageWidth | PrintGridFlags.ShowPageSetupDialog;
            fg.PrintParameters.HeaderFont = new Font("Arial Narrow", 6, FontStyle.Bold);
            fg.PrintParameters.FooterFont = new Font("Arial Narrow", 6, FontStyle.Italic);

            // Fetched again at print time so the header shows the trade name and company/branch of
            // the session.
            var NomeEmpresa = Classe.DBRetornaValor(
                "Select fantasia||'('||empresa||'/'||filial||')' " +
                "from sist_empresa where empresa = " + _empresa + " and filial = " + _filial + "");

            // The dates are parsed from the pickers' text and reformatted; the tabs split header
            // and footer into aligned sections, and {0} and {1} take the page number and page
            // count.
            fg.PrintGrid("rel0143", flags, NomeEmpresa + "  [0143] Consulta movimentação do estoque no período de: " +
                                           Convert.ToDateTime(DataInicial_1.Text).ToShortDateString() + " à " +
                                           Convert.ToDateTime(DataFinal_1.Text).ToShortDateString() +
                                           "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t - Página {0} de {1}\tBelvebex Tecnologia");
        }
    }
}
