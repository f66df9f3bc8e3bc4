/*
 * Declares the state of a report form: DataSets and DataTables for each report view, filter
 * strings, sort and last-column tracking, per-grid colour flags, collapse-level counters and the
 * WinForms controls. Construction first runs InitializeComponent to create the designer controls.
 * It then runs InicializaFlex, which builds eighteen grids based on C1FlexGrid through the static
 * CriaGrade helper and docks each grid into one of those panels. That order is required because
 * the grids go into panels that must already exist. The static Default property lazily builds one
 * shared form and subscribes its FormClosed event to defaultInstance_FormClosed.
 */
namespace Belvebex
{
    #region Using Directives

    using System.ComponentModel;
    using System.Data;
    using System.Windows.Forms;
    using C1.Win.C1FlexGrid;
    using C1.Win.C1InputPanel;
    using C1.Win.C1Command;
    using C1.Win.C1TrueDBGrid;
    using System.Data.OracleClient;
    using Telerik.WinControls.UI;

    #endregion

    public partial class FormRelatNFArvore : Form
    {
        /// <summary>
        /// Each form instance creates its own ClasseBelvebex object on construction.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

        #region Datasets
        /// <summary>
        /// These DataSet references are readonly, so each stays bound to this form; only their
        /// tables and rows can change.
        /// </summary>
        private readonly DataSet
dsTitulos = new DataSet();
        /// <summary>
        /// Field initializers run before the constructor body, so every DataSet and DataTable in
        /// this class already exists, empty, by the time InitializeComponent and InicializaFlex
        /// run.
        /// </summary>
        private readonly DataSet ds = new DataSet();
        private readonly DataSet dsTipoInsc = new DataSet();
        private readonly DataSet dsCFOP = new DataSet();
        private readonly DataSet dsCidade = new DataSet();
        private readonly DataSet dsCidadeProduto = new DataSet();
        private readonly DataSet dsCurvaClientes = new DataSet();
        private readonly DataSet dsCurvaSegmento = new DataSet();
        private readonly DataSet dsCurvaGrupoEconomico = new DataSet();
        private readonly DataSet dsCurvaFamiliaProduto = new DataSet();
        private readonly DataSet dsCurvaProduto = new DataSet();
        private readonly DataSet dsCurvaRepres = new DataSet();
        private readonly DataSet dsEmissao = new DataSet();
        private readonly DataSet dsEstado = new DataSet();
        private readonly DataSet dsNFProdutosSTIPI = new DataSet();
        private readonly DataSet dsPedidoCliente = new DataSet();
        private readonly DataSet dsProduto = new DataSet();
        private readonly DataSet dsRepresentante = new DataSet();
        private readonly DataSet dsSituacao = new DataSet();

        #endregion

        #region DataTables
        /// <summary>
        /// The DataTables are not readonly and can be replaced with new instances, unlike the
        /// DataSets above.
        /// </summary>
        private DataTable dtTitulos = new DataTable();
        /// <summary>
        /// Each table starts with no columns or rows. Because these fields can be reassigned, a
        /// grid or DataSet that still holds an earlier table keeps that old instance after the
        /// field is replaced.
        /// </summary>
        private DataTable dt = new DataTable();
        private DataTable dtTipoInsc = new DataTable();
        private DataTable dtCFOP = new DataTable();
        private DataTable dtCidade = new DataTable();
        private DataTable dtCidadeProduto = new DataTable();
        private DataTable dtCurvaClientes = new DataTable();
        private DataTable dtCurvaSegmento = new DataTable();
        private DataTable dtCurvaGrupoEconomico = new DataTable();
        private DataTable dtCurvaFamiliaProduto = new DataTable();
        private DataTable dtCurvaProduto = new DataTable();
        private DataTable dtCurvaRepres = new DataTable();
        private DataTable dtEmissao = new DataTable();
        private DataTable dtEstado = new DataTable();
        /// <summary>
        /// dtGrafico is the one DataTable in this list that has no DataSet with the same suffix
        /// among the fields above.
        /// </summary>
        private DataTable dtGrafico = new DataTable();
        private DataTable dtNFProdutosSTIPI = new DataTable();
        private DataTable dtPedidoCliente = new DataTable();
        private DataTable dtProduto = new DataTable();
        private DataTable dtRepresentante = new DataTable();
        private DataTable dtSituacao = new DataTable();

        #endregion

        #region Variáveis Privadas
        /// <summary>
        /// Backing field for Default; it stays null until Default is first read.
        /// </summary>
        private static FormRelatNFArvore defaultInstance;

        /// <summary>
        /// -1 means no column has been recorded yet, so the first comparison with any real column
        /// index (0 or more) never matches.
        /// </summary>
        private int _ultimaColuna = -1;

        /// <summary>
        /// The curve grid that recorded _ultimaColuna.
        /// </summary>
        private object _ultimaGrade;

        /// <summary>
        /// Starts as Descending; this field holds the current sort direction for the grids.
        /// </summary>
        private C1.Win.C1FlexGrid.SortFlags order = C1.Win.C1FlexGrid.SortFlags.Descending;

        /// <summary>
        /// _empresa and _filial have no initializer, so they start at 0 until they are assigned.
        /// </summary>
        private int _empresa;
        private int _filial;
        /// <summary>
        /// The *_parametro filters start as empty strings rather than null, so they can be compared
        /// or concatenated without a null check.
        /// </summary>
        private string familia_parametro = "";
        private string segmento_parametro = "";
        private string grupo_parametro = "";
        private string repres_parametro = "";

        /// <summary>
        /// Two separate adapters: one for the grid queries and one for chart data, so filling a
        /// chart does not reuse the main adapter.
        /// </summary>
        private OracleDataAdapter adapter;
        /// <summary>
        /// Neither adapter is created here; both stay null until code assigns them, so using one
        /// before that throws NullReferenceException.
        /// </summary>
        private OracleDataAdapter adapterGrafico;

        /// <summary>
        /// _db is likewise null when the form is constructed.
        /// </summary>
        private ClasseBelvebex.BancoDados _db;

        #endregion

        #region Grades e Níveis
        /// <summary>
        /// None of these grid fields gets a value from its declaration; InicializaFlex assigns
        /// every one of them during the constructor, so they are null only until that call returns.
        /// </summary>
        private C1FlexGrid fg;
        private C1FlexGrid fgTipoInsc;
        private C1FlexGrid fgCFOP;
        private C1FlexGrid fgCidade;
        private C1FlexGrid fgCidadeProduto;
        private C1FlexGrid fgCliente;
        private C1FlexGrid fgCurvaClientes;
        private C1FlexGrid fgCurvaSegmento;
        private C1FlexGrid fgCurvaGrupoEconomico;
        private C1FlexGrid fgCurvaFamiliaProduto;
        private C1FlexGrid fgCurvaProduto;
        private C1FlexGrid fgCurvaRepresentante;
        /// <summary>
        /// fgEmissao has the DataTree.C1FlexDataTree type. CriaGrade accepts it because its T :
        /// C1FlexGrid constraint compiles only when C1FlexDataTree derives from C1FlexGrid.
        /// </summary>
        private DataTree.C1FlexDataTree fgEmissao;
        private C1FlexGrid fgEstado;
        private C1FlexGrid fgProduto;
        private C1FlexGrid fgProdutoNFSTIPI;
        private C1FlexGrid fgRepresentante;
        private C1FlexGrid fgSituacao;

        /// <summary>
        /// Colour flags for each grid all start off.
        /// </summary>
        bool mostraCores = false;
        /// <summary>
        /// These fields have no access modifier, so they are private like the explicitly private
        /// ones.
        /// </summary>
        bool mostraCoresProdutos = false;
        bool mostraCoresCFOP = false;
        bool mostraCoresCidade = false;
        bool mostraCoresCidadeProduto = false;
        bool mostraCoresCliente = false;
        bool mostraCoresEmissao = false;
        bool mostraCoresTipoInsc = false;
        bool mostraCoresEstado = false;
        bool mostraCoresFamilia = false;
        bool mostraCoresNFProdutosSTIPI = false;
        bool mostraCoresRepres = false;
        bool mostraCoresSituacao = false;
        bool mostraCoresCurvaClientes = false;
        bool mostraCoresCurvaSegmento = false;
        bool mostraCoresCurvaGrupoEconomico = false;
        bool mostraCoresCurvaFamiliaProduto = false;
        bool mostraCoresCurvaProduto = false;
        bool mostraCoresCurvaRepresentante = false;

        /// <summary>
        /// Collapse levels per grid. Fields without an initializer (Cidade, Estado, Familia,
        /// Situacao) start at 0 under C# defaults, not 1.
        /// </summary>
        int nivelContraido = 1;
        int nivelContraidoTipoInsc = 1;
        int nivelContraidoCFOP = 1;
        int nivelContraidoCidade;
        int nivelContraidoCidadeProduto = 1;
        int nivelContraidoCliente = 1;
        int nivelContraidoEmissao = 1;
        int nivelContraidoEstado;
        int nivelContraidoFamilia;
        /// <summary>
        /// NFProdutosSTIPI starts at level 2, equal to its maxNiveis value.
        /// </summary>
        int nivelContraidoNFProdutosSTIPI = 2;
        int nivelContraidoProduto = 1;
        int nivelContraidoRepres = 1;
        int nivelContraidoSituacao;

        /// <summary>
        /// Upper bounds for the matching nivelContraido fields; the main grid and TipoInsc allow 5
        /// levels, CFOP 4, and the rest 2.
        /// </summary>
        int maxNiveis = 5;
        int maxNiveisCFOP = 4;
        int maxNiveisCidade = 2;
        int maxNiveisCidadeProduto = 2;
        int maxNiveisCliente = 2;
        int maxNiveisEmissao = 2;
        int maxNiveisTipoInsc = 5;
        int maxNiveisEstado = 2;
        int maxNiveisFamilia = 2;
        int maxNiveisNFProdutosSTIPI = 2;
        int maxNiveisRepres = 2;
        int maxNiveisSituacao = 2;

        #endregion

        #region Controles
        /// <summary>
        /// These control fields get no value here, so each is null until it is assigned.
        /// InicializaFlex needs the panel fields to be non-null when it hands them to CriaGrade.
        /// </summary>
        private IContainer components;
        private Panel painelParametros;
        private Label LblFornecedor;
        private Button bt_retirarCores;
        private Label label1;
        private Label label2;
        private Label label3;
        private ComboBox cbFilial;
        private DateTimePicker data_final;
        private DateTimePicker data_inicial;
        private Button bt_expandir;
        private Button bt_contrair;
        private Button BtImprimir_1;
        private Button BtExportarExcel_1;
        private Button BtGerarConsulta_1;
        private Panel painelGrade;
        private ComboBox cbRepres;
        private Label LblTipoPedido;
        private ComboBox cbTipoNota;
        private SaveFileDialog DialogoBox;
        private ColorDialog colorDialog1;
        private C1DockingTab c1DockingTab1;
        private C1DockingTabPage GuiaNotas;
        private C1DockingTabPage GuiaProdutos;
        private C1InputPanel painelGradeProdutos;
        private C1DockingTabPage GuiaCurvaProdutos;
        private C1InputPanel painelGradeCurvaProdutos;
        private C1DockingTabPage GuiaAnaliseFamilia;
        private C1InputPanel painelGradeFamilia;
        private C1DockingTabPage GuiaPedidosEmissao;
        private Panel painelGradeEmissao;
        private C1DockingTabPage GuiaPedidosCliente;
        private Panel painelGradeCliente;
        private C1DockingTabPage GuiaPedidosCidade;
        private C1DockingTabPage GuiaPedidosEstado;
        private Label LblFiltroSituacao;
        private ComboBox cbSituacao;
        private Label LblCliente;
        private ComboBox cbCliente;
        private Label LblCidade;
        private ComboBox cbCidade;
        private System.Windows.Forms.ToolTip DicaRelatorio;
        private Label LblUFCliente;
        private ComboBox cbUFCliente;
        private Panel painelGradeCidade;
        private Panel painelGradeEstado;
        private C1DockingTabPage GuiaPedidosSituacao;
        private Panel painelGradeSituacao;
        private C1DockingTabPage GuiaNFProdutosSTIPI;
        private Panel painelGradeNFProdutosSTIPI;
        private ComboBox cbProduto;
        private Label LblProduto;
        private C1DockingTabPage GuiaCurvaABCClientes;
        private C1InputPanel painelGradeCurvaClientes;
        private C1DockingTabPage GuiaCFOP;
        private Panel painelGradeCFOP;
        private C1DockingTabPage GuiaCurvaABCRepresentante;
        private C1InputPanel painelGradeCurvaRepres;
        private C1DockingTabPage GuiaRepresentante;
        private Panel painelGradeRepres;
        private Label LblGrupoEmpresa;
        private ComboBox cbGrupoEmpresas;
        private C1DockingTabPage GuiaCidadeProduto;
        private Panel painelGradeCidadeProduto;
        private Label label4;
        private ComboBox cbGrupoEconomico;
        private Button BtGrafico;
        private TextBox tbProduto;
        private Label label5;
        private ComboBox cbConsideraFat;
        private TextBox tbCST;
        private Label label6;
        private ComboBox cbRepresExterno;
        private Label label7;
        private TextBox tbCliente;
        private Label label8;
        private ComboBox cbFamiliaConsulta;
        private Label label9;
        private ComboBox cbMarcaConsulta;
        private C1DockingTabPage GuiaCurvaGrupoEconomico;
        private C1InputPanel PainelCurvaGrupoEconomico;
        private Label label10;
        private ComboBox cbSegmento;
        private Label label11;
        private ComboBox cbGrupoProd;
        private Label label12;
        private ComboBox cbEntradaSaida;
        private C1DockingTabPage GuiaTipoInsc;
        private Panel painelGradeTipoInsc;
        private Label label13;
        private ComboBox cbSubGrupoProd;
        private Label label14;
        private ComboBox cbInscCliente;
        private C1DockingTabPage GuiaCurvaABCSegmento;
        private C1InputPanel PainelGradeCurvaSegmento;
        private Label label15;
        private ComboBox cbRegiao;
        private C1DockingTabPage GuiaPersonalizada;
        private RadGridView radGridCfop;
        private TextBox tbTipoNota;
        private Label label16;
        private ComboBox cbNotaDevolvida;
        private C1DockingTabPage GuiaMetaSegmento;
        private RadGridView radGridMeta;
        private Label label17;
        private TextBox tbISSQN;
        private Label label18;
        private ComboBox cbNotaAvulsa;
        private Label label19;
        private TextBox tbDescProduto;

        #endregion

        /// <summary>
        /// InitializeComponent must run first: it creates the designer controls, so anything
        /// InicializaFlex touches already exists.
        /// </summary>
        public FormRelatNFArvore()
        {
            InitializeComponent();
            // CriaGrade calls painel.Controls.Add, so a panel field that is still null at this
            // point throws NullReferenceException inside the helper.
            InicializaFlex();
        }

        /// <summary>
        /// Builds the report grids in code and docks each one into its own panel; the emission grid
        /// is a C1FlexDataTree.
        /// </summary>
        private void InicializaFlex()
        {
            // SuspendLayout defers the form's own layout logic while all eighteen grids are
            // created and added, rather than once per grid.
            this.SuspendLayout();
            fg = CriaGrade(new C1FlexGrid(), "fg", painelGrade);
            fgCFOP = CriaGrade(new C1FlexGrid(), "fgCFOP", painelGradeCFOP);
            // Here T is inferred as DataTree.C1FlexDataTree, so the returned reference matches the
            // field type without a cast; the other calls infer C1FlexGrid.
            fgEmissao = CriaGrade(new DataTree.C1FlexDataTree(), "fgEmissao", painelGradeEmissao);
            fgProdutoNFSTIPI = CriaGrade(new C1FlexGrid(), "fgProdutoNFSTIPI", painelGradeNFProdutosSTIPI);
            fgCliente = CriaGrade(new C1FlexGrid(), "fgCliente", painelGradeCliente);
            fgRepresentante = CriaGrade(new C1FlexGrid(), "fgRepresentante", painelGradeRepres);
            fgCidade = CriaGrade(new C1FlexGrid(), "fgCidade", painelGradeCidade);
            fgCidadeProduto = CriaGrade(new C1FlexGrid(), "fgCidadeProduto", painelGradeCidadeProduto);
            fgEstado = CriaGrade(new C1FlexGrid(), "fgEstado", painelGradeEstado);
            fgProduto = CriaGrade(new C1FlexGrid(), "fgProduto", painelGradeProdutos);
            fgCurvaProduto = CriaGrade(new C1FlexGrid(), "fgCurvaProduto", painelGradeCurvaProdutos);
            fgCurvaClientes = CriaGrade(new C1FlexGrid(), "fgCurvaClientes", painelGradeCurvaClientes);
            fgCurvaRepresentante = CriaGrade(new C1FlexGrid(), "fgCurvaRepresentante", painelGradeCurvaRepres);
            // The family-curve grid goes into painelGradeFamilia. Which panel each grid lands in
            // is decided only by this third argument, so swapping arguments moves grids between
            // tabs.
            fgCurvaFamiliaProduto = CriaGrade(new C1FlexGrid(), "fgCurvaFamiliaProduto", painelGradeFamilia);
            fgSituacao = CriaGrade(new C1FlexGrid(), "fgSituacao", painelGradeSituacao);
            fgTipoInsc = CriaGrade(new C1FlexGrid(), "fgTipoInsc", painelGradeTipoInsc);
            // Both panels passed here are C1InputPanel fields whose names start with a capital P.
            fgCurvaSegmento = CriaGrade(new C1FlexGrid(), "fgCurvaSegmento", PainelGradeCurvaSegmento);
            fgCurvaGrupoEconomico = CriaGrade(new C1FlexGrid(), "fgCurvaGrupoEconomico", PainelCurvaGrupoEconomico);
            // ResumeLayout(false) lifts the suspension without forcing an immediate layout pass;
            // pending layout happens on the next layout event.
            this.ResumeLayout(false);
        }

        /// <summary>
        /// Configures one grid the same way for every caller and returns the object it received.
        /// The generic parameter keeps the caller's concrete type, so a C1FlexDataTree comes back
        /// typed as a C1FlexDataTree. The method is static and touches only its arguments, so it
        /// reads no form state. BeginInit and EndInit bracket every property change and the
        /// insertion into the panel, so the grid can defer its work until setup is complete.
        /// </summary>
        private static T CriaGrade<T>(T grade, string nome, Control painel) where T : C1FlexGrid
        {
            ((ISupportInitialize)grade).BeginInit();
            grade.BackColor = System.Drawing.SystemColors.Window;
            // The same ColumnInfo string is applied to every grid, so all of them start with one
            // column layout before any data is bound.
            grade.ColumnInfo = "10,1,0,0,0,75,Columns:";
            grade.Name = nome;
            // A new CellStyleCollection is built on each call, so no two grids share style
            // objects. The definition is tab-separated, and Subtotal0 through Subtotal5 all get
            // the same colours, so every subtotal level looks alike.
            grade.Styles = new CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
            // DockStyle.Fill makes the grid take up the whole client area of its panel and resize
            // with it.
            grade.Dock = DockStyle.Fill;
            grade.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            // Adding the grid to painel makes it a child of that panel, so it is laid out, shown
            // and disposed along with that panel.
            painel.Controls.Add(grade);
            ((ISupportInitialize)grade).EndInit();
            // Returning the argument lets the caller create the grid, configure it and assign the
            // field in one expression.
            return grade;
        }

        /// <summary>
        /// Lazily created single instance shared by callers of Default; the FormClosed handler is
        /// attached only once, when that instance is built.
        /// </summary>
        public static FormRelatNFArvore Default
        {
            get
            {
                // The check runs on every get, so a new form and a new handler subscription happen
                // only while the field is null.
                if (defaultInstance == null)
                {
                    defaultInstance = new FormRelatNFArvore();
                    // The subscription is made only on this shared instance; a form built directly
                    // with new gets no such handler from its constructor.
                    defaultInstance.FormClosed += new FormClosedEventHandler(defaultInstance_FormClosed);
                }
                // Later reads return the cached reference without checking whether that form is
                // still open.
                return defaultInstance;
            }
        }
    }
}
