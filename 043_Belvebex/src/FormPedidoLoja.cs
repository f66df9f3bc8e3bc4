/*
 * Sets up the state and startup of an order-entry form. Its fields hold order, product, lot,
 * client, email and PDF values, plus Oracle data adapters and lookup grids, each with a starting
 * value. The constructor first runs InitializeComponent and then InicializaFlex, which builds a
 * C1FlexGrid, styles it and docks it inside painelGrid. Apart from fg, the shown code only gives
 * the fields their initial values.
 */
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.Windows.Forms;
using ComboBelvebex;
using System.Net.Mail;
using C1.Win.C1FlexGrid;
using C1.Win.C1TrueDBGrid;
using ClasseBelvebex;
using System.Drawing.Imaging;

namespace Belvebex {
    public partial class FormPedidoLoja : Form {
        /// <summary>
        /// readonly fixes these references, including the two DataSets, for the form's lifetime,
        /// but their contents can still change.
        /// </summary>
        private readonly ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        private readonly DataSet ds = new DataSet();
        private readonly DataSet dsLote = new DataSet();
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// GravarItem, _selecionadolote, copia_pedido, finalizar, permite_desconto_total and
        /// erro_gravar_itens start as the string "N", while filtra_representante starts as "S".
        /// </summary>
        private string GravarItem = "N";
        /// <summary>
        /// Product percentages, unit price, quantity, unit and item value are kept as strings,
        /// empty until set.
        /// </summary>
        private string PercDescontoPedido = "";
        private string PercDescontoProduto = "";
        private string PercICMSProduto = "";
        private string PercIPIProduto = "";
        private string PrecoUnitarioProduto = "";
        private string ProgramaExecutar = "";
        private string QtdeProduto = "";
        public SControle.SControle SControle = new SControle.SControle();
        private string Sessao = "";
        private string UnidadeProduto = "";
        private bool ValidaDesconto = true;
        private string ValorItemProduto = "";
        public  string localPDF = "";
        
        private string _cpfCnpj = "";
        private string _loteFabricacao = "";
        private string _loteProduto = "";
        private string _loteValidade = "";
        private string _mostraLote = "";
        private string _representantePrincipal = "";
        private string _selecionadolote = "N";
        private string _tituloPadrao = "";
        private C1DisplayColumnCollection Cols;
        private bool ConsultouCliente;

        /// <summary>
        /// Company, branch, stock-branch and price-table branch codes start at the int default of
        /// 0, and _filialPedido alone is decimal.
        /// </summary>
        private int _empresa;
        private int _filial;
        private int _filialEstoque;

        //Filial Pedido
        private decimal _filialPedido;

        private int _filialTabelaPreco;
        private double _loteQtde;

        private int _numerodelotes;
        private double _qtdeLoteUsado;
        private bool _semlotes;
        private int _tipoPedido;
       private int ItemOrdemCompra;
        /// <summary>
        /// Each lookup (CFOP, client, order and product) has its own OracleDataAdapter field and
        /// its own C1TrueDBGrid field.
        /// </summary>
        private OracleDataAdapter adapter;
        private OracleDataAdapter adapterComboCFOP;
        private OracleDataAdapter adapterComboCliente;
        private OracleDataAdapter adapterComboPedido;
        private OracleDataAdapter adapterComboProduto;
        private C1TrueDBGrid c1TDBGridConsultaCFOP;
        private C1TrueDBGrid c1TDBGridConsultaCliente;
        private C1TrueDBGrid c1TDBGridConsultaPedido;
        private C1TrueDBGrid c1TDBGridConsultaProduto;
        private int codigoCFOP;
        private int codigoCFOPSeq;
        private string OrdemCompra = "";
        public int consultaRepres = 1;
        private string cidadeEmpresa = "";
        private string codigoProduto = "";
        private string descProduto = "";
        private string descricaoPrograma = "";
        private double estoqueAtual;
        private DataTable dtLote = new DataTable();

        private string erro_gravar_itens = "N";
        private C1.Win.C1FlexGrid.C1FlexGrid fg = new C1.Win.C1FlexGrid.C1FlexGrid();
        private bool inserirClicado;
        private string parametroChama3000 = "";
        private string parametroFatura = "";
        private string permiteVendaSemEstoque = "";
        private decimal pdSituacao;
        private double qtdePedido;
        private int sequenciaItem;
        private double valorCusto;
        private double valorOrigem;
        private double pesobruto;
        private double pesoliquido;
        private string permite_desconto_total = "N";
        private string copia_pedido = "N";
        private string finalizar = "N";
        private string filtra_representante = "S";
        private string pontos_item = string.Empty;
        private string pontos_pedido = string.Empty;
        private string pontos_item_kit = string.Empty;

        //PDF
        MailMessage email;

        /// <summary>
        /// The SmtpClient is created with the form and is readonly. Host, port, login, password and
        /// security settings are held separately as strings that stay empty until filled.
        /// </summary>
        private readonly SmtpClient smtp = new SmtpClient();
        private string emailDestinatario = string.Empty;
        private string emailRemetente = string.Empty;
        private string emi_CNPJ = "";
        private string foneEmpresaRemetente = string.Empty;
        private string hostEmail = string.Empty;
        private string loginEmail = string.Empty;
        private string nomeDestinatario = string.Empty;
        private string nomeFantasiaRemetente = string.Empty;
        private string nomeRazaoRemetente = string.Empty;
        private string pathArquivo = "";
        private string portaEmail = string.Empty;
        private string resumoEmail = string.Empty;
        private string segurancaEmail = string.Empty;
        private string senhaEmail = string.Empty;
        C1.Win.C1FlexGrid.C1FlexGrid gridEmail;

        /// <summary>
        /// Public flags that code outside the class can read or set; both start as false.
        /// </summary>
        public bool imprimiuPDF = false;
        public bool gerarPDF = false;

        private IContainer components;
        private C1.Win.C1Input.C1TextBox CorrOBS;

        /// <summary>
        /// InicializaFlex adds the grid to painelGrid, so it runs after InitializeComponent has set
        /// up the form.
        /// </summary>
        public FormPedidoLoja() {
            InitializeComponent();
            InicializaFlex();
        }

        private void InicializaFlex() {
            fg = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((ISupportInitialize)fg).BeginInit();
            SuspendLayout();
            fg.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            fg.BackColor = SystemColors.Window;
            // ColumnInfo and Styles are serialized grid settings. Styles defines tab-separated
            // named styles: Fixed, Highlight, Search, Frozen, EmptyArea, GrandTotal and Subtotal0
            // to Subtotal5.
            fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            fg.Location = new Point(8, 32);
            fg.Name = "fg";
            fg.Size = new Size(536, 280);
            fg.Styles = new CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
            fg.TabIndex = 0;
            // With Dock set to Fill, the grid takes the whole client area of its parent. The
            // Location, Size and Anchor set above therefore do not decide its final bounds.
            fg.Dock = DockStyle.Fill;
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            // Adding the grid to painelGrid's Controls makes the panel its parent, and Dock.Fill
            // is measured against that panel.
            painelGrid.Controls.Add(fg);
            ((ISupportInitialize)fg).EndInit();
            // ResumeLayout(false) lifts the suspension without forcing an immediate layout pass,
            // so the layout is applied on the next normal pass.
            ResumeLayout(false);
        }
    }
}
