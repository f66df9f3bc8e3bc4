/*
 * Declares the controls and shared state of a Windows Forms order-entry form and builds its item
 * grid when the form is constructed. The constructor runs InitializeComponent and then
 * InicializaFlex, which creates a C1FlexGrid, applies its layout and named cell styles, and adds
 * it to painelGrid. The remaining fields are form-wide state that other members of the partial
 * class read and write, including text kept as strings, counters, Oracle data adapters with their
 * lookup grids, lot data and flags held as "S" or "N" strings.
 */
using System.Windows.Forms;
using ComboBelvebex;
using System.Data.OracleClient;
using SControle;
using System.Drawing;
using System.Data;
using System.Net.Http;
using Newtonsoft.Json;
using ClasseBelvebex;
using System.Net.Http.Headers;

namespace Belvebex
{
    public partial class FormPedidoVarejo : Form
    {
        /// <summary>
        /// Display-column collection of a C1TrueDBGrid; it starts unassigned and holds no columns
        /// until code elsewhere in the class sets it.
        /// </summary>
        C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;
        /// <summary>
        /// Readonly only fixes the reference, so the same ComboBelvebex instance serves the form
        /// for its lifetime while its own state can still change.
        /// </summary>
        readonly ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        string codigoProduto = "";
        string descProduto = "";
        /// <summary>
        /// Created empty here so lot code can use it without a null check before any lot query has
        /// filled it.
        /// </summary>
        DataTable dtLote = new DataTable();
        public int consultaRepres = 1;
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        string cidadeEmpresa = "";
        bool ConsultouCliente;
        /// <summary>
        /// This instance from the field initializer is discarded, because InicializaFlex assigns a
        /// new C1FlexGrid to fg before anything else touches it.
        /// </summary>
        C1.Win.C1FlexGrid.C1FlexGrid fg = new C1.Win.C1FlexGrid.C1FlexGrid();
        /// <summary>
        /// Flag kept as a string; the initial "N" uses the same "S"/"N" convention as the other
        /// flags declared below.
        /// </summary>
        string GravarItem = "N";
        string permite_desconto_total = "N";
        string erro_gravar_itens = "N";
        /// <summary>
        /// Company and branch identifiers; the order's branch is a decimal while the stock and
        /// price-table branches are ints, so code that compares them must convert between these
        /// types.
        /// </summary>
        int _empresa;
        string descricaoPrograma = "";
        int _filial;
        int _filialEstoque;
        decimal _filialPedido;
        int _filialTabelaPreco;
        /// <summary>
        /// Each lookup gets its own OracleDataAdapter so that the fill for one grid does not reset
        /// another grid's adapter.
        /// </summary>
        OracleDataAdapter adapter;
        OracleDataAdapter adapterComboCFOP;
        OracleDataAdapter adapterComboCliente;
        OracleDataAdapter adapterComboPedido;
        OracleDataAdapter adapterComboProduto;
        /// <summary>
        /// Lookup grids paired by name with the adapters above; they are declared here but not
        /// created in this part of the class.
        /// </summary>
        C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridConsultaCFOP;
        C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridConsultaCliente;
        C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridConsultaPedido;
        C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridConsultaProduto;
        int codigoCFOP;
        int codigoCFOPSeq;
        double estoqueAtual;
        bool inserirClicado;
        public SControle.SControle SControle = new SControle.SControle();
        /// <summary>
        /// Item entry values kept as strings rather than numbers, so any arithmetic on them needs a
        /// parse step first.
        /// </summary>
        string PercDescontoPedido = "";
        string PercDescontoProduto = "";
        string PercICMSProduto = "";
        string PercIPIProduto = "";
        string PrecoUnitarioProduto = "";
        /// <summary>
        /// Quantity and stock figures are doubles, which means amounts such as 0.1 are not held
        /// exactly and comparisons between them can differ by rounding.
        /// </summary>
        double qtdePedido;
        string QtdeProduto = "";
        string Sessao = "";
        int sequenciaItem;
        int _tipoPedido;
        string UnidadeProduto = "";
        /// <summary>
        /// Starts true, so discount validation is on until code elsewhere in the class turns it
        /// off.
        /// </summary>
        bool ValidaDesconto = true;
        string ValorItemProduto = "";
        decimal pdSituacao;
        double valorCusto;
        double valorOrigem;
        string ProgramaExecutar = "";
        double pesobruto;
        double pesoliquido;
        double valorAdicionais;
        string permiteVendaSemEstoque = "";

        /// <summary>
        /// Construction order matters because InicializaFlex dereferences painelGrid, which must
        /// already be assigned when it runs.
        /// </summary>
        public FormPedidoVarejo()
        {
            InitializeComponent();
            // Called after InitializeComponent; if the order were swapped and painelGrid were
            // still null, the Controls.Add call would throw a NullReferenceException.
            InicializaFlex();
        }

        private void InicializaFlex()
        {
            // Replaces the grid from the field initializer, so only this instance gets the
            // settings below and is added to the panel.
            fg = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(fg)).BeginInit();
            // Layout is suspended while the grid is configured and added, so the form does not
            // re-layout after each individual property change.
            this.SuspendLayout();
            // fg
            fg.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            fg.BackColor = System.Drawing.SystemColors.Window;
            // Serialized column layout string in the C1FlexGrid format, applied as a whole to the
            // grid's columns.
            fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            fg.Location = new System.Drawing.Point(8, 32);
            fg.Name = "fg";
            fg.Size = new System.Drawing.Size(536, 280);
            // Each entry has the form Name{property:value;...} and entries are separated by tabs;
            // they redefine the grid's built-in styles such as Fixed, Highlight, Frozen and the
            // Subtotal0 to Subtotal5 levels.
            fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection(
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
     "Subtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
       fg.TabIndex = 0;
            // DockStyle.Fill takes precedence over the Anchor, Location and Size values set above,
            // so the grid always fills painelGrid whatever the panel's size.
            fg.Dock = System.Windows.Forms.DockStyle.Fill;

            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            // The grid is added to painelGrid, not to the form, so its position and size follow
            // that panel.
            this.painelGrid.Controls.Add(fg);
            ((System.ComponentModel.ISupportInitialize)(fg)).EndInit();
            // Passing false resumes layout without forcing an immediate layout pass.
            this.ResumeLayout(false);
        }
        string _tituloPadrao = "";
        string OrdemCompra = "";
        /// <summary>
        /// Flags below start as "N", except filtra_representante, which starts as "S".
        /// </summary>
        string copia_pedido = "N";
        string finalizar = "N";
        string _cpfCnpj = "";
        string filtra_representante = "S";
        string _mostraLote = "";
        /// <summary>
        /// Lot-tracking state: the quantity already used, the number of lots, whether the product
        /// has none, and the chosen lot's manufacturing date, expiry, product and quantity.
        /// </summary>
        private double _qtdeLoteUsado;
        private int _numerodelotes;
        private bool _semlotes;
        private string _selecionadolote = "N";
        private string _loteFabricacao = "";
        private string _loteValidade = "";
        private string _loteProduto = "";
        private double _loteQtde;
        /// <summary>
        /// Readonly fixes only these DataSet references; tables can still be added to or cleared
        /// from them.
        /// </summary>
        private readonly DataSet ds = new DataSet();
        private readonly DataSet dsLote = new DataSet();
        private string parametroChama3000 = "";
        private string _representantePrincipal = "";
        int ItemOrdemCompra;
        private string parametroFatura = "";
        /// <summary>
        /// Initialized to string.Empty rather than left null, so concatenation or length checks on
        /// them work before any value is loaded.
        /// </summary>
        private string pontos_item = string.Empty;
        private string pontos_pedido = string.Empty;
        private string pontos_item_kit = string.Empty;

        /// <summary>
        /// Container the designer uses for components that need disposal along with the form.
        /// </summary>
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// Designer-declared controls; a few labels are public and can be reached from outside the
        /// form, while all the others are private.
        /// </summary>
        private System.Windows.Forms.Panel painelPedido;
        private System.Windows.Forms.Label LblCPFCnpj;
        private System.Windows.Forms.Label LblPedido;
        private C1.Win.C1Input.C1TextBox pdCPFCNPJ;
        private System.Windows.Forms.GroupBox gpTipoPedido;
        private System.Windows.Forms.RadioButton RBBonificado;
        private System.Windows.Forms.RadioButton RBVenda;
        private System.Windows.Forms.GroupBox gpCliente;
        private System.Windows.Forms.Label LblNome;
        private C1.Win.C1Input.C1TextBox pdNomeCliente;
        private C1.Win.C1Input.C1TextBox pdEndereco;
        private System.Windows.Forms.Label LblEndereco;
        private C1.Win.C1Input.C1TextBox pdNumeroEndereco;
        private System.Windows.Forms.Label LblNumero;
        private C1.Win.C1Input.C1TextBox pdBairro;
        private System.Windows.Forms.Label LblBairro;
        private C1.Win.C1List.C1Combo CbCidade;
        private System.Windows.Forms.Label LblCidade;
        private C1.Win.C1Input.C1TextBox pdCEP;
        private System.Windows.Forms.Label LblCep;
        private System.Windows.Forms.Label LblInscEstadual;
        private System.Windows.Forms.Label LblEmail;
        private C1.Win.C1Input.C1TextBox pdInscEstadual;
        private C1.Win.C1Input.C1TextBox pdEmail;
        private C1.Win.C1Input.C1TextBox pdDDDFone;
        private C1.Win.C1Input.C1TextBox pdFone;
        private System.Windows.Forms.Label LblTelefone;
        private System.Windows.Forms.GroupBox gpItens;
        private System.Windows.Forms.GroupBox gpProdutos;
        public System.Windows.Forms.Label LblClassifFiscal;
        public System.Windows.Forms.Label LblValorItem;
        public System.Windows.Forms.Label label2;
        private C1.Win.C1Input.C1TextBox pdPrecoUnitario;
        public System.Windows.Forms.Label LblQtde;
        private C1.Win.C1Input.C1TextBox pdQtde;
        public System.Windows.Forms.Label LblUnidade;
        private C1.Win.C1Input.C1TextBox pdProduto;
        private System.Windows.Forms.Button btAddProduto;
        private System.Windows.Forms.Button btGravar;
        private C1.Win.C1InputPanel.C1InputPanel c1PainelAplicacao;
        private System.Windows.Forms.Button btCancelar;
        private System.Windows.Forms.Button btNovoPedido;
        private System.Windows.Forms.Button btImprimir;
        private System.Windows.Forms.Button btConsultaPedido;
        private System.Windows.Forms.Panel painelGrid;
        private System.Windows.Forms.Panel panel1;
        private C1.Win.C1Input.C1TextBox pdPercDesconto;
        private C1.Win.C1Input.C1TextBox pdDesconto;
        private C1.Win.C1Input.C1TextBox CorrOBS;
        public System.Windows.Forms.Label label9;
        private C1.Win.C1Input.C1TextBox pdDescontoItem;
        private System.Windows.Forms.DateTimePicker pdEmissao;
        private System.Windows.Forms.GroupBox gpFatura;
        private System.Windows.Forms.DateTimePicker pdVencto;
        private System.Windows.Forms.Label label12;
        private System.Windows.Forms.Label label11;
        private C1.Win.C1Input.C1TextBox pdParcelas;
        private System.Windows.Forms.Label label1;
        private C1.Win.C1List.C1Combo cbFormaPagto;
        private System.Windows.Forms.Label LblRepresentante;
        private C1.Win.C1List.C1Combo cbRepres;
        private C1.Win.C1List.C1Combo cbFaturar;
        private System.Windows.Forms.Label LblFaturar;
        private System.Windows.Forms.Label pdDescSituacao;
        private System.Windows.Forms.Label pdUnidade;
        private System.Windows.Forms.Label pdValorItem;
        private System.Windows.Forms.Label pdValorComDesconto;
        private System.Windows.Forms.Label pdTotal;
        private C1.Win.C1Input.C1TextBox pdNumero;
        private System.Windows.Forms.Button btConsultarCliente;
        private System.Windows.Forms.Panel painelCabecalho;
        private System.Windows.Forms.Panel painelItens;
        private System.Windows.Forms.Button btConsultaProduto;
        private C1.Win.C1Input.C1TextBox pdDescProduto;
        private System.Windows.Forms.Button btFinalizar;
        private System.Windows.Forms.Label TxtQtdeItens;
        private System.Windows.Forms.Button bt_reabrir;
        private C1.Win.C1List.C1Combo cbTabelaPreco;
        private System.Windows.Forms.Label LblTabelaPreco;
        private System.Windows.Forms.RadioButton RBFidelidade;
        public System.Windows.Forms.Label LblEstoque;
        private System.Windows.Forms.Label pdEstoqueAtual;
        private System.Windows.Forms.Button btBoleto;
        private C1.Win.C1Input.C1TextBox pdComplemento;
        private System.Windows.Forms.Label label13;
        private System.Windows.Forms.Button button1;
        private System.Windows.Forms.Label label14;
        private System.Windows.Forms.Button button2;
        private System.Windows.Forms.Button btnICli;
        private System.Windows.Forms.Button btnLCli;
        private System.Windows.Forms.Label label15;
        private C1.Win.C1Input.C1TextBox pdPrazos;
        private System.Windows.Forms.Button btCupom;
        private System.Windows.Forms.Label pdCupom;
        private System.Windows.Forms.Button btRepres;
        private C1.Win.C1Input.C1TextBox tbPontos;
        private System.Windows.Forms.Panel painelOBS;
        private C1.Win.C1Input.C1TextBox pdOBS;
        private System.Windows.Forms.Label LblObs;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label TxtPedidoGravar;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label pdCodigoCliente;
        private C1.Win.C1Input.C1PictureBox FiguraProduto;
        private System.Windows.Forms.Button btClientePadrao;
        private System.Windows.Forms.RadioButton RBOrcamento;
        private System.Windows.Forms.Button btImprAuxiliar;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.Label lbMesa;
        private System.Windows.Forms.Button btUltimasCompras;
        private System.Windows.Forms.Label label16;
        private C1.Win.C1Input.C1TextBox pdObsProduto;
        /// <summary>
        /// The observation buttons are DevExpress SimpleButtons, unlike the standard WinForms
        /// buttons elsewhere on this form.
        /// </summary>
        private DevExpress.XtraEditors.SimpleButton btClearObs;
        private DevExpress.XtraEditors.SimpleButton btAddObs;
        private System.Windows.Forms.ComboBox cbObs;
        private System.Windows.Forms.Label lblAdicionais;
        private System.Windows.Forms.Label label17;
        private System.Windows.Forms.Button btLimpaCod;
    }
}
