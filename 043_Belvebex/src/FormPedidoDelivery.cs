/*
 * Declares the state of a Windows Forms screen for delivery orders. That state includes Oracle
 * data adapters and data sets, lookup grids, per-product values buffered as strings, string flags,
 * and the text boxes, combos, labels and buttons the screen shows. The constructor runs
 * InitializeComponent and then InicializaFlex. InicializaFlex builds a C1FlexGrid in code, stores
 * it in fg and places it inside painelGrid. Later code that reaches fg therefore gets the grid
 * made by InicializaFlex.
 */
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1InputPanel;
using C1.Win.C1TrueDBGrid;
using ClasseBelvebex;
using C1.Win.C1FlexGrid;
using System.Security.Cryptography;
using Telerik.WinControls.UI;

namespace Belvebex
{
    public partial class FormPedidoDelivery : Form
    {
        private C1DisplayColumnCollection Cols;
        private bool ConsultouCliente;
        /// <summary>
        /// Readonly reference created with the form, so every use within one form instance shares
        /// the same helper object.
        /// </summary>
        private readonly ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        private int _empresa;
        private int _filial;
        private int _filialEstoque;
        private decimal _filialPedido;
        private int _filialTabelaPreco;
        private double _loteQtde;
        private int _numerodelotes;
        private double _qtdeLoteUsado;
        private bool _semlotes;
        private int _tipoPedido;
        private OracleDataAdapter adapter;
        private OracleDataAdapter adapterComboCFOP;
        private OracleDataAdapter adapterComboCliente;
        private OracleDataAdapter adapterComboPedido;
        private OracleDataAdapter adapterComboProduto;
        /// <summary>
        /// Both data sets are readonly references: their tables can be added, filled or cleared,
        /// but the objects are never replaced, so anything bound to them keeps the same instance.
        /// </summary>
        private readonly DataSet ds = new DataSet();
        private readonly DataSet dsLote = new DataSet();
        /// <summary>
        /// Public, unlike most fields here, so code holding the form can reach this instance
        /// directly; SControle and consultaRepres are public as well.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private C1TrueDBGrid c1TDBGridConsultaCFOP;
        private C1TrueDBGrid c1TDBGridConsultaCliente;
        private C1TrueDBGrid c1TDBGridConsultaPedido;
        private C1TrueDBGrid c1TDBGridConsultaProduto;
        private int codigoCFOP;
        private int codigoCFOPSeq;
        private string cidadeEmpresa = "";
        private string codigoProduto = "";
        private double estoqueAtual;
        /// <summary>
        /// Several flags in this class are strings rather than bools. GravarItem,
        /// erro_gravar_itens, permite_desconto_total, _selecionadolote, copia_pedido and finalizar
        /// start at "N", and filtra_representante starts at "S".
        /// </summary>
        private string GravarItem = "N";
        private bool inserirClicado;
        /// <summary>
        /// Discount, ICMS, IPI, unit price, quantity, unit and item value for a product are kept as
        /// strings starting empty, so any arithmetic on them needs a conversion first.
        /// </summary>
        private string PercDescontoPedido = "";
        private string PercDescontoProduto = "";
        private string PercICMSProduto = "";
        private string PercIPIProduto = "";
        private decimal pdSituacao;
        private string PrecoUnitarioProduto = "";
        private string ProgramaExecutar = "";
        private double qtdePedido;
        private string QtdeProduto = "";
        public SControle.SControle SControle = new SControle.SControle();
        private int sequenciaItem;
        private string Sessao = "";
        private string UnidadeProduto = "";
        private bool ValidaDesconto = true;
        private string ValorItemProduto = "";
        private double valorCusto;
        private double valorOrigem;
        private string _cpfCnpj = "";
        private IContainer components;
        private double pesobruto;
        private double pesoliquido;
        private double valorAdicionais = 0;
        private Panel painelPedido;
        private Label LblCPFCnpj;
        private Label LblPedido;
        private C1.Win.C1Input.C1TextBox pdCPFCNPJ;
        private GroupBox gpCliente;
        private Label LblNome;
        private C1.Win.C1Input.C1TextBox pdNomeCliente;
        private C1.Win.C1Input.C1TextBox pdEndereco;
        private Label LblEndereco;
        private C1.Win.C1Input.C1TextBox pdNumeroEndereco;
        private Label LblNumero;
        private C1.Win.C1Input.C1TextBox pdBairro;
        private Label LblBairro;
        private C1.Win.C1List.C1Combo CbCidade;
        private Label LblCidade;
        private C1.Win.C1Input.C1TextBox pdCEP;
        private Label LblCep;
        private Label LblInscEstadual;
        private Label LblEmail;
        private C1.Win.C1Input.C1TextBox pdInscEstadual;
        private C1.Win.C1Input.C1TextBox pdEmail;
        private C1.Win.C1Input.C1TextBox pdDDDFone;
        private C1.Win.C1Input.C1TextBox pdFone;
        private Label LblTelefone;
        private GroupBox gpItens;
        private GroupBox gpProdutos;
        public Label LblClassifFiscal;
        public Label LblValorItem;
        public Label label2;
        private C1.Win.C1Input.C1TextBox pdPrecoUnitario;
        public Label LblQtde;
        private C1.Win.C1Input.C1TextBox pdQtde;
        public Label LblUnidade;
        private C1.Win.C1Input.C1TextBox pdProduto;
        private Button btAddProduto;
        private Button btGravar;
        private C1.Win.C1InputPanel.C1InputPanel c1PainelAplicacao;
        private Button btCancelar;
        private Button btNovoPedido;
        private Button btImprimir;
        private Button btConsultaPedido;
        private string descProduto = "";
        private string descricaoPrograma = "";
        private DataTable dtLote = new DataTable();
        private string erro_gravar_itens = "N";
        /// <summary>
        /// The instance created by this initializer is not the one shown on screen: InicializaFlex
        /// assigns a new C1FlexGrid to fg before configuring it and adding it to painelGrid.
        /// </summary>
        private C1FlexGrid fg = new C1FlexGrid();
        private Panel painelGrid;
        private Panel panel1;
        private C1.Win.C1Input.C1TextBox pdPercDesconto;
        private C1.Win.C1Input.C1TextBox pdDesconto;
        private C1.Win.C1Input.C1TextBox CorrOBS;
        public Label label9;
        private C1.Win.C1Input.C1TextBox pdDescontoItem;
        private DateTimePicker pdEmissao;
        private GroupBox gpFatura;
        private DateTimePicker pdVencto;
        private Label label12;
        private Label label11;
        private C1.Win.C1Input.C1TextBox pdParcelas;
        private Label label1;
        private C1.Win.C1List.C1Combo cbFormaPagto;
        private Label LblRepresentante;
        private C1.Win.C1List.C1Combo cbRepres;
        private C1.Win.C1List.C1Combo cbFaturar;
        private Label LblFaturar;
        private Label pdDescSituacao;
        private Label pdUnidade;
        private Label pdValorItem;
        private Label pdValorComDesconto;
        private Label pdTotal;
        private string parametroChama3000 = "";
        private string parametroFatura = "";
        private C1.Win.C1Input.C1TextBox pdNumero;
        private Button btConsultarCliente;
        private Panel painelCabecalho;
        private Panel painelItens;
        private Button btConsultaProduto;
        private C1.Win.C1Input.C1TextBox pdDescProduto;
        private Button btFinalizar;
        private Label TxtQtdeItens;
        private string permiteVendaSemEstoque = "";
        private Button bt_reabrir;
        private C1.Win.C1List.C1Combo cbTabelaPreco;
        private Label LblTabelaPreco;
        public Label LblEstoque;
        private Label pdEstoqueAtual;
        private string permite_desconto_total = "N";
        private Button btBoleto;
        private C1.Win.C1Input.C1TextBox pdComplemento;
        private Label label13;
        private Button button1;
        private Label label14;
        private Button button2;

        private string _mostraLote = "";
        private string _loteFabricacao = "";
        private string _loteValidade = "";
        private string _loteProduto = "";
        private string _selecionadolote = "N";
        private Button btnICli;
        private Button btnLCli;
        private string copia_pedido = "N";
        private string finalizar = "N";
        public int consultaRepres = 1;
        private Label label15;
        private C1.Win.C1Input.C1TextBox pdPrazos;
        private string _representantePrincipal = "";
        private string filtra_representante = "S";
        private string OrdemCompra = "";
        private string _tituloPadrao = "";
        private Button btCupom;
        private Label pdCupom;
        /// <summary>
        /// Declared without an access modifier, so it is private by default, like the fields around
        /// it.
        /// </summary>
        int ItemOrdemCompra;
        private Button btRepres;
        private C1.Win.C1Input.C1TextBox tbPontos;
        private Panel painelOBS;
        private C1.Win.C1Input.C1TextBox pdOBS;
        private Label LblObs;
        private Label label4;
        private Label TxtPedidoGravar;
        private Label label3;
        private Label pdCodigoCliente;
        private C1.Win.C1Input.C1PictureBox FiguraProduto;
        private Button btClientePadrao;
        private Button btImprAuxiliar;
        private Button btUltimasCompras;
        /// <summary>
        /// These start as string.Empty rather than null, so string operations on them before any
        /// assignment do not throw.
        /// </summary>
        private string pontos_item = string.Empty;
        private string pontos_pedido = string.Empty;
        private string pontos_item_kit = string.Empty;
        private Label label16;
        private C1.Win.C1Input.C1TextBox pdObsProduto;
        private DevExpress.XtraEditors.SimpleButton btClearObs;
        private DevExpress.XtraEditors.SimpleButton btAddObs;
        private System.Windows.Forms.ComboBox cbObs;
        private Label lblAdicionais;
        private Label label17;
        private Label LblFrete;
        private ComboBox cbFrete;
        private Label label10;
        private C1.Win.C1Input.C1TextBox pdtelefone;
        private Button btLimpaFone;
        private Button btConsultaFone;
        private C1.Win.C1Input.C1TextBox pdDDDConsulta;

        public FormPedidoDelivery()
        {
            InitializeComponent();
            // Must follow InitializeComponent: InicializaFlex adds the grid to painelGrid, a field
            // with no initializer here, so the panel has to be assigned before this call.
            InicializaFlex();
        }

        /// <summary>
        /// Builds the item grid in code and attaches it to painelGrid. Each call creates and adds a
        /// new grid, so a second call would leave two grids in the panel with fg pointing only at
        /// the newer one.
        /// </summary>
        private void InicializaFlex()
        {
            fg = new C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(this.fg)).BeginInit();
            // Form layout is suspended while the grid is set up; ResumeLayout(false) at the end
            // turns it back on without forcing an immediate layout pass.
            this.SuspendLayout();
            // 
            // fg
            // 
            this.fg.Anchor = ( ( (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right) ;
            this.fg.BackColor = System.Drawing.SystemColors.Window;
            this.fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fg.Location = new System.Drawing.Point(8, 32);
            this.fg.Name = "fg";
            this.fg.Size = new System.Drawing.Size(536, 280);
            // The style string lists named styles separated by tab characters, each with its own
            // colors and borders: Fixed header cells, Highlight, Search, Frozen, EmptyArea,
            // GrandTotal and Subtotal0 through Subtotal5.
            this.fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
            this.fg.TabIndex = 0;
            // Fill makes the grid cover the whole client area of its parent and follow its
            // resizing.
            this.fg.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            // The grid becomes a child of painelGrid, not of the form, so Fill sizes it to that
            // panel.
            this.painelGrid.Controls.Add(this.fg);            
            ((System.ComponentModel.ISupportInitialize)(this.fg)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
