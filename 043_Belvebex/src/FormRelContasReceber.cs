/*
 * Holds the state of a Windows Forms report window built from parallel groups of fields, one
 * member of each group per tab view (Cidade, Cliente, Cobranca, ContaBanco, ContaCusto, Emissao,
 * Representante, Vencto, CurvaABC). For each view there is a tree grid, a DataSet, a grid table
 * paired with a Grafico table, a colour flag, a level count and a collapsed level. Two Oracle data
 * adapters are kept as fields next to these tables. The constructor builds the designer controls
 * first and then runs InicializaFlex. The static Default property creates one shared instance the
 * first time it is read and hands that same form back on later reads.
 */
#pragma warning disable RCS1163, IDE0060 // Parâmetro 1 não utilizado; Parâmetro não utilizado. É importante documentar porque ocorreu o erro, qual foi a correção e quais partes do sistema afetadas.
#pragma warning disable RCS1163, IDE0060 // Parâmetro 1 não utilizado; Parâmetro não utilizado. É importante documentar porque ocorreu o erro, qual foi a correção e quais partes do sistema afetadas.
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Windows.Forms;
using System.Windows.Forms.DataVisualization.Charting;
using ClasseBelvebex;
using ComboBelvebex;
using C1.Win.C1Command;
using C1.Win.C1FlexGrid;
using C1.Win.C1InputPanel;
using C1.Win.C1TrueDBGrid;
using C1.Win.C1SuperTooltip;

namespace Belvebex
{
    public partial class FormRelContasReceber : Form
    {
        #region "Inicialização"
        /// <summary>
        /// Backing field for Default. It is null until Default is first read, and from then on
        /// every read returns the object stored here.
        /// </summary>
        static private FormRelContasReceber defaultInstance;
        private int _empresa;
        private int _filial;
        /// <summary>
        /// Stored as fields, so each adapter lives as long as the form rather than only for one
        /// method call. adapterGrafico is a separate object, so it can hold a different command
        /// from adapter.
        /// </summary>
        private OracleDataAdapter adapter;
        private OracleDataAdapter adapterGrafico;

        /// <summary>
        /// One tree grid per view. Each grid pairs by suffix with the ds, dt, mostraCores,
        /// maxNiveis and nivelContraido fields of the same name, so a new view needs a matching
        /// field in every group.
        /// </summary>
        private DataTree.C1FlexDataTree fgCidade;
        private DataTree.C1FlexDataTree fgCliente;
        private DataTree.C1FlexDataTree fgCobranca;
        private DataTree.C1FlexDataTree fgContaBanco;
        private DataTree.C1FlexDataTree fgContaCusto;
        private DataTree.C1FlexDataTree fgEmissao;
        private DataTree.C1FlexDataTree fgRepresentante;
        private DataTree.C1FlexDataTree fgVencto;
        private DataTree.C1FlexDataTree fgCurvaABC;

        /// <summary>
        /// Per-view colour flags. None is assigned here, so each starts false, the default for bool
        /// fields.
        /// </summary>
        private bool mostraCoresCidade;
        private bool mostraCoresCliente;
        private bool mostraCoresCobranca;
        private bool mostraCoresContaBanco;
        private bool mostraCoresContaCusto;
        private bool mostraCoresEmissao;
        private bool mostraCoresRepresentante;
        private bool mostraCoresVencto;
        private bool mostraCoresCurvaABC;

        private C1DockingTab c1DockingTab1;
        private C1DockingTabPage GuiaEmissao;
        private C1InputPanel painelEmissao;
        private C1DockingTabPage GuiaContaBanco;
        private C1InputPanel painelContaBanco;
        private C1DockingTabPage GuiaContaReceita;
        private C1InputPanel painelContaReceita;
        private C1DockingTabPage GuiaCliente;
        private Panel painelCliente;
        private C1DockingTabPage GuiaRepresentante;
        private Panel painelRepresentante;
        private C1DockingTabPage GuiaCidade;
        private Panel painelCidade;
        private C1DockingTabPage GuiaCobranca;
        private Panel painelCobranca;
        private Panel painelParametros;
        private Label LblGrupoEmpresa;
        private ComboBox cbGrupoEmpresas;
        private Label LblCliente;
        private Label LblConta;
        private ComboBox cbContaBanco;
        private Label LblCobranca;
        private ComboBox cbCobranca;
        private Label LblContaReceita;
        private ComboBox cbContaReceita;
        private ComboBox cbRepres;
        private Label LblFornecedor;
        private Button bt_retirarCores;
        private Label label1;
        private Label label2;
        private Label LblFiltroData;
        private ComboBox cbFilial;
        private DateTimePicker data_final;
        private DateTimePicker data_inicial;
        private Button bt_expandir;
        private Button bt_contrair;
        private Button BtImprimir_1;
        private Button BtExportarExcel_1;
        private Button BtGerarConsulta_1;
        private Label LblTipoData;
        private TextBox TxtSerie;
        private Label LblNotaFiscal;
        private TextBox TxtNotaFiscal;
        private Label LblCidade;
        private ComboBox cbCidade;
        private C1DockingTabPage GuiaVencto;
        private RadioButton RBVencto;
        private RadioButton RBEmissao;
        private C1InputPanel painelVencto;
        private Label LblTaxaJuros;
        private TextBox TxtJuros;
        private C1SuperTooltip DicaRelatorio;
        private Label LblPercent;
        private SaveFileDialog DialogoBox;
        private Button BtGrafico;
        private TextBox tbCliente;
        private ComboBox cbCliente;
        private ComboBox cbMoeda;
        private Label label3;
        private Label label4;
        private ComboBox cbCondPagto;
        private Button btPesqCliRaz;
        private Button btPesqCliFant;
        private Button btPesqCliCnpj;
        private C1DockingTabPage GuiaCurvaABC;
        private C1InputPanel painelCurvaABC;
        private Label label5;
        private ComboBox cbGrupoEconomico;

        /// <summary>
        /// Marking these readonly keeps each field on the same DataSet object for the form's
        /// lifetime. The tables inside a set can still be cleared and refilled.
        /// </summary>
        private readonly DataSet dsCidade = new DataSet();
        private readonly DataSet dsCliente = new DataSet();
        private readonly DataSet dsCobranca = new DataSet();
        private readonly DataSet dsContaBanco = new DataSet();
        private readonly DataSet dsContaCusto = new DataSet();
        private readonly DataSet dsCurvaABC = new DataSet();
        private readonly DataSet dsEmissao = new DataSet();
        private readonly DataSet dsRepresentante = new DataSet();
        private readonly DataSet dsVencto = new DataSet();

        /// <summary>
        /// Public, so code that holds this form can reach this helper instance directly.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();

        /// <summary>
        /// Each view has a grid table and a Grafico companion table. All start empty, and none is
        /// readonly, so any of them can be replaced by a different DataTable later.
        /// </summary>
        private DataTable dtCidade = new DataTable();
        private DataTable dtCidadeGrafico = new DataTable();
        private DataTable dtCliente = new DataTable();
        private DataTable dtClienteGrafico = new DataTable();
        private DataTable dtCobranca = new DataTable();
        private DataTable dtCobrancaGrafico = new DataTable();
        private DataTable dtContaBanco = new DataTable();
        private DataTable dtContaBancoGrafico = new DataTable();
        private DataTable dtContaCusto = new DataTable();
        private DataTable dtContaCustoGrafico = new DataTable();
        private DataTable dtEmissao = new DataTable();
        private DataTable dtEmissaoGrafico = new DataTable();
        private DataTable dtRepresentante = new DataTable();
        private DataTable dtRepresentanteGrafico = new DataTable();
        private DataTable dtVencto = new DataTable();
        private DataTable dtVenctoGrafico = new DataTable();
        private DataTable dtCurvaABC = new DataTable();
        private DataTable dtCurvaABCGrafico = new DataTable();

        /// <summary>
        /// Every view starts with a value of 2 here, while its nivelContraido partner below starts
        /// at 1.
        /// </summary>
        private int maxNiveisCidade = 2;
        private int maxNiveisCliente = 2;
        private int maxNiveisCobranca = 2;
        private int maxNiveisCurvaABC = 2;
        private int maxNiveisContaBanco = 2;
        private int maxNiveisContaCusto = 2;
        private int maxNiveisEmissao = 2;
        private int maxNiveisRepresentante = 2;
        private int maxNiveisVencto = 2;

        private int nivelContraidoCidade = 1;
        private int nivelContraidoCliente = 1;
        private int nivelContraidoCobranca = 1;
        private int nivelContraidoContaBanco = 1;
        private int nivelContraidoContaCusto = 1;
        private int nivelContraidoEmissao = 1;
        private int nivelContraidoRepresentante = 1;
        private int nivelContraidoVencto = 1;
        private int nivelContraidoCurvaABC = 1;

        /// <summary>
        /// Starts as an empty string until something assigns a title.
        /// </summary>
        private string tituloPrograma = "";
        private int nomecliente=1;

        public FormRelContasReceber()
        {
            // InicializaFlex runs only after InitializeComponent has returned, so any controls the
            // designer code creates already exist when it starts.
            InitializeComponent();
            InicializaFlex();
        }

        /// <summary>
        /// Lazy creation. The first read runs the constructor, and with it InitializeComponent and
        /// InicializaFlex. Later reads skip construction and return the stored form for as long as
        /// defaultInstance stays non-null.
        /// </summary>
        public static FormRelContasReceber Default
        {
            get
            {
                // The null test is what decides between building a new form and reusing the stored
                // one.
                if (defaultInstance == null)
                {
                    defaultInstance = new FormRelContasReceber();
                    // The handler is attached only in the branch that creates a new instance, so
                    // this property subscribes each instance exactly once.
                    defaultInstance.FormClosed += new FormClosedEventHandler(defaultInstance_FormClosed);
                }

                return defaultInstance;
            }
        }
        #endregion

    }
}
#pragma warning restore RCS1163, IDE0060 // Parâmetro 1 não utilizado; Parâmetro não utilizado. É importante documentar porque ocorreu o erro, qual foi a correção e quais partes do sistema afetadas.
#pragma warning restore RCS1163, IDE0060 // Parâmetro 1 não utilizado; Parâmetro não utilizado. É importante documentar porque ocorreu o erro, qual foi a correção e quais partes do sistema afetadas.
