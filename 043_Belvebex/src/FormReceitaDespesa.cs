/*
 * A Windows Forms screen for a revenue and expense report that keeps one lazily created shared
 * instance, builds four C1FlexGrid controls in code and docks each into its own panel. The
 * constructor runs the designer setup first and then InicializaFlex, which fills the panels that
 * setup creates. On Load, Classe gets the current session before any query runs through it. Load
 * then sets the window title and fills the branch, date-field, expense-type, situation and
 * company-group combo boxes from Oracle queries, each with a default choice. It also sets the date
 * range to the current calendar month and hooks the analytic grid's double-click handler.
 */
using System;
using System.Windows.Forms;
using System.Data;
using System.Data.OracleClient;
using C1.Win.C1FlexGrid;

namespace Belvebex
{
    public partial class FormReceitaDespesa : System.Windows.Forms.Form
    {

        #region Default Instance

        /// <summary>
        /// Backing field for Default; it is null until first requested and set back to null when
        /// that form closes.
        /// </summary>
        private static FormReceitaDespesa defaultInstance;

        /// <summary>
        /// Returns the shared form, creating it on first access or after the previous one was
        /// closed, so callers always get an open or openable instance instead of a disposed one.
        /// </summary>
        public static FormReceitaDespesa Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new FormReceitaDespesa();
                    // The FormClosed hook is attached only to the instance created here, so only
                    // closing that instance clears the cached reference.
                    defaultInstance.FormClosed += new FormClosedEventHandler(defaultInstance_FormClosed);
                }

                return defaultInstance;
            }
        }
        /// <summary>
        /// Clearing the reference lets the next call to Default build a fresh form rather than
        /// returning one whose handle has been closed.
        /// </summary>
        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            defaultInstance = null;
        }
        #endregion

        #region Variaveis
        C1.Win.C1FlexGrid.C1FlexGrid _flex;
        OracleDataAdapter adapter;
        C1.Win.C1FlexGrid.C1FlexGrid fg;
        C1.Win.C1FlexGrid.C1FlexGrid fgAgrupador;
        C1.Win.C1FlexGrid.C1FlexGrid fgFinanceiro;
        /// <summary>
        /// The field is readonly only as a reference, so its tables can still be filled and
        /// cleared.
        /// </summary>
        readonly DataSet ds = new DataSet();
        readonly double[] totalMes = new double[13];
        int maxNiveis;
        int maxNiveisAgrupado;
        bool mostraCores;
        bool mostraCoresAgrupado;
        double valorDespesa;
        double valorReceita;
        CellRange rg;
        double resultado_financeiro;
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        DataTable dt = new DataTable();
        string mostraSetor = "N";
        #endregion

        #region Controles
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Panel painelParametros;
        private System.Windows.Forms.Button bt_expandir;
        private System.Windows.Forms.Button bt_contrair;
        private System.Windows.Forms.Button BtImprimir_1;
        private System.Windows.Forms.Button BtExportarExcel_1;
        private System.Windows.Forms.Button BtGerarConsulta_1;
        private System.Windows.Forms.ComboBox cbFilial;
        private System.Windows.Forms.DateTimePicker data_final;
        private System.Windows.Forms.DateTimePicker data_inicial;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.SaveFileDialog DialogoBox;
        private System.Windows.Forms.Label LblFiltroData;
        private System.Windows.Forms.ComboBox cbFiltrarData;
        private System.Windows.Forms.Button bt_retirarCores;
        internal System.Windows.Forms.ToolTip ToolTipBelvebex;
        private System.Windows.Forms.CheckBox Check_receitas;
        private System.Windows.Forms.Panel painelDespesa;
        private System.Windows.Forms.Label LblFornecedor;
        private C1.Win.C1Input.C1TextBox TxtParteNome;
        private System.Windows.Forms.ColorDialog colorDialog1;
        private C1.Win.C1Command.C1DockingTab c1DockingTab1;
        private C1.Win.C1Command.C1DockingTabPage GuiaAnalitico;
        private C1.Win.C1InputPanel.C1InputPanel painelGradeAnalitico;
        private C1.Win.C1Command.C1DockingTabPage GuiaSintetico;
        private C1.Win.C1InputPanel.C1InputPanel painelGradeSintetico;
        private C1.Win.C1Command.C1DockingTabPage GuiaAgrupador;
        private C1.Win.C1InputPanel.C1InputPanel c1InputPanel1;
        private System.Windows.Forms.Panel painelAgrupador;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.ComboBox cbTipoDespesa;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.ComboBox cbSituacao;
        private C1.Win.C1Input.C1TextBox txtContaCusto;
        private System.Windows.Forms.Label label6;
        private C1.Win.C1Command.C1DockingTabPage GuiaFinanceiro;
        private System.Windows.Forms.Panel painelGradeFinanceiro;
        private System.Windows.Forms.CheckBox check_setor;
        private System.Windows.Forms.CheckBox ckResumoBancario;
        private System.Windows.Forms.Label LblGrupoEmpresa;
        private System.Windows.Forms.ComboBox cbGrupoEmpresas;
        #endregion

        #region Construtor
        /// <summary>
        /// InitializeComponent must run first because InicializaFlex adds grids to
        /// painelGradeAnalitico, painelGradeSintetico, painelAgrupador and painelGradeFinanceiro,
        /// which are expected to exist by then.
        /// </summary>
        public FormReceitaDespesa()
        {
            InitializeComponent();
            InicializaFlex();
        }
        #endregion

        #region Inicializar Grid

        /// <summary>
        /// Builds the analytic, synthetic, grouper and financial grids one after another with the
        /// same pattern. Each grid's property settings sit between BeginInit and EndInit so they
        /// are applied as one batch. The form's layout is suspended across all four and resumed
        /// once at the end.
        /// </summary>
        private void InicializaFlex()
        {
            this._flex = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(this._flex)).BeginInit();
            this.SuspendLayout();
            // Anchor, Location and Size are set, but the later DockStyle.Fill makes each grid fill
            // its panel regardless of them.
            _flex.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this._flex.BackColor = System.Drawing.SystemColors.Window;
            this._flex.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this._flex.Location = new System.Drawing.Point(8, 32);
            this._flex.Name = "_flex";
            this._flex.Size = new System.Drawing.Size(536, 280);
            // Named cell styles, including GrandTotal and Subtotal0 to Subtotal5, which the grid
            // applies to total and subtotal rows at those outline levels; the other three grids
            // get the same style string.
            this._flex.Styles = new C1.Win.C1FlexGrid.CellStyleCollection(@"Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}	Highlight{BackColor:Highlight;ForeColor:HighlightText;}	Search{BackColor:Highlight;ForeColor:HighlightText;}	Frozen{BackColor:Beige;}	EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}	GrandTotal{BackColor:Black;ForeColor:White;}	Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal2{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal5{BackColor:ControlDarkDark;ForeColor:Black;}	");
            this._flex.TabIndex = 0;
            // Fill docking sizes the grid to the whole panel and resizes it with the panel.
            this._flex.Dock = DockStyle.Fill;
            this._flex.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue;
            // The analytic grid is placed on the C1InputPanel of the analytic tab.
            painelGradeAnalitico.Controls.Add(_flex);

            ((System.ComponentModel.ISupportInitialize)(this._flex)).EndInit();

            this.fg = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(this.fg)).BeginInit();
            fg.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.fg.BackColor = System.Drawing.SystemColors.Window;
            this.fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fg.Location = new System.Drawing.Point(8, 32);
            this.fg.Name = "_flexSintetico";
            this.fg.Size = new System.Drawing.Size(536, 280);
            this.fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" +
                "\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight" +
                ";ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace" +
                ";Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;" +
                "}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:Contr" +
                "olDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black" +
                ";}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:Con" +
                "trolDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Bla" +
                "ck;}\t");
            this.fg.TabIndex = 0;
            this.fg.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue;
            // The synthetic grid goes into the synthetic tab's panel the same way.
            this.painelGradeSintetico.Controls.Add(fg);

            ((System.ComponentModel.ISupportInitialize)(this.fg)).EndInit();

            this.fgAgrupador = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(this.fgAgrupador)).BeginInit();
            fgAgrupador.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.fgAgrupador.BackColor = System.Drawing.SystemColors.Window;
            this.fgAgrupador.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fgAgrupador.Location = new System.Drawing.Point(8, 32);
            this.fgAgrupador.Name = "_flexSintetico";
            this.fgAgrupador.Size = new System.Drawing.Size(536, 280);
            this.fgAgrupador.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" +
                "\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight" +
                ";ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace" +
                ";Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;" +
                "}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:Contr" +
                "olDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black" +
                ";}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:Con" +
                "trolDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Bla" +
                "ck;}\t");
            this.fgAgrupador.TabIndex = 0;
            this.fgAgrupador.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fgAgrupador.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue;
            // The grouper grid is hosted by a plain Panel, unlike the first two grids, which go
            // into input panels.
            this.painelAgrupador.Controls.Add(fgAgrupador);
            ((System.ComponentModel.ISupportInitialize)(this.fgAgrupador)).EndInit();

            this.fgFinanceiro = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(this.fgFinanceiro)).BeginInit();
            fgFinanceiro.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.fgFinanceiro.BackColor = System.Drawing.SystemColors.Window;
            this.fgFinanceiro.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fgFinanceiro.Location = new System.Drawing.Point(8, 32);
            this.fgFinanceiro.Name = "_flexFinanceiro";
            this.fgFinanceiro.Size = new System.Drawing.Size(536, 280);
            this.fgFinanceiro.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" +
                "\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight" +
                ";ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace" +
                ";Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;" +
                "}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:Contr" +
                "olDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black" +
                ";}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:Con" +
                "trolDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Bla" +
                "ck;}\t");
            this.fgFinanceiro.TabIndex = 0;
            this.fgFinanceiro.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fgFinanceiro.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue;
            // The financial grid is hosted by painelGradeFinanceiro.
            this.painelGradeFinanceiro.Controls.Add(fgFinanceiro);
            ((System.ComponentModel.ISupportInitialize)(this.fgFinanceiro)).EndInit();
            // Passing false resumes layout logic without forcing an immediate layout pass; pending
            // layout happens on the next normal cycle.
            this.ResumeLayout(false);

        }

        #endregion

        #region Eventos
        private int nivelContraido = 1;
        private int nivelContraidoAgrupado = 1;

        /// <summary>
        /// Runs once each time this form instance loads. Every combo box is filled through
        /// Belvebex.Default.PreencherCbo with a value column and a display column, then given a
        /// default selection.
        /// </summary>
        private void FormReceitaDespesa_Load(object sender, EventArgs e)
        {
            // The session must be assigned before DBRetornaValor below, which is the first query
            // made through Classe.
            Classe.Sessao = BelvebexConecta.Default.Sessao;

            // Appends the current company's display name to the title, built in SQL as fantasia
            // followed by empresa/filial in parentheses, for the company and branch of the current
            // connection.
            this.Text = this.Text + " - " + Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + BelvebexConecta.Default.CodigoEmpresa + " and filial = " + BelvebexConecta.Default.CodigoFilial);

            // Lists the branches of the current company that the current user is linked to, plus a
            // synthetic row with code -1 for all branches. Order by 2 sorts on the display name,
            // so the all-branches row is placed alphabetically among the real branches, not pinned
            // first.
            string SQL = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a, sist_empresa b " +
                         "where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " + BelvebexConecta.Default.CodigoUsuario +
                         " and b.empresa = " + BelvebexConecta.Default.CodigoEmpresa +
                         " union all " +
                         "select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual " +
                         " order by 2";

            Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", SQL);
            // The default is given as a decimal literal to match the decimal type in which
            // System.Data.OracleClient returns NUMBER columns; an int -1 would not equal the bound
            // value.
            cbFilial.SelectedValue = -1M;


            // Fixed list of six date fields to filter on, codes 1 to 6, sorted by description.
            SQL = "select 1 codigo, 'Vencimento' descricao from dual union all " +
                  " select 2 codigo, 'Emissão' descricao from dual union all " +
                  " select 3 codigo, 'Data de cadastro' descricao from dual union all " +
                  " select 4 codigo, 'Data entrada nota' descricao from dual union all " +
                  " select 5 codigo, 'Data de custo' descricao from dual union all " +
                  " select 6 codigo, 'Data de baixa' descricao from dual " +
                  " order by 2";

            Belvebex.Default.PreencherCbo(cbFiltrarData, "codigo", "descricao", SQL);
            // Defaults to code 1, the due-date option.
            cbFiltrarData.SelectedValue = 1M;


            // Expense type codes are characters, so the default below is the string "T" with no
            // decimal suffix.
            SQL = "select 'F' codigo, 'Fixo' descricao from dual union all " +
                  " select 'V' codigo, 'Variável' descricao from dual union all " +
                  " select 'T' codigo, 'Todas' descricao from dual " +
                  " order by 2";

            Belvebex.Default.PreencherCbo(cbTipoDespesa, "codigo", "descricao", SQL);
            cbTipoDespesa.SelectedValue = "T";


            // Situation codes 0, 10, 11 and 12, plus -1 for all; 12 is a separate choice that
            // covers both open and partial rather than a sum of other codes.
            SQL = "select 0 codigo, 'Abertos' descricao from dual union all " +
                  " select 10 codigo, 'Pagos' descricao from dual union all " +
                  " select 11 codigo, 'Parcial' descricao from dual union all " +
                  " select 12 codigo, 'Abertos/Parcial' descricao from dual union all " +
                  " select -1 codigo, 'Todos' descricao from dual " +
                  " order by 2";

            Belvebex.Default.PreencherCbo(cbSituacao, "codigo", "descricao", SQL);
            // Defaults to -1, showing every situation.
            cbSituacao.SelectedValue = -1M;


            // Company groups defined for the current company and branch, plus -1 for all; if none
            // exist the box still offers the all option.
            SQL = "select codigo, descricao " +
                  " from sist_grupo_empresa " +
                  " where empresa = " + BelvebexConecta.Default.CodigoEmpresa + " and filial = " + BelvebexConecta.Default.CodigoFilial +
                  " union all " +
                  " select -1, 'Todos' descricao from dual " +
                  " order by 2 ";


            Belvebex.Default.PreencherCbo(cbGrupoEmpresas, "codigo", "descricao", SQL);
            cbGrupoEmpresas.SelectedValue = -1M;

            // Moves back Day-1 days to reach the first of the current month; for example, on the
            // 17th it subtracts 16 days and lands on the 1st.
            data_inicial.Text = (DateTime.Now.AddDays(-(DateTime.Now.Day - 1))).ToShortDateString();
            // From the first of the month, adds one month and subtracts one day to get the month's
            // last day; for example, 1 February becomes 1 March and then 28 or 29 February,
            // depending on the year.
            data_final.Text = (DateTime.Now.AddDays(-(DateTime.Now.Day - 1)).AddMonths(1).AddDays(-1)).ToShortDateString();

            // Only the analytic grid gets the double-click handler; the synthetic, grouper and
            // financial grids have none attached here.
            this._flex.BeforeDoubleClick += new C1.Win.C1FlexGrid.BeforeMouseDownEventHandler(this.ReceitaDespesa_BeforeDoubleClick);
            // Removes every row except row 0, the first row of the financial grid. It walks from
            // the last index down so that each removal does not shift the indices of rows still to
            // be removed.
            for (int i = this.fgFinanceiro.Rows.Count - 1; i > 0; i--)
            {
                this.fgFinanceiro.RemoveItem(i);
            }
        }



        #endregion


    }
}
