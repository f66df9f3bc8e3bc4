/*
 * Holds the state and startup logic of a Windows Forms window that edits records. The window uses
 * Oracle data adapters and ComponentOne grids, combos, text boxes and input panels, all sharing
 * one DataSet. A static default instance lets callers reach a single open window: the constructor
 * or the Default property fills it, and a FormClosed handler empties it again. Before the window
 * is left, VerificaGravacao pushes pending edits into that DataSet and asks whether to save only
 * when the DataSet reports changes. It then runs a barcode check and a permission flag check
 * before calling Gravar, and shows errors raised after the edits are committed in a message box
 * instead of throwing them.
 */
using System;
using System.Windows.Forms;
using System.Data.OracleClient;
using System.Drawing.Imaging;
using C1.Win.C1TrueDBGrid;
using C1.Win.C1List;
using C1.Win.C1Input;
using C1.Win.C1InputPanel;
using C1.Win.C1SuperTooltip;
using C1.Win.C1Command;

namespace DorriRia
{
    #region CLASSE FORMPRODUTO

    public partial class FormProduto : Form
    {

        #region   DECLARACOES
        /// <summary>
        /// Shared handle to one window. It is null until the first construction or the first read
        /// of Default, and it goes back to null when that window closes. Reading the field directly
        /// skips the lazy creation that Default performs, so it can return null.
        /// </summary>
        public static FormProduto defaultInstance;

        /// <summary>
        /// These helper objects are created per window instance. They are field initializers, so
        /// they exist before the constructor body and InitializeComponent run.
        /// </summary>
        ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        SControle.SControle SControle = new SControle.SControle();
        SEngenharia.SEngenharia SEngenharia = new SEngenharia.SEngenharia();
        SCompras.SCompras SCompras = new SCompras.SCompras();
        ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();

        //CONJUNTO DE DADOS PRINCIPAL

        System.Data.DataSet ds = new System.Data.DataSet();

        /// <summary>
        /// Adapters move rows between Oracle and the DataSet ds. GetChanges in VerificaGravacao
        /// looks at every table in ds, so pending rows in any table filled into it count toward the
        /// save prompt.
        /// </summary>
        private OracleDataAdapter adapterProduto;
        private OracleDataAdapter adapterConsultaProduto;
        private OracleDataAdapter adapterEngeProduto;
        private OracleDataAdapter adapterFornecedor;
        private OracleDataAdapter adapterComprasFornecedor;
        private OracleDataAdapter adapterEngeProdutoMestreConversao;
        private OracleDataAdapter adapterEngeProdutoCertificado;
        private OracleDataAdapter adapterEngeProdutoSimilar;
        private OracleDataAdapter adapterEngeProdutoAgregado;
        private OracleDataAdapter adapterEngeProdutoServicos;
        private OracleDataAdapter adapterEngeProdutoUsinagem;
        private OracleDataAdapter adapterEngeProdutoKit;
        private OracleDataAdapter adapterEstoque;
        private OracleDataAdapter adapterEstoqueLocal;

        /// <summary>
        /// The two column collection types come from different ComponentOne assemblies but share
        /// the name C1DisplayColumnCollection. The fully qualified names keep Cols, for true DBGrid
        /// columns, apart from Colunas, for C1List columns.
        /// </summary>
        public C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;
        public C1.Win.C1List.C1DisplayColumnCollection Colunas;

        /// <summary>
        /// Binding position manager for the record being edited. VerificaGravacao calls
        /// EndCurrentEdit on it before its try block, so it must be assigned before that method
        /// runs. Otherwise the call throws NullReferenceException straight to the caller.
        /// </summary>
        CurrencyManager cm;

        /// <summary>
        /// X and Y are read once, when the instance is created, because field initializers run at
        /// construction. They hold where the mouse was at that moment, and later mouse moves do not
        /// update them.
        /// </summary>
        int X = System.Windows.Forms.Cursor.Position.X;
        int Y = System.Windows.Forms.Cursor.Position.Y;

        String Sessao;
        String codigoSelecionado = "";
        String filtro = " and a.codigo = 'XXX00099909Z-1'";

        public String sessaoAmbiente = "";

        /// <summary>
        /// The dropdowns and grids are public fields, so code outside this class can reach, bind
        /// and configure them directly.
        /// </summary>
        public C1TrueDBDropdown ComboCor;
        public C1TrueDBDropdown ComboQualidadeSimilar;
        public C1TrueDBDropdown ComboClassificacao;
        public C1TrueDBDropdown ComboFornecedor;
        public C1TrueDBDropdown ComboUnidadeConversao;
        public C1TrueDBGrid c1TDBGridConsultaProduto;
        public C1TrueDBGrid c1TDBGridEngeProduto;
        public C1TrueDBGrid c1TDBGridFornecedor;
        public C1TrueDBGrid c1TDBGridComprasFornecedor;
        public C1TrueDBGrid c1TDBGridFatorConversao;
        public C1TrueDBGrid c1TDBGridEngeProdutoCertificado;
        public C1TrueDBGrid c1TDBGridEngeProdutoSimilar;
        public C1TrueDBGrid c1TDBGridEngeProdutoAgregado;
        public C1TrueDBGrid c1TDBGridEngeProdutoServicos;
        public C1TrueDBGrid c1TDBGridEngeProdutoUsinagem;
        public C1TrueDBGrid c1TDBGridEngeProdutoKit;
        public C1TrueDBGrid c1TDBGridEstoque;
        public C1TrueDBGrid c1TDBGridEstoqueLocal;

        int _usuario = 25;
        int _empresa;
        int _filial;
        string tituloPrograma = "";

        public String usuarioAmbiente = "";
        public String empresaAmbiente = "";
        public String filialAmbiente = "";
        public String programaAmbiente = "";
        int MeuEstilo = 1;
        string _tipoNegocio = "0";

        /// <summary>
        /// Save lock flag read by VerificaGravacao. Only the exact value "S" blocks Gravar and
        /// shows the permission message. The starting value "N", a lowercase "s", an empty string
        /// or any other text all let the save go through.
        /// </summary>
        public string bloqueiagravar = "N";

        private string produto = "";

        #region Declaracao de variaveis

        public C1InputPanel c1PainelNavegaProduto;
        public InputButton BtGravar;
        public InputButton BtAtualizar;

        public InputLabel inputLabel8;
        public InputLabel inputLabel10;

        public C1SuperTooltip c1SuperTooltip1;
        public InputGroupHeader inputGroupHeader2;

        public Panel painelPrincipal;

        public Label LblObservacoes;
        public Label LblInativadoEm;
        public Label LblCadastradoEm;
        public Label LblCadastradoPor;
        public Label LblContaContabil;
        public Label LblClassifFiscal;
        public Label LblContaCusto;
        public Label LblCodigoFabricante;
        public Label LblTolerancia;
        public Label LblComissao;
        public Label LblDescricao;
        public Label LblMarca;
        public Label LblGrupoSubGrupo;
        public Label LblFamilia;
        public Label LblTipoProduto;
        public Label LblNomePopular;
        public Label LblComplemento;
        public Label LblCodigoBarras;
        public Label LblCodigo;
        public C1TextBox prodCodigo;
        public C1TextBox prodCodigoBarrasEAN13;
        public C1TextBox prodDescricao;
        public C1TextBox prodComplemento;
        public C1TextBox prodNomePopular;
        public C1TextBox prodComissao;

        public C1Combo CBTipoProduto;


        public C1TextBox prodTolerancia;
        public C1Combo cbGrupoSubGrupo;
        public C1Combo cbMarca;
        public C1TextBox prodFabricante;
        public C1Combo cbContaCusto;
        public C1Combo cbContaContabil;
        public C1TextBox prodCadastradoPor;
        public C1TextBox prodInativadoEm;
        public C1TextBox prodCadastradoEm;
        public C1TextBox prodObservacoes;

        public Panel painelGuias;
        public C1DockingTab TabGuias;
        public C1DockingTabPage GuiaGradeFornecedor;

        public Label LblPecas;
        public Label LblConjunto;
        public Label LblLitros;
        public Label LblBitola;
        public Label LblTonalidade;
        public Label LblDimensoes;
        public Label LblLargura;
        public Label LblComprimento;
        public Label LblM3;
        public Label LblM2;
        public Label LblPEI;
        public Label LblLocalModelo;
        public Label LblMaterial;
        public Label LblAplicacao;
        public Label LblGrauDificuldade;
        public C1TextBox prodConjunto;
        public C1TextBox prodPecas;
        public C1TextBox prodM3;
        public Label LblModelo;
        public Label LblPosicao;
        public C1TextBox prodLargura;
        public C1TextBox prodTonalidade;
        public C1TextBox prodM2;
        public C1TextBox prodLitros;
        public C1TextBox prodComprimento;
        public C1TextBox prodBitola;
        public Label LblRevisao;
        public C1TextBox prodDimensoes;
        public C1TextBox prodPosicao;
        public C1TextBox prodRevisao;
        public C1TextBox prodModelo;
        public C1TextBox prodAplicacao;
        public C1Combo cbMaterial;
        public C1Combo cbLocalModelo;
        public Label LblPesoBruto;
        public C1TextBox prodPesoBruto;
        public Label LblPesoLiquido;
        public C1TextBox prodPesoLiquido;
        public Label LblQtdePorPalet;
        public Label LblQtdePorCaixa;
        public Label LblEstoqueNegativo;
        public Label LblEstoqueMaximo;
        public Label LblEstoqueMinimo;
        public Label LblUnidadeUso;
        public Label LblUnidadeCompra;
        public Label LblPrazoGarantia;
        public Label LblLocalArmazenagem;
        public C1Combo cbLocalArmazenagem;
        public C1TextBox prodPrazoGarantia;
        public C1Combo cbUnidadeCompra;
        public C1Combo cbUnidadeUso;
        public C1TextBox prodEstoqueMaximo;
        public C1TextBox prodEstoqueNegativo;
        public C1TextBox prodQtdeCaixa;
        public C1TextBox prodQtdePallet;
        public Label LblAltura;
        public C1TextBox prodAltura;
        public C1Combo cbPEI;
        public InputDataNavigator NavConsultaProduto;
        public OpenFileDialog DialogoBox;
        public C1PictureBox prodFoto;
        public C1Combo cbGrauDificuldade;
        public InputButton BtProximo;
        public InputButton BtAnterior;
        public InputButton BtPrimeiro;
        public InputButton BtUltimo;
        public InputButton BtInserir;

        public Label LblSituacaoTributaria;
        public C1TextBox prodSituacaoTributaria;
        public C1Combo cbPortifolio;
        public Label LblPortifolio;
        public C1Combo cbVendeUnitario;
        public Label LblVendeUnitario;
        public C1Combo cbControlaEstoque;
        public Label LblControlaEstoque;
        public C1Combo cbAtivo;
        public Label LblAtivo;
        public C1TextBox prodSubGrupo;
        public C1TextBox prodGrupo;
        public C1TextBox prodEmpresa;
        public C1TextBox prodLogin;
        public C1TextBox prodLoginAlteracao;
        public C1Combo cbAtualizaCustoFicha;
        public Label LblAtualizaCustoFicha;

        public C1TextBox TxtCodigoProcurar;

        public Label LblDesenho;
        public C1TextBox prodDesenho;


        public Panel PainelFornecedor;
        public Panel painelEntradasFornecedor;
        public C1Button c1Button4;
        public C1DockingTabPage GuiaGradeProduto;
        public Panel painelEngeProduto;

        public C1TextBox prodEstoqueMinimo;
        public Label LblDureza;
        public C1TextBox prodDureza;
        public C1Combo cbMaterialCodigo;
        public C1Combo cbClassifCodigo;
        public C1Combo cbClassifFiscal;

        public C1InputPanel c1PainelAplicacao;
        public InputDataNavigator NavAdmmProdutoFornecedor;

        public Label LblColecaoLinha;
        public C1Combo cbColecaoLinha;

        public C1TextBox prodColecao;
        public C1TextBox prodLinha;

        public C1Combo cbMateriaPrima;
        public Label LblMP;

        public RadioButton RBEmbSolto;
        public C1TextBox prodEmbalagemEspecial;
        public RadioButton RBEmbEspecial;
        public RadioButton RBEmbCaixaFechada;
        public RadioButton RBEmbCaixaAberta;
        public RadioButton RBEmbPallet;
        public GroupBox GrupoEmbalagem;

        public C1TextBox prodTipoEmbalagem;
        public C1TextBox prodCertificado;
        public C1TextBox prodCERTIF_ANALISE_QUIMICA;
        public C1TextBox prodCERTIF_TRATAMENTO_TERMICO;
        public C1TextBox prodCERTIF_PARTICULAS_MAGNETICAS;
        public C1TextBox prodCERTIF_OUTROS;
        public C1TextBox prodCERTIF_DUREZA_EM_HB;
        public C1TextBox prodCERTIF_BALANCEAMENTO;
        public C1TextBox prodCERTIF_LIQUIDO_PENETRANTE;
        public C1TextBox prodCERTIF_DIMENSIONAL;
        public C1TextBox prodCERTIF_ULTRA_SOM;
        public C1TextBox prodCERTIF_ENSAIO_MECANICO;
        public C1TextBox prodProcesso;
        public C1TextBox prodTipoProcesso;
        public C1TextBox prodProtecao;
        public C1Combo cbGeneroProduto;
        public Label LblGeneroProduto;
        public C1Combo cbExtipi;
        public Label LblExtipi;
        public C1Combo cbFamilia;
        public Label LblFator;

        public C1TextBox prodFator;

        public C1DockingTabPage GuiaInformacoes;
        public C1DockingTabPage GuiaEstoqueArmazenagem;
        public C1DockingTabPage GuiaPCP;

        public Panel painelGuiaInformacoes;
        public Panel painelGuiaEstoque;
        public Panel painelGuiaPCP;
        public Label LblFiltroDescricao;
        public C1TextBox TxtFiltrarDescricao;
        public Label LblFiltroCodigo;
        public C1TextBox TxtFiltroParteDescricao;
        public Label LblFiltrarParteDescricao;

        private System.ComponentModel.IContainer components;
        private GroupBox GrupoPesos;
        public C1TextBox prodRealUsinado1;
        public C1TextBox prodRealBruto1;
        public C1TextBox prodPosicao1;
        public Label LblPesoEstimado;
        public C1TextBox prodPesoEstimado;
        public Label LblPesoUsinado;
        public Label LblPesoBrutoGrade;
        public Label LblPosicaoPeso;
        public C1TextBox prodRealUsinado3;
        public C1TextBox prodRealBruto3;
        public C1TextBox prodPosicao3;
        public C1TextBox prodRealUsinado2;
        public C1TextBox prodRealBruto2;
        public C1TextBox prodPosicao2;
        public C1TextBox prodComprimentoGuiaBasica;
        public Label LblComprimentoGuiaBasica;
        public C1TextBox prodLarguraGuiaBasica;
        public Label LblLarguraGuiaBasica;
        public C1TextBox prodDimensoesGuiaBasica;
        public Label LblDimensoesGuiaBasica;
        public C1TextBox prodBitolaGuiaBasica;
        public Label LblBitolaGuiaBasica;
        public C1TextBox prodFatorGuiaBasica;
        public Label LblFatorGuiaBasica;
        public C1TextBox prodEspessuraGuiaBasica;
        public Label LblEspessura;
        public C1TextBox prodPolegadaGuiaBasica;
        public Label LblPolegada;
        private Panel painelFundoEstoque;
        private Panel painelConversaoMedidas;
        private Panel painelMedidasConversao;
        private C1InputPanel c1PainelUsuario;
        private InputDataNavigator NavEngeProdutoMestreConversao;
        private InputLabel LblFatoresMedidas;
        public C1TextBox prodComissaoDespenca;
        public Label LblComissaoDespenca;
        public C1TextBox prodComissaoMesa;
        public Label LblComissaoMesa;
        public C1TextBox prodComissaoEmbalamento;
        public Label LblComissaoEmbalamento;
        public Label LblCor;
        public C1Combo cbCor;
        private C1InputPanel painelExcluiProduto;
        private InputDataNavigator NavEnge_produto;
        private C1DockingTabPage GuiaGradeCertificado;
        public Panel painelCertificado;
        public C1InputPanel c1PainelCertificado;
        public InputDataNavigator NavEngeProdutoCertificado;
        private C1DockingTabPage GuiaEstoque;
        public Panel painelEstoque;
        public Panel painelEstoqueMaster;
        public Panel painelEstoqueLocal;
        public C1Button c1Button1;
        public C1Combo cbPeso;
        public Label LblPeso;
        public C1Combo cbSituacaoTribIPI;
        public Label LblSituacaoTribIPI;
        public C1TextBox TxtFiltrarComplemento;
        public Label label1;
        public C1TextBox TxtFiltroNomePopular;
        public Label label2;
        public Label label4;
        public C1TextBox prodCfopCompra;
        public Label label3;
        public C1TextBox prodCfopVenda;
        private C1DockingTabPage painelSimilar1;
        public C1InputPanel c1PainelSimilar;
        public InputDataNavigator NavEngeProdutoSimilar;
        public Panel painelSimilar;
        private C1DockingTabPage painelAgregados1;
        public Panel painelAgregados;
        public C1InputPanel c1PainelAgregados;
        public InputDataNavigator NavEngeProdutoAgregado;
        private Label label5;
        public Label label6;
        public C1TextBox txtDatadecadastro;
        public Label label7;
        public Label label8;
        private ComboBox cbGrupoConsulta;
        private ComboBox cbFamiliaConsulta;
        private ComboBox cbAtivoInativo;
        public Label label9;
        public Label label10;
        public C1Combo prodOrigemCST;
        public C1TextBox prodExcIBPT;
        public Label label11;
        public C1TextBox prodLoteMultiplo;
        public Label label13;
        public C1TextBox prodLoteMinimo;
        public Label label12;
        public Label label14;
        public C1TextBox txtCodigoBarras;
        public GroupBox groupBox1;
        public RadioButton rbProcFundido;
        public RadioButton rbProcBruto;
        public RadioButton rbProcLaminado;
        public RadioButton rbProcUsinado;
        public GroupBox groupBox2;
        public Label label16;
        public C1TextBox prodRealBrutoAlim3;
        public C1TextBox prodRealBrutoAlim2;
        public C1TextBox prodRealBrutoAlim1;
        public Label label15;
        public C1TextBox prodRealBolo3;
        public C1TextBox prodRealBolo2;
        public C1TextBox prodRealBolo1;
        private C1DockingTabPage painelServicos1;
        public Panel painelServicos;
        public C1InputPanel c1PainelServicos;
        public InputDataNavigator NavEngeProdutoServicos;
        public InputDataNavigator inputDataNavigator1;
        private C1DockingTabPage painelUsinagem1;
        public Panel painelUsinagem;
        public C1InputPanel c1PainelUsinagem;
        public InputDataNavigator NavEngeProdutoUsinagem;
        private CheckBox rbCertOutros;
        private CheckBox rbCertEM;
        private CheckBox rbCertLP;
        private CheckBox rbCertTT;
        private CheckBox rbCertUltrassom;
        private CheckBox rbCertPartMagnet;
        private CheckBox rbCertBalanceamento;
        private CheckBox rbCertDimensional;
        private CheckBox rbCertDureza;
        private CheckBox rbCertAQ;
        public Label label17;
        public GroupBox groupBox3;
        private ComboBox cbProtecao;
        public Label label18;
        public C1TextBox prodINCI;
        public Label label19;
        public C1Combo cbControlaLote;
        public C1Combo cbKit;
        public Label label20;
        public C1TextBox prodFatorExp;
        public Label label22;
        public Label label21;
        public C1Combo cbUnidadeExp;
        public C1TextBox prodCest;
        public Label label23;
        private Button btCopiarSimilar;
        private Label label24;
        private TextBox tbProdDestSimilar;
        public Label label25;
        public Label label26;
        public C1TextBox prodAlteradoEm;
        public C1TextBox prodAlteradoPor;
        public C1TextBox prodFigura;
        public Label label27;
        public RadioButton rbProcCalderaria;
        public C1TextBox prodQtdeMacho;
        public Label label32;
        public C1TextBox prodCxMachoTipo;
        public Label label31;
        public C1TextBox ProdQtdeLuva;
        public Label label30;
        public C1TextBox ProdLuvaExoTipo;
        public Label label29;
        public C1TextBox prodModeloTipo;
        public Label label28;
        public C1TextBox prodConsCC;
        public Label label34;
        public Label label33;
        public C1Combo cbCodigoProp;
        public C1Combo cbIndicadorProp;
        private Button btTabelaPreco;
        public Label label35;
        public C1Combo cbCodBarProprio;
        public Label label36;
        public C1TextBox prodConsultaCCreceita;
        public C1Combo cbContaCustoReceita;
        public Label label37;
        public C1TextBox prodSIF;
        public Label label38;
        public C1TextBox txtCodigoProdutoFornecedor;
        private C1DockingTabPage painelKit1;
        public Panel painelKit;
        public C1InputPanel c1PainelKit;
        public InputDataNavigator NavEngeProdutoKit;
        private TextBox txtINCI;
        private Label label39;
        public Label label40;
        public C1Combo cbTipoItemSped;

        #endregion





        #endregion


        #region INICIALIZACOES DO PROGRAMA

        /// <summary>
        /// The first form ever constructed becomes defaultInstance, even when it is created with
        /// new rather than through Default. The FormClosed handler that clears the field is
        /// attached here too, so Default does not return that form after it has closed.
        /// </summary>
        public FormProduto()
        {
            // InitializeComponent runs first, so every control already exists before this window
            // can be handed out through defaultInstance or Default.
            InitializeComponent();
            // Only the first window gets the close handler. A second window built with new while
            // the first is still open is neither stored nor subscribed. Closing that second window
            // leaves defaultInstance pointing at the first one.
            if (defaultInstance == null)
            {
                defaultInstance = this;
                // The subscription goes through defaultInstance, which at this point is this same
                // object, so the handler fires when this window closes.
                FormClosed += new FormClosedEventHandler(defaultInstance_FormClosed);
            }
        }

        /// <summary>
        /// Lazily creates the shared window. With no window stored, the first read constructs one,
        /// and that constructor already stores itself, so the assignment below writes the same
        /// reference again. Later reads return that window until it closes. After FormClosed clears
        /// the field, the next read builds a new window with fresh controls and a new empty
        /// DataSet.
        /// </summary>
        public static FormProduto Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new FormProduto();
                }

                // Returns the stored window whether or not it is visible. Showing or activating it
                // is left to the caller.
                return defaultInstance;
            }
        }

        /// <summary>
        /// The handler is static so it can reset the static field without holding a form reference.
        /// It does not read sender or e, and only the window stored in defaultInstance subscribes,
        /// so the window being forgotten is always that one.
        /// </summary>
        static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            // After clearing, the next Default read creates a new window instead of returning one
            // that has already closed.
            defaultInstance = null;
        }
        #endregion

        #region GRAVACAO

        /// <summary>
        /// Asks whether to save pending changes and saves through Gravar when the user agrees and
        /// both checks pass. It returns nothing, so the caller cannot tell whether a save happened,
        /// was declined or was stopped. There are four outcomes: no changes gives no prompt; No
        /// leaves the changes in ds; Yes with a failing barcode check just returns; and Yes with
        /// bloqueiagravar equal to "S" shows the permission message.
        /// </summary>
        private void VerificaGravacao()
        {
            // Starts as No so that only an explicit Yes click leads to a save.
            DialogResult resposta = DialogResult.No;
            // Null here matches what GetChanges returns when nothing has changed.
            System.Data.DataSet alteracoes = null;

            // AtualizarGrade and EndCurrentEdit run before the try. An exception from either one
            // therefore reaches the caller instead of the message box in the catch.
            AtualizarGrade();
            // Commits the edit still open on the current bound row. Without it, values typed into
            // the record's controls may not be in the DataSet yet, so GetChanges could return null
            // and the prompt would be skipped.
            cm.EndCurrentEdit();

            try
            {
                // GetChanges returns a new DataSet holding only added, modified and deleted rows
                // across all tables, or null when there are none. The copy is only tested here and
                // never passed on.
                alteracoes = ds.GetChanges();
                // With no pending rows the method ends silently, so leaving an unchanged record
                // never prompts.
                if (alteracoes != null)
                {
                    // Button1, Yes, is the default button, so pressing Enter answers Yes and
                    // starts the save path. Answering No ends the method with the changes still
                    // pending in ds.
                    resposta = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                    if (resposta == DialogResult.Yes)
                    {
                        // The barcode check runs before the permission check. When it returns any
                        // nonzero value, the method stops before the permission message and before
                        // Gravar; only zero lets it continue.
                        int retornoCodigoBarras = verifica_codigo_barras();
                        if (retornoCodigoBarras != 0)
                            return;

                        // For example, with bloqueiagravar equal to "S", the user sees the
                        // permission message and Gravar is not called. With "N", Gravar runs.
                        if (bloqueiagravar == "S")
                            MessageBox.Show("Usuário sem permissão para gravar", "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                        else
                            Gravar();
                    }
                }
            }
            catch (Exception ex)
            {
                // ex.ToString() shows the exception type, message and stack trace. This catch
                // covers failures from GetChanges, the dialog, verifica_codigo_barras and Gravar,
                // and the method ends after the message.
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
        }

        #endregion
    }

    #endregion
}
