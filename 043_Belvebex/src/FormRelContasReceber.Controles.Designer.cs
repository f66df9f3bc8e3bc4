namespace Belvebex
{
    partial class FormRelContasReceber
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormRelContasReceber));
            this.c1DockingTab1 = new C1.Win.C1Command.C1DockingTab();
            this.GuiaVencto = new C1.Win.C1Command.C1DockingTabPage();
            this.painelVencto = new C1.Win.C1InputPanel.C1InputPanel();
            this.GuiaEmissao = new C1.Win.C1Command.C1DockingTabPage();
            this.painelEmissao = new C1.Win.C1InputPanel.C1InputPanel();
            this.GuiaContaBanco = new C1.Win.C1Command.C1DockingTabPage();
            this.painelContaBanco = new C1.Win.C1InputPanel.C1InputPanel();
            this.GuiaCliente = new C1.Win.C1Command.C1DockingTabPage();
            this.painelCliente = new System.Windows.Forms.Panel();
            this.GuiaRepresentante = new C1.Win.C1Command.C1DockingTabPage();
            this.painelRepresentante = new System.Windows.Forms.Panel();
            this.GuiaCidade = new C1.Win.C1Command.C1DockingTabPage();
            this.painelCidade = new System.Windows.Forms.Panel();
            this.GuiaCobranca = new C1.Win.C1Command.C1DockingTabPage();
            this.painelCobranca = new System.Windows.Forms.Panel();
            this.GuiaContaReceita = new C1.Win.C1Command.C1DockingTabPage();
            this.painelContaReceita = new C1.Win.C1InputPanel.C1InputPanel();
            this.GuiaCurvaABC = new C1.Win.C1Command.C1DockingTabPage();
            this.painelCurvaABC = new C1.Win.C1InputPanel.C1InputPanel();
            this.painelParametros = new System.Windows.Forms.Panel();
            this.btPesqCliRaz = new System.Windows.Forms.Button();
            this.btPesqCliFant = new System.Windows.Forms.Button();
            this.btPesqCliCnpj = new System.Windows.Forms.Button();
            this.label4 = new System.Windows.Forms.Label();
            this.cbCondPagto = new System.Windows.Forms.ComboBox();
            this.cbMoeda = new System.Windows.Forms.ComboBox();
            this.label3 = new System.Windows.Forms.Label();
            this.tbCliente = new System.Windows.Forms.TextBox();
            this.cbCliente = new System.Windows.Forms.ComboBox();
            this.BtGrafico = new System.Windows.Forms.Button();
            this.LblPercent = new System.Windows.Forms.Label();
            this.LblTaxaJuros = new System.Windows.Forms.Label();
            this.TxtJuros = new System.Windows.Forms.TextBox();
            this.RBEmissao = new System.Windows.Forms.RadioButton();
            this.RBVencto = new System.Windows.Forms.RadioButton();
            this.LblCidade = new System.Windows.Forms.Label();
            this.cbCidade = new System.Windows.Forms.ComboBox();
            this.LblTipoData = new System.Windows.Forms.Label();
            this.TxtSerie = new System.Windows.Forms.TextBox();
            this.LblNotaFiscal = new System.Windows.Forms.Label();
            this.TxtNotaFiscal = new System.Windows.Forms.TextBox();
            this.LblGrupoEmpresa = new System.Windows.Forms.Label();
            this.cbGrupoEmpresas = new System.Windows.Forms.ComboBox();
            this.LblCliente = new System.Windows.Forms.Label();
            this.LblConta = new System.Windows.Forms.Label();
            this.cbContaBanco = new System.Windows.Forms.ComboBox();
            this.LblCobranca = new System.Windows.Forms.Label();
            this.cbCobranca = new System.Windows.Forms.ComboBox();
            this.LblContaReceita = new System.Windows.Forms.Label();
            this.cbContaReceita = new System.Windows.Forms.ComboBox();
            this.cbRepres = new System.Windows.Forms.ComboBox();
            this.LblFornecedor = new System.Windows.Forms.Label();
            this.bt_retirarCores = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.LblFiltroData = new System.Windows.Forms.Label();
            this.cbFilial = new System.Windows.Forms.ComboBox();
            this.data_final = new System.Windows.Forms.DateTimePicker();
            this.data_inicial = new System.Windows.Forms.DateTimePicker();
            this.bt_expandir = new System.Windows.Forms.Button();
            this.bt_contrair = new System.Windows.Forms.Button();
            this.BtImprimir_1 = new System.Windows.Forms.Button();
            this.BtExportarExcel_1 = new System.Windows.Forms.Button();
            this.BtGerarConsulta_1 = new System.Windows.Forms.Button();
            this.DicaRelatorio = new C1.Win.C1SuperTooltip.C1SuperTooltip(this.components);
            this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
            this.label5 = new System.Windows.Forms.Label();
            this.cbGrupoEconomico = new System.Windows.Forms.ComboBox();
            ((System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).BeginInit();
            this.c1DockingTab1.SuspendLayout();
            this.GuiaVencto.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelVencto)).BeginInit();
            this.GuiaEmissao.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelEmissao)).BeginInit();
            this.GuiaContaBanco.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelContaBanco)).BeginInit();
            this.GuiaCliente.SuspendLayout();
            this.GuiaRepresentante.SuspendLayout();
            this.GuiaCidade.SuspendLayout();
            this.GuiaCobranca.SuspendLayout();
            this.GuiaContaReceita.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelContaReceita)).BeginInit();
            this.GuiaCurvaABC.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelCurvaABC)).BeginInit();
            this.painelParametros.SuspendLayout();
            this.SuspendLayout();
            // 
            // c1DockingTab1
            // 
            this.c1DockingTab1.Controls.Add(this.GuiaVencto);
            this.c1DockingTab1.Controls.Add(this.GuiaEmissao);
            this.c1DockingTab1.Controls.Add(this.GuiaContaBanco);
            this.c1DockingTab1.Controls.Add(this.GuiaCliente);
            this.c1DockingTab1.Controls.Add(this.GuiaRepresentante);
            this.c1DockingTab1.Controls.Add(this.GuiaCidade);
            this.c1DockingTab1.Controls.Add(this.GuiaCobranca);
            this.c1DockingTab1.Controls.Add(this.GuiaContaReceita);
            this.c1DockingTab1.Controls.Add(this.GuiaCurvaABC);
            this.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.c1DockingTab1.Indent = 0;
            this.c1DockingTab1.Location = new System.Drawing.Point(0, 126);
            this.c1DockingTab1.MultiLine = true;
            this.c1DockingTab1.Name = "c1DockingTab1";
            this.c1DockingTab1.SelectedIndex = 8;
            this.c1DockingTab1.Size = new System.Drawing.Size(1395, 428);
            this.c1DockingTab1.TabIndex = 24;
            this.c1DockingTab1.TabsSpacing = 5;
            this.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Campaign;
            this.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Blue;
            this.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue;
            // 
            // GuiaVencto
            // 
            this.GuiaVencto.Controls.Add(this.painelVencto);
            this.GuiaVencto.Location = new System.Drawing.Point(1, 24);
            this.GuiaVencto.Name = "GuiaVencto";
            this.GuiaVencto.Size = new System.Drawing.Size(1393, 403);
            this.GuiaVencto.TabIndex = 36;
            this.GuiaVencto.Text = "Por Vencto";
            // 
            // painelVencto
            // 
            this.painelVencto.BackColor = System.Drawing.Color.White;
            this.painelVencto.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelVencto.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelVencto.Location = new System.Drawing.Point(0, 0);
            this.painelVencto.Name = "painelVencto";
            this.painelVencto.Size = new System.Drawing.Size(1393, 403);
            this.painelVencto.TabIndex = 30;
            // 
            // GuiaEmissao
            // 
            this.GuiaEmissao.Controls.Add(this.painelEmissao);
            this.GuiaEmissao.Location = new System.Drawing.Point(1, 24);
            this.GuiaEmissao.Name = "GuiaEmissao";
            this.GuiaEmissao.Size = new System.Drawing.Size(1393, 403);
            this.GuiaEmissao.TabIndex = 24;
            this.GuiaEmissao.Text = "Por emissão";
            // 
            // painelEmissao
            // 
            this.painelEmissao.BackColor = System.Drawing.Color.White;
            this.painelEmissao.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelEmissao.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelEmissao.Location = new System.Drawing.Point(0, 0);
            this.painelEmissao.Name = "painelEmissao";
            this.painelEmissao.Size = new System.Drawing.Size(1393, 403);
            this.painelEmissao.TabIndex = 29;
            // 
            // GuiaContaBanco
            // 
            this.GuiaContaBanco.Controls.Add(this.painelContaBanco);
            this.GuiaContaBanco.Location = new System.Drawing.Point(1, 24);
            this.GuiaContaBanco.Name = "GuiaContaBanco";
            this.GuiaContaBanco.Size = new System.Drawing.Size(1393, 403);
            this.GuiaContaBanco.TabIndex = 32;
            this.GuiaContaBanco.Text = "Conta banco";
            // 
            // painelContaBanco
            // 
            this.painelContaBanco.BackColor = System.Drawing.Color.White;
            this.painelContaBanco.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelContaBanco.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelContaBanco.Location = new System.Drawing.Point(0, 0);
            this.painelContaBanco.Name = "painelContaBanco";
            this.painelContaBanco.Size = new System.Drawing.Size(1393, 403);
            this.painelContaBanco.TabIndex = 30;
            // 
            // GuiaCliente
            // 
            this.GuiaCliente.Controls.Add(this.painelCliente);
            this.GuiaCliente.Location = new System.Drawing.Point(1, 24);
            this.GuiaCliente.Name = "GuiaCliente";
            this.GuiaCliente.Size = new System.Drawing.Size(1393, 403);
            this.GuiaCliente.TabIndex = 27;
            this.GuiaCliente.Text = "Por cliente";
            // 
            // painelCliente
            // 
            this.painelCliente.BackColor = System.Drawing.Color.White;
            this.painelCliente.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelCliente.Location = new System.Drawing.Point(0, 0);
            this.painelCliente.Name = "painelCliente";
            this.painelCliente.Size = new System.Drawing.Size(1393, 403);
            this.painelCliente.TabIndex = 24;
            // 
            // GuiaRepresentante
            // 
            this.GuiaRepresentante.Controls.Add(this.painelRepresentante);
            this.GuiaRepresentante.Location = new System.Drawing.Point(1, 24);
            this.GuiaRepresentante.Name = "GuiaRepresentante";
            this.GuiaRepresentante.Size = new System.Drawing.Size(1393, 403);
            this.GuiaRepresentante.TabIndex = 35;
            this.GuiaRepresentante.Text = "Por representante";
            // 
            // painelRepresentante
            // 
            this.painelRepresentante.BackColor = System.Drawing.Color.White;
            this.painelRepresentante.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelRepresentante.Location = new System.Drawing.Point(0, 0);
            this.painelRepresentante.Name = "painelRepresentante";
            this.painelRepresentante.Size = new System.Drawing.Size(1393, 403);
            this.painelRepresentante.TabIndex = 25;
            // 
            // GuiaCidade
            // 
            this.GuiaCidade.Controls.Add(this.painelCidade);
            this.GuiaCidade.Location = new System.Drawing.Point(1, 24);
            this.GuiaCidade.Name = "GuiaCidade";
            this.GuiaCidade.Size = new System.Drawing.Size(1393, 403);
            this.GuiaCidade.TabIndex = 28;
            this.GuiaCidade.Text = "Por cidade";
            // 
            // painelCidade
            // 
            this.painelCidade.BackColor = System.Drawing.Color.White;
            this.painelCidade.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelCidade.Location = new System.Drawing.Point(0, 0);
            this.painelCidade.Name = "painelCidade";
            this.painelCidade.Size = new System.Drawing.Size(1393, 403);
            this.painelCidade.TabIndex = 24;
            // 
            // GuiaCobranca
            // 
            this.GuiaCobranca.Controls.Add(this.painelCobranca);
            this.GuiaCobranca.Location = new System.Drawing.Point(1, 24);
            this.GuiaCobranca.Name = "GuiaCobranca";
            this.GuiaCobranca.Size = new System.Drawing.Size(1393, 403);
            this.GuiaCobranca.TabIndex = 29;
            this.GuiaCobranca.Text = "Por Cobrança";
            // 
            // painelCobranca
            // 
            this.painelCobranca.BackColor = System.Drawing.Color.White;
            this.painelCobranca.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelCobranca.Location = new System.Drawing.Point(0, 0);
            this.painelCobranca.Name = "painelCobranca";
            this.painelCobranca.Size = new System.Drawing.Size(1393, 403);
            this.painelCobranca.TabIndex = 24;
            // 
            // GuiaContaReceita
            // 
            this.GuiaContaReceita.Controls.Add(this.painelContaReceita);
            this.GuiaContaReceita.Location = new System.Drawing.Point(1, 24);
            this.GuiaContaReceita.Name = "GuiaContaReceita";
            this.GuiaContaReceita.Size = new System.Drawing.Size(1393, 403);
            this.GuiaContaReceita.TabIndex = 34;
            this.GuiaContaReceita.Text = "Por conta receita";
            // 
            // painelContaReceita
            // 
            this.painelContaReceita.BackColor = System.Drawing.Color.White;
            this.painelContaReceita.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelContaReceita.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelContaReceita.Location = new System.Drawing.Point(0, 0);
            this.painelContaReceita.Name = "painelContaReceita";
            this.painelContaReceita.Size = new System.Drawing.Size(1393, 403);
            this.painelContaReceita.TabIndex = 31;
            // 
            // GuiaCurvaABC
            // 
            this.GuiaCurvaABC.Controls.Add(this.painelCurvaABC);
            this.GuiaCurvaABC.Location = new System.Drawing.Point(1, 24);
            this.GuiaCurvaABC.Name = "GuiaCurvaABC";
            this.GuiaCurvaABC.Size = new System.Drawing.Size(1393, 403);
            this.GuiaCurvaABC.TabIndex = 37;
            this.GuiaCurvaABC.Text = "Curva ABC Clientes";
            // 
            // painelCurvaABC
            // 
            this.painelCurvaABC.BackColor = System.Drawing.Color.White;
            this.painelCurvaABC.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelCurvaABC.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelCurvaABC.Location = new System.Drawing.Point(0, 0);
            this.painelCurvaABC.Name = "painelCurvaABC";
            this.painelCurvaABC.Size = new System.Drawing.Size(1393, 403);
            this.painelCurvaABC.TabIndex = 31;
            // 
            // painelParametros
            // 
            this.painelParametros.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.painelParametros.BackColor = System.Drawing.Color.White;
            this.painelParametros.Controls.Add(this.label5);
            this.painelParametros.Controls.Add(this.cbGrupoEconomico);
            this.painelParametros.Controls.Add(this.btPesqCliRaz);
            this.painelParametros.Controls.Add(this.btPesqCliFant);
            this.painelParametros.Controls.Add(this.btPesqCliCnpj);
            this.painelParametros.Controls.Add(this.label4);
            this.painelParametros.Controls.Add(this.cbCondPagto);
            this.painelParametros.Controls.Add(this.cbMoeda);
            this.painelParametros.Controls.Add(this.label3);
            this.painelParametros.Controls.Add(this.tbCliente);
            this.painelParametros.Controls.Add(this.cbCliente);
            this.painelParametros.Controls.Add(this.BtGrafico);
            this.painelParametros.Controls.Add(this.LblPercent);
            this.painelParametros.Controls.Add(this.LblTaxaJuros);
            this.painelParametros.Controls.Add(this.TxtJuros);
            this.painelParametros.Controls.Add(this.RBEmissao);
            this.painelParametros.Controls.Add(this.RBVencto);
            this.painelParametros.Controls.Add(this.LblCidade);
            this.painelParametros.Controls.Add(this.cbCidade);
            this.painelParametros.Controls.Add(this.LblTipoData);
            this.painelParametros.Controls.Add(this.TxtSerie);
            this.painelParametros.Controls.Add(this.LblNotaFiscal);
            this.painelParametros.Controls.Add(this.TxtNotaFiscal);
            this.painelParametros.Controls.Add(this.LblGrupoEmpresa);
            this.painelParametros.Controls.Add(this.cbGrupoEmpresas);
            this.painelParametros.Controls.Add(this.LblCliente);
            this.painelParametros.Controls.Add(this.LblConta);
            this.painelParametros.Controls.Add(this.cbContaBanco);
            this.painelParametros.Controls.Add(this.LblCobranca);
            this.painelParametros.Controls.Add(this.cbCobranca);
            this.painelParametros.Controls.Add(this.LblContaReceita);
            this.painelParametros.Controls.Add(this.cbContaReceita);
            this.painelParametros.Controls.Add(this.cbRepres);
            this.painelParametros.Controls.Add(this.LblFornecedor);
            this.painelParametros.Controls.Add(this.bt_retirarCores);
            this.painelParametros.Controls.Add(this.label1);
            this.painelParametros.Controls.Add(this.label2);
            this.painelParametros.Controls.Add(this.LblFiltroData);
            this.painelParametros.Controls.Add(this.cbFilial);
            this.painelParametros.Controls.Add(this.data_final);
            this.painelParametros.Controls.Add(this.data_inicial);
            this.painelParametros.Controls.Add(this.bt_expandir);
            this.painelParametros.Controls.Add(this.bt_contrair);
            this.painelParametros.Controls.Add(this.BtImprimir_1);
            this.painelParametros.Controls.Add(this.BtExportarExcel_1);
            this.painelParametros.Controls.Add(this.BtGerarConsulta_1);
            this.painelParametros.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelParametros.Location = new System.Drawing.Point(0, 0);
            this.painelParametros.Name = "painelParametros";
            this.painelParametros.Size = new System.Drawing.Size(1395, 126);
            this.painelParametros.TabIndex = 25;
            // 
            // btPesqCliRaz
            // 
            this.btPesqCliRaz.Location = new System.Drawing.Point(312, 3);
            this.btPesqCliRaz.Name = "btPesqCliRaz";
            this.btPesqCliRaz.Size = new System.Drawing.Size(42, 23);
            this.btPesqCliRaz.TabIndex = 72;
            this.btPesqCliRaz.Text = "Raz.";
            this.btPesqCliRaz.UseVisualStyleBackColor = true;
            this.btPesqCliRaz.Click += new System.EventHandler(this.btPesqCliRaz_Click);
            // 
            // btPesqCliFant
            // 
            this.btPesqCliFant.Location = new System.Drawing.Point(269, 3);
            this.btPesqCliFant.Name = "btPesqCliFant";
            this.btPesqCliFant.Size = new System.Drawing.Size(42, 23);
            this.btPesqCliFant.TabIndex = 71;
            this.btPesqCliFant.Text = "Fant.";
            this.btPesqCliFant.UseVisualStyleBackColor = true;
            this.btPesqCliFant.Click += new System.EventHandler(this.btPesqCliFant_Click);
            // 
            // btPesqCliCnpj
            // 
            this.btPesqCliCnpj.Location = new System.Drawing.Point(226, 3);
            this.btPesqCliCnpj.Name = "btPesqCliCnpj";
            this.btPesqCliCnpj.Size = new System.Drawing.Size(42, 23);
            this.btPesqCliCnpj.TabIndex = 70;
            this.btPesqCliCnpj.Text = "CNPJ";
            this.btPesqCliCnpj.UseVisualStyleBackColor = true;
            this.btPesqCliCnpj.Click += new System.EventHandler(this.btPesqCliCnpj_Click);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.BackColor = System.Drawing.Color.White;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.Location = new System.Drawing.Point(433, 52);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(108, 13);
            this.label4.TabIndex = 69;
            this.label4.Text = "Forma Pagamento";
            // 
            // cbCondPagto
            // 
            this.cbCondPagto.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbCondPagto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbCondPagto.FormattingEnabled = true;
            this.cbCondPagto.Location = new System.Drawing.Point(542, 48);
            this.cbCondPagto.Name = "cbCondPagto";
            this.cbCondPagto.Size = new System.Drawing.Size(324, 21);
            this.cbCondPagto.TabIndex = 68;
            // 
            // cbMoeda
            // 
            this.cbMoeda.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbMoeda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbMoeda.FormattingEnabled = true;
            this.cbMoeda.Location = new System.Drawing.Point(967, 48);
            this.cbMoeda.Name = "cbMoeda";
            this.cbMoeda.Size = new System.Drawing.Size(124, 21);
            this.cbMoeda.TabIndex = 67;
            // 
            // label3
            // 
            this.label3.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label3.AutoSize = true;
            this.label3.BackColor = System.Drawing.Color.White;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(1193, 29);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(33, 13);
            this.label3.TabIndex = 66;
            this.label3.Text = "Filial";
            // 
            // tbCliente
            // 
            this.tbCliente.Location = new System.Drawing.Point(91, 5);
            this.tbCliente.MaxLength = 100;
            this.tbCliente.Name = "tbCliente";
            this.tbCliente.Size = new System.Drawing.Size(133, 20);
            this.tbCliente.TabIndex = 65;
            this.tbCliente.TextChanged += new System.EventHandler(this.tbCliente_TextChanged);
            // 
            // cbCliente
            // 
            this.cbCliente.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbCliente.FormattingEnabled = true;
            this.cbCliente.Location = new System.Drawing.Point(355, 4);
            this.cbCliente.Name = "cbCliente";
            this.cbCliente.Size = new System.Drawing.Size(511, 21);
            this.cbCliente.TabIndex = 64;
            // 
            // BtGrafico
            // 
            this.BtGrafico.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtGrafico.Image = global::My.Resources.Resources.Grafico32x32;
            this.BtGrafico.Location = new System.Drawing.Point(458, 93);
            this.BtGrafico.Name = "BtGrafico";
            this.BtGrafico.Size = new System.Drawing.Size(44, 29);
            this.BtGrafico.TabIndex = 63;
            this.BtGrafico.UseVisualStyleBackColor = true;
            this.BtGrafico.Click += new System.EventHandler(this.BtGrafico_Click);
            // 
            // LblPercent
            // 
            this.LblPercent.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.LblPercent.AutoSize = true;
            this.LblPercent.BackColor = System.Drawing.Color.White;
            this.LblPercent.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblPercent.Location = new System.Drawing.Point(1029, 97);
            this.LblPercent.Name = "LblPercent";
            this.LblPercent.Size = new System.Drawing.Size(16, 13);
            this.LblPercent.TabIndex = 62;
            this.LblPercent.Text = "%";
            // 
            // LblTaxaJuros
            // 
            this.LblTaxaJuros.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.LblTaxaJuros.AutoSize = true;
            this.LblTaxaJuros.BackColor = System.Drawing.Color.White;
            this.LblTaxaJuros.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblTaxaJuros.Location = new System.Drawing.Point(886, 96);
            this.LblTaxaJuros.Name = "LblTaxaJuros";
            this.LblTaxaJuros.Size = new System.Drawing.Size(94, 13);
            this.LblTaxaJuros.TabIndex = 61;
            this.LblTaxaJuros.Text = "Taxa juros a.m.";
            // 
            // TxtJuros
            // 
            this.TxtJuros.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.TxtJuros.Location = new System.Drawing.Point(983, 93);
            this.TxtJuros.MaxLength = 12;
            this.TxtJuros.Name = "TxtJuros";
            this.TxtJuros.Size = new System.Drawing.Size(43, 20);
            this.TxtJuros.TabIndex = 60;
            this.DicaRelatorio.SetToolTip(this.TxtJuros, "A taxa de juros vem do parâmetro 362. Você pode mudar o padrão por meio do programa" +
        " 2");
            // 
            // RBEmissao
            // 
            this.RBEmissao.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.RBEmissao.AutoSize = true;
            this.RBEmissao.Location = new System.Drawing.Point(1326, 95);
            this.RBEmissao.Name = "RBEmissao";
            this.RBEmissao.Size = new System.Drawing.Size(64, 17);
            this.RBEmissao.TabIndex = 59;
            this.RBEmissao.Text = "Emissão";
            this.RBEmissao.UseVisualStyleBackColor = true;
            // 
            // RBVencto
            // 
            this.RBVencto.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.RBVencto.AutoSize = true;
            this.RBVencto.Checked = true;
            this.RBVencto.Location = new System.Drawing.Point(1261, 95);
            this.RBVencto.Name = "RBVencto";
            this.RBVencto.Size = new System.Drawing.Size(59, 17);
            this.RBVencto.TabIndex = 58;
            this.RBVencto.TabStop = true;
            this.RBVencto.Text = "Vencto";
            this.RBVencto.UseVisualStyleBackColor = true;
            // 
            // LblCidade
            // 
            this.LblCidade.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.LblCidade.AutoSize = true;
            this.LblCidade.BackColor = System.Drawing.Color.White;
            this.LblCidade.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblCidade.Location = new System.Drawing.Point(41, 74);
            this.LblCidade.Name = "LblCidade";
            this.LblCidade.Size = new System.Drawing.Size(46, 13);
            this.LblCidade.TabIndex = 57;
            this.LblCidade.Text = "Cidade";
            // 
            // cbCidade
            // 
            this.cbCidade.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbCidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbCidade.FormattingEnabled = true;
            this.cbCidade.Location = new System.Drawing.Point(91, 70);
            this.cbCidade.Name = "cbCidade";
            this.cbCidade.Size = new System.Drawing.Size(382, 21);
            this.cbCidade.TabIndex = 56;
            // 
            // LblTipoData
            // 
            this.LblTipoData.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.LblTipoData.AutoSize = true;
            this.LblTipoData.BackColor = System.Drawing.Color.White;
            this.LblTipoData.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblTipoData.Location = new System.Drawing.Point(1159, 97);
            this.LblTipoData.Name = "LblTipoData";
            this.LblTipoData.Size = new System.Drawing.Size(98, 13);
            this.LblTipoData.TabIndex = 55;
            this.LblTipoData.Text = "Tipo de período";
            // 
            // TxtSerie
            // 
            this.TxtSerie.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.TxtSerie.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtSerie.Location = new System.Drawing.Point(1074, 71);
            this.TxtSerie.MaxLength = 3;
            this.TxtSerie.Name = "TxtSerie";
            this.TxtSerie.Size = new System.Drawing.Size(30, 20);
            this.TxtSerie.TabIndex = 53;
            // 
            // LblNotaFiscal
            // 
            this.LblNotaFiscal.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.LblNotaFiscal.AutoSize = true;
            this.LblNotaFiscal.BackColor = System.Drawing.Color.White;
            this.LblNotaFiscal.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblNotaFiscal.Location = new System.Drawing.Point(876, 74);
            this.LblNotaFiscal.Name = "LblNotaFiscal";
            this.LblNotaFiscal.Size = new System.Drawing.Size(103, 13);
            this.LblNotaFiscal.TabIndex = 52;
            this.LblNotaFiscal.Text = "Nota fiscal/Série";
            // 
            // TxtNotaFiscal
            // 
            this.TxtNotaFiscal.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.TxtNotaFiscal.Location = new System.Drawing.Point(983, 71);
            this.TxtNotaFiscal.MaxLength = 12;
            this.TxtNotaFiscal.Name = "TxtNotaFiscal";
            this.TxtNotaFiscal.Size = new System.Drawing.Size(89, 20);
            this.TxtNotaFiscal.TabIndex = 51;
            // 
            // LblGrupoEmpresa
            // 
            this.LblGrupoEmpresa.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.LblGrupoEmpresa.AutoSize = true;
            this.LblGrupoEmpresa.BackColor = System.Drawing.Color.White;
            this.LblGrupoEmpresa.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblGrupoEmpresa.Location = new System.Drawing.Point(1095, 52);
            this.LblGrupoEmpresa.Name = "LblGrupoEmpresa";
            this.LblGrupoEmpresa.Size = new System.Drawing.Size(116, 13);
            this.LblGrupoEmpresa.TabIndex = 50;
            this.LblGrupoEmpresa.Text = "Grupo de empresas";
            // 
            // cbGrupoEmpresas
            // 
            this.cbGrupoEmpresas.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbGrupoEmpresas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbGrupoEmpresas.FormattingEnabled = true;
            this.cbGrupoEmpresas.Location = new System.Drawing.Point(1214, 48);
            this.cbGrupoEmpresas.Name = "cbGrupoEmpresas";
            this.cbGrupoEmpresas.Size = new System.Drawing.Size(177, 21);
            this.cbGrupoEmpresas.TabIndex = 49;
            // 
            // LblCliente
            // 
            this.LblCliente.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.LblCliente.AutoSize = true;
            this.LblCliente.BackColor = System.Drawing.Color.White;
            this.LblCliente.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblCliente.Location = new System.Drawing.Point(41, 8);
            this.LblCliente.Name = "LblCliente";
            this.LblCliente.Size = new System.Drawing.Size(46, 13);
            this.LblCliente.TabIndex = 44;
            this.LblCliente.Text = "Cliente";
            // 
            // LblConta
            // 
            this.LblConta.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.LblConta.AutoSize = true;
            this.LblConta.BackColor = System.Drawing.Color.White;
            this.LblConta.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblConta.Location = new System.Drawing.Point(8, 30);
            this.LblConta.Name = "LblConta";
            this.LblConta.Size = new System.Drawing.Size(79, 13);
            this.LblConta.TabIndex = 42;
            this.LblConta.Text = "Conta banco";
            // 
            // cbContaBanco
            // 
            this.cbContaBanco.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbContaBanco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbContaBanco.FormattingEnabled = true;
            this.cbContaBanco.Location = new System.Drawing.Point(91, 26);
            this.cbContaBanco.Name = "cbContaBanco";
            this.cbContaBanco.Size = new System.Drawing.Size(775, 21);
            this.cbContaBanco.TabIndex = 41;
            // 
            // LblCobranca
            // 
            this.LblCobranca.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.LblCobranca.AutoSize = true;
            this.LblCobranca.BackColor = System.Drawing.Color.White;
            this.LblCobranca.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblCobranca.Location = new System.Drawing.Point(900, 30);
            this.LblCobranca.Name = "LblCobranca";
            this.LblCobranca.Size = new System.Drawing.Size(61, 13);
            this.LblCobranca.TabIndex = 40;
            this.LblCobranca.Text = "Cobrança";
            // 
            // cbCobranca
            // 
            this.cbCobranca.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbCobranca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbCobranca.FormattingEnabled = true;
            this.cbCobranca.Location = new System.Drawing.Point(967, 26);
            this.cbCobranca.Name = "cbCobranca";
            this.cbCobranca.Size = new System.Drawing.Size(205, 21);
            this.cbCobranca.TabIndex = 39;
            // 
            // LblContaReceita
            // 
            this.LblContaReceita.AutoSize = true;
            this.LblContaReceita.BackColor = System.Drawing.Color.White;
            this.LblContaReceita.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblContaReceita.Location = new System.Drawing.Point(4, 52);
            this.LblContaReceita.Name = "LblContaReceita";
            this.LblContaReceita.Size = new System.Drawing.Size(83, 13);
            this.LblContaReceita.TabIndex = 38;
            this.LblContaReceita.Text = "Conta receita";
            // 
            // cbContaReceita
            // 
            this.cbContaReceita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbContaReceita.FormattingEnabled = true;
            this.cbContaReceita.Location = new System.Drawing.Point(91, 48);
            this.cbContaReceita.Name = "cbContaReceita";
            this.cbContaReceita.Size = new System.Drawing.Size(324, 21);
            this.cbContaReceita.TabIndex = 37;
            this.DicaRelatorio.SetToolTip(this.cbContaReceita, "Somente filtrará a conta de receita na guia \"Por conta receita\"");
            // 
            // cbRepres
            // 
            this.cbRepres.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbRepres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbRepres.FormattingEnabled = true;
            this.cbRepres.Location = new System.Drawing.Point(967, 4);
            this.cbRepres.Name = "cbRepres";
            this.cbRepres.Size = new System.Drawing.Size(424, 21);
            this.cbRepres.TabIndex = 36;
            // 
            // LblFornecedor
            // 
            this.LblFornecedor.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.LblFornecedor.AutoSize = true;
            this.LblFornecedor.BackColor = System.Drawing.Color.White;
            this.LblFornecedor.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblFornecedor.Location = new System.Drawing.Point(871, 8);
            this.LblFornecedor.Name = "LblFornecedor";
            this.LblFornecedor.Size = new System.Drawing.Size(90, 13);
            this.LblFornecedor.TabIndex = 35;
            this.LblFornecedor.Text = "Representante";
            // 
            // bt_retirarCores
            // 
            this.bt_retirarCores.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bt_retirarCores.Location = new System.Drawing.Point(317, 93);
            this.bt_retirarCores.Name = "bt_retirarCores";
            this.bt_retirarCores.Size = new System.Drawing.Size(53, 29);
            this.bt_retirarCores.TabIndex = 33;
            this.bt_retirarCores.Text = "Cores";
            this.bt_retirarCores.UseVisualStyleBackColor = true;
            this.bt_retirarCores.Click += new System.EventHandler(this.bt_retirarCores_Click);
            // 
            // label1
            // 
            this.label1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.White;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(916, 52);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(45, 13);
            this.label1.TabIndex = 30;
            this.label1.Text = "Moeda";
            // 
            // label2
            // 
            this.label2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label2.AutoSize = true;
            this.label2.BackColor = System.Drawing.Color.White;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(1270, 74);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(14, 13);
            this.label2.TabIndex = 29;
            this.label2.Text = "à";
            // 
            // LblFiltroData
            // 
            this.LblFiltroData.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.LblFiltroData.AutoSize = true;
            this.LblFiltroData.BackColor = System.Drawing.Color.White;
            this.LblFiltroData.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblFiltroData.Location = new System.Drawing.Point(1106, 74);
            this.LblFiltroData.Name = "LblFiltroData";
            this.LblFiltroData.Size = new System.Drawing.Size(52, 13);
            this.LblFiltroData.TabIndex = 28;
            this.LblFiltroData.Text = "Período";
            // 
            // cbFilial
            // 
            this.cbFilial.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbFilial.FormattingEnabled = true;
            this.cbFilial.Location = new System.Drawing.Point(1232, 26);
            this.cbFilial.Name = "cbFilial";
            this.cbFilial.Size = new System.Drawing.Size(159, 21);
            this.cbFilial.TabIndex = 25;
            // 
            // data_final
            // 
            this.data_final.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.data_final.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data_final.Location = new System.Drawing.Point(1287, 71);
            this.data_final.Name = "data_final";
            this.data_final.Size = new System.Drawing.Size(104, 20);
            this.data_final.TabIndex = 27;
            // 
            // data_inicial
            // 
            this.data_inicial.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.data_inicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data_inicial.Location = new System.Drawing.Point(1161, 71);
            this.data_inicial.Name = "data_inicial";
            this.data_inicial.Size = new System.Drawing.Size(104, 20);
            this.data_inicial.TabIndex = 26;
            // 
            // bt_expandir
            // 
            this.bt_expandir.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bt_expandir.Location = new System.Drawing.Point(253, 93);
            this.bt_expandir.Name = "bt_expandir";
            this.bt_expandir.Size = new System.Drawing.Size(64, 29);
            this.bt_expandir.TabIndex = 24;
            this.bt_expandir.Text = "Expandir";
            this.bt_expandir.UseVisualStyleBackColor = true;
            this.bt_expandir.Click += new System.EventHandler(this.bt_expandir_Click);
            // 
            // bt_contrair
            // 
            this.bt_contrair.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bt_contrair.Location = new System.Drawing.Point(189, 93);
            this.bt_contrair.Name = "bt_contrair";
            this.bt_contrair.Size = new System.Drawing.Size(64, 29);
            this.bt_contrair.TabIndex = 23;
            this.bt_contrair.Text = "Contrair";
            this.bt_contrair.UseVisualStyleBackColor = true;
            this.bt_contrair.Click += new System.EventHandler(this.bt_contrair_Click);
            // 
            // BtImprimir_1
            // 
            this.BtImprimir_1.AllowDrop = true;
            this.BtImprimir_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtImprimir_1.Image = ((System.Drawing.Image)(resources.GetObject("BtImprimir_1.Image")));
            this.BtImprimir_1.Location = new System.Drawing.Point(414, 93);
            this.BtImprimir_1.Name = "BtImprimir_1";
            this.BtImprimir_1.Size = new System.Drawing.Size(44, 29);
            this.BtImprimir_1.TabIndex = 22;
            this.BtImprimir_1.UseVisualStyleBackColor = true;
            this.BtImprimir_1.Click += new System.EventHandler(this.BtImprimir_1_Click);
            // 
            // BtExportarExcel_1
            // 
            this.BtExportarExcel_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtExportarExcel_1.Image = ((System.Drawing.Image)(resources.GetObject("BtExportarExcel_1.Image")));
            this.BtExportarExcel_1.Location = new System.Drawing.Point(370, 93);
            this.BtExportarExcel_1.Name = "BtExportarExcel_1";
            this.BtExportarExcel_1.Size = new System.Drawing.Size(44, 29);
            this.BtExportarExcel_1.TabIndex = 17;
            this.BtExportarExcel_1.UseVisualStyleBackColor = true;
            this.BtExportarExcel_1.Click += new System.EventHandler(this.BtExportarExcel_1_Click);
            // 
            // BtGerarConsulta_1
            // 
            this.BtGerarConsulta_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtGerarConsulta_1.Location = new System.Drawing.Point(89, 93);
            this.BtGerarConsulta_1.Name = "BtGerarConsulta_1";
            this.BtGerarConsulta_1.Size = new System.Drawing.Size(100, 29);
            this.BtGerarConsulta_1.TabIndex = 16;
            this.BtGerarConsulta_1.Text = "Gerar Consulta";
            this.BtGerarConsulta_1.UseVisualStyleBackColor = true;
            this.BtGerarConsulta_1.Click += new System.EventHandler(this.BtGerarConsulta_1_Click);
            // 
            // DicaRelatorio
            // 
            this.DicaRelatorio.Font = new System.Drawing.Font("Tahoma", 8F);
            this.DicaRelatorio.IsBalloon = true;
            // 
            // label5
            // 
            this.label5.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label5.AutoSize = true;
            this.label5.BackColor = System.Drawing.Color.White;
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.Location = new System.Drawing.Point(478, 75);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(107, 13);
            this.label5.TabIndex = 74;
            this.label5.Text = "Grupo Econômico";
            // 
            // cbGrupoEconomico
            // 
            this.cbGrupoEconomico.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbGrupoEconomico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbGrupoEconomico.FormattingEnabled = true;
            this.cbGrupoEconomico.Location = new System.Drawing.Point(589, 71);
            this.cbGrupoEconomico.Name = "cbGrupoEconomico";
            this.cbGrupoEconomico.Size = new System.Drawing.Size(277, 21);
            this.cbGrupoEconomico.TabIndex = 73;
            this.DicaRelatorio.SetToolTip(this.cbGrupoEconomico, "Filtrar grupo econômico do cliente");
            // 
            // FormRelContasReceber
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1395, 554);
            this.Controls.Add(this.c1DockingTab1);
            this.Controls.Add(this.painelParametros);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormRelContasReceber";
            this.Text = "FormRelContasReceber";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FormRelContasReceber_Load);
            ((System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).EndInit();
            this.c1DockingTab1.ResumeLayout(false);
            this.GuiaVencto.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelVencto)).EndInit();
            this.GuiaEmissao.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelEmissao)).EndInit();
            this.GuiaContaBanco.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelContaBanco)).EndInit();
            this.GuiaCliente.ResumeLayout(false);
            this.GuiaRepresentante.ResumeLayout(false);
            this.GuiaCidade.ResumeLayout(false);
            this.GuiaCobranca.ResumeLayout(false);
            this.GuiaContaReceita.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelContaReceita)).EndInit();
            this.GuiaCurvaABC.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelCurvaABC)).EndInit();
            this.painelParametros.ResumeLayout(false);
            this.painelParametros.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
