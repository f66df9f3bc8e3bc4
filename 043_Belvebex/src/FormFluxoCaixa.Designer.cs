namespace Belvebex
{
    partial class FormFluxoCaixa
    {
        private System.ComponentModel.IContainer components;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormFluxoCaixa));
            this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
            this.c1DockingTab1 = new C1.Win.C1Command.C1DockingTab();
            this.Guia_fluxo_2 = new C1.Win.C1Command.C1DockingTabPage();
            this.painelFluxo_2 = new System.Windows.Forms.Panel();
            this.label6 = new System.Windows.Forms.Label();
            this.cbConta_2 = new System.Windows.Forms.ComboBox();
            this.label7 = new System.Windows.Forms.Label();
            this.cbFilial_2 = new System.Windows.Forms.ComboBox();
            this.DataFinal_1 = new System.Windows.Forms.DateTimePicker();
            this.label14 = new System.Windows.Forms.Label();
            this.label15 = new System.Windows.Forms.Label();
            this.DataInicial_1 = new System.Windows.Forms.DateTimePicker();
            this.panel1 = new System.Windows.Forms.Panel();
            this.BtImprimir_1 = new System.Windows.Forms.Button();
            this.BtExportarExcel_1 = new System.Windows.Forms.Button();
            this.BtGerarConsulta_1 = new System.Windows.Forms.Button();
            this.GuiaFluxo = new C1.Win.C1Command.C1DockingTabPage();
            this.painelFluxo = new System.Windows.Forms.Panel();
            this.PainelData = new System.Windows.Forms.Panel();
            this.BtImprimir_2 = new System.Windows.Forms.Button();
            this.label4 = new System.Windows.Forms.Label();
            this.cbConta = new System.Windows.Forms.ComboBox();
            this.label3 = new System.Windows.Forms.Label();
            this.cbFilial = new System.Windows.Forms.ComboBox();
            this.BtExportar = new System.Windows.Forms.Button();
            this.BTFluxo = new System.Windows.Forms.Button();
            this.DataFinal_2 = new System.Windows.Forms.DateTimePicker();
            this.label2 = new System.Windows.Forms.Label();
            this.DataInicial_2 = new System.Windows.Forms.DateTimePicker();
            this.label1 = new System.Windows.Forms.Label();
            this.PainelLegenda = new System.Windows.Forms.Panel();
            this.label12 = new System.Windows.Forms.Label();
            this.label13 = new System.Windows.Forms.Label();
            this.label10 = new System.Windows.Forms.Label();
            this.label11 = new System.Windows.Forms.Label();
            this.label8 = new System.Windows.Forms.Label();
            this.label9 = new System.Windows.Forms.Label();
            this.label5 = new System.Windows.Forms.Label();
            this.GuiaSaldoPrevisoes = new C1.Win.C1Command.C1DockingTabPage();
            this.painelPrevisaoPorTras = new System.Windows.Forms.Panel();
            this.painelPrevisao = new System.Windows.Forms.Panel();
            this.painelObjetosPrevisao = new C1.Win.C1InputPanel.C1InputPanel();
            this.NavPrevisao = new C1.Win.C1InputPanel.InputDataNavigator();
            this.painelSaldo = new System.Windows.Forms.Panel();
            this.painelObjetosSaldo = new C1.Win.C1InputPanel.C1InputPanel();
            this.NavSaldo = new C1.Win.C1InputPanel.InputDataNavigator();
            this.BtGravarSaldo = new C1.Win.C1InputPanel.InputButton();
            this.BtRefreshSaldo = new C1.Win.C1InputPanel.InputButton();
            this.c1SuperTooltip1 = new C1.Win.C1SuperTooltip.C1SuperTooltip(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).BeginInit();
            this.c1DockingTab1.SuspendLayout();
            this.Guia_fluxo_2.SuspendLayout();
            this.panel1.SuspendLayout();
            this.GuiaFluxo.SuspendLayout();
            this.PainelData.SuspendLayout();
            this.PainelLegenda.SuspendLayout();
            this.GuiaSaldoPrevisoes.SuspendLayout();
            this.painelPrevisaoPorTras.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelObjetosPrevisao)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.painelObjetosSaldo)).BeginInit();
            this.SuspendLayout();
            // 
            // c1DockingTab1
            // 
            this.c1DockingTab1.Controls.Add(this.Guia_fluxo_2);
            this.c1DockingTab1.Controls.Add(this.GuiaFluxo);
            this.c1DockingTab1.Controls.Add(this.GuiaSaldoPrevisoes);
            this.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.c1DockingTab1.Location = new System.Drawing.Point(0, 0);
            this.c1DockingTab1.Name = "c1DockingTab1";
            this.c1DockingTab1.Size = new System.Drawing.Size(724, 516);
            this.c1DockingTab1.TabIndex = 5;
            this.c1DockingTab1.TabsSpacing = 5;
            this.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007;
            this.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue;
            this.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue;
            // 
            // Guia_fluxo_2
            // 
            this.Guia_fluxo_2.Controls.Add(this.painelFluxo_2);
            this.Guia_fluxo_2.Controls.Add(this.label6);
            this.Guia_fluxo_2.Controls.Add(this.cbConta_2);
            this.Guia_fluxo_2.Controls.Add(this.label7);
            this.Guia_fluxo_2.Controls.Add(this.cbFilial_2);
            this.Guia_fluxo_2.Controls.Add(this.DataFinal_1);
            this.Guia_fluxo_2.Controls.Add(this.label14);
            this.Guia_fluxo_2.Controls.Add(this.label15);
            this.Guia_fluxo_2.Controls.Add(this.DataInicial_1);
            this.Guia_fluxo_2.Controls.Add(this.panel1);
            this.Guia_fluxo_2.Location = new System.Drawing.Point(1, 24);
            this.Guia_fluxo_2.Name = "Guia_fluxo_2";
            this.Guia_fluxo_2.Size = new System.Drawing.Size(722, 491);
            this.Guia_fluxo_2.TabIndex = 2;
            this.Guia_fluxo_2.Text = "Fluxo modelo 1";
            // 
            // painelFluxo_2
            // 
            this.painelFluxo_2.BackColor = System.Drawing.Color.White;
            this.painelFluxo_2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelFluxo_2.Location = new System.Drawing.Point(0, 62);
            this.painelFluxo_2.Name = "painelFluxo_2";
            this.painelFluxo_2.Size = new System.Drawing.Size(722, 429);
            this.painelFluxo_2.TabIndex = 21;
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.BackColor = System.Drawing.Color.White;
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.Location = new System.Drawing.Point(6, 33);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(40, 13);
            this.label6.TabIndex = 20;
            this.label6.Text = "Conta";
            // 
            // cbConta_2
            // 
            this.cbConta_2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbConta_2.FormattingEnabled = true;
            this.cbConta_2.Location = new System.Drawing.Point(53, 30);
            this.cbConta_2.Name = "cbConta_2";
            this.cbConta_2.Size = new System.Drawing.Size(312, 21);
            this.cbConta_2.TabIndex = 15;
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.BackColor = System.Drawing.Color.White;
            this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.Location = new System.Drawing.Point(14, 9);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(33, 13);
            this.label7.TabIndex = 18;
            this.label7.Text = "Filial";
            // 
            // cbFilial_2
            // 
            this.cbFilial_2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbFilial_2.FormattingEnabled = true;
            this.cbFilial_2.Location = new System.Drawing.Point(53, 6);
            this.cbFilial_2.Name = "cbFilial_2";
            this.cbFilial_2.Size = new System.Drawing.Size(312, 21);
            this.cbFilial_2.TabIndex = 11;
            // 
            // DataFinal_1
            // 
            this.DataFinal_1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.DataFinal_1.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.DataFinal_1.Location = new System.Drawing.Point(556, 5);
            this.DataFinal_1.Name = "DataFinal_1";
            this.DataFinal_1.Size = new System.Drawing.Size(104, 20);
            this.DataFinal_1.TabIndex = 13;
            // 
            // label14
            // 
            this.label14.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label14.AutoSize = true;
            this.label14.BackColor = System.Drawing.Color.White;
            this.label14.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label14.Location = new System.Drawing.Point(537, 8);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(14, 13);
            this.label14.TabIndex = 14;
            this.label14.Text = "à";
            // 
            // label15
            // 
            this.label15.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label15.AutoSize = true;
            this.label15.BackColor = System.Drawing.Color.White;
            this.label15.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label15.Location = new System.Drawing.Point(370, 8);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(52, 13);
            this.label15.TabIndex = 10;
            this.label15.Text = "Período";
            // 
            // DataInicial_1
            // 
            this.DataInicial_1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.DataInicial_1.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.DataInicial_1.Location = new System.Drawing.Point(424, 5);
            this.DataInicial_1.Name = "DataInicial_1";
            this.DataInicial_1.Size = new System.Drawing.Size(104, 20);
            this.DataInicial_1.TabIndex = 12;
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.White;
            this.panel1.Controls.Add(this.BtImprimir_1);
            this.panel1.Controls.Add(this.BtExportarExcel_1);
            this.panel1.Controls.Add(this.BtGerarConsulta_1);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(722, 62);
            this.panel1.TabIndex = 19;
            // 
            // BtImprimir_1
            // 
            this.BtImprimir_1.AllowDrop = true;
            this.BtImprimir_1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtImprimir_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtImprimir_1.Image = ((System.Drawing.Image)(resources.GetObject("BtImprimir_1.Image")));
            this.BtImprimir_1.Location = new System.Drawing.Point(606, 28);
            this.BtImprimir_1.Name = "BtImprimir_1";
            this.BtImprimir_1.Size = new System.Drawing.Size(44, 29);
            this.BtImprimir_1.TabIndex = 22;
            this.c1SuperTooltip1.SetToolTip(this.BtImprimir_1, "Imprimir planilha");
            this.BtImprimir_1.UseVisualStyleBackColor = true;
            this.BtImprimir_1.Click += new System.EventHandler(this.BtImprimir_1_Click);
            // 
            // BtExportarExcel_1
            // 
            this.BtExportarExcel_1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtExportarExcel_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtExportarExcel_1.Image = ((System.Drawing.Image)(resources.GetObject("BtExportarExcel_1.Image")));
            this.BtExportarExcel_1.Location = new System.Drawing.Point(556, 28);
            this.BtExportarExcel_1.Name = "BtExportarExcel_1";
            this.BtExportarExcel_1.Size = new System.Drawing.Size(44, 29);
            this.BtExportarExcel_1.TabIndex = 17;
            this.c1SuperTooltip1.SetToolTip(this.BtExportarExcel_1, "Exportar para o excel");
            this.BtExportarExcel_1.UseVisualStyleBackColor = true;
            this.BtExportarExcel_1.Click += new System.EventHandler(this.BtExportarExcel_1_Click);
            // 
            // BtGerarConsulta_1
            // 
            this.BtGerarConsulta_1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtGerarConsulta_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtGerarConsulta_1.Location = new System.Drawing.Point(423, 28);
            this.BtGerarConsulta_1.Name = "BtGerarConsulta_1";
            this.BtGerarConsulta_1.Size = new System.Drawing.Size(105, 29);
            this.BtGerarConsulta_1.TabIndex = 16;
            this.BtGerarConsulta_1.Text = "Gerar Consulta";
            this.BtGerarConsulta_1.UseVisualStyleBackColor = true;
            this.BtGerarConsulta_1.Click += new System.EventHandler(this.BtGerarConsulta_1_Click);
            // 
            // GuiaFluxo
            // 
            this.GuiaFluxo.Controls.Add(this.painelFluxo);
            this.GuiaFluxo.Controls.Add(this.PainelData);
            this.GuiaFluxo.Controls.Add(this.PainelLegenda);
            this.GuiaFluxo.Location = new System.Drawing.Point(1, 24);
            this.GuiaFluxo.Name = "GuiaFluxo";
            this.GuiaFluxo.Size = new System.Drawing.Size(722, 491);
            this.GuiaFluxo.TabIndex = 0;
            this.GuiaFluxo.Text = "Fluxo modelo 2";
            // 
            // painelFluxo
            // 
            this.painelFluxo.BackColor = System.Drawing.Color.White;
            this.painelFluxo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelFluxo.Location = new System.Drawing.Point(0, 62);
            this.painelFluxo.Name = "painelFluxo";
            this.painelFluxo.Size = new System.Drawing.Size(722, 402);
            this.painelFluxo.TabIndex = 7;
            // 
            // PainelData
            // 
            this.PainelData.BackColor = System.Drawing.Color.White;
            this.PainelData.Controls.Add(this.BtImprimir_2);
            this.PainelData.Controls.Add(this.label4);
            this.PainelData.Controls.Add(this.cbConta);
            this.PainelData.Controls.Add(this.label3);
            this.PainelData.Controls.Add(this.cbFilial);
            this.PainelData.Controls.Add(this.BtExportar);
            this.PainelData.Controls.Add(this.BTFluxo);
            this.PainelData.Controls.Add(this.DataFinal_2);
            this.PainelData.Controls.Add(this.label2);
            this.PainelData.Controls.Add(this.DataInicial_2);
            this.PainelData.Controls.Add(this.label1);
            this.PainelData.Dock = System.Windows.Forms.DockStyle.Top;
            this.PainelData.Location = new System.Drawing.Point(0, 0);
            this.PainelData.Name = "PainelData";
            this.PainelData.Size = new System.Drawing.Size(722, 62);
            this.PainelData.TabIndex = 5;
            // 
            // BtImprimir_2
            // 
            this.BtImprimir_2.AllowDrop = true;
            this.BtImprimir_2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtImprimir_2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtImprimir_2.Image = ((System.Drawing.Image)(resources.GetObject("BtImprimir_2.Image")));
            this.BtImprimir_2.Location = new System.Drawing.Point(677, 28);
            this.BtImprimir_2.Name = "BtImprimir_2";
            this.BtImprimir_2.Size = new System.Drawing.Size(44, 29);
            this.BtImprimir_2.TabIndex = 23;
            this.c1SuperTooltip1.SetToolTip(this.BtImprimir_2, "Imprimir planilha");
            this.BtImprimir_2.UseVisualStyleBackColor = true;
            this.BtImprimir_2.Click += new System.EventHandler(this.BtImprimir_2_Click);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.Location = new System.Drawing.Point(6, 33);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(40, 13);
            this.label4.TabIndex = 9;
            this.label4.Text = "Conta";
            // 
            // cbConta
            // 
            this.cbConta.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbConta.FormattingEnabled = true;
            this.cbConta.Location = new System.Drawing.Point(53, 30);
            this.cbConta.Name = "cbConta";
            this.cbConta.Size = new System.Drawing.Size(372, 21);
            this.cbConta.TabIndex = 3;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(14, 9);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(33, 13);
            this.label3.TabIndex = 7;
            this.label3.Text = "Filial";
            // 
            // cbFilial
            // 
            this.cbFilial.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbFilial.FormattingEnabled = true;
            this.cbFilial.Location = new System.Drawing.Point(53, 6);
            this.cbFilial.Name = "cbFilial";
            this.cbFilial.Size = new System.Drawing.Size(372, 21);
            this.cbFilial.TabIndex = 0;
            // 
            // BtExportar
            // 
            this.BtExportar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtExportar.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtExportar.Image = ((System.Drawing.Image)(resources.GetObject("BtExportar.Image")));
            this.BtExportar.Location = new System.Drawing.Point(616, 28);
            this.BtExportar.Name = "BtExportar";
            this.BtExportar.Size = new System.Drawing.Size(44, 29);
            this.BtExportar.TabIndex = 5;
            this.c1SuperTooltip1.SetToolTip(this.BtExportar, "Exportar para o excel");
            this.BtExportar.UseVisualStyleBackColor = true;
            this.BtExportar.Click += new System.EventHandler(this.BtExportar_Click);
            // 
            // BTFluxo
            // 
            this.BTFluxo.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BTFluxo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BTFluxo.Location = new System.Drawing.Point(485, 29);
            this.BTFluxo.Name = "BTFluxo";
            this.BTFluxo.Size = new System.Drawing.Size(105, 29);
            this.BTFluxo.TabIndex = 4;
            this.BTFluxo.Text = "Gerar Consulta";
            this.BTFluxo.UseVisualStyleBackColor = true;
            this.BTFluxo.Click += new System.EventHandler(this.BTFluxo_Click);
            // 
            // DataFinal_2
            // 
            this.DataFinal_2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.DataFinal_2.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.DataFinal_2.Location = new System.Drawing.Point(617, 5);
            this.DataFinal_2.Name = "DataFinal_2";
            this.DataFinal_2.Size = new System.Drawing.Size(104, 20);
            this.DataFinal_2.TabIndex = 2;
            // 
            // label2
            // 
            this.label2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label2.AutoSize = true;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(598, 8);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(14, 13);
            this.label2.TabIndex = 2;
            this.label2.Text = "à";
            // 
            // DataInicial_2
            // 
            this.DataInicial_2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.DataInicial_2.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.DataInicial_2.Location = new System.Drawing.Point(485, 5);
            this.DataInicial_2.Name = "DataInicial_2";
            this.DataInicial_2.Size = new System.Drawing.Size(104, 20);
            this.DataInicial_2.TabIndex = 1;
            // 
            // label1
            // 
            this.label1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label1.AutoSize = true;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(431, 8);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(52, 13);
            this.label1.TabIndex = 0;
            this.label1.Text = "Período";
            // 
            // PainelLegenda
            // 
            this.PainelLegenda.BackColor = System.Drawing.Color.White;
            this.PainelLegenda.Controls.Add(this.label12);
            this.PainelLegenda.Controls.Add(this.label13);
            this.PainelLegenda.Controls.Add(this.label10);
            this.PainelLegenda.Controls.Add(this.label11);
            this.PainelLegenda.Controls.Add(this.label8);
            this.PainelLegenda.Controls.Add(this.label9);
            this.PainelLegenda.Controls.Add(this.label5);
            this.PainelLegenda.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.PainelLegenda.Location = new System.Drawing.Point(0, 464);
            this.PainelLegenda.Name = "PainelLegenda";
            this.PainelLegenda.Size = new System.Drawing.Size(722, 27);
            this.PainelLegenda.TabIndex = 6;
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label12.Location = new System.Drawing.Point(100, 7);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(47, 13);
            this.label12.TabIndex = 13;
            this.label12.Text = "Crédito";
            // 
            // label13
            // 
            this.label13.BackColor = System.Drawing.Color.CornflowerBlue;
            this.label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.label13.Location = new System.Drawing.Point(78, 5);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(18, 17);
            this.label13.TabIndex = 12;
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label10.Location = new System.Drawing.Point(300, 7);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(50, 13);
            this.label10.TabIndex = 11;
            this.label10.Text = "Cheque";
            // 
            // label11
            // 
            this.label11.BackColor = System.Drawing.Color.Yellow;
            this.label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.label11.Location = new System.Drawing.Point(279, 5);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(18, 17);
            this.label11.TabIndex = 10;
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label8.Location = new System.Drawing.Point(206, 7);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(44, 13);
            this.label8.TabIndex = 9;
            this.label8.Text = "Débito";
            // 
            // label9
            // 
            this.label9.BackColor = System.Drawing.Color.Red;
            this.label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.label9.Location = new System.Drawing.Point(184, 5);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(18, 17);
            this.label9.TabIndex = 8;
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.Location = new System.Drawing.Point(12, 7);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(60, 13);
            this.label5.TabIndex = 5;
            this.label5.Text = "Legenda:";
            // 
            // GuiaSaldoPrevisoes
            // 
            this.GuiaSaldoPrevisoes.Controls.Add(this.painelPrevisaoPorTras);
            this.GuiaSaldoPrevisoes.Controls.Add(this.painelSaldo);
            this.GuiaSaldoPrevisoes.Controls.Add(this.painelObjetosSaldo);
            this.GuiaSaldoPrevisoes.Location = new System.Drawing.Point(1, 24);
            this.GuiaSaldoPrevisoes.Name = "GuiaSaldoPrevisoes";
            this.GuiaSaldoPrevisoes.Size = new System.Drawing.Size(722, 491);
            this.GuiaSaldoPrevisoes.TabIndex = 1;
            this.GuiaSaldoPrevisoes.Text = "Saldos e previsões";
            // 
            // painelPrevisaoPorTras
            // 
            this.painelPrevisaoPorTras.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.painelPrevisaoPorTras.AutoScroll = true;
            this.painelPrevisaoPorTras.BackColor = System.Drawing.Color.White;
            this.painelPrevisaoPorTras.Controls.Add(this.painelPrevisao);
            this.painelPrevisaoPorTras.Controls.Add(this.painelObjetosPrevisao);
            this.painelPrevisaoPorTras.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelPrevisaoPorTras.Location = new System.Drawing.Point(0, 208);
            this.painelPrevisaoPorTras.Name = "painelPrevisaoPorTras";
            this.painelPrevisaoPorTras.Size = new System.Drawing.Size(722, 283);
            this.painelPrevisaoPorTras.TabIndex = 1;
            // 
            // painelPrevisao
            // 
            this.painelPrevisao.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelPrevisao.Location = new System.Drawing.Point(0, 41);
            this.painelPrevisao.Name = "painelPrevisao";
            this.painelPrevisao.Size = new System.Drawing.Size(722, 242);
            this.painelPrevisao.TabIndex = 21;
            // 
            // painelObjetosPrevisao
            // 
            this.painelObjetosPrevisao.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelObjetosPrevisao.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelObjetosPrevisao.Items.Add(this.NavPrevisao);
            this.painelObjetosPrevisao.Location = new System.Drawing.Point(0, 0);
            this.painelObjetosPrevisao.Name = "painelObjetosPrevisao";
            this.painelObjetosPrevisao.Size = new System.Drawing.Size(722, 41);
            this.painelObjetosPrevisao.TabIndex = 20;
            this.painelObjetosPrevisao.VisualStyle = C1.Win.C1InputPanel.VisualStyle.System;
            // 
            // NavPrevisao
            // 
            this.NavPrevisao.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavPrevisao.AddNewImage")));
            this.NavPrevisao.AddNewToolTip = "Novo";
            this.NavPrevisao.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavPrevisao.ApplyImage")));
            this.NavPrevisao.ApplyToolTip = "Aplicar alterações";
            this.NavPrevisao.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavPrevisao.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavPrevisao.CancelImage")));
            this.NavPrevisao.CancelToolTip = "Cancelar alterações";
            this.NavPrevisao.CountLabelFormat = "de {0}";
            this.NavPrevisao.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavPrevisao.DeleteImage")));
            this.NavPrevisao.DeleteToolTip = "Excluir previsão";
            this.NavPrevisao.Height = 35;
            this.NavPrevisao.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavPrevisao.MoveFirstImage")));
            this.NavPrevisao.MoveFirstToolTip = "Primeiro";
            this.NavPrevisao.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavPrevisao.MoveLastImage")));
            this.NavPrevisao.MoveLastToolTip = "Último";
            this.NavPrevisao.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavPrevisao.MoveNextImage")));
            this.NavPrevisao.MoveNextToolTip = "Próximo";
            this.NavPrevisao.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavPrevisao.MovePreviousImage")));
            this.NavPrevisao.MovePreviousToolTip = "Anterior";
            this.NavPrevisao.Name = "NavPrevisao";
            this.NavPrevisao.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(((((((C1.Win.C1InputPanel.InputNavigatorItems.MoveFirst | C1.Win.C1InputPanel.InputNavigatorItems.MovePrevious) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Position) 
            | C1.Win.C1InputPanel.InputNavigatorItems.CountLabel) 
            | C1.Win.C1InputPanel.InputNavigatorItems.MoveNext) 
            | C1.Win.C1InputPanel.InputNavigatorItems.MoveLast) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Delete)));
            this.NavPrevisao.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // painelSaldo
            // 
            this.painelSaldo.BackColor = System.Drawing.Color.White;
            this.painelSaldo.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelSaldo.Location = new System.Drawing.Point(0, 39);
            this.painelSaldo.Name = "painelSaldo";
            this.painelSaldo.Size = new System.Drawing.Size(722, 169);
            this.painelSaldo.TabIndex = 0;
            // 
            // painelObjetosSaldo
            // 
            this.painelObjetosSaldo.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelObjetosSaldo.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelObjetosSaldo.Items.Add(this.NavSaldo);
            this.painelObjetosSaldo.Items.Add(this.BtGravarSaldo);
            this.painelObjetosSaldo.Items.Add(this.BtRefreshSaldo);
            this.painelObjetosSaldo.Location = new System.Drawing.Point(0, 0);
            this.painelObjetosSaldo.Name = "painelObjetosSaldo";
            this.painelObjetosSaldo.Size = new System.Drawing.Size(722, 39);
            this.painelObjetosSaldo.TabIndex = 21;
            this.painelObjetosSaldo.VisualStyle = C1.Win.C1InputPanel.VisualStyle.System;
            // 
            // NavSaldo
            // 
            this.NavSaldo.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavSaldo.AddNewImage")));
            this.NavSaldo.AddNewToolTip = "Novo";
            this.NavSaldo.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavSaldo.ApplyImage")));
            this.NavSaldo.ApplyToolTip = "Aplicar alterações";
            this.NavSaldo.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavSaldo.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavSaldo.CancelImage")));
            this.NavSaldo.CancelToolTip = "Cancelar alterações";
            this.NavSaldo.CountLabelFormat = "de {0}";
            this.NavSaldo.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavSaldo.DeleteImage")));
            this.NavSaldo.DeleteToolTip = "Excluir Saldo";
            this.NavSaldo.Height = 35;
            this.NavSaldo.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavSaldo.MoveFirstImage")));
            this.NavSaldo.MoveFirstToolTip = "Primeiro";
            this.NavSaldo.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavSaldo.MoveLastImage")));
            this.NavSaldo.MoveLastToolTip = "Último";
            this.NavSaldo.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavSaldo.MoveNextImage")));
            this.NavSaldo.MoveNextToolTip = "Próximo";
            this.NavSaldo.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavSaldo.MovePreviousImage")));
            this.NavSaldo.MovePreviousToolTip = "Anterior";
            this.NavSaldo.Name = "NavSaldo";
            this.NavSaldo.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(((((((C1.Win.C1InputPanel.InputNavigatorItems.MoveFirst | C1.Win.C1InputPanel.InputNavigatorItems.MovePrevious) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Position) 
            | C1.Win.C1InputPanel.InputNavigatorItems.CountLabel) 
            | C1.Win.C1InputPanel.InputNavigatorItems.MoveNext) 
            | C1.Win.C1InputPanel.InputNavigatorItems.MoveLast) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Delete)));
            this.NavSaldo.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // BtGravarSaldo
            // 
            this.BtGravarSaldo.Break = C1.Win.C1InputPanel.BreakType.None;
            this.BtGravarSaldo.Image = ((System.Drawing.Image)(resources.GetObject("BtGravarSaldo.Image")));
            this.BtGravarSaldo.Name = "BtGravarSaldo";
            this.BtGravarSaldo.Text = "Gravar";
            this.BtGravarSaldo.Click += new System.EventHandler(this.BtGravar_Click);
            // 
            // BtRefreshSaldo
            // 
            this.BtRefreshSaldo.Image = ((System.Drawing.Image)(resources.GetObject("BtRefreshSaldo.Image")));
            this.BtRefreshSaldo.Name = "BtRefreshSaldo";
            this.BtRefreshSaldo.Text = "Refresh";
            this.BtRefreshSaldo.Click += new System.EventHandler(this.BtRefresh_Click);
            // 
            // c1SuperTooltip1
            // 
            this.c1SuperTooltip1.BackColor = System.Drawing.Color.Moccasin;
            this.c1SuperTooltip1.Font = new System.Drawing.Font("Tahoma", 8F);
            // 
            // FormFluxoCaixa
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(724, 516);
            this.Controls.Add(this.c1DockingTab1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormFluxoCaixa";
            this.Text = "Fluxo de caixa";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormFluxoCaixa_FormClosing);
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.FormFluxoCaixa_FormClosed);
            this.Load += new System.EventHandler(this.FormFluxoCaixa_Load);
            ((System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).EndInit();
            this.c1DockingTab1.ResumeLayout(false);
            this.Guia_fluxo_2.ResumeLayout(false);
            this.Guia_fluxo_2.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.GuiaFluxo.ResumeLayout(false);
            this.PainelData.ResumeLayout(false);
            this.PainelData.PerformLayout();
            this.PainelLegenda.ResumeLayout(false);
            this.PainelLegenda.PerformLayout();
            this.GuiaSaldoPrevisoes.ResumeLayout(false);
            this.painelPrevisaoPorTras.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelObjetosPrevisao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.painelObjetosSaldo)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.SaveFileDialog DialogoBox;
        private C1.Win.C1Command.C1DockingTab c1DockingTab1;
        private C1.Win.C1Command.C1DockingTabPage GuiaFluxo;
        private System.Windows.Forms.Panel painelFluxo;
        private System.Windows.Forms.Panel PainelData;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.ComboBox cbConta;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.ComboBox cbFilial;
        private System.Windows.Forms.Button BtExportar;
        private System.Windows.Forms.Button BTFluxo;
        private System.Windows.Forms.DateTimePicker DataFinal_2;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.DateTimePicker DataInicial_2;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Panel PainelLegenda;
        private System.Windows.Forms.Label label12;
        private System.Windows.Forms.Label label13;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.Label label11;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.Label label5;
        private C1.Win.C1Command.C1DockingTabPage GuiaSaldoPrevisoes;
        private C1.Win.C1Command.C1DockingTabPage Guia_fluxo_2;
        private System.Windows.Forms.Panel painelFluxo_2;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.ComboBox cbConta_2;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.ComboBox cbFilial_2;
        private System.Windows.Forms.Button BtExportarExcel_1;
        private System.Windows.Forms.Button BtGerarConsulta_1;
        private System.Windows.Forms.DateTimePicker DataFinal_1;
        private System.Windows.Forms.Label label14;
        private System.Windows.Forms.Label label15;
        private System.Windows.Forms.DateTimePicker DataInicial_1;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Panel painelPrevisaoPorTras;
        private System.Windows.Forms.Panel painelSaldo;
        private C1.Win.C1InputPanel.C1InputPanel painelObjetosPrevisao;
        private C1.Win.C1InputPanel.InputDataNavigator NavPrevisao;
        private C1.Win.C1InputPanel.C1InputPanel painelObjetosSaldo;
        private C1.Win.C1InputPanel.InputDataNavigator NavSaldo;
        private C1.Win.C1InputPanel.InputButton BtGravarSaldo;
        private C1.Win.C1InputPanel.InputButton BtRefreshSaldo;
        private System.Windows.Forms.Panel painelPrevisao;
        private System.Windows.Forms.Button BtImprimir_1;
        private C1.Win.C1SuperTooltip.C1SuperTooltip c1SuperTooltip1;
        private System.Windows.Forms.Button BtImprimir_2;
    }
}
