namespace Belvebex.View
{
    partial class FormRelatPedidoOP
    {
        /// <summary>
        /// Variável de designer necessária.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Limpar os recursos que estão sendo usados.
        /// </summary>
        /// <param name="disposing">true se for necessário descartar os recursos gerenciados; caso contrário, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Código gerado pelo Windows Form Designer

        /// <summary>
        /// Método necessário para suporte ao Designer - não modifique 
        /// o conteúdo deste método com o editor de código.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn1 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn2 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn3 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn4 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn5 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn6 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn7 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn8 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn9 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn10 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn11 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn12 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn13 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn14 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn15 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn16 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn17 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn18 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn19 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn20 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn21 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormRelatPedidoOP));
            this.painelCabecalho = new System.Windows.Forms.Panel();
            this.label4 = new System.Windows.Forms.Label();
            this.cbSituacao = new System.Windows.Forms.ComboBox();
            this.label1 = new System.Windows.Forms.Label();
            this.cbFilial = new System.Windows.Forms.ComboBox();
            this.label2 = new System.Windows.Forms.Label();
            this.txtProgramacao = new C1.Win.C1Input.C1TextBox();
            this.label3 = new System.Windows.Forms.Label();
            this.LblProduto = new System.Windows.Forms.Label();
            this.data_final = new System.Windows.Forms.DateTimePicker();
            this.BtConsultar = new C1.Win.C1Input.C1Button();
            this.data_inicial = new System.Windows.Forms.DateTimePicker();
            this.radGroupBox1 = new Telerik.WinControls.UI.RadGroupBox();
            this.btnPrint = new C1.Win.C1Input.C1Button();
            this.btnExcel = new C1.Win.C1Input.C1Button();
            this.radGridPedido = new Telerik.WinControls.UI.RadGridView();
            this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
            this.listImage = new System.Windows.Forms.ImageList(this.components);
            this.painelCabecalho.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtProgramacao)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGroupBox1)).BeginInit();
            this.radGroupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.radGridPedido)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridPedido.MasterTemplate)).BeginInit();
            this.SuspendLayout();
            // 
            // painelCabecalho
            // 
            this.painelCabecalho.BackColor = System.Drawing.Color.White;
            this.painelCabecalho.Controls.Add(this.label4);
            this.painelCabecalho.Controls.Add(this.cbSituacao);
            this.painelCabecalho.Controls.Add(this.label1);
            this.painelCabecalho.Controls.Add(this.cbFilial);
            this.painelCabecalho.Controls.Add(this.label2);
            this.painelCabecalho.Controls.Add(this.txtProgramacao);
            this.painelCabecalho.Controls.Add(this.label3);
            this.painelCabecalho.Controls.Add(this.LblProduto);
            this.painelCabecalho.Controls.Add(this.data_final);
            this.painelCabecalho.Controls.Add(this.BtConsultar);
            this.painelCabecalho.Controls.Add(this.data_inicial);
            this.painelCabecalho.Controls.Add(this.radGroupBox1);
            this.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelCabecalho.Location = new System.Drawing.Point(0, 0);
            this.painelCabecalho.Name = "painelCabecalho";
            this.painelCabecalho.Size = new System.Drawing.Size(1451, 78);
            this.painelCabecalho.TabIndex = 1;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.BackColor = System.Drawing.Color.White;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.Location = new System.Drawing.Point(543, 15);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(49, 13);
            this.label4.TabIndex = 197;
            this.label4.Text = "Situação";
            // 
            // cbSituacao
            // 
            this.cbSituacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbSituacao.FormattingEnabled = true;
            this.cbSituacao.Location = new System.Drawing.Point(598, 12);
            this.cbSituacao.Name = "cbSituacao";
            this.cbSituacao.Size = new System.Drawing.Size(169, 21);
            this.cbSituacao.TabIndex = 196;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.White;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(98, 15);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(27, 13);
            this.label1.TabIndex = 194;
            this.label1.Text = "Filial";
            // 
            // cbFilial
            // 
            this.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbFilial.FormattingEnabled = true;
            this.cbFilial.Location = new System.Drawing.Point(131, 12);
            this.cbFilial.Name = "cbFilial";
            this.cbFilial.Size = new System.Drawing.Size(391, 21);
            this.cbFilial.TabIndex = 193;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.BackColor = System.Drawing.Color.White;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(242, 42);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(14, 13);
            this.label2.TabIndex = 33;
            this.label2.Text = "à";
            // 
            // txtProgramacao
            // 
            this.txtProgramacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtProgramacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.txtProgramacao.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtProgramacao.Location = new System.Drawing.Point(598, 39);
            this.txtProgramacao.MaxLength = 10;
            this.txtProgramacao.Name = "txtProgramacao";
            this.txtProgramacao.Size = new System.Drawing.Size(84, 18);
            this.txtProgramacao.TabIndex = 190;
            this.txtProgramacao.Tag = null;
            this.txtProgramacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtProgramacao.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
            this.txtProgramacao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.BackColor = System.Drawing.Color.White;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(24, 42);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(101, 13);
            this.label3.TabIndex = 32;
            this.label3.Text = "Período de emissão";
            // 
            // LblProduto
            // 
            this.LblProduto.AutoSize = true;
            this.LblProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblProduto.Location = new System.Drawing.Point(522, 42);
            this.LblProduto.Name = "LblProduto";
            this.LblProduto.Size = new System.Drawing.Size(70, 13);
            this.LblProduto.TabIndex = 191;
            this.LblProduto.Text = "Programação";
            // 
            // data_final
            // 
            this.data_final.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data_final.Location = new System.Drawing.Point(263, 39);
            this.data_final.Name = "data_final";
            this.data_final.Size = new System.Drawing.Size(104, 20);
            this.data_final.TabIndex = 31;
            // 
            // BtConsultar
            // 
            this.BtConsultar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtConsultar.Location = new System.Drawing.Point(1108, 32);
            this.BtConsultar.Name = "BtConsultar";
            this.BtConsultar.Size = new System.Drawing.Size(98, 38);
            this.BtConsultar.TabIndex = 3;
            this.BtConsultar.Text = "Consultar";
            this.BtConsultar.UseVisualStyleBackColor = true;
            this.BtConsultar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
            this.BtConsultar.Click += new System.EventHandler(this.BtConsultar_Click);
            // 
            // data_inicial
            // 
            this.data_inicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data_inicial.Location = new System.Drawing.Point(131, 39);
            this.data_inicial.Name = "data_inicial";
            this.data_inicial.Size = new System.Drawing.Size(104, 20);
            this.data_inicial.TabIndex = 30;
            // 
            // radGroupBox1
            // 
            this.radGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this.radGroupBox1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.radGroupBox1.Controls.Add(this.btnPrint);
            this.radGroupBox1.Controls.Add(this.btnExcel);
            this.radGroupBox1.HeaderText = "Pedidos";
            this.radGroupBox1.Location = new System.Drawing.Point(1212, 8);
            this.radGroupBox1.Name = "radGroupBox1";
            this.radGroupBox1.Size = new System.Drawing.Size(121, 67);
            this.radGroupBox1.TabIndex = 192;
            this.radGroupBox1.Text = "Pedidos";
            // 
            // btnPrint
            // 
            this.btnPrint.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnPrint.Image = global::My.Resources.Resources.printer1_1_;
            this.btnPrint.Location = new System.Drawing.Point(68, 24);
            this.btnPrint.Name = "btnPrint";
            this.btnPrint.Size = new System.Drawing.Size(39, 38);
            this.btnPrint.TabIndex = 173;
            this.btnPrint.UseVisualStyleBackColor = true;
            this.btnPrint.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
            this.btnPrint.Click += new System.EventHandler(this.btnPrint_Click);
            // 
            // btnExcel
            // 
            this.btnExcel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnExcel.Image = global::My.Resources.Resources.office2007__12_;
            this.btnExcel.Location = new System.Drawing.Point(14, 24);
            this.btnExcel.Name = "btnExcel";
            this.btnExcel.Size = new System.Drawing.Size(39, 38);
            this.btnExcel.TabIndex = 171;
            this.btnExcel.UseVisualStyleBackColor = true;
            this.btnExcel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
            this.btnExcel.Click += new System.EventHandler(this.btnExcel_Click);
            // 
            // radGridPedido
            // 
            this.radGridPedido.BackColor = System.Drawing.SystemColors.Control;
            this.radGridPedido.Cursor = System.Windows.Forms.Cursors.Default;
            this.radGridPedido.Dock = System.Windows.Forms.DockStyle.Fill;
            this.radGridPedido.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.radGridPedido.ForeColor = System.Drawing.SystemColors.ControlText;
            this.radGridPedido.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.radGridPedido.Location = new System.Drawing.Point(0, 78);
            this.radGridPedido.Margin = new System.Windows.Forms.Padding(2);
            // 
            // 
            // 
            this.radGridPedido.MasterTemplate.AllowAddNewRow = false;
            this.radGridPedido.MasterTemplate.AutoGenerateColumns = false;
            gridViewTextBoxColumn1.EnableExpressionEditor = false;
            gridViewTextBoxColumn1.HeaderText = "Pedido";
            gridViewTextBoxColumn1.Name = "column1";
            gridViewTextBoxColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn1.Width = 89;
            gridViewTextBoxColumn2.EnableExpressionEditor = false;
            gridViewTextBoxColumn2.HeaderText = "Cliente";
            gridViewTextBoxColumn2.Name = "column2";
            gridViewTextBoxColumn2.Width = 249;
            gridViewTextBoxColumn3.EnableExpressionEditor = false;
            gridViewTextBoxColumn3.HeaderText = "Emissão";
            gridViewTextBoxColumn3.Name = "column3";
            gridViewTextBoxColumn3.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn3.Width = 83;
            gridViewTextBoxColumn4.EnableExpressionEditor = false;
            gridViewTextBoxColumn4.HeaderText = "Situação";
            gridViewTextBoxColumn4.Name = "column21";
            gridViewTextBoxColumn4.Width = 120;
            gridViewTextBoxColumn5.EnableExpressionEditor = false;
            gridViewTextBoxColumn5.HeaderText = "Transportadora";
            gridViewTextBoxColumn5.Name = "column4";
            gridViewTextBoxColumn5.Width = 221;
            gridViewTextBoxColumn6.EnableExpressionEditor = false;
            gridViewTextBoxColumn6.HeaderText = "Programação";
            gridViewTextBoxColumn6.Name = "column5";
            gridViewTextBoxColumn6.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn6.Width = 84;
            gridViewTextBoxColumn7.EnableExpressionEditor = false;
            gridViewTextBoxColumn7.HeaderText = "Inicio Produção";
            gridViewTextBoxColumn7.Name = "column6";
            gridViewTextBoxColumn7.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn7.Width = 87;
            gridViewTextBoxColumn8.EnableExpressionEditor = false;
            gridViewTextBoxColumn8.HeaderText = "Previsão Coleta";
            gridViewTextBoxColumn8.Name = "column7";
            gridViewTextBoxColumn8.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn8.Width = 89;
            gridViewTextBoxColumn9.EnableExpressionEditor = false;
            gridViewTextBoxColumn9.HeaderText = "Data Coleta";
            gridViewTextBoxColumn9.Name = "column8";
            gridViewTextBoxColumn9.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn9.Width = 80;
            gridViewTextBoxColumn10.EnableExpressionEditor = false;
            gridViewTextBoxColumn10.HeaderText = "Valor Frete";
            gridViewTextBoxColumn10.Name = "column9";
            gridViewTextBoxColumn10.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn10.Width = 82;
            gridViewTextBoxColumn11.EnableExpressionEditor = false;
            gridViewTextBoxColumn11.HeaderText = "Produto";
            gridViewTextBoxColumn11.Name = "column10";
            gridViewTextBoxColumn11.Width = 77;
            gridViewTextBoxColumn12.EnableExpressionEditor = false;
            gridViewTextBoxColumn12.HeaderText = "Desc Produto";
            gridViewTextBoxColumn12.Name = "column11";
            gridViewTextBoxColumn12.Width = 214;
            gridViewTextBoxColumn13.EnableExpressionEditor = false;
            gridViewTextBoxColumn13.HeaderText = "Material";
            gridViewTextBoxColumn13.Name = "column12";
            gridViewTextBoxColumn13.Width = 102;
            gridViewTextBoxColumn14.EnableExpressionEditor = false;
            gridViewTextBoxColumn14.HeaderText = "Cor";
            gridViewTextBoxColumn14.Name = "column13";
            gridViewTextBoxColumn14.Width = 100;
            gridViewTextBoxColumn15.EnableExpressionEditor = false;
            gridViewTextBoxColumn15.HeaderText = "Formato";
            gridViewTextBoxColumn15.Name = "column14";
            gridViewTextBoxColumn15.Width = 213;
            gridViewTextBoxColumn16.EnableExpressionEditor = false;
            gridViewTextBoxColumn16.HeaderText = "Qtde";
            gridViewTextBoxColumn16.Name = "column15";
            gridViewTextBoxColumn16.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn16.Width = 80;
            gridViewTextBoxColumn17.EnableExpressionEditor = false;
            gridViewTextBoxColumn17.HeaderText = "Unidade";
            gridViewTextBoxColumn17.Name = "column16";
            gridViewTextBoxColumn17.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn17.Width = 63;
            gridViewTextBoxColumn18.EnableExpressionEditor = false;
            gridViewTextBoxColumn18.HeaderText = "OP";
            gridViewTextBoxColumn18.Name = "column17";
            gridViewTextBoxColumn18.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn18.Width = 93;
            gridViewTextBoxColumn19.EnableExpressionEditor = false;
            gridViewTextBoxColumn19.HeaderText = "OBS Produto";
            gridViewTextBoxColumn19.Name = "column18";
            gridViewTextBoxColumn19.Width = 150;
            gridViewTextBoxColumn20.EnableExpressionEditor = false;
            gridViewTextBoxColumn20.HeaderText = "OBS Pedido";
            gridViewTextBoxColumn20.Name = "column19";
            gridViewTextBoxColumn20.Width = 150;
            gridViewTextBoxColumn21.EnableExpressionEditor = false;
            gridViewTextBoxColumn21.HeaderText = "OBS Frete";
            gridViewTextBoxColumn21.Name = "column20";
            gridViewTextBoxColumn21.Width = 150;
            this.radGridPedido.MasterTemplate.Columns.AddRange(new Telerik.WinControls.UI.GridViewDataColumn[] {
            gridViewTextBoxColumn1,
            gridViewTextBoxColumn2,
            gridViewTextBoxColumn3,
            gridViewTextBoxColumn4,
            gridViewTextBoxColumn5,
            gridViewTextBoxColumn6,
            gridViewTextBoxColumn7,
            gridViewTextBoxColumn8,
            gridViewTextBoxColumn9,
            gridViewTextBoxColumn10,
            gridViewTextBoxColumn11,
            gridViewTextBoxColumn12,
            gridViewTextBoxColumn13,
            gridViewTextBoxColumn14,
            gridViewTextBoxColumn15,
            gridViewTextBoxColumn16,
            gridViewTextBoxColumn17,
            gridViewTextBoxColumn18,
            gridViewTextBoxColumn19,
            gridViewTextBoxColumn20,
            gridViewTextBoxColumn21});
            this.radGridPedido.MasterTemplate.EnableFiltering = true;
            this.radGridPedido.Name = "radGridPedido";
            this.radGridPedido.ReadOnly = true;
            this.radGridPedido.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.radGridPedido.Size = new System.Drawing.Size(1451, 738);
            this.radGridPedido.TabIndex = 2;
            this.radGridPedido.Text = "radGridView1";
            // 
            // listImage
            // 
            this.listImage.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("listImage.ImageStream")));
            this.listImage.TransparentColor = System.Drawing.Color.Transparent;
            this.listImage.Images.SetKeyName(0, "btnPrint.jpg");
            this.listImage.Images.SetKeyName(1, "647708-excel-128.png");
            // 
            // FormRelatPedidoOP
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1451, 816);
            this.Controls.Add(this.radGridPedido);
            this.Controls.Add(this.painelCabecalho);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormRelatPedidoOP";
            this.Text = "FormRelatPedidoOP";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FormRelatPedidoOP_Load);
            this.painelCabecalho.ResumeLayout(false);
            this.painelCabecalho.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtProgramacao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGroupBox1)).EndInit();
            this.radGroupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.radGridPedido.MasterTemplate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridPedido)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
        private System.Windows.Forms.Panel painelCabecalho;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.ComboBox cbSituacao;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.ComboBox cbFilial;
        private System.Windows.Forms.Label label2;
        private C1.Win.C1Input.C1TextBox txtProgramacao;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label LblProduto;
        private System.Windows.Forms.DateTimePicker data_final;
        private C1.Win.C1Input.C1Button BtConsultar;
        private System.Windows.Forms.DateTimePicker data_inicial;
        private Telerik.WinControls.UI.RadGroupBox radGroupBox1;
        private C1.Win.C1Input.C1Button btnPrint;
        private C1.Win.C1Input.C1Button btnExcel;
        private Telerik.WinControls.UI.RadGridView radGridPedido;
        private System.Windows.Forms.SaveFileDialog DialogoBox;
        private System.Windows.Forms.ImageList listImage;
    }
}
