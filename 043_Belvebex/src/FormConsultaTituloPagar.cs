/*
 * A Windows Forms screen that keeps an Oracle-backed DataSet on C1 grids, dropdowns and filter
 * inputs, and checks for unsaved edits when it closes. A static property hands out one shared
 * default form, and a static FormClosed handler clears it. VerificaGravacao and
 * VerificaAlteracaoCustos both run AtualizarGrade, then commit the grid's pending edit through the
 * CurrencyManager, then look for changes in the shared DataSet. If there are changes, they ask the
 * user whether to call Gravar. Only VerificaGravacao turns Gravar's boolean result into the
 * cancelaFechamento flag that decides whether the form may close.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Windows.Forms;

namespace Belvebex {
    public partial class FormConsultaTituloPagar : Form {

        public int CodigoEmpresa;
        public int CodigoFilial;
        public C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;
        private C1.Win.C1TrueDBGrid.C1TrueDBDropdown ComboBanco;
        private C1.Win.C1TrueDBGrid.C1TrueDBDropdown ComboCobranca;
        private C1.Win.C1TrueDBGrid.C1TrueDBDropdown ComboCondicaoPagto;
        private C1.Win.C1TrueDBGrid.C1TrueDBDropdown ComboContaBanco;
        private C1.Win.C1TrueDBGrid.C1TrueDBDropdown ComboFornecedor;
        private C1.Win.C1TrueDBGrid.C1TrueDBDropdown ComboMoeda;
        private System.Data.OracleClient.OracleDataAdapter adapterContaCusto;
        private System.Data.OracleClient.OracleDataAdapter adapterPagto;
        private System.Data.OracleClient.OracleDataAdapter adapterTitulos;
        private bool alimentouDropDown;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridTitulos;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridTitulosCheque;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridTitulosCusto;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridTitulosMovto;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridTitulosPagto;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridTitulosRateioContabil;
        /// <summary>
        /// Both check methods call EndCurrentEdit on this manager before reading changes. That
        /// commits an edit still in progress on the current bound row into the DataSet, so
        /// GetChanges can see it.
        /// </summary>
        private System.Windows.Forms.CurrencyManager cm;
        private int fornecedorCombo;
        private double percentual;
        private string sqlTitulo;
        private decimal totalFornecedores;
        private double valorCusto;
        private double valorTitulo;
        public string datapadraoestorno;
        /// <summary>
        /// Static, so one reference is shared by every FormConsultaTituloPagar. It is set by the
        /// first constructor to run while it is null, and reset to null by
        /// defaultInstance_FormClosed.
        /// </summary>
        private static FormConsultaTituloPagar defaultInstance;
        private int _empresa;
        private int _filial;
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Panel painelForm;
        private System.Windows.Forms.Panel painelFiltro;
        private System.Windows.Forms.GroupBox grupoFiltro;
        private System.Windows.Forms.Panel painelGuias;
        private C1.Win.C1Command.C1DockingTab c1DockingTab1;
        private C1.Win.C1Command.C1DockingTabPage GuiaCustos;
        private C1.Win.C1Command.C1DockingTabPage GuiaPagamentos;
        private C1.Win.C1Command.C1DockingTabPage GuiaMovimentacao;
        private C1.Win.C1Command.C1DockingTabPage GuiaCheques;
        private System.Windows.Forms.Label LblFilial;
        private System.Windows.Forms.Label LblNotaSerie;
        private System.Windows.Forms.Label LblSituacao;
        private C1.Win.C1List.C1Combo cbSituacao;
        private C1.Win.C1Input.C1TextBox TxtFiltroSerie;
        private C1.Win.C1Input.C1TextBox TxtFiltroNota;
        private System.Windows.Forms.Label LblVencto;
        private System.Windows.Forms.DateTimePicker VenctoFinal;
        private System.Windows.Forms.DateTimePicker VenctoInicial;
        private System.Windows.Forms.Label LblFiltroVenctoFinal;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label LblFiltroBaixa;
        private System.Windows.Forms.DateTimePicker BaixaFinal;
        private System.Windows.Forms.DateTimePicker BaixaInicial;
        private System.Windows.Forms.Label LblFornecedor;
        private C1.Win.C1List.C1Combo cbFornecedor;
        private C1.Win.C1Input.C1Button BtConsultar;
        private System.Windows.Forms.Label LblFiltroCondicao;
        private C1.Win.C1List.C1Combo cbCondicao;
        private C1.Win.C1Input.C1TextBox TxtFiltroTitulo;
        private System.Windows.Forms.Label LblTitulo;
        private System.Windows.Forms.Panel painelObs;
        private System.Windows.Forms.Label LblObs;
        private System.Windows.Forms.TextBox TxtObs;
        private System.Windows.Forms.TextBox TxtMotivoCancto;
        private System.Windows.Forms.TextBox TxtDataCancto;
        private System.Windows.Forms.Label LblDataCancto;
        private System.Windows.Forms.Label LblMotivoCancto;
        private System.Windows.Forms.Panel painelPagtos;
        private C1.Win.C1Input.C1Button BtCancelar;
        private System.Windows.Forms.Panel painelTitulosNavega;
        private System.Windows.Forms.Panel painelTitulos;
        private C1.Win.C1InputPanel.C1InputPanel painelNavegacaoTitulos;
        private C1.Win.C1InputPanel.InputDataNavigator NavTitulos;
        private C1.Win.C1InputPanel.InputButton BtGravar;
        private C1.Win.C1Input.C1Button BtReativar;
        internal System.Windows.Forms.ToolTip Dica;
        private System.Windows.Forms.Panel PainelMovimentacao;
        private System.Windows.Forms.Panel painelCheque;
        private C1.Win.C1List.C1Combo cbFilial;
        private System.Windows.Forms.Panel painelCustos;
        private C1.Win.C1Command.C1DockingTabPage GuiaContabeis;
        private System.Windows.Forms.Panel painelInformacoesContabeis;
        private System.Windows.Forms.GroupBox grupoTributario;
        private C1.Win.C1List.C1Combo cbCalculaPIS;
        private System.Windows.Forms.Label LblPis;
        private C1.Win.C1Input.C1TextBox TxtBaseImpostos;
        private System.Windows.Forms.Label LblBaseImpostos;
        private C1.Win.C1List.C1Combo cbCalculaIR;
        private System.Windows.Forms.Label LblIR;
        private C1.Win.C1List.C1Combo cbCalculaCSLL;
        private System.Windows.Forms.Label LblCSLL;
        private C1.Win.C1List.C1Combo cbCalculaCOFINS;
        private System.Windows.Forms.Label LblCofins;
        private C1.Win.C1Input.C1TextBox TxtCCustoCSLL;
        private System.Windows.Forms.Label LblCcustoCSLL;
        private C1.Win.C1Input.C1TextBox TxtCCustoCOFINS;
        private System.Windows.Forms.Label LblCcustoCofins;
        private C1.Win.C1Input.C1TextBox TxtCCustoPIS;
        private System.Windows.Forms.Label LblCcustoPIS;
        private C1.Win.C1Input.C1TextBox TxtCCustoISS;
        private System.Windows.Forms.Label LblCcustoISS;
        private C1.Win.C1Input.C1TextBox TxtCCustoIRRF;
        private System.Windows.Forms.Label LblCcustoIRRF;
        private C1.Win.C1Input.C1TextBox TxtCCustoINSS;
        private System.Windows.Forms.Label LblCcustoINSS;
        private C1.Win.C1Input.C1TextBox TxtCContabilCSLL;
        private System.Windows.Forms.Label LblCcontabilCSLL;
        private C1.Win.C1Input.C1TextBox TxtCContabilCOFINS;
        private System.Windows.Forms.Label LblCcontabilCofins;
        private C1.Win.C1Input.C1TextBox TxtCContabilPIS;
        private System.Windows.Forms.Label LblCcontabilPIS;
        private C1.Win.C1Input.C1TextBox TxtCContabilISS;
        private System.Windows.Forms.Label LblCcontabilISS;
        private C1.Win.C1Input.C1TextBox TxtCContabilIRRF;
        private System.Windows.Forms.Label LblCContabilIRRF;
        private C1.Win.C1Input.C1TextBox TxtCContabilINSS;
        private System.Windows.Forms.Label LblCContabilINSS;
        private System.Windows.Forms.GroupBox GrupoRateioCustosContabeis;
        private System.Windows.Forms.GroupBox grupoAreaFuncional;
        private System.Windows.Forms.Label LblLoteContabil;
        private C1.Win.C1Input.C1TextBox TxtLoteAreaFuncional;
        private C1.Win.C1Input.C1TextBox TxtDescContaAreaFuncional;
        private C1.Win.C1Input.C1TextBox TxtContaAreaFuncional;
        private System.Windows.Forms.Label LblContaAreaFuncional;
        private C1.Win.C1Input.C1TextBox TxtDescAreaFuncional;
        private C1.Win.C1Input.C1TextBox TxtAreaFuncional;
        private System.Windows.Forms.Label LblAreaFuncional;
        private System.Windows.Forms.Panel painelRateioContabil;
        private System.Windows.Forms.Panel painelRateioCusto;
        private C1.Win.C1List.C1Combo cbRateioCusto;
        private System.Windows.Forms.Label LblRateioCusto;
        private System.Windows.Forms.Panel PainelTotalCustos;
        private System.Windows.Forms.Label LblSomaPercentual;
        private System.Windows.Forms.Label LblSomaValor;
        private C1.Win.C1Input.C1Button BtInserirContas;
        private C1.Win.C1InputPanel.C1InputPanel c1PainelUsuario;
        private C1.Win.C1InputPanel.InputDataNavigator NavContaCustos;
        internal System.Windows.Forms.TextBox TxtSomaValorCusto;
        internal System.Windows.Forms.TextBox TxtSomaPercentualCusto;
        private System.Windows.Forms.Label LblPartedoNome;
        private C1.Win.C1Input.C1TextBox TxtParteNome;
        private C1.Win.C1InputPanel.C1InputPanel c1InputPanel1;
        private C1.Win.C1Input.C1TextBox TxtTotValor;
        private C1.Win.C1Input.C1TextBox TxtTotSaldo;
        private System.Windows.Forms.Label LblTotValor;
        private System.Windows.Forms.Label LblTotalizadores;
        private System.Windows.Forms.Label LblTotSaldo;
        private C1.Win.C1Input.C1TextBox TxtCodigoFornecedor;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label LblEmissao;
        private System.Windows.Forms.DateTimePicker EmissaoFinal;
        private System.Windows.Forms.DateTimePicker EmissaoInicial;
        private System.Windows.Forms.RadioButton EscolhaEmissao;
        private System.Windows.Forms.RadioButton EscolhaVencto;
        private System.Windows.Forms.RadioButton EscolhaBaixa;
        private System.Windows.Forms.Label label3;
        private C1.Win.C1Input.C1TextBox txtValor;
        private System.Windows.Forms.Label label4;
        private C1.Win.C1Input.C1TextBox txtvalorpago;
        private C1.Win.C1Input.C1Button c1Button1;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label label6;
        private C1.Win.C1List.C1Combo cbTipoTitulo;
        private System.Windows.Forms.Label label7;
        private C1.Win.C1Input.C1Button btBaixarTitulo;
        private C1.Win.C1Input.C1Button btNovoTitulo;
        private C1.Win.C1Input.C1Button btRelatCustos;
        private System.Windows.Forms.Label label8;
        private C1.Win.C1Input.C1TextBox txtContaCusto;
        private C1.Win.C1List.C1Combo cbContaCusto;
        private C1.Win.C1List.C1Combo cbGrupoEmpresas;
        private System.Windows.Forms.Label label12;
        private C1.Win.C1Input.C1Button btImprimirFP;
        /// <summary>
        /// These helper objects are created for each form as it is built, and the readonly fields
        /// are never pointed at another instance.
        /// </summary>
        private readonly ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        private readonly SControle.SControle SControle = new SControle.SControle();
        /// <summary>
        /// The single DataSet that both check methods inspect. Readonly fixes the reference, but
        /// its tables and rows can still change. VerificaAlteracaoCustos expects it to hold a table
        /// named cpag_titulo_conta_custo.
        /// </summary>
        private readonly DataSet ds = new DataSet();
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown Combo = new C1.Win.C1TrueDBGrid.C1TrueDBDropdown();
        public decimal MeuEstilo = 1;
        private string Sessao = "";
        private OracleDataAdapter adapterCombo = new OracleDataAdapter();
        /// <summary>
        /// Field initializers run while the form is built, so this holds the moment of construction
        /// until something assigns it.
        /// </summary>
        public DateTime dataEstornar = DateTime.Now;
        /// <summary>
        /// Starts as No, so it reads No until something on the form assigns another DialogResult.
        /// </summary>
        public DialogResult retornoDialogo = DialogResult.No;
        /// <summary>
        /// Both title strings start empty rather than null, so they can be compared or concatenated
        /// before any query has set them.
        /// </summary>
        private string tituloConsultado = "";
        public string tituloConsultar = "";
        /// <summary>
        /// Starts empty and holds no connection details until something assigns it.
        /// </summary>
        public string StringConexao = "";
        /// <summary>
        /// Set by VerificaGravacao when the save asked for on closing is refused or fails, so
        /// FormClosing keeps the form open.
        /// </summary>
        private bool cancelaFechamento;
        /// <summary>
        /// InitializeComponent runs first, so every designer field exists before this form can
        /// become the shared default.
        /// </summary>
        public FormConsultaTituloPagar() {
            this.InitializeComponent();
            // The first form built becomes the shared default, whether it comes from Default or a
            // direct new. Later forms never replace it. The default hooks FormClosed here, so it
            // is cleared once it is closed.
            if (defaultInstance == null) {
                // A form built directly with new while no default exists also becomes the one that
                // Default returns from then on.
                defaultInstance = this;
                this.FormClosed += defaultInstance_FormClosed;
            }
        }

        /// <summary>
        /// Lazily creates the shared form on first access. After the default has closed, the next
        /// access builds a fresh form instead of returning the disposed one.
        /// </summary>
        public static FormConsultaTituloPagar Default {
            get {
                if (defaultInstance == null) {
                    defaultInstance = new FormConsultaTituloPagar();
                    // The default form hooks FormClosed. Without it, Default would keep
                    // handing out a closed, disposed form.
                    defaultInstance.FormClosed += defaultInstance_FormClosed;
                }

                return defaultInstance;
            }
        }

        /// <summary>
        /// Static, and it ignores the sender, so it clears the reference no matter which subscribed
        /// form raised the event. Only forms that were the default subscribe, because of the checks
        /// in the constructor and the getter.
        /// </summary>
        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e) {
            defaultInstance = null;
        }

        /// <summary>
        /// Runs before closing. It sets cancelaFechamento to true when the user answers Yes and
        /// Gravar returns false, or when an exception is thrown inside the try. A No answer, or a
        /// DataSet with no changes, leaves the flag as it was.
        /// </summary>
        private void VerificaGravacao() {
            var retorno = DialogResult.No;
            DataSet haveChanges = null;

            // AtualizarGrade and EndCurrentEdit sit outside the try, so an exception from either
            // one reaches the caller instead of the error message below.
            this.AtualizarGrade();

            // Without this commit, a cell the user is still editing would not show up in
            // GetChanges, and the form could close without offering to save it.
            this.cm.EndCurrentEdit();
            try {
                // GetChanges returns null when no row in any table is added, modified or deleted.
                // In that case the user is never asked.
                haveChanges = ds.GetChanges();
                if (haveChanges != null) {
                    // Button1 is Yes, so pressing Enter on the dialog chooses to call Gravar.
                    retorno = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                              MessageBoxDefaultButton.Button1);
                    if (retorno == DialogResult.Yes) {
                        // Inverts Gravar's result. With true the flag becomes false and closing
                        // goes ahead. With false the flag becomes true and the form stays open.
                        cancelaFechamento = !this.Gravar();
                    }
                }
            } catch (Exception ex) {
                // Errors from GetChanges or from Gravar are shown in a message, and the form is
                // kept open so the unsaved changes are not lost.
                cancelaFechamento = true;
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// Same order of steps as VerificaGravacao, but it looks only at the cost table. It does
        /// not touch cancelaFechamento, so nothing it finds can stop the form from closing.
        /// </summary>
        private void VerificaAlteracaoCustos() {
            var retorno = DialogResult.No;
            // Holds the number of changed rows in the cost table. Anything above zero brings up
            // the prompt.
            var HaChangesCustos = 0;

            // As in VerificaGravacao, the grid update and the commit of the pending edit run
            // before changes are counted, so an edit still in progress is included.
            this.AtualizarGrade();

            this.cm.EndCurrentEdit();

            try {
                // If the table has no changes, DataTable.GetChanges returns null, so reading Rows
                // throws. A missing table name gives a null table and also throws. The catch below
                // turns both cases into zero.
                HaChangesCustos = ds.Tables["cpag_titulo_conta_custo"].GetChanges().Rows.Count;
            } catch {
                // The bare catch swallows every exception here, so any failure while counting is
                // treated as having nothing to save.
                HaChangesCustos = 0;
            }

            try {
                if (HaChangesCustos > 0) {
                    retorno = MessageBox.Show("Deseja gravar as alterações? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                              MessageBoxDefaultButton.Button1);
                    if (retorno == DialogResult.Yes) {
                        // Gravar's boolean result is discarded. A failed call leaves the user with
                        // no sign of it unless Gravar throws.
                        this.Gravar();
                    }
                }

            } catch (Exception ex) {
                // Exceptions from the prompt or from Gravar end up here as a message only, and the
                // method returns normally.
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
    }
}
