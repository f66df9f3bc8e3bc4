/*
 * Builds the grid layer of a Windows Forms report window and keeps one shared instance of it. The
 * form keeps a parallel set of state for each category (Cidade, Cliente, Cobranca, ContaBanco,
 * ContaCusto, Emissao, Representante, Vencto and CurvaABC): a DataSet, two DataTables, a level
 * limit, a collapsed level, a color flag and a C1FlexDataTree grid. The constructor runs
 * InitializeComponent and then InicializaFlex, which creates eight of those grids with identical
 * settings and docks each into its own panel. Code that goes through Default gets the same form
 * until it closes. Closing clears the static reference, so the next access builds a fresh form.
 */
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.Windows.Forms;
using System.Windows.Forms.DataVisualization.Charting;
using ClasseBelvebex;
using C1.Win.C1FlexGrid;
using DataTree;
using ComboBelvebex;

namespace Belvebex {
    public partial class FormRelContasPagar : Form {
        /// <summary>
        /// Static, so every caller of Default shares this one reference. It is null before the
        /// first access and becomes null again once that form closes.
        /// </summary>
        private static FormRelContasPagar defaultInstance;

        /// <summary>
        /// Each DataSet is readonly, so the field always points to the object created here, though
        /// its tables and rows can still change. There is one per category, nine in all.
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
        /// Public and created with the form, so each form instance owns its own copy and other code
        /// can reach it through the instance.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        /// <summary>
        /// Every category starts with a maximum of 2 levels and a collapsed level of 1. Each
        /// category has its own pair of fields, so changing one category's values leaves the others
        /// as they are.
        /// </summary>
        private int maxNiveisCidade = 2;
        private int maxNiveisCliente = 2;
        private int maxNiveisCobranca = 2;
        private int maxNiveisContaBanco = 2;
        private int maxNiveisContaCusto = 2;
        private int maxNiveisEmissao = 2;
        private int maxNiveisRepresentante = 2;
        private int maxNiveisVencto = 2;
        private int maxNiveisCurvaABC = 2;
        private int nivelContraidoCidade = 1;
        private int nivelContraidoCliente = 1;
        private int nivelContraidoCobranca = 1;
        private int nivelContraidoContaBanco = 1;
        private int nivelContraidoContaCusto = 1;
        private int nivelContraidoEmissao = 1;
        private int nivelContraidoRepresentante = 1;
        private int nivelContraidoVencto = 1;
        private int nivelContraidoCurvaABC = 1;
        private string tituloPrograma = "";

        /// <summary>
        /// Each category has two tables, a plain one and a Grafico one, eighteen in all, each
        /// created empty with the form. Unlike the DataSets these fields are not readonly, so a
        /// whole table can be swapped for a new instance.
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
        private DataTable dtCurvaABC = new DataTable();
        private DataTable dtCurvaABCGrafico = new DataTable();
        private DataTable dtVencto = new DataTable();
        private DataTable dtVenctoGrafico = new DataTable();

        /// <summary>
        /// InicializaFlex creates eight of these nine grids during construction. fgRepresentante is
        /// the one it does not create.
        /// </summary>
        private C1FlexDataTree fgCidade;
        private C1FlexDataTree fgCliente;
        private C1FlexDataTree fgCobranca;
        private C1FlexDataTree fgContaBanco;
        private C1FlexDataTree fgContaCusto;
        private C1FlexDataTree fgEmissao;
        private C1FlexDataTree fgRepresentante;
        private C1FlexDataTree fgVencto;
        private C1FlexDataTree fgCurvaABC;

        /// <summary>
        /// Both are ints and hold 0 until something assigns them.
        /// </summary>
        private int _empresa;
        private int _filial;
        /// <summary>
        /// All nine color flags start false, the default for bool.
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
        /// <summary>
        /// Both adapters start null, so anything that uses them has to assign them first.
        /// </summary>
        private OracleDataAdapter adapter;
        private OracleDataAdapter adapterGrafico;

        /// <summary>
        /// InicializaFlex adds each grid to a painel panel, so those panels must already exist when
        /// it runs. That is why InitializeComponent, which sets up the form's designer controls, is
        /// called first. Reversing the two calls would have InicializaFlex reach panels that are
        /// not yet created.
        /// </summary>
        public FormRelContasPagar() {
            InitializeComponent();
            InicializaFlex();
        }

        /// <summary>
        /// Creates the shared form on first use and then returns that same object.
        /// </summary>
        public static FormRelContasPagar Default {
            get {
                // This check handles both the very first access and any access after the previous
                // shared form was closed, because the FormClosed handler sets the field back to
                // null.
                if (defaultInstance == null)
                {
                    // Goes through the normal constructor, so the shared form gets the same
                    // designer setup and grids as any other instance.
                    defaultInstance = new FormRelContasPagar();
                    // The handler is attached only to the shared instance, so forms created
                    // directly with new never touch defaultInstance. Without it, Default would
                    // keep returning the closed form, and a form closed after a modeless Show is
                    // already disposed and cannot be shown again.
                    defaultInstance.FormClosed += defaultInstance_FormClosed;
                }

                // While that form stays open, every call returns the same object, together with
                // its grids and loaded data.
                return defaultInstance;
            }
        }

        // Inicializa as variáveis do Flex
        void InicializaFlex() {
            // Vencimento
            fgVencto = new C1FlexDataTree();
            ((ISupportInitialize)fgVencto).BeginInit();
            // Each grid is set up between BeginInit and EndInit so its property changes are
            // applied as one batch. The four-side anchor and the Location and Size below are
            // overridden by Dock = Fill, which takes precedence over anchoring.
            fgVencto.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            fgVencto.BackColor = SystemColors.Window;
            // All eight grids get the same ColumnInfo string. A layout change made here has to be
            // repeated in every block to keep the grids alike.
            fgVencto.ColumnInfo = "10,1,0,0,0,75,Columns:";
            fgVencto.Location = new Point(8, 32);
            fgVencto.Name = "fgVencto";
            fgVencto.Size = new Size(536, 280);
            // The tab-separated list defines named cell styles, among them GrandTotal in white on
            // black and Subtotal0 through Subtotal5, all six with the same colors. A subtotal
            // level above 5 has no style entry in this list.
            fgVencto.Styles = new CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
            fgVencto.TabIndex = 0;
            // Fill makes the grid take the whole client area of its panel and resize along with
            // it, which is why the fixed Size above does not limit it.
            fgVencto.Dock = DockStyle.Fill;
            // All eight grids use the Office2007Blue visual style.
            fgVencto.VisualStyle = VisualStyle.Office2007Blue;
            // The grid becomes a child of painelVencto while still inside its BeginInit/EndInit
            // pair. The EndInit call that follows closes the batch.
            painelVencto.Controls.Add(fgVencto);
            ((ISupportInitialize)fgVencto).EndInit();

            // Emissao
            fgEmissao = new C1FlexDataTree();
            ((ISupportInitialize)fgEmissao).BeginInit();
            // Same settings as the Vencto grid, this time for Emissao, docked into painelEmissao.
            fgEmissao.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            fgEmissao.BackColor = SystemColors.Window;
            fgEmissao.ColumnInfo = "10,1,0,0,0,75,Columns:";
            fgEmissao.Location = new Point(8, 32);
            fgEmissao.Name = "fgEmissao";
            fgEmissao.Size = new Size(536, 280);
            fgEmissao.Styles = new CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
            fgEmissao.TabIndex = 0;
            fgEmissao.Dock = DockStyle.Fill;
            fgEmissao.VisualStyle = VisualStyle.Office2007Blue;
            painelEmissao.Controls.Add(fgEmissao);
            ((ISupportInitialize)fgEmissao).EndInit();

            // Conta Banco
            fgContaBanco = new C1FlexDataTree();
            ((ISupportInitialize)fgContaBanco).BeginInit();
            // Same settings again, for ContaBanco, docked into painelContaBanco.
            fgContaBanco.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            fgContaBanco.BackColor = SystemColors.Window;
            fgContaBanco.ColumnInfo = "10,1,0,0,0,75,Columns:";
            fgContaBanco.Location = new Point(8, 32);
            fgContaBanco.Name = "fgContaBanco";
            fgContaBanco.Size = new Size(536, 280);
            fgContaBanco.Styles = new CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
            fgContaBanco.TabIndex = 0;
            fgContaBanco.Dock = DockStyle.Fill;
            fgContaBanco.VisualStyle = VisualStyle.Office2007Blue;
            painelContaBanco.Controls.Add(fgContaBanco);
            ((ISupportInitialize)fgContaBanco).EndInit();

            //Cliente
            fgCliente = new C1FlexDataTree();
            ((ISupportInitialize)fgCliente).BeginInit();
            // Same settings again, for Cliente, docked into painelCliente.
            fgCliente.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            fgCliente.BackColor = SystemColors.Window;
            fgCliente.ColumnInfo = "10,1,0,0,0,75,Columns:";
            fgCliente.Location = new Point(8, 32);
            fgCliente.Name = "fgCliente";
            fgCliente.Size = new Size(536, 280);
            fgCliente.Styles = new CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
            fgCliente.TabIndex = 0;
            fgCliente.Dock = DockStyle.Fill;
            fgCliente.VisualStyle = VisualStyle.Office2007Blue;
            painelCliente.Controls.Add(fgCliente);
            ((ISupportInitialize)fgCliente).EndInit();

            //Cobranca
            fgCobranca = new C1FlexDataTree();
            ((ISupportInitialize)fgCobranca).BeginInit();
            // Same settings again, for Cobranca, docked into painelCobranca.
            fgCobranca.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            fgCobranca.BackColor = SystemColors.Window;
            fgCobranca.ColumnInfo = "10,1,0,0,0,75,Columns:";
            fgCobranca.Location = new Point(8, 32);
            fgCobranca.Name = "fgCobranca";
            fgCobranca.Size = new Size(536, 280);
            fgCobranca.Styles = new CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
            fgCobranca.TabIndex = 0;
            fgCobranca.Dock = DockStyle.Fill;
            fgCobranca.VisualStyle = VisualStyle.Office2007Blue;
            painelCobranca.Controls.Add(fgCobranca);
            ((ISupportInitialize)fgCobranca).EndInit();

            //Cidade
            fgCidade = new C1FlexDataTree();
            ((ISupportInitialize)fgCidade).BeginInit();
            // Same settings again, for Cidade, docked into painelCidade.
            fgCidade.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            fgCidade.BackColor = SystemColors.Window;
            fgCidade.ColumnInfo = "10,1,0,0,0,75,Columns:";
            fgCidade.Location = new Point(8, 32);
            fgCidade.Name = "fgCidade";
            fgCidade.Size = new Size(536, 280);
            fgCidade.Styles = new CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
            fgCidade.TabIndex = 0;
            fgCidade.Dock = DockStyle.Fill;
            fgCidade.VisualStyle = VisualStyle.Office2007Blue;
            painelCidade.Controls.Add(fgCidade);
            ((ISupportInitialize)fgCidade).EndInit();

            //Conta Custo
            fgContaCusto = new C1FlexDataTree();
            ((ISupportInitialize)fgContaCusto).BeginInit();
            // Same settings again, for ContaCusto.
            fgContaCusto.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            fgContaCusto.BackColor = SystemColors.Window;
            fgContaCusto.ColumnInfo = "10,1,0,0,0,75,Columns:";
            fgContaCusto.Location = new Point(8, 32);
            fgContaCusto.Name = "fgContaCusto";
            fgContaCusto.Size = new Size(536, 280);
            fgContaCusto.Styles = new CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
            fgContaCusto.TabIndex = 0;
            fgContaCusto.Dock = DockStyle.Fill;
            fgContaCusto.VisualStyle = VisualStyle.Office2007Blue;
            // fgContaCusto goes into painelContaReceita. This is the only block whose panel name
            // does not follow its grid's name, so searching for a painelContaCusto will not find
            // where this grid lives.
            painelContaReceita.Controls.Add(fgContaCusto);
            ((ISupportInitialize)fgContaCusto).EndInit();

            // Curva ABC
            fgCurvaABC = new C1FlexDataTree();
            ((ISupportInitialize)fgCurvaABC).BeginInit();
            // Last grid set up here, for CurvaABC, with the same settings, docked into
            // painelCurvaABC.
            fgCurvaABC.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            fgCurvaABC.BackColor = SystemColors.Window;
            fgCurvaABC.ColumnInfo = "10,1,0,0,0,75,Columns:";
            fgCurvaABC.Location = new Point(8, 32);
            fgCurvaABC.Name = "fgCurvaABC";
            fgCurvaABC.Size = new Size(536, 280);
            fgCurvaABC.Styles = new CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
            fgCurvaABC.TabIndex = 0;
            fgCurvaABC.Dock = DockStyle.Fill;
            fgCurvaABC.VisualStyle = VisualStyle.Office2007Blue;
            painelCurvaABC.Controls.Add(fgCurvaABC);
            ((ISupportInitialize)fgCurvaABC).EndInit();

            // false resumes the form's usual layout logic without forcing an immediate layout
            // pass, so the newly docked grids are arranged on the next layout event rather than
            // right here.
            ResumeLayout(false);
        }

        /// <summary>
        /// Attached only in Default. Clearing the static field here is what lets the next Default
        /// access create a new form instead of returning the closed one.
        /// </summary>
        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e) {
            defaultInstance = null;
        }
    }
}
