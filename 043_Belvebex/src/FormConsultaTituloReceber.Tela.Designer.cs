using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using Belvebex;
using C1.Win.C1FlexGrid;
using C1.Win.C1List;
using System.Data.OracleClient;

namespace Belvebex
{
    public partial class FormConsultaTituloReceber : Form
    {
        /// <summary>
        /// Builds the receivables screen layout; layout is suspended until every child control is
        /// configured.
        /// </summary>
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();

            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormConsultaTituloReceber));

            this.painelForm = new Panel();
            this.painelTitulosNavega = new Panel();
            this.btBoletos = new C1.Win.C1Input.C1Button();
            this.btContatoCobranca = new C1.Win.C1Input.C1Button();
            this.cbCartas = new C1.Win.C1Input.C1Button();
            this.btRelatTitulos = new C1.Win.C1Input.C1Button();
            this.btRelatCustos = new C1.Win.C1Input.C1Button();
            this.btBaixarTitulo = new C1.Win.C1Input.C1Button();
            this.btNovoTitulo = new C1.Win.C1Input.C1Button();
            this.painelTitulos = new Panel();
            this.painelNavegacaoTitulos = new C1.Win.C1InputPanel.C1InputPanel();
            this.NavTitulos = new C1.Win.C1InputPanel.InputDataNavigator();
            this.BtGravar = new C1.Win.C1InputPanel.InputButton();
            this.painelObs = new Panel();
            this.label6 = new System.Windows.Forms.Label();
            this.label5 = new System.Windows.Forms.Label();
            this.LblTotalizadores = new System.Windows.Forms.Label();
            this.LblTotSaldo = new System.Windows.Forms.Label();
            this.LblTotValor = new System.Windows.Forms.Label();
            this.TxtTotSaldo = new C1.Win.C1Input.C1TextBox();
            this.TxtTotValor = new C1.Win.C1Input.C1TextBox();
            this.BtReativar = new C1.Win.C1Input.C1Button();
            this.BtCancelar = new C1.Win.C1Input.C1Button();
            this.LblObs = new System.Windows.Forms.Label();
            this.TxtMotivoCancto = new System.Windows.Forms.TextBox();
            this.TxtObs = new System.Windows.Forms.TextBox();
            this.TxtDataCancto = new System.Windows.Forms.TextBox();
            this.LblDataCancto = new System.Windows.Forms.Label();
            this.LblMotivoCancto = new System.Windows.Forms.Label();
            this.c1InputPanel1 = new C1.Win.C1InputPanel.C1InputPanel();
            this.painelGuias = new Panel();
            this.c1DockingTab1 = new C1.Win.C1Command.C1DockingTab();
            this.GuiaPagamentos = new C1.Win.C1Command.C1DockingTabPage();
            this.painelPagtos = new Panel();
            this.GuiaCustos = new C1.Win.C1Command.C1DockingTabPage();
            this.painelCustos = new Panel();
            this.painelRateioCusto = new System.Windows.Forms.Panel();
            this.BtInserirContas = new C1.Win.C1Input.C1Button();
            this.cbRateioCusto = new C1.Win.C1List.C1Combo();
            this.LblRateioCusto = new System.Windows.Forms.Label();
            this.c1PainelUsuario = new C1.Win.C1InputPanel.C1InputPanel();
            this.NavContaCustos = new C1.Win.C1InputPanel.InputDataNavigator();
            this.PainelTotalCustos = new Panel();
            this.TxtSomaPercentualCusto = new System.Windows.Forms.TextBox();
            this.TxtSomaValorCusto = new System.Windows.Forms.TextBox();
            this.LblSomaPercentual = new System.Windows.Forms.Label();
            this.LblSomaValor = new System.Windows.Forms.Label();
            this.GuiaContabeis = new C1.Win.C1Command.C1DockingTabPage();
            this.painelInformacoesContabeis = new System.Windows.Forms.Panel();
            this.GrupoRateioCustosContabeis = new System.Windows.Forms.GroupBox();
            this.painelRateioContabil = new System.Windows.Forms.Panel();
            this.grupoAreaFuncional = new System.Windows.Forms.GroupBox();
            this.LblLoteContabil = new System.Windows.Forms.Label();
            this.TxtLoteAreaFuncional = new C1.Win.C1Input.C1TextBox();
            this.TxtDescContaAreaFuncional = new C1.Win.C1Input.C1TextBox();
            this.TxtContaAreaFuncional = new C1.Win.C1Input.C1TextBox();
            this.LblContaAreaFuncional = new System.Windows.Forms.Label();
            this.TxtDescAreaFuncional = new C1.Win.C1Input.C1TextBox();
            this.TxtAreaFuncional = new C1.Win.C1Input.C1TextBox();
            this.LblAreaFuncional = new System.Windows.Forms.Label();
            this.grupoTributario = new System.Windows.Forms.GroupBox();
            this.TxtCCustoCSLL = new C1.Win.C1Input.C1TextBox();
            this.LblCcustoCSLL = new System.Windows.Forms.Label();
            this.TxtCCustoCOFINS = new C1.Win.C1Input.C1TextBox();
            this.LblCcustoCofins = new System.Windows.Forms.Label();
            this.TxtCCustoPIS = new C1.Win.C1Input.C1TextBox();
            this.LblCcustoPIS = new System.Windows.Forms.Label();
            this.TxtCCustoISS = new C1.Win.C1Input.C1TextBox();
            this.LblCcustoISS = new System.Windows.Forms.Label();
            this.TxtCCustoIRRF = new C1.Win.C1Input.C1TextBox();
            this.LblCcustoIRRF = new System.Windows.Forms.Label();
            this.TxtCCustoINSS = new C1.Win.C1Input.C1TextBox();
            this.LblCcustoINSS = new System.Windows.Forms.Label();
            this.TxtCContabilCSLL = new C1.Win.C1Input.C1TextBox();
            this.LblCcontabilCSLL = new System.Windows.Forms.Label();
            this.TxtCContabilCOFINS = new C1.Win.C1Input.C1TextBox();
            this.LblCcontabilCofins = new System.Windows.Forms.Label();
            this.TxtCContabilPIS = new C1.Win.C1Input.C1TextBox();
            this.LblCcontabilPIS = new System.Windows.Forms.Label();
            this.TxtCContabilISS = new C1.Win.C1Input.C1TextBox();
            this.LblCcontabilISS = new System.Windows.Forms.Label();
            this.TxtCContabilIRRF = new C1.Win.C1Input.C1TextBox();
            this.LblCContabilIRRF = new System.Windows.Forms.Label();
            this.TxtCContabilINSS = new C1.Win.C1Input.C1TextBox();
            this.LblCContabilINSS = new System.Windows.Forms.Label();
            this.TxtBaseImpostos = new C1.Win.C1Input.C1TextBox();
            this.LblBaseImpostos = new System.Windows.Forms.Label();
            this.cbCalculaIR = new C1.Win.C1List.C1Combo();
            this.LblIR = new System.Windows.Forms.Label();
            this.cbCalculaCSLL = new C1.Win.C1List.C1Combo();
            this.LblCSLL = new System.Windows.Forms.Label();
            this.cbCalculaCOFINS = new C1.Win.C1List.C1Combo();
            this.LblCofins = new System.Windows.Forms.Label();
            this.cbCalculaPIS = new C1.Win.C1List.C1Combo();
            this.LblPis = new System.Windows.Forms.Label();
            this.GuiaCheques = new C1.Win.C1Command.C1DockingTabPage();
            this.painelCheque = new Panel();
            this.GuiaMovimentacao = new C1.Win.C1Command.C1DockingTabPage();
            this.PainelMovimentacao = new System.Windows.Forms.Panel();
            this.painelFiltro = new System.Windows.Forms.Panel();
            this.grupoFiltro = new System.Windows.Forms.GroupBox();
            this.label12 = new System.Windows.Forms.Label();
            this.cbGrupoEmpresas = new C1.Win.C1List.C1Combo();
            this.label11 = new System.Windows.Forms.Label();
            this.cbGrupoEconomico = new C1.Win.C1List.C1Combo();
            this.label10 = new System.Windows.Forms.Label();
            this.tbNota = new C1.Win.C1Input.C1TextBox();
            this.label9 = new System.Windows.Forms.Label();
            this.tbPedido = new C1.Win.C1Input.C1TextBox();
            this.label7 = new System.Windows.Forms.Label();
            this.cbRepresentante = new C1.Win.C1List.C1Combo();
            this.cbContaCusto = new C1.Win.C1List.C1Combo();
            this.label8 = new System.Windows.Forms.Label();
            this.txtContaCusto = new C1.Win.C1Input.C1TextBox();
            this.label4 = new System.Windows.Forms.Label();
            this.txtvalorpago = new C1.Win.C1Input.C1TextBox();
            this.label3 = new System.Windows.Forms.Label();
            this.txtValor = new C1.Win.C1Input.C1TextBox();
            this.EscolhaBaixa = new System.Windows.Forms.RadioButton();
            this.EscolhaEmissao = new System.Windows.Forms.RadioButton();
            this.EscolhaVencto = new System.Windows.Forms.RadioButton();
            this.label2 = new System.Windows.Forms.Label();
            this.LblEmissao = new System.Windows.Forms.Label();
            this.EmissaoFinal = new DateTimePicker();
            this.EmissaoInicial = new DateTimePicker();
            this.TxtCodigocliente = new C1.Win.C1Input.C1TextBox();
            this.LblPartedoNome = new System.Windows.Forms.Label();
            this.TxtParteNome = new C1.Win.C1Input.C1TextBox();
            this.cbFilial = new C1.Win.C1List.C1Combo();
            this.TxtFiltroTitulo = new C1.Win.C1Input.C1TextBox();
            this.LblTitulo = new System.Windows.Forms.Label();
            this.BtConsultar = new C1.Win.C1Input.C1Button();
            this.LblFiltroCondicao = new System.Windows.Forms.Label();
            this.cbCondicao = new C1.Win.C1List.C1Combo();
            this.Lblcliente = new System.Windows.Forms.Label();
            this.cbcliente = new C1.Win.C1List.C1Combo();
            this.label1 = new System.Windows.Forms.Label();
            this.LblFiltroBaixa = new System.Windows.Forms.Label();
            this.BaixaFinal = new System.Windows.Forms.DateTimePicker();
            this.BaixaInicial = new System.Windows.Forms.DateTimePicker();
            this.LblFiltroVenctoFinal = new System.Windows.Forms.Label();
            this.LblVencto = new System.Windows.Forms.Label();
            this.VenctoFinal = new System.Windows.Forms.DateTimePicker();
            this.VenctoInicial = new System.Windows.Forms.DateTimePicker();
            this.LblSituacao = new System.Windows.Forms.Label();
            this.cbSituacao = new C1.Win.C1List.C1Combo();
            this.TxtFiltroSerie = new C1.Win.C1Input.C1TextBox();
            this.TxtFiltroNota = new C1.Win.C1Input.C1TextBox();
            this.LblNotaSerie = new System.Windows.Forms.Label();
            this.LblFilial = new System.Windows.Forms.Label();
            this.Dica = new System.Windows.Forms.ToolTip(this.components);
            this.painelForm.SuspendLayout();
            this.painelTitulosNavega.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegacaoTitulos)).BeginInit();
            this.painelObs.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TxtTotSaldo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtTotValor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1InputPanel1)).BeginInit();
            this.painelGuias.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).BeginInit();
            this.c1DockingTab1.SuspendLayout();
            this.GuiaPagamentos.SuspendLayout();
            this.GuiaCustos.SuspendLayout();
            this.painelRateioCusto.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbRateioCusto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1PainelUsuario)).BeginInit();
            this.PainelTotalCustos.SuspendLayout();
            this.GuiaContabeis.SuspendLayout();
            this.painelInformacoesContabeis.SuspendLayout();
            this.GrupoRateioCustosContabeis.SuspendLayout();
            this.grupoAreaFuncional.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TxtLoteAreaFuncional)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtDescContaAreaFuncional)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtContaAreaFuncional)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtDescAreaFuncional)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtAreaFuncional)).BeginInit();
            this.grupoTributario.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCCustoCSLL)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCCustoCOFINS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCCustoPIS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCCustoISS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCCustoIRRF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCCustoINSS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCContabilCSLL)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCContabilCOFINS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCContabilPIS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCContabilISS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCContabilIRRF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCContabilINSS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtBaseImpostos)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbCalculaIR)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbCalculaCSLL)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbCalculaCOFINS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbCalculaPIS)).BeginInit();
            this.GuiaCheques.SuspendLayout();
            this.GuiaMovimentacao.SuspendLayout();
            this.painelFiltro.SuspendLayout();
            this.grupoFiltro.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbGrupoEmpresas)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbGrupoEconomico)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbNota)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbPedido)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRepresentante)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbContaCusto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtContaCusto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtvalorpago)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtValor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCodigocliente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtParteNome)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFilial)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtFiltroTitulo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbCondicao)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbcliente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbSituacao)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtFiltroSerie)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtFiltroNota)).BeginInit();
            this.SuspendLayout();
            // 
            // painelForm
            // 
            this.painelForm.BackColor = System.Drawing.Color.White;
            this.painelForm.Controls.Add(this.painelTitulosNavega);
            this.painelForm.Controls.Add(this.painelObs);
            this.painelForm.Controls.Add(this.painelGuias);
            this.painelForm.Controls.Add(this.painelFiltro);
            this.painelForm.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelForm.Location = new System.Drawing.Point(0, 0);
            this.painelForm.Name = "painelForm";
            this.painelForm.Size = new System.Drawing.Size(1365, 652);
            this.painelForm.TabIndex = 0;
            // 
            // painelTitulosNavega
            // 
            this.painelTitulosNavega.Controls.Add(this.btBoletos);
            this.painelTitulosNavega.Controls.Add(this.btContatoCobranca);
            this.painelTitulosNavega.Controls.Add(this.cbCartas);
            this.painelTitulosNavega.Controls.Add(this.btRelatTitulos);
            this.painelTitulosNavega.Controls.Add(this.btRelatCustos);
            this.painelTitulosNavega.Controls.Add(this.btBaixarTitulo);
            this.painelTitulosNavega.Controls.Add(this.btNovoTitulo);
            this.painelTitulosNavega.Controls.Add(this.painelTitulos);
            this.painelTitulosNavega.Controls.Add(this.painelNavegacaoTitulos);
            this.painelTitulosNavega.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelTitulosNavega.Location = new System.Drawing.Point(0, 124);
            this.painelTitulosNavega.Name = "painelTitulosNavega";
            this.painelTitulosNavega.Size = new System.Drawing.Size(1365, 195);
            this.painelTitulosNavega.TabIndex = 4;
            // 
            // btBoletos
            // 
            this.btBoletos.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btBoletos.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btBoletos.Location = new System.Drawing.Point(498, 10);
            this.btBoletos.Name = "btBoletos";
            this.btBoletos.Size = new System.Drawing.Size(89, 23);
            this.btBoletos.TabIndex = 186;
            this.btBoletos.Text = "Boletos";
            this.btBoletos.UseVisualStyleBackColor = true;
            this.btBoletos.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.btBoletos.Click += new System.EventHandler(this.btBoletos_Click);
            // 
            // btContatoCobranca
            // 
            this.btContatoCobranca.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btContatoCobranca.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btContatoCobranca.Location = new System.Drawing.Point(803, 10);
            this.btContatoCobranca.Name = "btContatoCobranca";
            this.btContatoCobranca.Size = new System.Drawing.Size(109, 23);
            this.btContatoCobranca.TabIndex = 185;
            this.btContatoCobranca.Text = "Contato Cobrança";
            this.btContatoCobranca.UseVisualStyleBackColor = true;
            this.btContatoCobranca.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.btContatoCobranca.Click += new System.EventHandler(this.btContatoCobranca_Click);
            // 
            // cbCartas
            // 
            this.cbCartas.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbCartas.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbCartas.Location = new System.Drawing.Point(918, 10);
            this.cbCartas.Name = "cbCartas";
            this.cbCartas.Size = new System.Drawing.Size(177, 23);
            this.cbCartas.TabIndex = 184;
            this.cbCartas.Text = "Anuência / Pendência / Recibo";
            this.cbCartas.UseVisualStyleBackColor = true;
            this.cbCartas.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.cbCartas.Click += new System.EventHandler(this.cbCartas_Click);
            // 
            // btRelatTitulos
            // 
            this.btRelatTitulos.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btRelatTitulos.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btRelatTitulos.Location = new System.Drawing.Point(1101, 10);
            this.btRelatTitulos.Name = "btRelatTitulos";
            this.btRelatTitulos.Size = new System.Drawing.Size(100, 23);
            this.btRelatTitulos.TabIndex = 183;
            this.btRelatTitulos.Text = "Relatório Titulos";
            this.btRelatTitulos.UseVisualStyleBackColor = true;
            this.btRelatTitulos.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.btRelatTitulos.Click += new System.EventHandler(this.btRelatTitulos_Click);
            // 
            // btRelatCustos
            // 
            this.btRelatCustos.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btRelatCustos.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btRelatCustos.Location = new System.Drawing.Point(1207, 10);
            this.btRelatCustos.Name = "btRelatCustos";
            this.btRelatCustos.Size = new System.Drawing.Size(100, 23);
            this.btRelatCustos.TabIndex = 182;
            this.btRelatCustos.Text = "Relatório Custos";
            this.btRelatCustos.UseVisualStyleBackColor = true;
            this.btRelatCustos.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.btRelatCustos.Click += new System.EventHandler(this.btRelatCustos_Click);
            // 
            // btBaixarTitulo
            // 
            this.btBaixarTitulo.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btBaixarTitulo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btBaixarTitulo.Location = new System.Drawing.Point(688, 10);
            this.btBaixarTitulo.Name = "btBaixarTitulo";
            this.btBaixarTitulo.Size = new System.Drawing.Size(109, 23);
            this.btBaixarTitulo.TabIndex = 181;
            this.btBaixarTitulo.Text = "Receber Titulos";
            this.btBaixarTitulo.UseVisualStyleBackColor = true;
            this.btBaixarTitulo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.btBaixarTitulo.Click += new System.EventHandler(this.btBaixarTitulo_Click);
            // 
            // btNovoTitulo
            // 
            this.btNovoTitulo.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btNovoTitulo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btNovoTitulo.Location = new System.Drawing.Point(593, 10);
            this.btNovoTitulo.Name = "btNovoTitulo";
            this.btNovoTitulo.Size = new System.Drawing.Size(89, 23);
            this.btNovoTitulo.TabIndex = 180;
            this.btNovoTitulo.Text = "Novo Titulo";
            this.btNovoTitulo.UseVisualStyleBackColor = true;
            this.btNovoTitulo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.btNovoTitulo.Click += new System.EventHandler(this.btNovoTitulo_Click);
            // 
            // painelTitulos
            // 
            this.painelTitulos.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelTitulos.Location = new System.Drawing.Point(0, 39);
            this.painelTitulos.Name = "painelTitulos";
            this.painelTitulos.Size = new System.Drawing.Size(1365, 156);
            this.painelTitulos.TabIndex = 13;
            // 
            // painelNavegacaoTitulos
            // 
            this.painelNavegacaoTitulos.BackColor = System.Drawing.Color.White;
            this.painelNavegacaoTitulos.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelNavegacaoTitulos.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelNavegacaoTitulos.Items.Add(this.NavTitulos);
            this.painelNavegacaoTitulos.Items.Add(this.BtGravar);
            this.painelNavegacaoTitulos.Location = new System.Drawing.Point(0, 0);
            this.painelNavegacaoTitulos.Name = "painelNavegacaoTitulos";
            this.painelNavegacaoTitulos.Size = new System.Drawing.Size(1365, 39);
            this.painelNavegacaoTitulos.TabIndex = 12;
            // 
            // NavTitulos
            // 
            this.NavTitulos.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavTitulos.AddNewImage")));
            this.NavTitulos.AddNewToolTip = "Novo";
            this.NavTitulos.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavTitulos.ApplyImage")));
            this.NavTitulos.ApplyToolTip = "Aplicar alterações";
            this.NavTitulos.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavTitulos.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavTitulos.CancelImage")));
            this.NavTitulos.CancelToolTip = "Cancelar alterações";
            this.NavTitulos.CountLabelFormat = "de {0}";
            this.NavTitulos.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavTitulos.DeleteImage")));
            this.NavTitulos.DeleteToolTip = "Excluir";
            this.NavTitulos.Height = 35;
            this.NavTitulos.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavTitulos.MoveFirstImage")));
            this.NavTitulos.MoveFirstToolTip = "Primeiro";
            this.NavTitulos.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavTitulos.MoveLastImage")));
            this.NavTitulos.MoveLastToolTip = "Último";
            this.NavTitulos.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavTitulos.MoveNextImage")));
            this.NavTitulos.MoveNextToolTip = "Próximo";
            this.NavTitulos.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavTitulos.MovePreviousImage")));
            this.NavTitulos.MovePreviousToolTip = "Anterior";
            this.NavTitulos.Name = "NavTitulos";
            this.NavTitulos.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(63));
            this.NavTitulos.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // BtGravar
            // 
            this.BtGravar.Break = C1.Win.C1InputPanel.BreakType.None;
            this.BtGravar.Image = ((System.Drawing.Image)(resources.GetObject("BtGravar.Image")));
            this.BtGravar.Name = "BtGravar";
            this.BtGravar.Text = "Gravar";
            this.BtGravar.Click += new System.EventHandler(this.BtGravar_Click);
            // 
            // painelObs
            // 
            this.painelObs.Controls.Add(this.label6);
            this.painelObs.Controls.Add(this.label5);
            this.painelObs.Controls.Add(this.LblTotalizadores);
            this.painelObs.Controls.Add(this.LblTotSaldo);
            this.painelObs.Controls.Add(this.LblTotValor);
            this.painelObs.Controls.Add(this.TxtTotSaldo);
            this.painelObs.Controls.Add(this.TxtTotValor);
            this.painelObs.Controls.Add(this.BtReativar);
            this.painelObs.Controls.Add(this.BtCancelar);
            this.painelObs.Controls.Add(this.LblObs);
            this.painelObs.Controls.Add(this.TxtMotivoCancto);
            this.painelObs.Controls.Add(this.TxtObs);
            this.painelObs.Controls.Add(this.TxtDataCancto);
            this.painelObs.Controls.Add(this.LblDataCancto);
            this.painelObs.Controls.Add(this.LblMotivoCancto);
            this.painelObs.Controls.Add(this.c1InputPanel1);
            this.painelObs.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.painelObs.Location = new System.Drawing.Point(0, 319);
            this.painelObs.Name = "painelObs";
            this.painelObs.Size = new System.Drawing.Size(1365, 127);
            this.painelObs.TabIndex = 3;
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.BackColor = System.Drawing.Color.LightSteelBlue;
            this.label6.Location = new System.Drawing.Point(36, 20);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(389, 13);
            this.label6.TabIndex = 170;
            this.label6.Text = "Duplo click no campo Nota Fiscal, para consultar titulo a receber, programa 316. " +
                "";
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.BackColor = System.Drawing.Color.LightSteelBlue;
            this.label5.Location = new System.Drawing.Point(4, 7);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(512, 13);
            this.label5.TabIndex = 169;
            this.label5.Text = "* Obs: Valor em Marrom: possui creditos com o cliente, duplo click no campo Valor" +
                " para abrir programa 515.";
            // 
            // LblTotalizadores
            // 
            this.LblTotalizadores.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.LblTotalizadores.AutoSize = true;
            this.LblTotalizadores.BackColor = System.Drawing.Color.LightSteelBlue;
            this.LblTotalizadores.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblTotalizadores.Location = new System.Drawing.Point(915, 4);
            this.LblTotalizadores.Name = "LblTotalizadores";
            this.LblTotalizadores.Size = new System.Drawing.Size(104, 16);
            this.LblTotalizadores.TabIndex = 168;
            this.LblTotalizadores.Text = "Totalizadores";
            // 
            // LblTotSaldo
            // 
            this.LblTotSaldo.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.LblTotSaldo.AutoSize = true;
            this.LblTotSaldo.BackColor = System.Drawing.Color.LightSteelBlue;
            this.LblTotSaldo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblTotSaldo.Location = new System.Drawing.Point(1195, 6);
            this.LblTotSaldo.Name = "LblTotSaldo";
            this.LblTotSaldo.Size = new System.Drawing.Size(37, 13);
            this.LblTotSaldo.TabIndex = 166;
            this.LblTotSaldo.Text = "Saldo:";
            // 
            // LblTotValor
            // 
            this.LblTotValor.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.LblTotValor.AutoSize = true;
            this.LblTotValor.BackColor = System.Drawing.Color.LightSteelBlue;
            this.LblTotValor.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblTotValor.Location = new System.Drawing.Point(1034, 6);
            this.LblTotValor.Name = "LblTotValor";
            this.LblTotValor.Size = new System.Drawing.Size(34, 13);
            this.LblTotValor.TabIndex = 165;
            this.LblTotValor.Text = "Valor:";
            // 
            // TxtTotSaldo
            // 
            this.TxtTotSaldo.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.TxtTotSaldo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtTotSaldo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtTotSaldo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtTotSaldo.Location = new System.Drawing.Point(1235, 4);
            this.TxtTotSaldo.MaxLength = 20;
            this.TxtTotSaldo.Name = "TxtTotSaldo";
            this.TxtTotSaldo.Size = new System.Drawing.Size(109, 18);
            this.TxtTotSaldo.TabIndex = 162;
            this.TxtTotSaldo.Tag = null;
            this.TxtTotSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TxtTotSaldo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtTotSaldo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // TxtTotValor
            // 
            this.TxtTotValor.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.TxtTotValor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtTotValor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtTotValor.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtTotValor.Location = new System.Drawing.Point(1069, 4);
            this.TxtTotValor.MaxLength = 20;
            this.TxtTotValor.Name = "TxtTotValor";
            this.TxtTotValor.Size = new System.Drawing.Size(115, 18);
            this.TxtTotValor.TabIndex = 160;
            this.TxtTotValor.Tag = null;
            this.TxtTotValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TxtTotValor.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtTotValor.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // BtReativar
            // 
            this.BtReativar.Enabled = false;
            this.BtReativar.Location = new System.Drawing.Point(173, 101);
            this.BtReativar.Name = "BtReativar";
            this.BtReativar.Size = new System.Drawing.Size(93, 23);
            this.BtReativar.TabIndex = 156;
            this.BtReativar.Text = "Reativar título";
            this.BtReativar.UseVisualStyleBackColor = true;
            this.BtReativar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.BtReativar.Click += new System.EventHandler(this.BtReativar_Click);
            // 
            // BtCancelar
            // 
            this.BtCancelar.Enabled = false;
            this.BtCancelar.Location = new System.Drawing.Point(74, 101);
            this.BtCancelar.Name = "BtCancelar";
            this.BtCancelar.Size = new System.Drawing.Size(93, 23);
            this.BtCancelar.TabIndex = 155;
            this.BtCancelar.Text = "Cancelar título";
            this.BtCancelar.UseVisualStyleBackColor = true;
            this.BtCancelar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.BtCancelar.Click += new System.EventHandler(this.BtCancelar_Click);
            // 
            // LblObs
            // 
            this.LblObs.AutoSize = true;
            this.LblObs.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblObs.Location = new System.Drawing.Point(44, 43);
            this.LblObs.Name = "LblObs";
            this.LblObs.Size = new System.Drawing.Size(26, 13);
            this.LblObs.TabIndex = 148;
            this.LblObs.Text = "Obs";
            // 
            // TxtMotivoCancto
            // 
            this.TxtMotivoCancto.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.TxtMotivoCancto.Location = new System.Drawing.Point(307, 79);
            this.TxtMotivoCancto.Multiline = true;
            this.TxtMotivoCancto.Name = "TxtMotivoCancto";
            this.TxtMotivoCancto.ReadOnly = true;
            this.TxtMotivoCancto.ScrollBars = System.Windows.Forms.ScrollBars.Both;
            this.TxtMotivoCancto.Size = new System.Drawing.Size(1057, 48);
            this.TxtMotivoCancto.TabIndex = 153;
            // 
            // TxtObs
            // 
            this.TxtObs.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.TxtObs.Location = new System.Drawing.Point(74, 43);
            this.TxtObs.Multiline = true;
            this.TxtObs.Name = "TxtObs";
            this.TxtObs.ScrollBars = System.Windows.Forms.ScrollBars.Both;
            this.TxtObs.Size = new System.Drawing.Size(1290, 33);
            this.TxtObs.TabIndex = 149;
            // 
            // TxtDataCancto
            // 
            this.TxtDataCancto.Location = new System.Drawing.Point(74, 78);
            this.TxtDataCancto.Name = "TxtDataCancto";
            this.TxtDataCancto.ReadOnly = true;
            this.TxtDataCancto.Size = new System.Drawing.Size(147, 20);
            this.TxtDataCancto.TabIndex = 152;
            this.Dica.SetToolTip(this.TxtDataCancto, "Este campo será preenchido automaticamente, \r\nquando clicar no botão cancelar tít" +
        "ulo.");
            // 
            // LblDataCancto
            // 
            this.LblDataCancto.AutoSize = true;
            this.LblDataCancto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblDataCancto.Location = new System.Drawing.Point(4, 81);
            this.LblDataCancto.Name = "LblDataCancto";
            this.LblDataCancto.Size = new System.Drawing.Size(67, 13);
            this.LblDataCancto.TabIndex = 151;
            this.LblDataCancto.Text = "Data Cancto";
            // 
            // LblMotivoCancto
            // 
            this.LblMotivoCancto.AutoSize = true;
            this.LblMotivoCancto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblMotivoCancto.Location = new System.Drawing.Point(225, 82);
            this.LblMotivoCancto.Name = "LblMotivoCancto";
            this.LblMotivoCancto.Size = new System.Drawing.Size(76, 13);
            this.LblMotivoCancto.TabIndex = 150;
            this.LblMotivoCancto.Text = "Motivo Cancto";
            // 
            // c1InputPanel1
            // 
            this.c1InputPanel1.BackColor = System.Drawing.Color.LightSteelBlue;
            this.c1InputPanel1.BorderThickness = 1;
            this.c1InputPanel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.c1InputPanel1.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.c1InputPanel1.Location = new System.Drawing.Point(0, 0);
            this.c1InputPanel1.Name = "c1InputPanel1";
            this.c1InputPanel1.Size = new System.Drawing.Size(1365, 40);
            this.c1InputPanel1.TabIndex = 157;
            this.c1InputPanel1.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Blue;
            // 
            // painelGuias
            // 
            this.painelGuias.Controls.Add(this.c1DockingTab1);
            this.painelGuias.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.painelGuias.Location = new System.Drawing.Point(0, 446);
            this.painelGuias.Name = "painelGuias";
            this.painelGuias.Size = new System.Drawing.Size(1365, 206);
            this.painelGuias.TabIndex = 2;
            // 
            // c1DockingTab1
            // 
            this.c1DockingTab1.BackColor = System.Drawing.Color.LightSteelBlue;
            this.c1DockingTab1.Controls.Add(this.GuiaPagamentos);
            this.c1DockingTab1.Controls.Add(this.GuiaCustos);
            this.c1DockingTab1.Controls.Add(this.GuiaContabeis);
            this.c1DockingTab1.Controls.Add(this.GuiaCheques);
            this.c1DockingTab1.Controls.Add(this.GuiaMovimentacao);
            this.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.c1DockingTab1.Location = new System.Drawing.Point(0, 0);
            this.c1DockingTab1.Name = "c1DockingTab1";
            this.c1DockingTab1.Size = new System.Drawing.Size(1365, 206);
            this.c1DockingTab1.TabIndex = 0;
            this.c1DockingTab1.TabsSpacing = 5;
            this.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.ExcelLike;
            this.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Custom;
            this.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Black;
            // 
            // GuiaPagamentos
            // 
            this.GuiaPagamentos.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.GuiaPagamentos.BackColor = System.Drawing.Color.LightSteelBlue;
            this.GuiaPagamentos.Controls.Add(this.painelPagtos);
            this.GuiaPagamentos.Location = new System.Drawing.Point(1, 24);
            this.GuiaPagamentos.Name = "GuiaPagamentos";
            this.GuiaPagamentos.Size = new System.Drawing.Size(1363, 181);
            this.GuiaPagamentos.TabBackColor = System.Drawing.Color.LightSteelBlue;
            this.GuiaPagamentos.TabBackColorSelected = System.Drawing.Color.LightSteelBlue;
            this.GuiaPagamentos.TabIndex = 2;
            this.GuiaPagamentos.Text = "Recebimentos";
            // 
            // painelPagtos
            // 
            this.painelPagtos.BackColor = System.Drawing.Color.White;
            this.painelPagtos.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelPagtos.Location = new System.Drawing.Point(0, 0);
            this.painelPagtos.Name = "painelPagtos";
            this.painelPagtos.Size = new System.Drawing.Size(1363, 181);
            this.painelPagtos.TabIndex = 0;
            // 
            // GuiaCustos
            // 
            this.GuiaCustos.BackColor = System.Drawing.Color.LightSteelBlue;
            this.GuiaCustos.Controls.Add(this.painelCustos);
            this.GuiaCustos.Controls.Add(this.painelRateioCusto);
            this.GuiaCustos.Controls.Add(this.c1PainelUsuario);
            this.GuiaCustos.Controls.Add(this.PainelTotalCustos);
            this.GuiaCustos.Location = new System.Drawing.Point(1, 24);
            this.GuiaCustos.Name = "GuiaCustos";
            this.GuiaCustos.Size = new System.Drawing.Size(1363, 181);
            this.GuiaCustos.TabBackColor = System.Drawing.Color.LightSteelBlue;
            this.GuiaCustos.TabBackColorSelected = System.Drawing.Color.LightSteelBlue;
            this.GuiaCustos.TabIndex = 1;
            this.GuiaCustos.Text = "Conta de custos";
            // 
            // painelCustos
            // 
            this.painelCustos.BackColor = System.Drawing.Color.White;
            this.painelCustos.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelCustos.Location = new System.Drawing.Point(0, 70);
            this.painelCustos.Name = "painelCustos";
            this.painelCustos.Size = new System.Drawing.Size(1363, 85);
            this.painelCustos.TabIndex = 0;
            // 
            // painelRateioCusto
            // 
            this.painelRateioCusto.BackColor = System.Drawing.Color.White;
            this.painelRateioCusto.Controls.Add(this.BtInserirContas);
            this.painelRateioCusto.Controls.Add(this.cbRateioCusto);
            this.painelRateioCusto.Controls.Add(this.LblRateioCusto);
            this.painelRateioCusto.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelRateioCusto.Location = new System.Drawing.Point(0, 41);
            this.painelRateioCusto.Name = "painelRateioCusto";
            this.painelRateioCusto.Size = new System.Drawing.Size(1363, 29);
            this.painelRateioCusto.TabIndex = 1;
            // 
            // BtInserirContas
            // 
            this.BtInserirContas.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtInserirContas.Location = new System.Drawing.Point(1041, 5);
            this.BtInserirContas.Name = "BtInserirContas";
            this.BtInserirContas.Size = new System.Drawing.Size(130, 18);
            this.BtInserirContas.TabIndex = 157;
            this.BtInserirContas.Text = "Inserir Contas do rateio";
            this.BtInserirContas.UseVisualStyleBackColor = true;
            this.BtInserirContas.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.BtInserirContas.Click += new System.EventHandler(this.BtInserirContas_Click);
            // 
            // cbRateioCusto
            // 
            this.cbRateioCusto.AddItemSeparator = ';';
            this.cbRateioCusto.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbRateioCusto.AutoCompletion = true;
            this.cbRateioCusto.AutoDropDown = true;
            this.cbRateioCusto.AutoSelect = true;
            this.cbRateioCusto.AutoSize = false;
            this.cbRateioCusto.Caption = "";
            this.cbRateioCusto.CaptionHeight = 14;
            this.cbRateioCusto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbRateioCusto.ColumnCaptionHeight = 14;
            this.cbRateioCusto.ColumnFooterHeight = 14;
            this.cbRateioCusto.ContentHeight = 12;
            this.cbRateioCusto.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbRateioCusto.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbRateioCusto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbRateioCusto.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbRateioCusto.EditorHeight = 12;
            this.cbRateioCusto.Images.Add(((System.Drawing.Image)(resources.GetObject("cbRateioCusto.Images"))));
            this.cbRateioCusto.ItemHeight = 15;
            this.cbRateioCusto.Location = new System.Drawing.Point(187, 5);
            this.cbRateioCusto.MatchEntryTimeout = ((long)(2000));
            this.cbRateioCusto.MaxDropDownItems = ((short)(5));
            this.cbRateioCusto.MaxLength = 32767;
            this.cbRateioCusto.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbRateioCusto.Name = "cbRateioCusto";
            this.cbRateioCusto.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbRateioCusto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbRateioCusto.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbRateioCusto.Size = new System.Drawing.Size(851, 18);
            this.cbRateioCusto.TabIndex = 185;
            this.cbRateioCusto.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Black;
            this.cbRateioCusto.PropBag = resources.GetString("cbRateioCusto.PropBag");
            // 
            // LblRateioCusto
            // 
            this.LblRateioCusto.AutoSize = true;
            this.LblRateioCusto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblRateioCusto.Location = new System.Drawing.Point(101, 7);
            this.LblRateioCusto.Name = "LblRateioCusto";
            this.LblRateioCusto.Size = new System.Drawing.Size(82, 13);
            this.LblRateioCusto.TabIndex = 184;
            this.LblRateioCusto.Text = "Rateio de custo";
            // 
            // c1PainelUsuario
            // 
            this.c1PainelUsuario.Dock = System.Windows.Forms.DockStyle.Top;
            this.c1PainelUsuario.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.c1PainelUsuario.Items.Add(this.NavContaCustos);
            this.c1PainelUsuario.Location = new System.Drawing.Point(0, 0);
            this.c1PainelUsuario.Name = "c1PainelUsuario";
            this.c1PainelUsuario.Size = new System.Drawing.Size(1363, 41);
            this.c1PainelUsuario.TabIndex = 13;
            this.c1PainelUsuario.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Blue;
            // 
            // NavContaCustos
            // 
            this.NavContaCustos.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavContaCustos.AddNewImage")));
            this.NavContaCustos.AddNewToolTip = "Novo";
            this.NavContaCustos.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavContaCustos.ApplyImage")));
            this.NavContaCustos.ApplyToolTip = "Aplicar alterações";
            this.NavContaCustos.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavContaCustos.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavContaCustos.CancelImage")));
            this.NavContaCustos.CancelToolTip = "Cancelar alterações";
            this.NavContaCustos.CountLabelFormat = "de {0}";
            this.NavContaCustos.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavContaCustos.DeleteImage")));
            this.NavContaCustos.DeleteToolTip = "Excluir";
            this.NavContaCustos.Height = 30;
            this.NavContaCustos.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavContaCustos.MoveFirstImage")));
            this.NavContaCustos.MoveFirstToolTip = "Primeiro";
            this.NavContaCustos.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavContaCustos.MoveLastImage")));
            this.NavContaCustos.MoveLastToolTip = "Último";
            this.NavContaCustos.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavContaCustos.MoveNextImage")));
            this.NavContaCustos.MoveNextToolTip = "Próximo";
            this.NavContaCustos.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavContaCustos.MovePreviousImage")));
            this.NavContaCustos.MovePreviousToolTip = "Anterior";
            this.NavContaCustos.Name = "NavContaCustos";
            this.NavContaCustos.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(255));
            this.NavContaCustos.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            this.NavContaCustos.ButtonClick += new C1.Win.C1InputPanel.InputNavigatorClickEventHandler(this.NavContaCustos_ButtonClick);
            // 
            // PainelTotalCustos
            // 
            this.PainelTotalCustos.BackColor = System.Drawing.Color.White;
            this.PainelTotalCustos.Controls.Add(this.TxtSomaPercentualCusto);
            this.PainelTotalCustos.Controls.Add(this.TxtSomaValorCusto);
            this.PainelTotalCustos.Controls.Add(this.LblSomaPercentual);
            this.PainelTotalCustos.Controls.Add(this.LblSomaValor);
            this.PainelTotalCustos.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.PainelTotalCustos.Location = new System.Drawing.Point(0, 155);
            this.PainelTotalCustos.Name = "PainelTotalCustos";
            this.PainelTotalCustos.Size = new System.Drawing.Size(1363, 26);
            this.PainelTotalCustos.TabIndex = 2;
            // 
            // TxtSomaPercentualCusto
            // 
            this.TxtSomaPercentualCusto.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.TxtSomaPercentualCusto.ForeColor = System.Drawing.Color.SteelBlue;
            this.TxtSomaPercentualCusto.Location = new System.Drawing.Point(1305, 4);
            this.TxtSomaPercentualCusto.Name = "TxtSomaPercentualCusto";
            this.TxtSomaPercentualCusto.ReadOnly = true;
            this.TxtSomaPercentualCusto.Size = new System.Drawing.Size(56, 20);
            this.TxtSomaPercentualCusto.TabIndex = 190;
            this.TxtSomaPercentualCusto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // TxtSomaValorCusto
            // 
            this.TxtSomaValorCusto.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.TxtSomaValorCusto.ForeColor = System.Drawing.Color.SteelBlue;
            this.TxtSomaValorCusto.Location = new System.Drawing.Point(1102, 4);
            this.TxtSomaValorCusto.Name = "TxtSomaValorCusto";
            this.TxtSomaValorCusto.ReadOnly = true;
            this.TxtSomaValorCusto.Size = new System.Drawing.Size(94, 20);
            this.TxtSomaValorCusto.TabIndex = 189;
            this.TxtSomaValorCusto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // LblSomaPercentual
            // 
            this.LblSomaPercentual.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.LblSomaPercentual.AutoSize = true;
            this.LblSomaPercentual.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblSomaPercentual.Location = new System.Drawing.Point(1244, 8);
            this.LblSomaPercentual.Name = "LblSomaPercentual";
            this.LblSomaPercentual.Size = new System.Drawing.Size(58, 13);
            this.LblSomaPercentual.TabIndex = 186;
            this.LblSomaPercentual.Text = "Percentual";
            // 
            // LblSomaValor
            // 
            this.LblSomaValor.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.LblSomaValor.AutoSize = true;
            this.LblSomaValor.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblSomaValor.Location = new System.Drawing.Point(1021, 7);
            this.LblSomaValor.Name = "LblSomaValor";
            this.LblSomaValor.Size = new System.Drawing.Size(75, 13);
            this.LblSomaValor.TabIndex = 185;
            this.LblSomaValor.Text = "Soma do valor";
            // 
            // GuiaContabeis
            // 
            this.GuiaContabeis.BackColor = System.Drawing.Color.LightSteelBlue;
            this.GuiaContabeis.Controls.Add(this.painelInformacoesContabeis);
            this.GuiaContabeis.Location = new System.Drawing.Point(1, 24);
            this.GuiaContabeis.Name = "GuiaContabeis";
            this.GuiaContabeis.Size = new System.Drawing.Size(1363, 181);
            this.GuiaContabeis.TabIndex = 5;
            this.GuiaContabeis.TabVisible = false;
            this.GuiaContabeis.Text = "Informações contábeis";
            // 
            // painelInformacoesContabeis
            // 
            this.painelInformacoesContabeis.BackColor = System.Drawing.Color.White;
            this.painelInformacoesContabeis.Controls.Add(this.GrupoRateioCustosContabeis);
            this.painelInformacoesContabeis.Controls.Add(this.grupoAreaFuncional);
            this.painelInformacoesContabeis.Controls.Add(this.grupoTributario);
            this.painelInformacoesContabeis.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelInformacoesContabeis.Location = new System.Drawing.Point(0, 0);
            this.painelInformacoesContabeis.Name = "painelInformacoesContabeis";
            this.painelInformacoesContabeis.Size = new System.Drawing.Size(1363, 181);
            this.painelInformacoesContabeis.TabIndex = 0;
            // 
            // GrupoRateioCustosContabeis
            // 
            this.GrupoRateioCustosContabeis.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.GrupoRateioCustosContabeis.Controls.Add(this.painelRateioContabil);
            this.GrupoRateioCustosContabeis.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.GrupoRateioCustosContabeis.Location = new System.Drawing.Point(635, 108);
            this.GrupoRateioCustosContabeis.Name = "GrupoRateioCustosContabeis";
            this.GrupoRateioCustosContabeis.Size = new System.Drawing.Size(725, 24);
            this.GrupoRateioCustosContabeis.TabIndex = 2;
            this.GrupoRateioCustosContabeis.TabStop = false;
            this.GrupoRateioCustosContabeis.Text = "Rateio de custos contábeis";
            // 
            // painelRateioContabil
            // 
            this.painelRateioContabil.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelRateioContabil.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.painelRateioContabil.Location = new System.Drawing.Point(3, 16);
            this.painelRateioContabil.Name = "painelRateioContabil";
            this.painelRateioContabil.Size = new System.Drawing.Size(719, 5);
            this.painelRateioContabil.TabIndex = 0;
            // 
            // grupoAreaFuncional
            // 
            this.grupoAreaFuncional.Controls.Add(this.LblLoteContabil);
            this.grupoAreaFuncional.Controls.Add(this.TxtLoteAreaFuncional);
            this.grupoAreaFuncional.Controls.Add(this.TxtDescContaAreaFuncional);
            this.grupoAreaFuncional.Controls.Add(this.TxtContaAreaFuncional);
            this.grupoAreaFuncional.Controls.Add(this.LblContaAreaFuncional);
            this.grupoAreaFuncional.Controls.Add(this.TxtDescAreaFuncional);
            this.grupoAreaFuncional.Controls.Add(this.TxtAreaFuncional);
            this.grupoAreaFuncional.Controls.Add(this.LblAreaFuncional);
            this.grupoAreaFuncional.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.grupoAreaFuncional.Location = new System.Drawing.Point(635, 12);
            this.grupoAreaFuncional.Name = "grupoAreaFuncional";
            this.grupoAreaFuncional.Size = new System.Drawing.Size(408, 90);
            this.grupoAreaFuncional.TabIndex = 1;
            this.grupoAreaFuncional.TabStop = false;
            this.grupoAreaFuncional.Text = "Área funcional";
            // 
            // LblLoteContabil
            // 
            this.LblLoteContabil.AutoSize = true;
            this.LblLoteContabil.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblLoteContabil.Location = new System.Drawing.Point(10, 60);
            this.LblLoteContabil.Name = "LblLoteContabil";
            this.LblLoteContabil.Size = new System.Drawing.Size(68, 13);
            this.LblLoteContabil.TabIndex = 186;
            this.LblLoteContabil.Text = "Lote contábil";
            // 
            // TxtLoteAreaFuncional
            // 
            this.TxtLoteAreaFuncional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtLoteAreaFuncional.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtLoteAreaFuncional.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtLoteAreaFuncional.Location = new System.Drawing.Point(87, 60);
            this.TxtLoteAreaFuncional.MaxLength = 20;
            this.TxtLoteAreaFuncional.Name = "TxtLoteAreaFuncional";
            this.TxtLoteAreaFuncional.ReadOnly = true;
            this.TxtLoteAreaFuncional.Size = new System.Drawing.Size(97, 18);
            this.TxtLoteAreaFuncional.TabIndex = 185;
            this.TxtLoteAreaFuncional.Tag = null;
            this.TxtLoteAreaFuncional.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TxtLoteAreaFuncional.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtLoteAreaFuncional.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // TxtDescContaAreaFuncional
            // 
            this.TxtDescContaAreaFuncional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtDescContaAreaFuncional.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtDescContaAreaFuncional.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtDescContaAreaFuncional.Location = new System.Drawing.Point(187, 40);
            this.TxtDescContaAreaFuncional.MaxLength = 20;
            this.TxtDescContaAreaFuncional.Name = "TxtDescContaAreaFuncional";
            this.TxtDescContaAreaFuncional.ReadOnly = true;
            this.TxtDescContaAreaFuncional.Size = new System.Drawing.Size(213, 18);
            this.TxtDescContaAreaFuncional.TabIndex = 184;
            this.TxtDescContaAreaFuncional.Tag = null;
            this.TxtDescContaAreaFuncional.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtDescContaAreaFuncional.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // TxtContaAreaFuncional
            // 
            this.TxtContaAreaFuncional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtContaAreaFuncional.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtContaAreaFuncional.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtContaAreaFuncional.Location = new System.Drawing.Point(87, 40);
            this.TxtContaAreaFuncional.MaxLength = 20;
            this.TxtContaAreaFuncional.Name = "TxtContaAreaFuncional";
            this.TxtContaAreaFuncional.ReadOnly = true;
            this.TxtContaAreaFuncional.Size = new System.Drawing.Size(97, 18);
            this.TxtContaAreaFuncional.TabIndex = 183;
            this.TxtContaAreaFuncional.Tag = null;
            this.TxtContaAreaFuncional.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TxtContaAreaFuncional.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtContaAreaFuncional.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // LblContaAreaFuncional
            // 
            this.LblContaAreaFuncional.AutoSize = true;
            this.LblContaAreaFuncional.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblContaAreaFuncional.Location = new System.Drawing.Point(10, 42);
            this.LblContaAreaFuncional.Name = "LblContaAreaFuncional";
            this.LblContaAreaFuncional.Size = new System.Drawing.Size(75, 13);
            this.LblContaAreaFuncional.TabIndex = 182;
            this.LblContaAreaFuncional.Text = "Conta contábil";
            // 
            // TxtDescAreaFuncional
            // 
            this.TxtDescAreaFuncional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtDescAreaFuncional.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtDescAreaFuncional.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtDescAreaFuncional.Location = new System.Drawing.Point(130, 19);
            this.TxtDescAreaFuncional.MaxLength = 20;
            this.TxtDescAreaFuncional.Name = "TxtDescAreaFuncional";
            this.TxtDescAreaFuncional.ReadOnly = true;
            this.TxtDescAreaFuncional.Size = new System.Drawing.Size(270, 18);
            this.TxtDescAreaFuncional.TabIndex = 181;
            this.TxtDescAreaFuncional.Tag = null;
            this.TxtDescAreaFuncional.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtDescAreaFuncional.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // TxtAreaFuncional
            // 
            this.TxtAreaFuncional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtAreaFuncional.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtAreaFuncional.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtAreaFuncional.Location = new System.Drawing.Point(87, 19);
            this.TxtAreaFuncional.MaxLength = 20;
            this.TxtAreaFuncional.Name = "TxtAreaFuncional";
            this.TxtAreaFuncional.ReadOnly = true;
            this.TxtAreaFuncional.Size = new System.Drawing.Size(41, 18);
            this.TxtAreaFuncional.TabIndex = 180;
            this.TxtAreaFuncional.Tag = null;
            this.TxtAreaFuncional.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TxtAreaFuncional.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtAreaFuncional.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // LblAreaFuncional
            // 
            this.LblAreaFuncional.AutoSize = true;
            this.LblAreaFuncional.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblAreaFuncional.Location = new System.Drawing.Point(10, 21);
            this.LblAreaFuncional.Name = "LblAreaFuncional";
            this.LblAreaFuncional.Size = new System.Drawing.Size(75, 13);
            this.LblAreaFuncional.TabIndex = 179;
            this.LblAreaFuncional.Text = "Área funcional";
            // 
            // grupoTributario
            // 
            this.grupoTributario.Controls.Add(this.TxtCCustoCSLL);
            this.grupoTributario.Controls.Add(this.LblCcustoCSLL);
            this.grupoTributario.Controls.Add(this.TxtCCustoCOFINS);
            this.grupoTributario.Controls.Add(this.LblCcustoCofins);
            this.grupoTributario.Controls.Add(this.TxtCCustoPIS);
            this.grupoTributario.Controls.Add(this.LblCcustoPIS);
            this.grupoTributario.Controls.Add(this.TxtCCustoISS);
            this.grupoTributario.Controls.Add(this.LblCcustoISS);
            this.grupoTributario.Controls.Add(this.TxtCCustoIRRF);
            this.grupoTributario.Controls.Add(this.LblCcustoIRRF);
            this.grupoTributario.Controls.Add(this.TxtCCustoINSS);
            this.grupoTributario.Controls.Add(this.LblCcustoINSS);
            this.grupoTributario.Controls.Add(this.TxtCContabilCSLL);
            this.grupoTributario.Controls.Add(this.LblCcontabilCSLL);
            this.grupoTributario.Controls.Add(this.TxtCContabilCOFINS);
            this.grupoTributario.Controls.Add(this.LblCcontabilCofins);
            this.grupoTributario.Controls.Add(this.TxtCContabilPIS);
            this.grupoTributario.Controls.Add(this.LblCcontabilPIS);
            this.grupoTributario.Controls.Add(this.TxtCContabilISS);
            this.grupoTributario.Controls.Add(this.LblCcontabilISS);
            this.grupoTributario.Controls.Add(this.TxtCContabilIRRF);
            this.grupoTributario.Controls.Add(this.LblCContabilIRRF);
            this.grupoTributario.Controls.Add(this.TxtCContabilINSS);
            this.grupoTributario.Controls.Add(this.LblCContabilINSS);
            this.grupoTributario.Controls.Add(this.TxtBaseImpostos);
            this.grupoTributario.Controls.Add(this.LblBaseImpostos);
            this.grupoTributario.Controls.Add(this.cbCalculaIR);
            this.grupoTributario.Controls.Add(this.LblIR);
            this.grupoTributario.Controls.Add(this.cbCalculaCSLL);
            this.grupoTributario.Controls.Add(this.LblCSLL);
            this.grupoTributario.Controls.Add(this.cbCalculaCOFINS);
            this.grupoTributario.Controls.Add(this.LblCofins);
            this.grupoTributario.Controls.Add(this.cbCalculaPIS);
            this.grupoTributario.Controls.Add(this.LblPis);
            this.grupoTributario.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.grupoTributario.Location = new System.Drawing.Point(10, 6);
            this.grupoTributario.Name = "grupoTributario";
            this.grupoTributario.Size = new System.Drawing.Size(619, 144);
            this.grupoTributario.TabIndex = 0;
            this.grupoTributario.TabStop = false;
            this.grupoTributario.Text = "Impostos";
            // 
            // TxtCCustoCSLL
            // 
            this.TxtCCustoCSLL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtCCustoCSLL.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtCCustoCSLL.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtCCustoCSLL.Location = new System.Drawing.Point(504, 118);
            this.TxtCCustoCSLL.MaxLength = 20;
            this.TxtCCustoCSLL.Name = "TxtCCustoCSLL";
            this.TxtCCustoCSLL.ReadOnly = true;
            this.TxtCCustoCSLL.Size = new System.Drawing.Size(97, 18);
            this.TxtCCustoCSLL.TabIndex = 178;
            this.TxtCCustoCSLL.Tag = null;
            this.TxtCCustoCSLL.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtCCustoCSLL.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // LblCcustoCSLL
            // 
            this.LblCcustoCSLL.AutoSize = true;
            this.LblCcustoCSLL.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblCcustoCSLL.Location = new System.Drawing.Point(428, 120);
            this.LblCcustoCSLL.Name = "LblCcustoCSLL";
            this.LblCcustoCSLL.Size = new System.Drawing.Size(72, 13);
            this.LblCcustoCSLL.TabIndex = 177;
            this.LblCcustoCSLL.Text = "C.custo CSLL";
            // 
            // TxtCCustoCOFINS
            // 
            this.TxtCCustoCOFINS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtCCustoCOFINS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtCCustoCOFINS.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtCCustoCOFINS.Location = new System.Drawing.Point(504, 98);
            this.TxtCCustoCOFINS.MaxLength = 20;
            this.TxtCCustoCOFINS.Name = "TxtCCustoCOFINS";
            this.TxtCCustoCOFINS.ReadOnly = true;
            this.TxtCCustoCOFINS.Size = new System.Drawing.Size(97, 18);
            this.TxtCCustoCOFINS.TabIndex = 176;
            this.TxtCCustoCOFINS.Tag = null;
            this.TxtCCustoCOFINS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtCCustoCOFINS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // LblCcustoCofins
            // 
            this.LblCcustoCofins.AutoSize = true;
            this.LblCcustoCofins.Cursor = System.Windows.Forms.Cursors.IBeam;
            this.LblCcustoCofins.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblCcustoCofins.Location = new System.Drawing.Point(416, 100);
            this.LblCcustoCofins.Name = "LblCcustoCofins";
            this.LblCcustoCofins.Size = new System.Drawing.Size(85, 13);
            this.LblCcustoCofins.TabIndex = 175;
            this.LblCcustoCofins.Text = "C.custo COFINS";
            // 
            // TxtCCustoPIS
            // 
            this.TxtCCustoPIS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtCCustoPIS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtCCustoPIS.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtCCustoPIS.Location = new System.Drawing.Point(504, 78);
            this.TxtCCustoPIS.MaxLength = 20;
            this.TxtCCustoPIS.Name = "TxtCCustoPIS";
            this.TxtCCustoPIS.ReadOnly = true;
            this.TxtCCustoPIS.Size = new System.Drawing.Size(97, 18);
            this.TxtCCustoPIS.TabIndex = 174;
            this.TxtCCustoPIS.Tag = null;
            this.TxtCCustoPIS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtCCustoPIS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // LblCcustoPIS
            // 
            this.LblCcustoPIS.AutoSize = true;
            this.LblCcustoPIS.Cursor = System.Windows.Forms.Cursors.IBeam;
            this.LblCcustoPIS.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblCcustoPIS.Location = new System.Drawing.Point(437, 80);
            this.LblCcustoPIS.Name = "LblCcustoPIS";
            this.LblCcustoPIS.Size = new System.Drawing.Size(63, 13);
            this.LblCcustoPIS.TabIndex = 173;
            this.LblCcustoPIS.Text = "C.custo PIS";
            // 
            // TxtCCustoISS
            // 
            this.TxtCCustoISS.AcceptsReturn = true;
            this.TxtCCustoISS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtCCustoISS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtCCustoISS.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtCCustoISS.Location = new System.Drawing.Point(504, 57);
            this.TxtCCustoISS.MaxLength = 20;
            this.TxtCCustoISS.Name = "TxtCCustoISS";
            this.TxtCCustoISS.ReadOnly = true;
            this.TxtCCustoISS.Size = new System.Drawing.Size(97, 18);
            this.TxtCCustoISS.TabIndex = 172;
            this.TxtCCustoISS.Tag = null;
            this.TxtCCustoISS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtCCustoISS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // LblCcustoISS
            // 
            this.LblCcustoISS.AutoSize = true;
            this.LblCcustoISS.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblCcustoISS.Location = new System.Drawing.Point(437, 59);
            this.LblCcustoISS.Name = "LblCcustoISS";
            this.LblCcustoISS.Size = new System.Drawing.Size(63, 13);
            this.LblCcustoISS.TabIndex = 171;
            this.LblCcustoISS.Text = "C.custo ISS";
            // 
            // TxtCCustoIRRF
            // 
            this.TxtCCustoIRRF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtCCustoIRRF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtCCustoIRRF.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtCCustoIRRF.Location = new System.Drawing.Point(504, 36);
            this.TxtCCustoIRRF.MaxLength = 20;
            this.TxtCCustoIRRF.Name = "TxtCCustoIRRF";
            this.TxtCCustoIRRF.ReadOnly = true;
            this.TxtCCustoIRRF.Size = new System.Drawing.Size(97, 18);
            this.TxtCCustoIRRF.TabIndex = 170;
            this.TxtCCustoIRRF.Tag = null;
            this.TxtCCustoIRRF.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtCCustoIRRF.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // LblCcustoIRRF
            // 
            this.LblCcustoIRRF.AutoSize = true;
            this.LblCcustoIRRF.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblCcustoIRRF.Location = new System.Drawing.Point(429, 38);
            this.LblCcustoIRRF.Name = "LblCcustoIRRF";
            this.LblCcustoIRRF.Size = new System.Drawing.Size(71, 13);
            this.LblCcustoIRRF.TabIndex = 169;
            this.LblCcustoIRRF.Text = "C.custo IRRF";
            // 
            // TxtCCustoINSS
            // 
            this.TxtCCustoINSS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtCCustoINSS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtCCustoINSS.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtCCustoINSS.Location = new System.Drawing.Point(504, 16);
            this.TxtCCustoINSS.MaxLength = 20;
            this.TxtCCustoINSS.Name = "TxtCCustoINSS";
            this.TxtCCustoINSS.ReadOnly = true;
            this.TxtCCustoINSS.Size = new System.Drawing.Size(97, 18);
            this.TxtCCustoINSS.TabIndex = 168;
            this.TxtCCustoINSS.Tag = null;
            this.TxtCCustoINSS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtCCustoINSS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // LblCcustoINSS
            // 
            this.LblCcustoINSS.AutoSize = true;
            this.LblCcustoINSS.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblCcustoINSS.Location = new System.Drawing.Point(429, 18);
            this.LblCcustoINSS.Name = "LblCcustoINSS";
            this.LblCcustoINSS.Size = new System.Drawing.Size(71, 13);
            this.LblCcustoINSS.TabIndex = 167;
            this.LblCcustoINSS.Text = "C.custo INSS";
            // 
            // TxtCContabilCSLL
            // 
            this.TxtCContabilCSLL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtCContabilCSLL.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtCContabilCSLL.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtCContabilCSLL.Location = new System.Drawing.Point(296, 114);
            this.TxtCContabilCSLL.MaxLength = 20;
            this.TxtCContabilCSLL.Name = "TxtCContabilCSLL";
            this.TxtCContabilCSLL.ReadOnly = true;
            this.TxtCContabilCSLL.Size = new System.Drawing.Size(97, 18);
            this.TxtCContabilCSLL.TabIndex = 166;
            this.TxtCContabilCSLL.Tag = null;
            this.TxtCContabilCSLL.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtCContabilCSLL.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // LblCcontabilCSLL
            // 
            this.LblCcontabilCSLL.AutoSize = true;
            this.LblCcontabilCSLL.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblCcontabilCSLL.Location = new System.Drawing.Point(210, 116);
            this.LblCcontabilCSLL.Name = "LblCcontabilCSLL";
            this.LblCcontabilCSLL.Size = new System.Drawing.Size(83, 13);
            this.LblCcontabilCSLL.TabIndex = 165;
            this.LblCcontabilCSLL.Text = "C.contábil CSLL";
            // 
            // TxtCContabilCOFINS
            // 
            this.TxtCContabilCOFINS.AcceptsReturn = true;
            this.TxtCContabilCOFINS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtCContabilCOFINS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtCContabilCOFINS.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtCContabilCOFINS.Location = new System.Drawing.Point(296, 95);
            this.TxtCContabilCOFINS.MaxLength = 20;
            this.TxtCContabilCOFINS.Name = "TxtCContabilCOFINS";
            this.TxtCContabilCOFINS.ReadOnly = true;
            this.TxtCContabilCOFINS.Size = new System.Drawing.Size(97, 18);
            this.TxtCContabilCOFINS.TabIndex = 164;
            this.TxtCContabilCOFINS.Tag = null;
            this.TxtCContabilCOFINS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtCContabilCOFINS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // LblCcontabilCofins
            // 
            this.LblCcontabilCofins.AutoSize = true;
            this.LblCcontabilCofins.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblCcontabilCofins.Location = new System.Drawing.Point(197, 97);
            this.LblCcontabilCofins.Name = "LblCcontabilCofins";
            this.LblCcontabilCofins.Size = new System.Drawing.Size(96, 13);
            this.LblCcontabilCofins.TabIndex = 163;
            this.LblCcontabilCofins.Text = "C.contábil COFINS";
            // 
            // TxtCContabilPIS
            // 
            this.TxtCContabilPIS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtCContabilPIS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtCContabilPIS.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtCContabilPIS.Location = new System.Drawing.Point(296, 75);
            this.TxtCContabilPIS.MaxLength = 20;
            this.TxtCContabilPIS.Name = "TxtCContabilPIS";
            this.TxtCContabilPIS.ReadOnly = true;
            this.TxtCContabilPIS.Size = new System.Drawing.Size(97, 18);
            this.TxtCContabilPIS.TabIndex = 162;
            this.TxtCContabilPIS.Tag = null;
            this.TxtCContabilPIS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtCContabilPIS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // LblCcontabilPIS
            // 
            this.LblCcontabilPIS.AutoSize = true;
            this.LblCcontabilPIS.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblCcontabilPIS.Location = new System.Drawing.Point(219, 77);
            this.LblCcontabilPIS.Name = "LblCcontabilPIS";
            this.LblCcontabilPIS.Size = new System.Drawing.Size(74, 13);
            this.LblCcontabilPIS.TabIndex = 161;
            this.LblCcontabilPIS.Text = "C.contábil PIS";
            // 
            // TxtCContabilISS
            // 
            this.TxtCContabilISS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtCContabilISS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtCContabilISS.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtCContabilISS.Location = new System.Drawing.Point(296, 55);
            this.TxtCContabilISS.MaxLength = 20;
            this.TxtCContabilISS.Name = "TxtCContabilISS";
            this.TxtCContabilISS.ReadOnly = true;
            this.TxtCContabilISS.Size = new System.Drawing.Size(97, 18);
            this.TxtCContabilISS.TabIndex = 160;
            this.TxtCContabilISS.Tag = null;
            this.TxtCContabilISS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtCContabilISS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // LblCcontabilISS
            // 
            this.LblCcontabilISS.AutoSize = true;
            this.LblCcontabilISS.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblCcontabilISS.Location = new System.Drawing.Point(219, 58);
            this.LblCcontabilISS.Name = "LblCcontabilISS";
            this.LblCcontabilISS.Size = new System.Drawing.Size(74, 13);
            this.LblCcontabilISS.TabIndex = 159;
            this.LblCcontabilISS.Text = "C.contábil ISS";
            // 
            // TxtCContabilIRRF
            // 
            this.TxtCContabilIRRF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtCContabilIRRF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtCContabilIRRF.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtCContabilIRRF.Location = new System.Drawing.Point(296, 36);
            this.TxtCContabilIRRF.MaxLength = 20;
            this.TxtCContabilIRRF.Name = "TxtCContabilIRRF";
            this.TxtCContabilIRRF.ReadOnly = true;
            this.TxtCContabilIRRF.Size = new System.Drawing.Size(97, 18);
            this.TxtCContabilIRRF.TabIndex = 158;
            this.TxtCContabilIRRF.Tag = null;
            this.TxtCContabilIRRF.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtCContabilIRRF.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // LblCContabilIRRF
            // 
            this.LblCContabilIRRF.AutoSize = true;
            this.LblCContabilIRRF.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblCContabilIRRF.Location = new System.Drawing.Point(211, 39);
            this.LblCContabilIRRF.Name = "LblCContabilIRRF";
            this.LblCContabilIRRF.Size = new System.Drawing.Size(82, 13);
            this.LblCContabilIRRF.TabIndex = 157;
            this.LblCContabilIRRF.Text = "C.contábil IRRF";
            // 
            // TxtCContabilINSS
            // 
            this.TxtCContabilINSS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtCContabilINSS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtCContabilINSS.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtCContabilINSS.Location = new System.Drawing.Point(296, 16);
            this.TxtCContabilINSS.MaxLength = 20;
            this.TxtCContabilINSS.Name = "TxtCContabilINSS";
            this.TxtCContabilINSS.ReadOnly = true;
            this.TxtCContabilINSS.Size = new System.Drawing.Size(97, 18);
            this.TxtCContabilINSS.TabIndex = 156;
            this.TxtCContabilINSS.Tag = null;
            this.TxtCContabilINSS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtCContabilINSS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // LblCContabilINSS
            // 
            this.LblCContabilINSS.AutoSize = true;
            this.LblCContabilINSS.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblCContabilINSS.Location = new System.Drawing.Point(211, 18);
            this.LblCContabilINSS.Name = "LblCContabilINSS";
            this.LblCContabilINSS.Size = new System.Drawing.Size(82, 13);
            this.LblCContabilINSS.TabIndex = 155;
            this.LblCContabilINSS.Text = "C.contábil INSS";
            // 
            // TxtBaseImpostos
            // 
            this.TxtBaseImpostos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtBaseImpostos.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtBaseImpostos.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtBaseImpostos.Location = new System.Drawing.Point(87, 103);
            this.TxtBaseImpostos.MaxLength = 20;
            this.TxtBaseImpostos.Name = "TxtBaseImpostos";
            this.TxtBaseImpostos.Size = new System.Drawing.Size(97, 18);
            this.TxtBaseImpostos.TabIndex = 154;
            this.TxtBaseImpostos.Tag = null;
            this.TxtBaseImpostos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TxtBaseImpostos.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtBaseImpostos.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // LblBaseImpostos
            // 
            this.LblBaseImpostos.AutoSize = true;
            this.LblBaseImpostos.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblBaseImpostos.Location = new System.Drawing.Point(9, 105);
            this.LblBaseImpostos.Name = "LblBaseImpostos";
            this.LblBaseImpostos.Size = new System.Drawing.Size(75, 13);
            this.LblBaseImpostos.TabIndex = 153;
            this.LblBaseImpostos.Text = "Base impostos";
            // 
            // cbCalculaIR
            // 
            this.cbCalculaIR.AddItemSeparator = ';';
            this.cbCalculaIR.AutoSize = false;
            this.cbCalculaIR.Caption = "";
            this.cbCalculaIR.CaptionHeight = 14;
            this.cbCalculaIR.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbCalculaIR.ColumnCaptionHeight = 14;
            this.cbCalculaIR.ColumnFooterHeight = 14;
            this.cbCalculaIR.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList;
            this.cbCalculaIR.ContentHeight = 12;
            this.cbCalculaIR.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbCalculaIR.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbCalculaIR.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbCalculaIR.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbCalculaIR.EditorHeight = 12;
            this.cbCalculaIR.Images.Add(((System.Drawing.Image)(resources.GetObject("cbCalculaIR.Images"))));
            this.cbCalculaIR.ItemHeight = 15;
            this.cbCalculaIR.Location = new System.Drawing.Point(87, 82);
            this.cbCalculaIR.MatchEntryTimeout = ((long)(2000));
            this.cbCalculaIR.MaxDropDownItems = ((short)(5));
            this.cbCalculaIR.MaxLength = 32767;
            this.cbCalculaIR.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbCalculaIR.Name = "cbCalculaIR";
            this.cbCalculaIR.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbCalculaIR.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbCalculaIR.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbCalculaIR.Size = new System.Drawing.Size(54, 18);
            this.cbCalculaIR.TabIndex = 151;
            this.cbCalculaIR.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Black;
            this.cbCalculaIR.PropBag = resources.GetString("cbCalculaIR.PropBag");
            // 
            // LblIR
            // 
            this.LblIR.AutoSize = true;
            this.LblIR.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblIR.Location = new System.Drawing.Point(9, 84);
            this.LblIR.Name = "LblIR";
            this.LblIR.Size = new System.Drawing.Size(18, 13);
            this.LblIR.TabIndex = 152;
            this.LblIR.Text = "IR";
            // 
            // cbCalculaCSLL
            // 
            this.cbCalculaCSLL.AddItemSeparator = ';';
            this.cbCalculaCSLL.AutoSize = false;
            this.cbCalculaCSLL.Caption = "";
            this.cbCalculaCSLL.CaptionHeight = 14;
            this.cbCalculaCSLL.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbCalculaCSLL.ColumnCaptionHeight = 14;
            this.cbCalculaCSLL.ColumnFooterHeight = 14;
            this.cbCalculaCSLL.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList;
            this.cbCalculaCSLL.ContentHeight = 12;
            this.cbCalculaCSLL.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbCalculaCSLL.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbCalculaCSLL.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbCalculaCSLL.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbCalculaCSLL.EditorHeight = 12;
            this.cbCalculaCSLL.Images.Add(((System.Drawing.Image)(resources.GetObject("cbCalculaCSLL.Images"))));
            this.cbCalculaCSLL.ItemHeight = 15;
            this.cbCalculaCSLL.Location = new System.Drawing.Point(87, 61);
            this.cbCalculaCSLL.MatchEntryTimeout = ((long)(2000));
            this.cbCalculaCSLL.MaxDropDownItems = ((short)(5));
            this.cbCalculaCSLL.MaxLength = 32767;
            this.cbCalculaCSLL.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbCalculaCSLL.Name = "cbCalculaCSLL";
            this.cbCalculaCSLL.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbCalculaCSLL.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbCalculaCSLL.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbCalculaCSLL.Size = new System.Drawing.Size(54, 18);
            this.cbCalculaCSLL.TabIndex = 149;
            this.cbCalculaCSLL.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Black;
            this.cbCalculaCSLL.PropBag = resources.GetString("cbCalculaCSLL.PropBag");
            // 
            // LblCSLL
            // 
            this.LblCSLL.AutoSize = true;
            this.LblCSLL.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblCSLL.Location = new System.Drawing.Point(9, 63);
            this.LblCSLL.Name = "LblCSLL";
            this.LblCSLL.Size = new System.Drawing.Size(33, 13);
            this.LblCSLL.TabIndex = 150;
            this.LblCSLL.Text = "CSLL";
            // 
            // cbCalculaCOFINS
            // 
            this.cbCalculaCOFINS.AddItemSeparator = ';';
            this.cbCalculaCOFINS.AutoSize = false;
            this.cbCalculaCOFINS.Caption = "";
            this.cbCalculaCOFINS.CaptionHeight = 14;
            this.cbCalculaCOFINS.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbCalculaCOFINS.ColumnCaptionHeight = 14;
            this.cbCalculaCOFINS.ColumnFooterHeight = 14;
            this.cbCalculaCOFINS.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList;
            this.cbCalculaCOFINS.ContentHeight = 12;
            this.cbCalculaCOFINS.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbCalculaCOFINS.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbCalculaCOFINS.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbCalculaCOFINS.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbCalculaCOFINS.EditorHeight = 12;
            this.cbCalculaCOFINS.Images.Add(((System.Drawing.Image)(resources.GetObject("cbCalculaCOFINS.Images"))));
            this.cbCalculaCOFINS.ItemHeight = 15;
            this.cbCalculaCOFINS.Location = new System.Drawing.Point(87, 40);
            this.cbCalculaCOFINS.MatchEntryTimeout = ((long)(2000));
            this.cbCalculaCOFINS.MaxDropDownItems = ((short)(5));
            this.cbCalculaCOFINS.MaxLength = 32767;
            this.cbCalculaCOFINS.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbCalculaCOFINS.Name = "cbCalculaCOFINS";
            this.cbCalculaCOFINS.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbCalculaCOFINS.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbCalculaCOFINS.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbCalculaCOFINS.Size = new System.Drawing.Size(54, 18);
            this.cbCalculaCOFINS.TabIndex = 147;
            this.cbCalculaCOFINS.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Black;
            this.cbCalculaCOFINS.PropBag = resources.GetString("cbCalculaCOFINS.PropBag");
            // 
            // LblCofins
            // 
            this.LblCofins.AutoSize = true;
            this.LblCofins.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblCofins.Location = new System.Drawing.Point(9, 42);
            this.LblCofins.Name = "LblCofins";
            this.LblCofins.Size = new System.Drawing.Size(46, 13);
            this.LblCofins.TabIndex = 148;
            this.LblCofins.Text = "COFINS";
            // 
            // cbCalculaPIS
            // 
            this.cbCalculaPIS.AddItemSeparator = ';';
            this.cbCalculaPIS.AutoSize = false;
            this.cbCalculaPIS.Caption = "";
            this.cbCalculaPIS.CaptionHeight = 14;
            this.cbCalculaPIS.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbCalculaPIS.ColumnCaptionHeight = 14;
            this.cbCalculaPIS.ColumnFooterHeight = 14;
            this.cbCalculaPIS.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList;
            this.cbCalculaPIS.ContentHeight = 12;
            this.cbCalculaPIS.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbCalculaPIS.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbCalculaPIS.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbCalculaPIS.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbCalculaPIS.EditorHeight = 12;
            this.cbCalculaPIS.Images.Add(((System.Drawing.Image)(resources.GetObject("cbCalculaPIS.Images"))));
            this.cbCalculaPIS.ItemHeight = 15;
            this.cbCalculaPIS.Location = new System.Drawing.Point(87, 19);
            this.cbCalculaPIS.MatchEntryTimeout = ((long)(2000));
            this.cbCalculaPIS.MaxDropDownItems = ((short)(5));
            this.cbCalculaPIS.MaxLength = 32767;
            this.cbCalculaPIS.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbCalculaPIS.Name = "cbCalculaPIS";
            this.cbCalculaPIS.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbCalculaPIS.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbCalculaPIS.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbCalculaPIS.Size = new System.Drawing.Size(54, 18);
            this.cbCalculaPIS.TabIndex = 145;
            this.cbCalculaPIS.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Black;
            this.cbCalculaPIS.PropBag = resources.GetString("cbCalculaPIS.PropBag");
            // 
            // LblPis
            // 
            this.LblPis.AutoSize = true;
            this.LblPis.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblPis.Location = new System.Drawing.Point(9, 21);
            this.LblPis.Name = "LblPis";
            this.LblPis.Size = new System.Drawing.Size(21, 13);
            this.LblPis.TabIndex = 146;
            this.LblPis.Text = "Pis";
            // 
            // GuiaCheques
            // 
            this.GuiaCheques.BackColor = System.Drawing.Color.LightSteelBlue;
            this.GuiaCheques.Controls.Add(this.painelCheque);
            this.GuiaCheques.Location = new System.Drawing.Point(1, 24);
            this.GuiaCheques.Name = "GuiaCheques";
            this.GuiaCheques.Size = new System.Drawing.Size(1363, 181);
            this.GuiaCheques.TabIndex = 4;
            this.GuiaCheques.Text = "Cheques terceiros utilizados no recbto";
            // 
            // painelCheque
            // 
            this.painelCheque.BackColor = System.Drawing.Color.White;
            this.painelCheque.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelCheque.Location = new System.Drawing.Point(0, 0);
            this.painelCheque.Name = "painelCheque";
            this.painelCheque.Size = new System.Drawing.Size(1363, 181);
            this.painelCheque.TabIndex = 0;
            // 
            // GuiaMovimentacao
            // 
            this.GuiaMovimentacao.BackColor = System.Drawing.Color.LightSteelBlue;
            this.GuiaMovimentacao.Controls.Add(this.PainelMovimentacao);
            this.GuiaMovimentacao.Location = new System.Drawing.Point(1, 24);
            this.GuiaMovimentacao.Name = "GuiaMovimentacao";
            this.GuiaMovimentacao.Size = new System.Drawing.Size(1363, 181);
            this.GuiaMovimentacao.TabBackColor = System.Drawing.Color.LightSteelBlue;
            this.GuiaMovimentacao.TabBackColorSelected = System.Drawing.Color.LightSteelBlue;
            this.GuiaMovimentacao.TabIndex = 3;
            this.GuiaMovimentacao.Text = "Movimentação do título";
            // 
            // PainelMovimentacao
            // 
            this.PainelMovimentacao.BackColor = System.Drawing.Color.White;
            this.PainelMovimentacao.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PainelMovimentacao.Location = new System.Drawing.Point(0, 0);
            this.PainelMovimentacao.Name = "PainelMovimentacao";
            this.PainelMovimentacao.Size = new System.Drawing.Size(1363, 181);
            this.PainelMovimentacao.TabIndex = 0;
            // 
            // painelFiltro
            // 
            this.painelFiltro.Controls.Add(this.grupoFiltro);
            this.painelFiltro.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelFiltro.Location = new System.Drawing.Point(0, 0);
            this.painelFiltro.Name = "painelFiltro";
            this.painelFiltro.Size = new System.Drawing.Size(1365, 124);
            this.painelFiltro.TabIndex = 0;
            // 
            // grupoFiltro
            // 
            this.grupoFiltro.Controls.Add(this.label12);
            this.grupoFiltro.Controls.Add(this.cbGrupoEmpresas);
            this.grupoFiltro.Controls.Add(this.label11);
            this.grupoFiltro.Controls.Add(this.cbGrupoEconomico);
            this.grupoFiltro.Controls.Add(this.label10);
            this.grupoFiltro.Controls.Add(this.tbNota);
            this.grupoFiltro.Controls.Add(this.label9);
            this.grupoFiltro.Controls.Add(this.tbPedido);
            this.grupoFiltro.Controls.Add(this.label7);
            this.grupoFiltro.Controls.Add(this.cbRepresentante);
            this.grupoFiltro.Controls.Add(this.cbContaCusto);
            this.grupoFiltro.Controls.Add(this.label8);
            this.grupoFiltro.Controls.Add(this.txtContaCusto);
            this.grupoFiltro.Controls.Add(this.label4);
            this.grupoFiltro.Controls.Add(this.txtvalorpago);
            this.grupoFiltro.Controls.Add(this.label3);
            this.grupoFiltro.Controls.Add(this.txtValor);
            this.grupoFiltro.Controls.Add(this.EscolhaBaixa);
            this.grupoFiltro.Controls.Add(this.EscolhaEmissao);
            this.grupoFiltro.Controls.Add(this.EscolhaVencto);
            this.grupoFiltro.Controls.Add(this.label2);
            this.grupoFiltro.Controls.Add(this.LblEmissao);
            this.grupoFiltro.Controls.Add(this.EmissaoFinal);
            this.grupoFiltro.Controls.Add(this.EmissaoInicial);
            this.grupoFiltro.Controls.Add(this.TxtCodigocliente);
            this.grupoFiltro.Controls.Add(this.LblPartedoNome);
            this.grupoFiltro.Controls.Add(this.TxtParteNome);
            this.grupoFiltro.Controls.Add(this.cbFilial);
            this.grupoFiltro.Controls.Add(this.TxtFiltroTitulo);
            this.grupoFiltro.Controls.Add(this.LblTitulo);
            this.grupoFiltro.Controls.Add(this.BtConsultar);
            this.grupoFiltro.Controls.Add(this.LblFiltroCondicao);
            this.grupoFiltro.Controls.Add(this.cbCondicao);
            this.grupoFiltro.Controls.Add(this.Lblcliente);
            this.grupoFiltro.Controls.Add(this.cbcliente);
            this.grupoFiltro.Controls.Add(this.label1);
            this.grupoFiltro.Controls.Add(this.LblFiltroBaixa);
            this.grupoFiltro.Controls.Add(this.BaixaFinal);
            this.grupoFiltro.Controls.Add(this.BaixaInicial);
            this.grupoFiltro.Controls.Add(this.LblFiltroVenctoFinal);
            this.grupoFiltro.Controls.Add(this.LblVencto);
            this.grupoFiltro.Controls.Add(this.VenctoFinal);
            this.grupoFiltro.Controls.Add(this.VenctoInicial);
            this.grupoFiltro.Controls.Add(this.LblSituacao);
            this.grupoFiltro.Controls.Add(this.cbSituacao);
            this.grupoFiltro.Controls.Add(this.TxtFiltroSerie);
            this.grupoFiltro.Controls.Add(this.TxtFiltroNota);
            this.grupoFiltro.Controls.Add(this.LblNotaSerie);
            this.grupoFiltro.Controls.Add(this.LblFilial);
            this.grupoFiltro.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grupoFiltro.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.grupoFiltro.Location = new System.Drawing.Point(0, 0);
            this.grupoFiltro.Name = "grupoFiltro";
            this.grupoFiltro.Size = new System.Drawing.Size(1365, 124);
            this.grupoFiltro.TabIndex = 0;
            this.grupoFiltro.TabStop = false;
            this.grupoFiltro.Text = "Filtro da consulta";
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.label12.Location = new System.Drawing.Point(701, 39);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(85, 13);
            this.label12.TabIndex = 193;
            this.label12.Text = "Grupo Empresas";
            // 
            // cbGrupoEmpresas
            // 
            this.cbGrupoEmpresas.AddItemSeparator = ';';
            this.cbGrupoEmpresas.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbGrupoEmpresas.AutoCompletion = true;
            this.cbGrupoEmpresas.AutoDropDown = true;
            this.cbGrupoEmpresas.AutoSelect = true;
            this.cbGrupoEmpresas.AutoSize = false;
            this.cbGrupoEmpresas.Caption = "";
            this.cbGrupoEmpresas.CaptionHeight = 14;
            this.cbGrupoEmpresas.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbGrupoEmpresas.ColumnCaptionHeight = 14;
            this.cbGrupoEmpresas.ColumnFooterHeight = 14;
            this.cbGrupoEmpresas.ContentHeight = 12;
            this.cbGrupoEmpresas.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbGrupoEmpresas.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbGrupoEmpresas.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbGrupoEmpresas.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbGrupoEmpresas.EditorHeight = 12;
            this.cbGrupoEmpresas.Images.Add(((System.Drawing.Image)(resources.GetObject("cbGrupoEmpresas.Images"))));
            this.cbGrupoEmpresas.ItemHeight = 15;
            this.cbGrupoEmpresas.Location = new System.Drawing.Point(792, 37);
            this.cbGrupoEmpresas.MatchEntryTimeout = ((long)(2000));
            this.cbGrupoEmpresas.MaxDropDownItems = ((short)(5));
            this.cbGrupoEmpresas.MaxLength = 32767;
            this.cbGrupoEmpresas.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbGrupoEmpresas.Name = "cbGrupoEmpresas";
            this.cbGrupoEmpresas.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbGrupoEmpresas.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbGrupoEmpresas.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbGrupoEmpresas.Size = new System.Drawing.Size(422, 18);
            this.cbGrupoEmpresas.TabIndex = 192;
            this.cbGrupoEmpresas.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Black;
            this.cbGrupoEmpresas.PropBag = resources.GetString("cbGrupoEmpresas.PropBag");
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.label11.Location = new System.Drawing.Point(697, 59);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(92, 13);
            this.label11.TabIndex = 191;
            this.label11.Text = "Grupo Econômico";
            // 
            // cbGrupoEconomico
            // 
            this.cbGrupoEconomico.AddItemSeparator = ';';
            this.cbGrupoEconomico.AutoCompletion = true;
            this.cbGrupoEconomico.AutoDropDown = true;
            this.cbGrupoEconomico.AutoSelect = true;
            this.cbGrupoEconomico.AutoSize = false;
            this.cbGrupoEconomico.Caption = "";
            this.cbGrupoEconomico.CaptionHeight = 14;
            this.cbGrupoEconomico.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbGrupoEconomico.ColumnCaptionHeight = 14;
            this.cbGrupoEconomico.ColumnFooterHeight = 14;
            this.cbGrupoEconomico.ContentHeight = 12;
            this.cbGrupoEconomico.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbGrupoEconomico.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbGrupoEconomico.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbGrupoEconomico.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbGrupoEconomico.EditorHeight = 12;
            this.cbGrupoEconomico.Images.Add(((System.Drawing.Image)(resources.GetObject("cbGrupoEconomico.Images"))));
            this.cbGrupoEconomico.ItemHeight = 15;
            this.cbGrupoEconomico.Location = new System.Drawing.Point(792, 57);
            this.cbGrupoEconomico.MatchEntryTimeout = ((long)(2000));
            this.cbGrupoEconomico.MaxDropDownItems = ((short)(5));
            this.cbGrupoEconomico.MaxLength = 32767;
            this.cbGrupoEconomico.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbGrupoEconomico.Name = "cbGrupoEconomico";
            this.cbGrupoEconomico.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbGrupoEconomico.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbGrupoEconomico.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbGrupoEconomico.Size = new System.Drawing.Size(250, 18);
            this.cbGrupoEconomico.TabIndex = 190;
            this.cbGrupoEconomico.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Black;
            this.cbGrupoEconomico.PropBag = resources.GetString("cbGrupoEconomico.PropBag");
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.label10.Location = new System.Drawing.Point(1048, 60);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(60, 13);
            this.label10.TabIndex = 189;
            this.label10.Text = "Nota Fiscal";
            // 
            // tbNota
            // 
            this.tbNota.BackColor = System.Drawing.Color.White;
            this.tbNota.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tbNota.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.tbNota.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbNota.Location = new System.Drawing.Point(1114, 57);
            this.tbNota.MaxLength = 50;
            this.tbNota.Name = "tbNota";
            this.tbNota.Size = new System.Drawing.Size(100, 18);
            this.tbNota.TabIndex = 188;
            this.tbNota.Tag = null;
            this.tbNota.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Metro;
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.label9.Location = new System.Drawing.Point(1068, 79);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(40, 13);
            this.label9.TabIndex = 187;
            this.label9.Text = "Pedido";
            // 
            // tbPedido
            // 
            this.tbPedido.BackColor = System.Drawing.Color.White;
            this.tbPedido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tbPedido.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.tbPedido.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbPedido.Location = new System.Drawing.Point(1114, 77);
            this.tbPedido.MaxLength = 50;
            this.tbPedido.Name = "tbPedido";
            this.tbPedido.Size = new System.Drawing.Size(100, 18);
            this.tbPedido.TabIndex = 186;
            this.tbPedido.Tag = null;
            this.tbPedido.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Metro;
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.label7.Location = new System.Drawing.Point(373, 60);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(77, 13);
            this.label7.TabIndex = 185;
            this.label7.Text = "Representante";
            // 
            // cbRepresentante
            // 
            this.cbRepresentante.AddItemSeparator = ';';
            this.cbRepresentante.AutoCompletion = true;
            this.cbRepresentante.AutoDropDown = true;
            this.cbRepresentante.AutoSelect = true;
            this.cbRepresentante.AutoSize = false;
            this.cbRepresentante.Caption = "";
            this.cbRepresentante.CaptionHeight = 14;
            this.cbRepresentante.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbRepresentante.ColumnCaptionHeight = 14;
            this.cbRepresentante.ColumnFooterHeight = 14;
            this.cbRepresentante.ContentHeight = 12;
            this.cbRepresentante.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbRepresentante.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbRepresentante.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbRepresentante.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbRepresentante.EditorHeight = 12;
            this.cbRepresentante.Images.Add(((System.Drawing.Image)(resources.GetObject("cbRepresentante.Images"))));
            this.cbRepresentante.ItemHeight = 15;
            this.cbRepresentante.Location = new System.Drawing.Point(456, 57);
            this.cbRepresentante.MatchEntryTimeout = ((long)(2000));
            this.cbRepresentante.MaxDropDownItems = ((short)(5));
            this.cbRepresentante.MaxLength = 32767;
            this.cbRepresentante.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbRepresentante.Name = "cbRepresentante";
            this.cbRepresentante.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbRepresentante.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbRepresentante.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbRepresentante.Size = new System.Drawing.Size(229, 18);
            this.cbRepresentante.TabIndex = 184;
            this.cbRepresentante.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Black;
            this.cbRepresentante.PropBag = resources.GetString("cbRepresentante.PropBag");
            // 
            // cbContaCusto
            // 
            this.cbContaCusto.AddItemSeparator = ';';
            this.cbContaCusto.AutoCompletion = true;
            this.cbContaCusto.AutoDropDown = true;
            this.cbContaCusto.AutoSelect = true;
            this.cbContaCusto.AutoSize = false;
            this.cbContaCusto.Caption = "";
            this.cbContaCusto.CaptionHeight = 14;
            this.cbContaCusto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbContaCusto.ColumnCaptionHeight = 14;
            this.cbContaCusto.ColumnFooterHeight = 14;
            this.cbContaCusto.ContentHeight = 12;
            this.cbContaCusto.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbContaCusto.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbContaCusto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbContaCusto.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbContaCusto.EditorHeight = 12;
            this.cbContaCusto.Images.Add(((System.Drawing.Image)(resources.GetObject("cbContaCusto.Images"))));
            this.cbContaCusto.ItemHeight = 15;
            this.cbContaCusto.Location = new System.Drawing.Point(872, 77);
            this.cbContaCusto.MatchEntryTimeout = ((long)(2000));
            this.cbContaCusto.MaxDropDownItems = ((short)(5));
            this.cbContaCusto.MaxLength = 32767;
            this.cbContaCusto.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbContaCusto.Name = "cbContaCusto";
            this.cbContaCusto.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbContaCusto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbContaCusto.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbContaCusto.Size = new System.Drawing.Size(170, 18);
            this.cbContaCusto.TabIndex = 183;
            this.cbContaCusto.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Black;
            this.cbContaCusto.Close += new C1.Win.C1List.CloseEventHandler(this.cbContaCusto_Close);
            this.cbContaCusto.PropBag = resources.GetString("cbContaCusto.PropBag");
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.label8.Location = new System.Drawing.Point(721, 81);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(65, 13);
            this.label8.TabIndex = 182;
            this.label8.Text = "Conta Custo";
            // 
            // txtContaCusto
            // 
            this.txtContaCusto.BackColor = System.Drawing.Color.White;
            this.txtContaCusto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtContaCusto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.txtContaCusto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtContaCusto.Location = new System.Drawing.Point(792, 77);
            this.txtContaCusto.MaxLength = 50;
            this.txtContaCusto.Name = "txtContaCusto";
            this.txtContaCusto.Size = new System.Drawing.Size(74, 18);
            this.txtContaCusto.TabIndex = 181;
            this.txtContaCusto.Tag = null;
            this.txtContaCusto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Metro;
            this.txtContaCusto.Validating += new System.ComponentModel.CancelEventHandler(this.txtContaCusto_Validating);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.label4.Location = new System.Drawing.Point(711, 98);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(75, 13);
            this.label4.TabIndex = 178;
            this.label4.Text = "Valor recebido";
            // 
            // txtvalorpago
            // 
            this.txtvalorpago.BackColor = System.Drawing.Color.White;
            this.txtvalorpago.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtvalorpago.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.txtvalorpago.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtvalorpago.Location = new System.Drawing.Point(792, 97);
            this.txtvalorpago.MaxLength = 50;
            this.txtvalorpago.Name = "txtvalorpago";
            this.txtvalorpago.Size = new System.Drawing.Size(100, 18);
            this.txtvalorpago.TabIndex = 177;
            this.txtvalorpago.Tag = null;
            this.txtvalorpago.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Metro;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.label3.Location = new System.Drawing.Point(419, 98);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(31, 13);
            this.label3.TabIndex = 176;
            this.label3.Text = "Valor";
            // 
            // txtValor
            // 
            this.txtValor.BackColor = System.Drawing.Color.White;
            this.txtValor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtValor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.txtValor.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtValor.Location = new System.Drawing.Point(456, 97);
            this.txtValor.MaxLength = 50;
            this.txtValor.Name = "txtValor";
            this.txtValor.Size = new System.Drawing.Size(100, 18);
            this.txtValor.TabIndex = 175;
            this.txtValor.Tag = null;
            this.txtValor.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Metro;
            // 
            // EscolhaBaixa
            // 
            this.EscolhaBaixa.AutoSize = true;
            this.EscolhaBaixa.Location = new System.Drawing.Point(7, 101);
            this.EscolhaBaixa.Name = "EscolhaBaixa";
            this.EscolhaBaixa.Size = new System.Drawing.Size(14, 13);
            this.EscolhaBaixa.TabIndex = 174;
            this.EscolhaBaixa.UseVisualStyleBackColor = true;
            this.EscolhaBaixa.CheckedChanged += new System.EventHandler(this.EscolhaBaixa_CheckedChanged);
            // 
            // EscolhaEmissao
            // 
            this.EscolhaEmissao.AutoSize = true;
            this.EscolhaEmissao.Location = new System.Drawing.Point(7, 80);
            this.EscolhaEmissao.Name = "EscolhaEmissao";
            this.EscolhaEmissao.Size = new System.Drawing.Size(14, 13);
            this.EscolhaEmissao.TabIndex = 173;
            this.EscolhaEmissao.UseVisualStyleBackColor = true;
            // 
            // EscolhaVencto
            // 
            this.EscolhaVencto.AutoSize = true;
            this.EscolhaVencto.Checked = true;
            this.EscolhaVencto.Location = new System.Drawing.Point(7, 59);
            this.EscolhaVencto.Name = "EscolhaVencto";
            this.EscolhaVencto.Size = new System.Drawing.Size(14, 13);
            this.EscolhaVencto.TabIndex = 172;
            this.EscolhaVencto.TabStop = true;
            this.EscolhaVencto.UseVisualStyleBackColor = true;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.label2.Location = new System.Drawing.Point(182, 81);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(13, 13);
            this.label2.TabIndex = 171;
            this.label2.Text = "à";
            // 
            // LblEmissao
            // 
            this.LblEmissao.AutoSize = true;
            this.LblEmissao.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblEmissao.Location = new System.Drawing.Point(25, 80);
            this.LblEmissao.Name = "LblEmissao";
            this.LblEmissao.Size = new System.Drawing.Size(46, 13);
            this.LblEmissao.TabIndex = 170;
            this.LblEmissao.Text = "Emissão";
            // 
            // EmissaoFinal
            // 
            this.EmissaoFinal.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.EmissaoFinal.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.EmissaoFinal.Location = new System.Drawing.Point(198, 77);
            this.EmissaoFinal.Name = "EmissaoFinal";
            this.EmissaoFinal.Size = new System.Drawing.Size(104, 20);
            this.EmissaoFinal.TabIndex = 169;
            // 
            // EmissaoInicial
            // 
            this.EmissaoInicial.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.EmissaoInicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.EmissaoInicial.Location = new System.Drawing.Point(74, 77);
            this.EmissaoInicial.Name = "EmissaoInicial";
            this.EmissaoInicial.Size = new System.Drawing.Size(104, 20);
            this.EmissaoInicial.TabIndex = 168;
            // 
            // TxtCodigocliente
            // 
            this.TxtCodigocliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtCodigocliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtCodigocliente.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtCodigocliente.Location = new System.Drawing.Point(456, 37);
            this.TxtCodigocliente.MaxLength = 10;
            this.TxtCodigocliente.Name = "TxtCodigocliente";
            this.TxtCodigocliente.Size = new System.Drawing.Size(44, 18);
            this.TxtCodigocliente.TabIndex = 9;
            this.TxtCodigocliente.Tag = null;
            this.TxtCodigocliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TxtCodigocliente.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtCodigocliente.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtCodigocliente.Validating += new System.ComponentModel.CancelEventHandler(this.TxtCodigocliente_Validating);
            // 
            // LblPartedoNome
            // 
            this.LblPartedoNome.AutoSize = true;
            this.LblPartedoNome.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblPartedoNome.Location = new System.Drawing.Point(325, 79);
            this.LblPartedoNome.Name = "LblPartedoNome";
            this.LblPartedoNome.Size = new System.Drawing.Size(125, 13);
            this.LblPartedoNome.TabIndex = 167;
            this.LblPartedoNome.Text = "Parte do nome do cliente";
            // 
            // TxtParteNome
            // 
            this.TxtParteNome.BackColor = System.Drawing.Color.White;
            this.TxtParteNome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtParteNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtParteNome.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtParteNome.Location = new System.Drawing.Point(456, 77);
            this.TxtParteNome.MaxLength = 50;
            this.TxtParteNome.Name = "TxtParteNome";
            this.TxtParteNome.Size = new System.Drawing.Size(229, 18);
            this.TxtParteNome.TabIndex = 166;
            this.TxtParteNome.Tag = null;
            this.TxtParteNome.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Metro;
            // 
            // cbFilial
            // 
            this.cbFilial.AddItemSeparator = ';';
            this.cbFilial.AutoCompletion = true;
            this.cbFilial.AutoDropDown = true;
            this.cbFilial.AutoSelect = true;
            this.cbFilial.AutoSize = false;
            this.cbFilial.Caption = "";
            this.cbFilial.CaptionHeight = 14;
            this.cbFilial.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbFilial.ColumnCaptionHeight = 14;
            this.cbFilial.ColumnFooterHeight = 14;
            this.cbFilial.ContentHeight = 12;
            this.cbFilial.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbFilial.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbFilial.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbFilial.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbFilial.EditorHeight = 12;
            this.cbFilial.Images.Add(((System.Drawing.Image)(resources.GetObject("cbFilial.Images"))));
            this.cbFilial.ItemHeight = 15;
            this.cbFilial.Location = new System.Drawing.Point(74, 36);
            this.cbFilial.MatchEntryTimeout = ((long)(2000));
            this.cbFilial.MaxDropDownItems = ((short)(5));
            this.cbFilial.MaxLength = 32767;
            this.cbFilial.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbFilial.Name = "cbFilial";
            this.cbFilial.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbFilial.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbFilial.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbFilial.Size = new System.Drawing.Size(282, 18);
            this.cbFilial.TabIndex = 154;
            this.cbFilial.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Black;
            this.cbFilial.PropBag = resources.GetString("cbFilial.PropBag");
            // 
            // TxtFiltroTitulo
            // 
            this.TxtFiltroTitulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtFiltroTitulo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtFiltroTitulo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtFiltroTitulo.Location = new System.Drawing.Point(74, 16);
            this.TxtFiltroTitulo.MaxLength = 20;
            this.TxtFiltroTitulo.Name = "TxtFiltroTitulo";
            this.TxtFiltroTitulo.Size = new System.Drawing.Size(106, 18);
            this.TxtFiltroTitulo.TabIndex = 0;
            this.TxtFiltroTitulo.Tag = null;
            this.TxtFiltroTitulo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtFiltroTitulo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtFiltroTitulo.TextChanged += new System.EventHandler(this.TxtFiltroTitulo_TextChanged);
            // 
            // LblTitulo
            // 
            this.LblTitulo.AutoSize = true;
            this.LblTitulo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblTitulo.Location = new System.Drawing.Point(36, 18);
            this.LblTitulo.Name = "LblTitulo";
            this.LblTitulo.Size = new System.Drawing.Size(35, 13);
            this.LblTitulo.TabIndex = 153;
            this.LblTitulo.Text = "Título";
            // 
            // BtConsultar
            // 
            this.BtConsultar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtConsultar.Location = new System.Drawing.Point(1114, 96);
            this.BtConsultar.Name = "BtConsultar";
            this.BtConsultar.Size = new System.Drawing.Size(100, 23);
            this.BtConsultar.TabIndex = 11;
            this.BtConsultar.Text = "Consultar";
            this.BtConsultar.UseVisualStyleBackColor = true;
            this.BtConsultar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.BtConsultar.Click += new System.EventHandler(this.BtConsultar_Click);
            // 
            // LblFiltroCondicao
            // 
            this.LblFiltroCondicao.AutoSize = true;
            this.LblFiltroCondicao.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblFiltroCondicao.Location = new System.Drawing.Point(692, 20);
            this.LblFiltroCondicao.Name = "LblFiltroCondicao";
            this.LblFiltroCondicao.Size = new System.Drawing.Size(97, 13);
            this.LblFiltroCondicao.TabIndex = 151;
            this.LblFiltroCondicao.Text = "Condição de pagto";
            // 
            // cbCondicao
            // 
            this.cbCondicao.AddItemSeparator = ';';
            this.cbCondicao.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbCondicao.AutoCompletion = true;
            this.cbCondicao.AutoDropDown = true;
            this.cbCondicao.AutoSelect = true;
            this.cbCondicao.AutoSize = false;
            this.cbCondicao.Caption = "";
            this.cbCondicao.CaptionHeight = 14;
            this.cbCondicao.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbCondicao.ColumnCaptionHeight = 14;
            this.cbCondicao.ColumnFooterHeight = 14;
            this.cbCondicao.ContentHeight = 12;
            this.cbCondicao.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbCondicao.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbCondicao.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbCondicao.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbCondicao.EditorHeight = 12;
            this.cbCondicao.Images.Add(((System.Drawing.Image)(resources.GetObject("cbCondicao.Images"))));
            this.cbCondicao.ItemHeight = 15;
            this.cbCondicao.Location = new System.Drawing.Point(792, 17);
            this.cbCondicao.MatchEntryTimeout = ((long)(2000));
            this.cbCondicao.MaxDropDownItems = ((short)(5));
            this.cbCondicao.MaxLength = 32767;
            this.cbCondicao.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbCondicao.Name = "cbCondicao";
            this.cbCondicao.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbCondicao.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbCondicao.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbCondicao.Size = new System.Drawing.Size(422, 18);
            this.cbCondicao.TabIndex = 10;
            this.cbCondicao.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Black;
            this.cbCondicao.PropBag = resources.GetString("cbCondicao.PropBag");
            // 
            // Lblcliente
            // 
            this.Lblcliente.AutoSize = true;
            this.Lblcliente.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.Lblcliente.Location = new System.Drawing.Point(411, 39);
            this.Lblcliente.Name = "Lblcliente";
            this.Lblcliente.Size = new System.Drawing.Size(39, 13);
            this.Lblcliente.TabIndex = 149;
            this.Lblcliente.Text = "Cliente";
            // 
            // cbcliente
            // 
            this.cbcliente.AddItemSeparator = ';';
            this.cbcliente.AutoCompletion = true;
            this.cbcliente.AutoDropDown = true;
            this.cbcliente.AutoSelect = true;
            this.cbcliente.AutoSize = false;
            this.cbcliente.Caption = "";
            this.cbcliente.CaptionHeight = 14;
            this.cbcliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbcliente.ColumnCaptionHeight = 14;
            this.cbcliente.ColumnFooterHeight = 14;
            this.cbcliente.ContentHeight = 12;
            this.cbcliente.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbcliente.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbcliente.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbcliente.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbcliente.EditorHeight = 12;
            this.cbcliente.Images.Add(((System.Drawing.Image)(resources.GetObject("cbcliente.Images"))));
            this.cbcliente.ItemHeight = 15;
            this.cbcliente.Location = new System.Drawing.Point(506, 37);
            this.cbcliente.MatchEntryTimeout = ((long)(2000));
            this.cbcliente.MaxDropDownItems = ((short)(5));
            this.cbcliente.MaxLength = 32767;
            this.cbcliente.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbcliente.Name = "cbcliente";
            this.cbcliente.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbcliente.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbcliente.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbcliente.Size = new System.Drawing.Size(179, 18);
            this.cbcliente.TabIndex = 9;
            this.cbcliente.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Black;
            this.cbcliente.BeforeOpen += new System.ComponentModel.CancelEventHandler(this.cbcliente_BeforeOpen);
            this.cbcliente.Close += new C1.Win.C1List.CloseEventHandler(this.cbcliente_Close);
            this.cbcliente.PropBag = resources.GetString("cbcliente.PropBag");
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.label1.Location = new System.Drawing.Point(182, 102);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(13, 13);
            this.label1.TabIndex = 147;
            this.label1.Text = "à";
            // 
            // LblFiltroBaixa
            // 
            this.LblFiltroBaixa.AutoSize = true;
            this.LblFiltroBaixa.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblFiltroBaixa.Location = new System.Drawing.Point(37, 101);
            this.LblFiltroBaixa.Name = "LblFiltroBaixa";
            this.LblFiltroBaixa.Size = new System.Drawing.Size(33, 13);
            this.LblFiltroBaixa.TabIndex = 146;
            this.LblFiltroBaixa.Text = "Baixa";
            // 
            // BaixaFinal
            // 
            this.BaixaFinal.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BaixaFinal.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.BaixaFinal.Location = new System.Drawing.Point(198, 98);
            this.BaixaFinal.Name = "BaixaFinal";
            this.BaixaFinal.Size = new System.Drawing.Size(104, 20);
            this.BaixaFinal.TabIndex = 7;
            // 
            // BaixaInicial
            // 
            this.BaixaInicial.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BaixaInicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.BaixaInicial.Location = new System.Drawing.Point(74, 98);
            this.BaixaInicial.Name = "BaixaInicial";
            this.BaixaInicial.Size = new System.Drawing.Size(104, 20);
            this.BaixaInicial.TabIndex = 6;
            // 
            // LblFiltroVenctoFinal
            // 
            this.LblFiltroVenctoFinal.AutoSize = true;
            this.LblFiltroVenctoFinal.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblFiltroVenctoFinal.Location = new System.Drawing.Point(182, 60);
            this.LblFiltroVenctoFinal.Name = "LblFiltroVenctoFinal";
            this.LblFiltroVenctoFinal.Size = new System.Drawing.Size(13, 13);
            this.LblFiltroVenctoFinal.TabIndex = 143;
            this.LblFiltroVenctoFinal.Text = "à";
            // 
            // LblVencto
            // 
            this.LblVencto.AutoSize = true;
            this.LblVencto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblVencto.Location = new System.Drawing.Point(30, 59);
            this.LblVencto.Name = "LblVencto";
            this.LblVencto.Size = new System.Drawing.Size(41, 13);
            this.LblVencto.TabIndex = 142;
            this.LblVencto.Text = "Vencto";
            // 
            // VenctoFinal
            // 
            this.VenctoFinal.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.VenctoFinal.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.VenctoFinal.Location = new System.Drawing.Point(198, 56);
            this.VenctoFinal.Name = "VenctoFinal";
            this.VenctoFinal.Size = new System.Drawing.Size(104, 20);
            this.VenctoFinal.TabIndex = 5;
            // 
            // VenctoInicial
            // 
            this.VenctoInicial.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.VenctoInicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.VenctoInicial.Location = new System.Drawing.Point(74, 56);
            this.VenctoInicial.Name = "VenctoInicial";
            this.VenctoInicial.Size = new System.Drawing.Size(104, 20);
            this.VenctoInicial.TabIndex = 4;
            // 
            // LblSituacao
            // 
            this.LblSituacao.AutoSize = true;
            this.LblSituacao.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblSituacao.Location = new System.Drawing.Point(404, 20);
            this.LblSituacao.Name = "LblSituacao";
            this.LblSituacao.Size = new System.Drawing.Size(49, 13);
            this.LblSituacao.TabIndex = 139;
            this.LblSituacao.Text = "Situação";
            // 
            // cbSituacao
            // 
            this.cbSituacao.AddItemSeparator = ';';
            this.cbSituacao.AutoCompletion = true;
            this.cbSituacao.AutoDropDown = true;
            this.cbSituacao.AutoSelect = true;
            this.cbSituacao.AutoSize = false;
            this.cbSituacao.Caption = "";
            this.cbSituacao.CaptionHeight = 14;
            this.cbSituacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbSituacao.ColumnCaptionHeight = 14;
            this.cbSituacao.ColumnFooterHeight = 14;
            this.cbSituacao.ContentHeight = 12;
            this.cbSituacao.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbSituacao.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbSituacao.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbSituacao.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbSituacao.EditorHeight = 12;
            this.cbSituacao.Images.Add(((System.Drawing.Image)(resources.GetObject("cbSituacao.Images"))));
            this.cbSituacao.ItemHeight = 15;
            this.cbSituacao.Location = new System.Drawing.Point(456, 17);
            this.cbSituacao.MatchEntryTimeout = ((long)(2000));
            this.cbSituacao.MaxDropDownItems = ((short)(5));
            this.cbSituacao.MaxLength = 32767;
            this.cbSituacao.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbSituacao.Name = "cbSituacao";
            this.cbSituacao.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbSituacao.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbSituacao.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbSituacao.Size = new System.Drawing.Size(229, 18);
            this.cbSituacao.TabIndex = 8;
            this.cbSituacao.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Black;
            this.cbSituacao.PropBag = resources.GetString("cbSituacao.PropBag");
            // 
            // TxtFiltroSerie
            // 
            this.TxtFiltroSerie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtFiltroSerie.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtFiltroSerie.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtFiltroSerie.Location = new System.Drawing.Point(331, 16);
            this.TxtFiltroSerie.MaxLength = 2;
            this.TxtFiltroSerie.Name = "TxtFiltroSerie";
            this.TxtFiltroSerie.Size = new System.Drawing.Size(25, 18);
            this.TxtFiltroSerie.TabIndex = 2;
            this.TxtFiltroSerie.Tag = null;
            this.TxtFiltroSerie.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtFiltroSerie.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // TxtFiltroNota
            // 
            this.TxtFiltroNota.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtFiltroNota.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtFiltroNota.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtFiltroNota.Location = new System.Drawing.Point(249, 16);
            this.TxtFiltroNota.MaxLength = 20;
            this.TxtFiltroNota.Name = "TxtFiltroNota";
            this.TxtFiltroNota.Size = new System.Drawing.Size(80, 18);
            this.TxtFiltroNota.TabIndex = 1;
            this.TxtFiltroNota.Tag = null;
            this.TxtFiltroNota.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            this.TxtFiltroNota.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Black;
            // 
            // LblNotaSerie
            // 
            this.LblNotaSerie.AutoSize = true;
            this.LblNotaSerie.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblNotaSerie.Location = new System.Drawing.Point(185, 18);
            this.LblNotaSerie.Name = "LblNotaSerie";
            this.LblNotaSerie.Size = new System.Drawing.Size(59, 13);
            this.LblNotaSerie.TabIndex = 135;
            this.LblNotaSerie.Text = "Nota/Série";
            // 
            // LblFilial
            // 
            this.LblFilial.AutoSize = true;
            this.LblFilial.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.LblFilial.Location = new System.Drawing.Point(43, 39);
            this.LblFilial.Name = "LblFilial";
            this.LblFilial.Size = new System.Drawing.Size(27, 13);
            this.LblFilial.TabIndex = 134;
            this.LblFilial.Text = "Filial";
            // 
            // Dica
            // 
            this.Dica.AutomaticDelay = 1000;
            this.Dica.ShowAlways = true;
            // 
            // FormConsultaTituloReceber
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1365, 652);
            this.Controls.Add(this.painelForm);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.Name = "FormConsultaTituloReceber";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Contas a receber";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormConsultaTituloReceber_FormClosing);
            this.Load += new System.EventHandler(this.FormConsultaTituloReceber_Load);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.FormConsultaTituloReceber_KeyDown);
            this.painelForm.ResumeLayout(false);
            this.painelTitulosNavega.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegacaoTitulos)).EndInit();
            this.painelObs.ResumeLayout(false);
            this.painelObs.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TxtTotSaldo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtTotValor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1InputPanel1)).EndInit();
            this.painelGuias.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).EndInit();
            this.c1DockingTab1.ResumeLayout(false);
            this.GuiaPagamentos.ResumeLayout(false);
            this.GuiaCustos.ResumeLayout(false);
            this.painelRateioCusto.ResumeLayout(false);
            this.painelRateioCusto.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbRateioCusto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1PainelUsuario)).EndInit();
            this.PainelTotalCustos.ResumeLayout(false);
            this.PainelTotalCustos.PerformLayout();
            this.GuiaContabeis.ResumeLayout(false);
            this.painelInformacoesContabeis.ResumeLayout(false);
            this.GrupoRateioCustosContabeis.ResumeLayout(false);
            this.grupoAreaFuncional.ResumeLayout(false);
            this.grupoAreaFuncional.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TxtLoteAreaFuncional)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtDescContaAreaFuncional)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtContaAreaFuncional)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtDescAreaFuncional)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtAreaFuncional)).EndInit();
            this.grupoTributario.ResumeLayout(false);
            this.grupoTributario.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCCustoCSLL)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCCustoCOFINS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCCustoPIS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCCustoISS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCCustoIRRF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCCustoINSS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCContabilCSLL)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCContabilCOFINS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCContabilPIS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCContabilISS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCContabilIRRF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCContabilINSS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtBaseImpostos)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbCalculaIR)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbCalculaCSLL)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbCalculaCOFINS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbCalculaPIS)).EndInit();
            this.GuiaCheques.ResumeLayout(false);
            this.GuiaMovimentacao.ResumeLayout(false);
            this.painelFiltro.ResumeLayout(false);
            this.grupoFiltro.ResumeLayout(false);
            this.grupoFiltro.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbGrupoEmpresas)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbGrupoEconomico)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbNota)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbPedido)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRepresentante)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbContaCusto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtContaCusto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtvalorpago)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtValor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCodigocliente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtParteNome)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFilial)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtFiltroTitulo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbCondicao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbcliente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbSituacao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtFiltroSerie)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtFiltroNota)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
