namespace Belvebex
{
    using ClasseBelvebex;

     partial class FormRelatFolhaPagtoArvore
    {
        private System.Windows.Forms.Panel painelParametros;
        private System.Windows.Forms.Button bt_retirarCores;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.ComboBox cbFilial;
        private System.Windows.Forms.DateTimePicker data_inicial;
        private System.Windows.Forms.Button bt_expandir;
        private System.Windows.Forms.Button bt_contrair;
        private System.Windows.Forms.Button BtImprimir_1;
        private System.Windows.Forms.Button BtExportarExcel_1;
        private System.Windows.Forms.Button BtGerarConsulta_1;
        private System.Windows.Forms.SaveFileDialog DialogoBox;
        private System.Windows.Forms.ColorDialog colorDialog1;
        private C1.Win.C1Command.C1DockingTab c1DockingTab1;
        private System.Windows.Forms.Label LblCliente;
        private System.Windows.Forms.ComboBox cbCliente;
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.ToolTip DicaRelatorio;
        private System.Windows.Forms.Button BtGrafico;
        private C1.Win.C1Command.C1DockingTabPage GuiaFolha;
        private System.Windows.Forms.Panel painelGrade;
        private System.Windows.Forms.TextBox tbCliente;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.DateTimePicker data_final;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.ComboBox cbTipoRel;

        //Form overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        //NOTE: The following procedure is required by the Windows Form Designer
        //It can be modified using the Windows Form Designer.  
        //Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormRelatFolhaPagtoArvore));
            this.painelParametros = new System.Windows.Forms.Panel();
            this.label4 = new System.Windows.Forms.Label();
            this.cbTipoRel = new System.Windows.Forms.ComboBox();
            this.label2 = new System.Windows.Forms.Label();
            this.data_final = new System.Windows.Forms.DateTimePicker();
            this.tbCliente = new System.Windows.Forms.TextBox();
            this.BtGrafico = new System.Windows.Forms.Button();
            this.LblCliente = new System.Windows.Forms.Label();
            this.cbCliente = new System.Windows.Forms.ComboBox();
            this.bt_retirarCores = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.cbFilial = new System.Windows.Forms.ComboBox();
            this.data_inicial = new System.Windows.Forms.DateTimePicker();
            this.bt_expandir = new System.Windows.Forms.Button();
            this.bt_contrair = new System.Windows.Forms.Button();
            this.BtImprimir_1 = new System.Windows.Forms.Button();
            this.BtExportarExcel_1 = new System.Windows.Forms.Button();
            this.BtGerarConsulta_1 = new System.Windows.Forms.Button();
            this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
            this.colorDialog1 = new System.Windows.Forms.ColorDialog();
            this.c1DockingTab1 = new C1.Win.C1Command.C1DockingTab();
            this.GuiaFolha = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGrade = new System.Windows.Forms.Panel();
            this.DicaRelatorio = new System.Windows.Forms.ToolTip(this.components);
            this.painelParametros.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).BeginInit();
            this.c1DockingTab1.SuspendLayout();
            this.GuiaFolha.SuspendLayout();
            this.SuspendLayout();
            // 
            // painelParametros
            // 
            this.painelParametros.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.painelParametros.BackColor = System.Drawing.Color.White;
            this.painelParametros.Controls.Add(this.label4);
            this.painelParametros.Controls.Add(this.cbTipoRel);
            this.painelParametros.Controls.Add(this.label2);
            this.painelParametros.Controls.Add(this.data_final);
            this.painelParametros.Controls.Add(this.tbCliente);
            this.painelParametros.Controls.Add(this.BtGrafico);
            this.painelParametros.Controls.Add(this.LblCliente);
            this.painelParametros.Controls.Add(this.cbCliente);
            this.painelParametros.Controls.Add(this.bt_retirarCores);
            this.painelParametros.Controls.Add(this.label1);
            this.painelParametros.Controls.Add(this.label3);
            this.painelParametros.Controls.Add(this.cbFilial);
            this.painelParametros.Controls.Add(this.data_inicial);
            this.painelParametros.Controls.Add(this.bt_expandir);
            this.painelParametros.Controls.Add(this.bt_contrair);
            this.painelParametros.Controls.Add(this.BtImprimir_1);
            this.painelParametros.Controls.Add(this.BtExportarExcel_1);
            this.painelParametros.Controls.Add(this.BtGerarConsulta_1);
            this.painelParametros.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelParametros.Location = new System.Drawing.Point(0, 0);
            this.painelParametros.Name = "painelParametros";
            this.painelParametros.Size = new System.Drawing.Size(1177, 102);
            this.painelParametros.TabIndex = 21;
            // 
            // label4
            // 
            this.label4.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.label4.AutoSize = true;
            this.label4.BackColor = System.Drawing.Color.White;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.Location = new System.Drawing.Point(53, 65);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(32, 13);
            this.label4.TabIndex = 69;
            this.label4.Text = "Tipo";
            // 
            // cbTipoRel
            // 
            this.cbTipoRel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbTipoRel.FormattingEnabled = true;
            this.cbTipoRel.Location = new System.Drawing.Point(92, 62);
            this.cbTipoRel.Name = "cbTipoRel";
            this.cbTipoRel.Size = new System.Drawing.Size(100, 21);
            this.cbTipoRel.TabIndex = 68;
            // 
            // label2
            // 
            this.label2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label2.AutoSize = true;
            this.label2.BackColor = System.Drawing.Color.White;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(984, 44);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(14, 13);
            this.label2.TabIndex = 67;
            this.label2.Text = "à";
            // 
            // data_final
            // 
            this.data_final.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.data_final.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data_final.Location = new System.Drawing.Point(1008, 39);
            this.data_final.Name = "data_final";
            this.data_final.Size = new System.Drawing.Size(104, 20);
            this.data_final.TabIndex = 66;
            // 
            // tbCliente
            // 
            this.tbCliente.Location = new System.Drawing.Point(92, 36);
            this.tbCliente.Name = "tbCliente";
            this.tbCliente.Size = new System.Drawing.Size(100, 20);
            this.tbCliente.TabIndex = 65;
            this.tbCliente.TextChanged += new System.EventHandler(this.tbCliente_TextChanged);
            // 
            // BtGrafico
            // 
            this.BtGrafico.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtGrafico.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtGrafico.Image = global::My.Resources.Resources.Grafico32x32;
            this.BtGrafico.Location = new System.Drawing.Point(1039, 69);
            this.BtGrafico.Name = "BtGrafico";
            this.BtGrafico.Size = new System.Drawing.Size(44, 29);
            this.BtGrafico.TabIndex = 64;
            this.BtGrafico.UseVisualStyleBackColor = true;
            this.BtGrafico.Click += new System.EventHandler(this.BtGrafico_Click);
            // 
            // LblCliente
            // 
            this.LblCliente.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.LblCliente.AutoSize = true;
            this.LblCliente.BackColor = System.Drawing.Color.White;
            this.LblCliente.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblCliente.Location = new System.Drawing.Point(16, 39);
            this.LblCliente.Name = "LblCliente";
            this.LblCliente.Size = new System.Drawing.Size(73, 13);
            this.LblCliente.TabIndex = 44;
            this.LblCliente.Text = "Funcionário";
            // 
            // cbCliente
            // 
            this.cbCliente.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbCliente.FormattingEnabled = true;
            this.cbCliente.Location = new System.Drawing.Point(198, 36);
            this.cbCliente.Name = "cbCliente";
            this.cbCliente.Size = new System.Drawing.Size(400, 21);
            this.cbCliente.TabIndex = 43;
            // 
            // bt_retirarCores
            // 
            this.bt_retirarCores.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.bt_retirarCores.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bt_retirarCores.Location = new System.Drawing.Point(987, 76);
            this.bt_retirarCores.Name = "bt_retirarCores";
            this.bt_retirarCores.Size = new System.Drawing.Size(53, 23);
            this.bt_retirarCores.TabIndex = 33;
            this.bt_retirarCores.Text = "Cores";
            this.bt_retirarCores.UseVisualStyleBackColor = true;
            this.bt_retirarCores.Click += new System.EventHandler(this.bt_retirarCores_Click);
            // 
            // label1
            // 
            this.label1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.White;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(53, 13);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(33, 13);
            this.label1.TabIndex = 30;
            this.label1.Text = "Filial";
            // 
            // label3
            // 
            this.label3.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label3.AutoSize = true;
            this.label3.BackColor = System.Drawing.Color.White;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(743, 44);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(119, 13);
            this.label3.TabIndex = 28;
            this.label3.Text = "Período de emissão";
            // 
            // cbFilial
            // 
            this.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbFilial.FormattingEnabled = true;
            this.cbFilial.Location = new System.Drawing.Point(92, 9);
            this.cbFilial.Name = "cbFilial";
            this.cbFilial.Size = new System.Drawing.Size(212, 21);
            this.cbFilial.TabIndex = 25;
            // 
            // data_inicial
            // 
            this.data_inicial.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.data_inicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data_inicial.Location = new System.Drawing.Point(868, 39);
            this.data_inicial.Name = "data_inicial";
            this.data_inicial.Size = new System.Drawing.Size(104, 20);
            this.data_inicial.TabIndex = 26;
            // 
            // bt_expandir
            // 
            this.bt_expandir.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.bt_expandir.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bt_expandir.Location = new System.Drawing.Point(921, 76);
            this.bt_expandir.Name = "bt_expandir";
            this.bt_expandir.Size = new System.Drawing.Size(64, 23);
            this.bt_expandir.TabIndex = 24;
            this.bt_expandir.Text = "Expandir";
            this.bt_expandir.UseVisualStyleBackColor = true;
            this.bt_expandir.Click += new System.EventHandler(this.bt_expandir_Click);
            // 
            // bt_contrair
            // 
            this.bt_contrair.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.bt_contrair.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bt_contrair.Location = new System.Drawing.Point(855, 76);
            this.bt_contrair.Name = "bt_contrair";
            this.bt_contrair.Size = new System.Drawing.Size(64, 23);
            this.bt_contrair.TabIndex = 23;
            this.bt_contrair.Text = "Contrair";
            this.bt_contrair.UseVisualStyleBackColor = true;
            this.bt_contrair.Click += new System.EventHandler(this.bt_contrair_Click);
            // 
            // BtImprimir_1
            // 
            this.BtImprimir_1.AllowDrop = true;
            this.BtImprimir_1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtImprimir_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtImprimir_1.Image = ((System.Drawing.Image)(resources.GetObject("BtImprimir_1.Image")));
            this.BtImprimir_1.Location = new System.Drawing.Point(1129, 69);
            this.BtImprimir_1.Name = "BtImprimir_1";
            this.BtImprimir_1.Size = new System.Drawing.Size(44, 29);
            this.BtImprimir_1.TabIndex = 22;
            this.BtImprimir_1.UseVisualStyleBackColor = true;
            this.BtImprimir_1.Click += new System.EventHandler(this.BtImprimir_1_Click);
            // 
            // BtExportarExcel_1
            // 
            this.BtExportarExcel_1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtExportarExcel_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtExportarExcel_1.Image = ((System.Drawing.Image)(resources.GetObject("BtExportarExcel_1.Image")));
            this.BtExportarExcel_1.Location = new System.Drawing.Point(1084, 69);
            this.BtExportarExcel_1.Name = "BtExportarExcel_1";
            this.BtExportarExcel_1.Size = new System.Drawing.Size(44, 29);
            this.BtExportarExcel_1.TabIndex = 17;
            this.DicaRelatorio.SetToolTip(this.BtExportarExcel_1, "Exportar a planilha selecionada para o excel");
            this.BtExportarExcel_1.UseVisualStyleBackColor = true;
            this.BtExportarExcel_1.Click += new System.EventHandler(this.BtExportarExcel_1_Click);
            // 
            // BtGerarConsulta_1
            // 
            this.BtGerarConsulta_1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtGerarConsulta_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtGerarConsulta_1.Location = new System.Drawing.Point(744, 76);
            this.BtGerarConsulta_1.Name = "BtGerarConsulta_1";
            this.BtGerarConsulta_1.Size = new System.Drawing.Size(109, 23);
            this.BtGerarConsulta_1.TabIndex = 16;
            this.BtGerarConsulta_1.Text = "Gerar Consulta";
            this.BtGerarConsulta_1.UseVisualStyleBackColor = true;
            this.BtGerarConsulta_1.Click += new System.EventHandler(this.BtGerarConsulta_1_Click);
            // 
            // c1DockingTab1
            // 
            this.c1DockingTab1.Controls.Add(this.GuiaFolha);
            this.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.c1DockingTab1.Indent = 0;
            this.c1DockingTab1.Location = new System.Drawing.Point(0, 102);
            this.c1DockingTab1.MultiLine = true;
            this.c1DockingTab1.Name = "c1DockingTab1";
            this.c1DockingTab1.SelectedIndex = 10;
            this.c1DockingTab1.Size = new System.Drawing.Size(1177, 447);
            this.c1DockingTab1.TabIndex = 23;
            this.c1DockingTab1.TabsSpacing = 5;
            this.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007;
            this.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Blue;
            this.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue;
            // 
            // GuiaFolha
            // 
            this.GuiaFolha.Controls.Add(this.painelGrade);
            this.GuiaFolha.Location = new System.Drawing.Point(1, 24);
            this.GuiaFolha.Name = "GuiaFolha";
            this.GuiaFolha.Size = new System.Drawing.Size(1175, 422);
            this.GuiaFolha.TabIndex = 22;
            this.GuiaFolha.Text = "Análise das Folhas de Pagamento";
            // 
            // painelGrade
            // 
            this.painelGrade.BackColor = System.Drawing.Color.White;
            this.painelGrade.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGrade.Location = new System.Drawing.Point(0, 0);
            this.painelGrade.Name = "painelGrade";
            this.painelGrade.Size = new System.Drawing.Size(1175, 422);
            this.painelGrade.TabIndex = 22;
            // 
            // DicaRelatorio
            // 
            this.DicaRelatorio.IsBalloon = true;
            this.DicaRelatorio.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info;
            this.DicaRelatorio.ToolTipTitle = "Dica";
            // 
            // FormRelatFolhaPagtoArvore
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1177, 549);
            this.Controls.Add(this.c1DockingTab1);
            this.Controls.Add(this.painelParametros);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormRelatFolhaPagtoArvore";
            this.Text = "Relatório Folha de Pagamento por Funcionário";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FormRelatFolhaPagtoArvore_Load);
            this.painelParametros.ResumeLayout(false);
            this.painelParametros.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).EndInit();
            this.c1DockingTab1.ResumeLayout(false);
            this.GuiaFolha.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
