/*
 * Declares the state of a Windows Forms query screen. That state includes Oracle data adapters, C1
 * grids, dropdowns and input controls, and fields for sending mail. The file also adds a
 * shared-instance accessor and two save prompts. A static field holds one shared form: either the
 * first instance constructed, or one created lazily by Default. That instance clears the field
 * when it closes. Both prompt methods call AtualizarGrade and then end the current edit on cm, so
 * a value still held by a bound control reaches the DataSet before changes are checked.
 * VerificaGravacao inspects every table in ds and VerificaAlteracaoCustos only
 * crec_titulo_conta_custo, and both call Gravar when the user answers Yes.
 */
using ComboBelvebex;
using System;
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Windows.Forms;
using Telerik.WinControls.UI.Localization;
using DevExpress.XtraEditors;
using System.Net.Mail;
using System.Net.Security;
using System.Security.Cryptography.X509Certificates;
using ClasseBelvebex;
using C1.Win.C1TrueDBGrid;
using Telerik.WinControls;
using Telerik.WinControls.UI;
using C1.Win.C1BarCode;


namespace Belvebex
{
    public partial class FormConsultaTituloReceber : Form
    {
        public int CodigoEmpresa;
        public int CodigoFilial;
        public C1DisplayColumnCollection Cols;
        private C1TrueDBDropdown ComboBanco;
        private C1TrueDBDropdown ComboCobranca;
        private C1TrueDBDropdown ComboCondicaoPagto;
        private C1TrueDBDropdown ComboContaBanco;
        private C1TrueDBDropdown Combocliente;
        private C1TrueDBDropdown ComboMoeda;
        private OracleDataAdapter adapterContaCusto;
        private OracleDataAdapter adapterPagto;
        private OracleDataAdapter adapterTitulos;
        private bool alimentouDropDown;
        private C1TrueDBGrid c1TDBGridTitulos;
        private C1TrueDBGrid c1TDBGridTitulosCheque;
        private C1TrueDBGrid c1TDBGridTitulosCusto;
        private C1TrueDBGrid c1TDBGridTitulosMovto;
        private C1TrueDBGrid c1TDBGridTitulosPagto;
        private C1TrueDBGrid c1TDBGridTitulosRateioContabil;
        /// <summary>
        /// Binding position manager whose current edit is ended before each save check. Both prompt
        /// methods dereference it with no null test, so it must be assigned before either of them
        /// runs.
        /// </summary>
        private CurrencyManager cm;
        private int clienteCombo;
        private double percentual;
        private string sqlTitulo;
        private decimal totalclientees;
        private double valorCusto;
        private double valorTitulo;
        /// <summary>
        /// When true, VerificaGravacao skips its change check and save prompt entirely.
        /// VerificaAlteracaoCustos does not read this flag.
        /// </summary>
        private bool geradoboleto;
        private MailMessage email;
        private C1.Win.C1FlexGrid.C1FlexGrid gridEmail;
        /// <summary>
        /// Backing field for Default. Being static, one value is shared by every instance of this
        /// form in the process.
        /// </summary>
        private static FormConsultaTituloReceber defaultInstance;
        private int _empresa;
        private int _filial;
        private IContainer components;
        private Panel painelForm;
        private Panel painelFiltro;
        private GroupBox grupoFiltro;
        private Panel painelGuias;
        private C1.Win.C1Command.C1DockingTab c1DockingTab1;
        private C1.Win.C1Command.C1DockingTabPage GuiaCustos;
        private C1.Win.C1Command.C1DockingTabPage GuiaPagamentos;
        private C1.Win.C1Command.C1DockingTabPage GuiaMovimentacao;
        private C1.Win.C1Command.C1DockingTabPage GuiaCheques;
        private Label LblFilial;
        private Label LblNotaSerie;
        private Label LblSituacao;
        private C1.Win.C1List.C1Combo cbSituacao;
        private C1.Win.C1Input.C1TextBox TxtFiltroSerie;
        private C1.Win.C1Input.C1TextBox TxtFiltroNota;
        private Label LblVencto;
        private DateTimePicker VenctoFinal;
        private DateTimePicker VenctoInicial;
        private Label LblFiltroVenctoFinal;
        private Label label1;
        private Label LblFiltroBaixa;
        private DateTimePicker BaixaFinal;
        private DateTimePicker BaixaInicial;
        private Label Lblcliente;
        private C1.Win.C1List.C1Combo cbcliente;
        private C1.Win.C1Input.C1Button BtConsultar;
        private Label LblFiltroCondicao;
        private C1.Win.C1List.C1Combo cbCondicao;
        private C1.Win.C1Input.C1TextBox TxtFiltroTitulo;
        private Label LblTitulo;
        private Panel painelObs;
        private Label LblObs;
        private TextBox TxtObs;
        private TextBox TxtMotivoCancto;
        private TextBox TxtDataCancto;
        private Label LblDataCancto;
        private Label LblMotivoCancto;
        private Panel painelPagtos;
        private C1.Win.C1Input.C1Button BtCancelar;
        private Panel painelTitulosNavega;
        private Panel painelTitulos;
        private C1.Win.C1InputPanel.C1InputPanel painelNavegacaoTitulos;
        private C1.Win.C1InputPanel.InputDataNavigator NavTitulos;
        private C1.Win.C1InputPanel.InputButton BtGravar;
        private C1.Win.C1Input.C1Button BtReativar;
        internal System.Windows.Forms.ToolTip Dica;
        private Panel PainelMovimentacao;
        private Panel painelCheque;
        private C1.Win.C1List.C1Combo cbFilial;
        private Panel painelCustos;
        private C1.Win.C1Command.C1DockingTabPage GuiaContabeis;
        private Panel painelInformacoesContabeis;
        private GroupBox grupoTributario;
        private C1.Win.C1List.C1Combo cbCalculaPIS;
        private Label LblPis;
        private C1.Win.C1Input.C1TextBox TxtBaseImpostos;
        private Label LblBaseImpostos;
        private C1.Win.C1List.C1Combo cbCalculaIR;
        private Label LblIR;
        private C1.Win.C1List.C1Combo cbCalculaCSLL;
        private Label LblCSLL;
        private C1.Win.C1List.C1Combo cbCalculaCOFINS;
        private Label LblCofins;
        private C1.Win.C1Input.C1TextBox TxtCCustoCSLL;
        private Label LblCcustoCSLL;
        private C1.Win.C1Input.C1TextBox TxtCCustoCOFINS;
        private Label LblCcustoCofins;
        private C1.Win.C1Input.C1TextBox TxtCCustoPIS;
        private Label LblCcustoPIS;
        private C1.Win.C1Input.C1TextBox TxtCCustoISS;
        private Label LblCcustoISS;
        private C1.Win.C1Input.C1TextBox TxtCCustoIRRF;
        private Label LblCcustoIRRF;
        private C1.Win.C1Input.C1TextBox TxtCCustoINSS;
        private Label LblCcustoINSS;
        private C1.Win.C1Input.C1TextBox TxtCContabilCSLL;
        private Label LblCcontabilCSLL;
        private C1.Win.C1Input.C1TextBox TxtCContabilCOFINS;
        private Label LblCcontabilCofins;
        private C1.Win.C1Input.C1TextBox TxtCContabilPIS;
        private Label LblCcontabilPIS;
        private C1.Win.C1Input.C1TextBox TxtCContabilISS;
        private Label LblCcontabilISS;
        private C1.Win.C1Input.C1TextBox TxtCContabilIRRF;
        private Label LblCContabilIRRF;
        private C1.Win.C1Input.C1TextBox TxtCContabilINSS;
        private Label LblCContabilINSS;
        private GroupBox GrupoRateioCustosContabeis;
        private GroupBox grupoAreaFuncional;
        private Label LblLoteContabil;
        private C1.Win.C1Input.C1TextBox TxtLoteAreaFuncional;
        private C1.Win.C1Input.C1TextBox TxtDescContaAreaFuncional;
        private C1.Win.C1Input.C1TextBox TxtContaAreaFuncional;
        private Label LblContaAreaFuncional;
        private C1.Win.C1Input.C1TextBox TxtDescAreaFuncional;
        private C1.Win.C1Input.C1TextBox TxtAreaFuncional;
        private Label LblAreaFuncional;
        private Panel painelRateioContabil;
        private Panel painelRateioCusto;
        private C1.Win.C1List.C1Combo cbRateioCusto;
        private Label LblRateioCusto;
        private Panel PainelTotalCustos;
        private Label LblSomaPercentual;
        private Label LblSomaValor;
        private C1.Win.C1Input.C1Button BtInserirContas;
        private C1.Win.C1InputPanel.C1InputPanel c1PainelUsuario;
        private C1.Win.C1InputPanel.InputDataNavigator NavContaCustos;
        internal TextBox TxtSomaValorCusto;
        internal TextBox TxtSomaPercentualCusto;
        private Label LblPartedoNome;
        private C1.Win.C1Input.C1TextBox TxtParteNome;
        private C1.Win.C1InputPanel.C1InputPanel c1InputPanel1;
        private C1.Win.C1Input.C1TextBox TxtTotValor;
        private C1.Win.C1Input.C1TextBox TxtTotSaldo;
        private Label LblTotValor;
        private Label LblTotalizadores;
        private Label LblTotSaldo;
        private C1.Win.C1Input.C1TextBox TxtCodigocliente;
        private Label label2;
        private Label LblEmissao;
        private DateTimePicker EmissaoFinal;
        private DateTimePicker EmissaoInicial;
        private RadioButton EscolhaEmissao;
        private RadioButton EscolhaVencto;
        private RadioButton EscolhaBaixa;
        private Label label3;
        private C1.Win.C1Input.C1TextBox txtValor;
        private Label label4;
        private C1.Win.C1Input.C1TextBox txtvalorpago;
        private Label label5;
        private Label label6;
        private C1.Win.C1Input.C1Button btBaixarTitulo;
        private C1.Win.C1Input.C1Button btNovoTitulo;
        private C1.Win.C1Input.C1Button btRelatCustos;
        private Label label8;
        private C1.Win.C1Input.C1TextBox txtContaCusto;
        private C1.Win.C1List.C1Combo cbContaCusto;
        private C1.Win.C1Input.C1Button btRelatTitulos;
        private Label label7;
        private C1.Win.C1List.C1Combo cbRepresentante;
        private C1.Win.C1Input.C1Button cbCartas;
        private Label label10;
        private C1.Win.C1Input.C1TextBox tbNota;
        private Label label9;
        private C1.Win.C1Input.C1TextBox tbPedido;
        private C1.Win.C1Input.C1Button btContatoCobranca;
        private C1.Win.C1Input.C1Button btBoletos;
        private Label label11;
        private C1.Win.C1List.C1Combo cbGrupoEconomico;
        private Label label12;
        private C1.Win.C1List.C1Combo cbGrupoEmpresas;
        private readonly ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        private readonly SControle.SControle SControle = new SControle.SControle();
        /// <summary>
        /// Holds the tables whose pending changes the prompt methods inspect. Being readonly, the
        /// same DataSet object lives as long as the form, although its tables and rows can still
        /// change.
        /// </summary>
        private readonly DataSet ds = new DataSet();
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        public C1TrueDBDropdown Combo = new C1TrueDBDropdown();
        public decimal MeuEstilo = 1;
        private string Sessao = "";
        private OracleDataAdapter adapterCombo = new OracleDataAdapter();
        /// <summary>
        /// Set by a field initializer, so it holds the moment this instance was constructed, not
        /// the moment the field is read.
        /// </summary>
        public DateTime dataEstornar = DateTime.Now;
        /// <summary>
        /// Starts as No and stays so until other code assigns a different result.
        /// </summary>
        public DialogResult retornoDialogo = DialogResult.No;
        private string tituloConsultado = "";
        public string tituloConsultar = "";
        private string emailDestinatario = string.Empty;
        /// <summary>
        /// Created with the form and never replaced, since the field is readonly. These
        /// declarations do not set its host, port or credentials.
        /// </summary>
        private readonly SmtpClient smtp = new SmtpClient();
        private string nomeRazaoRemetente = string.Empty;
        private string pathArquivo = "";
        private string portaEmail = string.Empty;
        private string resumoEmail = string.Empty;
        private string segurancaEmail = string.Empty;
        private string senhaEmail = string.Empty;
        private string cnpjEmpresaRemetente = string.Empty;
        private string emailRemetente = string.Empty;
        private string emi_CNPJ = "";
        private string foneEmpresaRemetente = string.Empty;
        private string hostEmail = string.Empty;
        private string loginEmail = string.Empty;
        private string nomeDestinatario = string.Empty;
        private string nomeFantasiaRemetente = string.Empty;
        /// <summary>
        /// Field initializers above run before this body, so ds, smtp and the other initialized
        /// objects already exist when InitializeComponent is called.
        /// </summary>
        public FormConsultaTituloReceber()
        {
            InitializeComponent();

            // Only an instance built while no shared form exists becomes the shared one. Later
            // instances stay unregistered, so closing them leaves Default pointing at the first
            // form.
            if (defaultInstance == null)
            {
                defaultInstance = this;
                FormClosed += defaultInstance_FormClosed;
            }
        }

        /// <summary>
        /// Lazily creates the shared form when none exists. The FormClosed handler is also attached
        /// in the constructor, so an instance that registered itself there is cleared from Default
        /// once it is closed.
        /// </summary>
        public static FormConsultaTituloReceber Default
        {
            get
            {
                // Example: Default is read with no shared form. The new instance's constructor
                // registers it and attaches the handler, and the handler is attached a second time
                // here. On close it runs twice, and each run only sets the field to null.
                if (defaultInstance == null)
                {
                    defaultInstance = new FormConsultaTituloReceber();
                    defaultInstance.FormClosed += defaultInstance_FormClosed;
                }

                return defaultInstance;
            }
        }

        /// <summary>
        /// Static handler, so it needs no instance. After it runs, the next read of Default builds
        /// a fresh form instead of returning a closed one.
        /// </summary>
        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            defaultInstance = null;
        }

        /// <summary>
        /// Offers to save pending changes anywhere in ds before leaving. The whole check is skipped
        /// while geradoboleto is true.
        /// </summary>
        private void VerificaGravacao()
        {
            DialogResult dialogo = DialogResult.No;
            DataSet dsChanges = null;

            // Runs outside the try block, so an exception from AtualizarGrade or EndCurrentEdit
            // reaches the caller instead of the error box.
            AtualizarGrade();
            // Ending the edit pushes the value still held by a bound control into its row. Without
            // this step that edit would not yet count as a change, and the prompt could be
            // skipped.
            cm.EndCurrentEdit();

            if (geradoboleto == false)
            {

                try
                {
                    // GetChanges returns null when no row in any table is added, modified or
                    // deleted, which is what the null test below relies on.
                    dsChanges = ds.GetChanges();
                    if (dsChanges != null)
                    {
                        // Button1 (Yes) is the default button, so pressing Enter saves.
                        dialogo = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);

                        // On No nothing is accepted or rejected, so the changes stay pending in ds
                        // and a later check will find them again.
                        if (dialogo == DialogResult.Yes)
                        {
                            Gravar();
                        }
                    }
                }
                catch (Exception error)
                {
                    // Shows the full exception text, including the stack trace, and then returns
                    // normally, so the caller cannot tell that the check or the save failed.
                    MessageBox.Show(error.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }

            }
        }

        /// <summary>
        /// Same sequence as VerificaGravacao, limited to one table and without the geradoboleto
        /// check.
        /// </summary>
        private void VerificaAlteracaoCustos()
        {
            DialogResult dialogo = DialogResult.No;
            int verificalinhasalteradas = 0;

            AtualizarGrade();
            cm.EndCurrentEdit();

            try
            {
                // Example: when that table has no pending changes, GetChanges returns null and
                // reading Rows throws NullReferenceException. The same happens when ds has no
                // table by that name. Both cases land in the catch below and count as zero changed
                // rows.
                verificalinhasalteradas = ds.Tables["crec_titulo_conta_custo"].GetChanges().Rows.Count;
            }
            catch
            {
                verificalinhasalteradas = 0;
            }

            try
            {
                // Only a positive count of changed, added or deleted rows in the cost table leads
                // to the prompt. A change in another table of ds alone does not.
                if (verificalinhasalteradas > 0)
                {
                    dialogo = MessageBox.Show("Deseja gravar as alterações? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);

                    if (dialogo == DialogResult.Yes)
                    {
                        // The answer only decides whether Gravar runs. This method neither limits
                        // Gravar to the cost table nor discards the changes on No, so they remain
                        // pending afterwards.
                        Gravar();
                    }
                }
            }
            catch (Exception error)
            {
                MessageBox.Show(error.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
    }
}
