/*
 * Sets up a Windows Forms entry form and builds its item grid during construction. The constructor
 * runs InitializeComponent first and InicializaFlex second. InicializaFlex creates a C1FlexGrid,
 * sets its layout, styles and visual theme inside BeginInit/EndInit and
 * SuspendLayout/ResumeLayout, and docks it into painelGrid. The remaining fields are form state:
 * Oracle data adapters and TrueDBGrid lookups that start null, numeric and boolean working values
 * at their defaults, and string values preset to empty or "N".
 */
using SControle;
using ClasseBelvebex;
using ComboBelvebex;
using C1.Win.C1Command;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Net.Http;
using System.Reflection.Emit;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using C1.Win.C1TrueDBGrid;

namespace Belvebex
{
    public partial class FormEntradaNota : Form
    {
        /// <summary>
        /// TrueDBGrid display column collection with no initializer, so it stays null until some
        /// other code assigns it.
        /// </summary>
        private C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;
        /// <summary>
        /// These working values have no initializers, so they start as false, 0 or 0.0 until
        /// assigned.
        /// </summary>
        private bool Consultoufornecedor;
        private int _empresa;
        private int _filial;
        private int _filialEstoque;
        private int _filialTabelaPreco;
        private decimal _filialnota;
        private double _loteQtde;
        private int _numerodelotes;
        private double _qtdeLoteUsado;
        private bool _semlotes;
        private int _tiponota;
        /// <summary>
        /// There is one general adapter and one adapter per lookup. None is created here, so
        /// calling a member on any of them before assignment throws NullReferenceException.
        /// </summary>
        private System.Data.OracleClient.OracleDataAdapter adapter;
        private System.Data.OracleClient.OracleDataAdapter adapterComboCFOP;
        private System.Data.OracleClient.OracleDataAdapter adapterComboProduto;
        private System.Data.OracleClient.OracleDataAdapter adapterCombofornecedor;
        private System.Data.OracleClient.OracleDataAdapter adapterCombonota;
        /// <summary>
        /// Lookup grids paired by name with the adapters above; like them, they begin null.
        /// </summary>
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridConsultaCFOP;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridConsultaProduto;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridConsultafornecedor;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridConsultanota;
        private int codigoCFOP;
        private int codigoCFOPSeq;
        private double estoqueAtual;
        private bool inserirClicado;
        private decimal pdSituacao;
        private double qtdenota;
        private int sequenciaItem;
        private double valorCusto;
        private double valorOrigem;
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Panel painelnota;
        private System.Windows.Forms.Label LblCPFCnpj;
        private System.Windows.Forms.Label Lblnota;
        private C1.Win.C1Input.C1TextBox pdCPFCNPJ;
        private System.Windows.Forms.GroupBox gpFornecedor;
        private System.Windows.Forms.Label LblNome;
        private C1.Win.C1Input.C1TextBox pdNomeFornecedor;
        private System.Windows.Forms.Label LblCodigoFornecedor;
        private System.Windows.Forms.GroupBox gpItens;
        private System.Windows.Forms.GroupBox gpProdutos;
        public System.Windows.Forms.Label LblClassifFiscal;
        public System.Windows.Forms.Label LblValorItem;
        public System.Windows.Forms.Label label2;
        private C1.Win.C1Input.C1TextBox pdPrecoUnitario;
        public System.Windows.Forms.Label LblQtde;
        private C1.Win.C1Input.C1TextBox pdQtde;
        public System.Windows.Forms.Label LblUnidade;
        public System.Windows.Forms.Label LblDescricao;
        private C1.Win.C1Input.C1TextBox pdProduto;
        public System.Windows.Forms.Label label4;
        private C1.Win.C1Input.C1TextBox pdPercIPI;
        public System.Windows.Forms.Label label3;
        private C1.Win.C1Input.C1TextBox pdPercICMS;
        private System.Windows.Forms.Button btAddProduto;
        private System.Windows.Forms.Button btGravar;
        private C1.Win.C1InputPanel.C1InputPanel c1PainelAplicacao;
        private System.Windows.Forms.Button btCancelar;
        private System.Windows.Forms.Button btNovonota;
        private System.Windows.Forms.Button btImprimir;
        private System.Windows.Forms.Button btConsultanota;
        private System.Windows.Forms.Panel painelGrid;
        private System.Windows.Forms.Panel panel1;
        private C1.Win.C1Input.C1TextBox pdPercDesconto;
        private C1.Win.C1Input.C1TextBox pdDesconto;
        private System.Windows.Forms.Label LblObs;
        private C1.Win.C1Input.C1TextBox CorrOBS;
        private C1.Win.C1Input.C1TextBox pdOBS;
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
        private System.Windows.Forms.Label LblTransportador;
        private C1.Win.C1List.C1Combo cbTransp;
        private System.Windows.Forms.Label pdDescSituacao;
        private System.Windows.Forms.Label pdUnidade;
        private System.Windows.Forms.Label pdValorItem;
        private System.Windows.Forms.Label pdValorComDesconto;
        private System.Windows.Forms.Label pdTotal;
        private System.Windows.Forms.Label LblFrete;
        private C1.Win.C1Input.C1TextBox pdNumero;
        private System.Windows.Forms.Button btConsultarFornecedor;
        private System.Windows.Forms.Panel painelOBS;
        private System.Windows.Forms.Panel painelCabecalho;
        private System.Windows.Forms.Panel painelItens;
        private System.Windows.Forms.Button btConsultaProduto;
        private C1.Win.C1Input.C1TextBox pdDescProduto;
        private System.Windows.Forms.Button btFinalizar;
        private System.Windows.Forms.Label TxtQtdeItens;
        private System.Windows.Forms.Button bt_reabrir;
        public System.Windows.Forms.Label LblEstoque;
        private System.Windows.Forms.Label pdEstoqueAtual;
        private System.Windows.Forms.Button btBoleto;
        private C1.Win.C1List.C1Combo cbFrete;
        private System.Windows.Forms.Button btImportaXml;
        private C1.Win.C1Input.C1TextBox pdChaveNfe;
        private System.Windows.Forms.Label label10;
        private C1.Win.C1Input.C1TextBox pdCodigoFornecedor;
        private C1.Win.C1Input.C1TextBox pdSerie;
        private C1.Win.C1Input.C1TextBox pdNotaFiscal;
        private System.Windows.Forms.Label label13;
        private C1.Win.C1Input.C1TextBox pdModelo;
        private System.Windows.Forms.Label label14;
        private System.Windows.Forms.Label label15;
        private C1.Win.C1List.C1Combo cbIPIFrete;
        private C1.Win.C1Input.C1TextBox pdSequencia;
        private C1.Win.C1Input.C1TextBox pdCfop;
        private System.Windows.Forms.Label label18;
        private System.Windows.Forms.DateTimePicker pdEstoque;
        private System.Windows.Forms.DateTimePicker pdEntrada;
        private System.Windows.Forms.Label label19;
        private C1.Win.C1List.C1Combo cbTipoNota;
        private C1.Win.C1Input.C1TextBox pdIPIFrete;
        private C1.Win.C1Input.C1TextBox pdICMSFrete;
        private C1.Win.C1Input.C1TextBox pdValorFrete;
        private C1.Win.C1Input.C1TextBox pdAcrescimo;
        private C1.Win.C1Input.C1TextBox pdDescontoNota;
        private C1.Win.C1Input.C1TextBox pdValorNota;
        private System.Windows.Forms.Label label26;
        private C1.Win.C1List.C1Combo cbDataCusto;
        /// <summary>
        /// A readonly field is created once per form instance and can't be pointed at another
        /// object later, though the object itself can still change.
        /// </summary>
        private readonly global::ComboBelvebex.ComboBelvebex ComboBelvebex = new global::ComboBelvebex.ComboBelvebex();
        private readonly System.Data.DataSet ds = new System.Data.DataSet();
        /// <summary>
        /// Public, so code holding the form can reach this instance; each form builds its own.
        /// </summary>
        public global::ClasseBelvebex.ClasseBelvebex Classe = new global::ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// A yes/no style flag kept as a string that starts at "N" rather than as a bool.
        /// </summary>
        private string GravarItem = "N";
        /// <summary>
        /// Text working fields start as empty strings rather than null, so comparing or
        /// concatenating them before assignment doesn't throw.
        /// </summary>
        private string PercDescontoProduto = "";
        private string PercDescontonota = "";
        private string PercICMSProduto = "";
        private string PercIPIProduto = "";
        private string PrecoUnitarioProduto = "";
        private string ProgramaExecutar = "";
        private string QtdeProduto = "";
        public global::SControle.SControle SControle = new global::SControle.SControle();
        private string Sessao = "";
        private string UnidadeProduto = "";
        /// <summary>
        /// Starts true, unlike the bool fields above, which default to false.
        /// </summary>
        private bool ValidaDesconto = true;
        private string ValorItemProduto = "";
        private string _cpfCnpj = "";
        private string _loteFabricacao = "";
        private string _loteProduto = "";
        private string _loteValidade = "";
        private string _mostraLote = "";
        private string _representantePrincipal = "";
        /// <summary>
        /// Another string flag starting at "N", in the same style as GravarItem.
        /// </summary>
        private string _selecionadolote = "N";
        private string _tituloPadrao = "";
        private string codigoProduto = "";
        private string descProduto = "";
        private string descricaoPrograma = "";
        /// <summary>
        /// Not readonly, unlike ds, so these lot containers can be swapped for new instances as
        /// well as filled.
        /// </summary>
        private System.Data.DataSet dsLote = new System.Data.DataSet();
        private System.Data.DataTable dtLote = new System.Data.DataTable();
        /// <summary>
        /// This instance is replaced during construction, because InicializaFlex assigns a new grid
        /// to fg; the grid that ends up in painelGrid is that later one.
        /// </summary>
        private C1.Win.C1FlexGrid.C1FlexGrid fg = new C1.Win.C1FlexGrid.C1FlexGrid();
        private string parametroChama3000 = "";
        private string parametroFatura = "";
        private string permiteVendaSemEstoque = "";

        /// <summary>
        /// Order matters. InicializaFlex adds the grid to painelGrid, so the panel has to exist
        /// already, and running it after InitializeComponent keeps that sequence.
        /// </summary>
        public FormEntradaNota()
        {
            this.InitializeComponent();
            this.InicializaFlex();
        }

        /// <summary>
        /// Builds the item grid in code and places it inside painelGrid.
        /// </summary>
        private void InicializaFlex()
        {
            // The new grid is stored in fg, so later code that uses fg works with the grid that is
            // actually displayed.
            fg = new C1FlexGrid();
            // BeginInit batches the property changes below so the grid applies them together at
            // EndInit.
            fg.BeginInit();
            // Suspends the form's layout logic so adding the docked grid doesn't trigger a layout
            // pass per change.
            this.SuspendLayout();
            //fg
            this.fg.Anchor = (System.Windows.Forms.AnchorStyles)(AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right);
            this.fg.BackColor = System.Drawing.SystemColors.Window;
            // Column layout passed as the grid's own serialized format; it is applied as given.
            this.fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            // Initial position and size; once Dock is Fill these are governed by painelGrid's
            // client area instead.
            this.fg.Location = new System.Drawing.Point(8, 32);
            this.fg.Name = "fg";
            this.fg.Size = new System.Drawing.Size(536, 280);
            // Named cell styles, separated by tabs, each with its attributes in braces. They cover
            // fixed cells, highlight, search, frozen, empty area, grand total and subtotal levels
            // 0 to 5.
            this.fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;" + "}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;F" +
                "oreColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspa" +
                "ce;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:Wh" +
                "ite;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:" +
                "ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor" +
                ":Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackCo" +
                "lor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeCo" +
                "lor:Black;}\t");
            this.fg.TabIndex = 0;
            // Fill makes the grid occupy the whole panel and resize with it. In WinForms, setting
            // Dock overrides the Anchor set above.
            this.fg.Dock = DockStyle.Fill;
            // Applies the Office 2007 blue theme, which governs the grid's overall look alongside
            // the styles above.
            this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            //painelGrid
            this.painelGrid.Controls.Add(this.fg);
            // Ends the batch opened by BeginInit. It comes after the grid is parented, so pending
            // settings are applied with the grid already in the panel.
            fg.EndInit();
            // Passing false re-enables layout without forcing an immediate layout pass; the next
            // normal layout positions the docked grid.
            ResumeLayout(false);
        }
    }
}
