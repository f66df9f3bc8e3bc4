/*
 * Holds the state of a Windows Forms report form whose grids are tab pages in a C1DockingTab,
 * reachable through a lazily created shared instance. Each grid field is paired with its own
 * DataSet and DataTable, and with per-grid integers and flags named for level limits, collapsed
 * levels and color display. The data comes through Oracle data adapters. The constructor runs the
 * designer setup first and then InicializaFlex, and every other field keeps its initializer or
 * language default until code assigns it.
 */
using Telerik.WinControls.UI;
using Telerik.WinControls;
using System.Data;
using Microsoft.VisualBasic;
using C1.Win.C1Command;
using C1.Win.C1FlexGrid;
using DevExpress.Utils;
using DevExpress.XtraBars;
using DevExpress.XtraEditors;
using System.Data.OracleClient;

namespace Belvebex {
	public partial class FormRelatPedidoArvore : System.Windows.Forms.Form
	{


		#region Default Instance

		/// <summary>
		/// Backing field for Default. It stays null until Default is first read, and only the
		/// getter below assigns it.
		/// </summary>
		private static FormRelatPedidoArvore defaultInstance;

		/// <summary>
		/// Shared-instance accessor. The first read builds the form and later reads return that
		/// same object, so state held in its fields carries across uses.
		/// </summary>
		public static FormRelatPedidoArvore Default
		{
			get
			{
				// The constructor and the FormClosed subscription run only when no instance is
				// stored. Two reads in a row therefore give one form, not two.
				if ((defaultInstance == null)) {
					defaultInstance = new FormRelatPedidoArvore();
					// The handler is attached only to the instance created here, once per
					// creation. Forms built directly with new do not get it.
					defaultInstance.FormClosed += new System.Windows.Forms.FormClosedEventHandler(defaultInstance_FormClosed);
				}
				return defaultInstance;
			}
		}

		#endregion

		#region Declarações

        int _empresa;
        int _filial;
        /// <summary>
        /// Both Oracle adapters have no initializer, so they start null.
        /// </summary>
        private OracleDataAdapter adapter;
        private OracleDataAdapter adapterGrafico;
        private C1FlexGrid fg;
        private C1FlexGrid fgCidade;
        private C1FlexGrid fgCliente;
        private C1FlexGrid fgCurvaClientes;
        private C1FlexGrid fgCurvaFamiliaProduto;
        private C1FlexGrid fgCurvaProduto;
        private C1FlexGrid fgEmissao;
        private C1FlexGrid fgEstado;
        private C1FlexGrid fgMoeda;
        private C1FlexGrid fgProduto;
        private C1FlexGrid fgSituacao;
        private C1FlexGrid fgRepresentante;
        /// <summary>
        /// These DataSets are readonly. Each reference is fixed when the form is constructed,
        /// though the tables and rows inside a DataSet can still change.
        /// </summary>
        private readonly System.Data.DataSet ds = new System.Data.DataSet();
		private readonly System.Data.DataSet dsCidade = new System.Data.DataSet();
		private readonly System.Data.DataSet dsCurvaClientes = new System.Data.DataSet();
		private readonly System.Data.DataSet dsCurvaFamiliaProduto = new System.Data.DataSet();
		private readonly System.Data.DataSet dsCurvaProduto = new System.Data.DataSet();
		private readonly System.Data.DataSet dsEmissao = new System.Data.DataSet();
		private readonly System.Data.DataSet dsEstado = new System.Data.DataSet();
		private readonly System.Data.DataSet dsMoeda = new System.Data.DataSet();
        private readonly System.Data.DataSet dsPedidoCliente = new System.Data.DataSet();
        private readonly System.Data.DataSet dsProduto = new System.Data.DataSet();
		private readonly System.Data.DataSet dsSituacao = new System.Data.DataSet();
        private readonly System.Data.DataSet dsRepresentante = new System.Data.DataSet();

        /// <summary>
        /// Public field holding a fresh ClasseBelvebex instance for each form, so outside code can
        /// read or replace it.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// Starts at -1, which lies outside C1FlexGrid column indexes since those begin at 0.
        /// </summary>
        private int _ultimaColuna = -1;
        /// <summary>
        /// Unlike the DataSets above, these DataTables are not readonly, so any of them can be
        /// replaced by a new table after construction.
        /// </summary>
        private DataTable dt = new DataTable();
        private DataTable dtCidade = new DataTable();
        private DataTable dtCurvaClientes = new DataTable();
        private DataTable dtCurvaFamiliaProduto = new DataTable();
        private DataTable dtCurvaProduto = new DataTable();
        private DataTable dtEmissao = new DataTable();
        private DataTable dtEstado = new DataTable();
        private DataTable dtGrafico = new DataTable();
        private DataTable dtMoeda = new DataTable();
        private DataTable dtPedidoCliente = new DataTable();
        private DataTable dtProduto = new DataTable();
        private DataTable dtSituacao = new DataTable();
        private DataTable dtRepresentante = new DataTable();
        /// <summary>
        /// maxNiveis starts at 5 and each of the eight suffixed limits below starts at 2. There is
        /// no separate field for the product grids here.
        /// </summary>
        private int maxNiveis = 5;
        private int maxNiveisCidade = 2;
        private int maxNiveisCliente = 2;
        private int maxNiveisEmissao = 2;
        private int maxNiveisEstado = 2;
        private int maxNiveisFamilia = 2;
        private int maxNiveisMoeda = 2;
        private int maxNiveisSituacao = 2;
        private int maxNiveisRepresentante = 2;
        /// <summary>
        /// None of these color flags has an initializer, so all start false.
        /// </summary>
        private bool mostraCores;
        private bool mostraCoresProdutos;
        private bool mostraCoresCidade;
        private bool mostraCoresCliente;
        private bool mostraCoresEmissao;
        private bool mostraCoresEstado;
        private bool mostraCoresFamilia;
        private bool mostraCoresMoeda;
        private bool mostraCoresSituacao;
        private bool mostraCoresRepresentante;
        /// <summary>
        /// Four of these counters start at 1: nivelContraido, Cliente, Emissao and Produto. The
        /// other six (Cidade, Estado, Familia, Moeda, Situacao, Representante) start at the int
        /// default of 0.
        /// </summary>
        private int nivelContraido = 1;
        private int nivelContraidoCidade;
        private int nivelContraidoCliente = 1;
        private int nivelContraidoEmissao = 1;
        private int nivelContraidoEstado;
        private int nivelContraidoFamilia;
        private int nivelContraidoProduto = 1;
        private int nivelContraidoMoeda;
        private int nivelContraidoSituacao;
        private int nivelContraidoRepresentante;
        /// <summary>
        /// Starting sort direction, using the C1FlexGrid SortFlags enum.
        /// </summary>
        private SortFlags order = SortFlags.Descending;
		/// <summary>
		/// No initializer, so this is null until assigned.
		/// </summary>
		private ClasseBelvebex.BancoDados _db;


#endregion

		#region Controles

        /// <summary>
        /// Standard Windows Forms components container field.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Panel painelParametros;
        private System.Windows.Forms.Label LblFornecedor;
        private System.Windows.Forms.Button bt_retirarCores;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.ComboBox cbFilial;
        private System.Windows.Forms.DateTimePicker data_final;
        private System.Windows.Forms.DateTimePicker data_inicial;
        private System.Windows.Forms.Button bt_expandir;
        private System.Windows.Forms.Button bt_contrair;
        private System.Windows.Forms.Button BtImprimir_1;
        private System.Windows.Forms.Button BtExportarExcel_1;
        private System.Windows.Forms.Button BtGerarConsulta_1;
        private System.Windows.Forms.Panel painelGrade;
        private System.Windows.Forms.ComboBox cbRepres;
        private System.Windows.Forms.Label LblTipoPedido;
        private System.Windows.Forms.ComboBox cbTipoPedido;
        /// <summary>
        /// A SaveFileDialog and a ColorDialog shared by the whole form rather than created per
        /// grid.
        /// </summary>
        private System.Windows.Forms.SaveFileDialog DialogoBox;
        private System.Windows.Forms.ColorDialog colorDialog1;
        /// <summary>
        /// Tab control whose C1DockingTabPage fields below each host a panel, a C1InputPanel or a
        /// Telerik grid.
        /// </summary>
        private C1DockingTab c1DockingTab1;
        private C1DockingTabPage GuiaPedidos;
        private C1DockingTabPage GuiaProdutos;
        private C1.Win.C1InputPanel.C1InputPanel painelGradeProdutos;
        private C1DockingTabPage GuiaCurvaProdutos;
        private C1.Win.C1InputPanel.C1InputPanel painelGradeCurvaProdutos;
        private C1DockingTabPage GuiaAnaliseFamilia;
        private C1.Win.C1InputPanel.C1InputPanel painelGradeFamilia;
        private C1DockingTabPage GuiaPedidosEmissao;
        private System.Windows.Forms.Panel painelGradeEmissao;
        private C1DockingTabPage GuiaPedidosCliente;
        private System.Windows.Forms.Panel painelGradeCliente;
        private C1DockingTabPage GuiaPedidosCidade;
        private C1DockingTabPage GuiaPedidosEstado;
        private System.Windows.Forms.Label LblFiltroSituacao;
        private System.Windows.Forms.ComboBox cbSituacao;
        private System.Windows.Forms.Label LblCliente;
        private System.Windows.Forms.ComboBox cbCliente;
        private System.Windows.Forms.Label LblCidade;
        private System.Windows.Forms.ComboBox cbCidade;
        private System.Windows.Forms.ToolTip DicaRelatorio;
        private System.Windows.Forms.Label LblUFCliente;
        private System.Windows.Forms.ComboBox cbUFCliente;
        private System.Windows.Forms.Panel painelGradeCidade;
        private System.Windows.Forms.Panel painelGradeEstado;
        private C1DockingTabPage GuiaPedidosSituacao;
        private System.Windows.Forms.Panel painelGradeSituacao;
        private C1DockingTabPage GuiaCurvaABCCliente;
        private C1.Win.C1InputPanel.C1InputPanel painelGradeCurvaClientes;
        private System.Windows.Forms.Label LblGrupoEmpresa;
        private System.Windows.Forms.ComboBox cbGrupoEmpresas;
        private System.Windows.Forms.Button BtGrafico;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.ComboBox cbGrupoEconomico;
        private C1DockingTabPage GuiaPedidosMoeda;
        private System.Windows.Forms.Panel painelGradeMoeda;
        private System.Windows.Forms.ComboBox cbProduto;
        private System.Windows.Forms.Label LblProduto;
        private System.Windows.Forms.TextBox tbProduto;
        private System.Windows.Forms.TextBox tbCliente;
        private System.Windows.Forms.ComboBox cbRepresExt;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.ComboBox cbMoeda;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.ComboBox cbInscCliente;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.ComboBox cbFamiliaProduto;
        private C1DockingTabPage GuiaPedidosRepresentante;
        private System.Windows.Forms.Panel painelGradeRepresentante;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.ComboBox cbFormaPagto;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.ComboBox cbSegmento;
        private System.Windows.Forms.Label label11;
        private System.Windows.Forms.ComboBox cbGrupoProd;
        private System.Windows.Forms.Label label12;
        private System.Windows.Forms.ComboBox cbSubGrupoProd;
        private C1DockingTabPage GuiaPedidosCP;
        /// <summary>
        /// radGridCP, radGridLiberacoes, radGridMeta and radGridAnalisedeVendas are Telerik
        /// RadGridView controls. The other grid fields are C1FlexGrid.
        /// </summary>
        private Telerik.WinControls.UI.RadGridView radGridCP;
        private System.Windows.Forms.Label label13;
        private System.Windows.Forms.ComboBox cbPedidoInternet;
        private C1DockingTabPage GuiaLiberacoes;
        private Telerik.WinControls.UI.RadGridView radGridLiberacoes;
        private C1DockingTabPage GuiaMetaSegmento;
        private Telerik.WinControls.UI.RadGridView radGridMeta;
        private C1DockingTabPage GuiaAnaliseVendas;
        private Telerik.WinControls.UI.RadGridView radGridAnalisedeVendas;

		#endregion

		/// <summary>
		/// Public constructor, also used by Default. Calling it directly gives a form separate from
		/// the shared instance.
		/// </summary>
		public FormRelatPedidoArvore()
		{
			
			// InitializeComponent is the Windows Forms designer method that creates and assigns
			// the declared controls.
			InitializeComponent();
			// Runs second, so any control field that InitializeComponent assigns is already set
			// when InicializaFlex runs.
			InicializaFlex();
          
        }


	}
}
