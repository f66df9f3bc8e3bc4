namespace Belvebex.View
{
    partial class FormRelatEstoque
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
        System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormRelatEstoque));
        this.painelCabecalho = new System.Windows.Forms.Panel();
        this.cbLocal = new C1.Win.C1List.C1Combo();
        this.label1 = new System.Windows.Forms.Label();
        this.tbProduto = new System.Windows.Forms.TextBox();
        this.c1Button3 = new C1.Win.C1Input.C1Button();
        this.c1Button1 = new C1.Win.C1Input.C1Button();
        this.cbEstoque = new C1.Win.C1List.C1Combo();
        this.LblEstoque = new System.Windows.Forms.Label();
        this.BtConsultar = new C1.Win.C1Input.C1Button();
        this.cbProduto = new C1.Win.C1List.C1Combo();
        this.LblProduto = new System.Windows.Forms.Label();
        this.cbFilial = new C1.Win.C1List.C1Combo();
        this.LblFilial = new System.Windows.Forms.Label();
        this.radGridCfop = new Telerik.WinControls.UI.RadGridView();
        this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
        this.cbEstoqueNegativo = new C1.Win.C1List.C1Combo();
        this.LblEstoqueNegativo = new System.Windows.Forms.Label();
        this.painelCabecalho.SuspendLayout();
        ((System.ComponentModel.ISupportInitialize)(this.cbLocal)).BeginInit();
        ((System.ComponentModel.ISupportInitialize)(this.cbEstoque)).BeginInit();
        ((System.ComponentModel.ISupportInitialize)(this.cbProduto)).BeginInit();
        ((System.ComponentModel.ISupportInitialize)(this.cbFilial)).BeginInit();
        ((System.ComponentModel.ISupportInitialize)(this.radGridCfop)).BeginInit();
        ((System.ComponentModel.ISupportInitialize)(this.radGridCfop.MasterTemplate)).BeginInit();
        ((System.ComponentModel.ISupportInitialize)(this.cbEstoqueNegativo)).BeginInit();
        this.SuspendLayout();
        // 
        // painelCabecalho
        // 
        this.painelCabecalho.BackColor = System.Drawing.Color.White;
        this.painelCabecalho.Controls.Add(this.cbEstoqueNegativo);
        this.painelCabecalho.Controls.Add(this.LblEstoqueNegativo);
        this.painelCabecalho.Controls.Add(this.cbLocal);
        this.painelCabecalho.Controls.Add(this.label1);
        this.painelCabecalho.Controls.Add(this.tbProduto);
        this.painelCabecalho.Controls.Add(this.c1Button3);
        this.painelCabecalho.Controls.Add(this.c1Button1);
        this.painelCabecalho.Controls.Add(this.cbEstoque);
        this.painelCabecalho.Controls.Add(this.LblEstoque);
        this.painelCabecalho.Controls.Add(this.BtConsultar);
        this.painelCabecalho.Controls.Add(this.cbProduto);
        this.painelCabecalho.Controls.Add(this.LblProduto);
        this.painelCabecalho.Controls.Add(this.cbFilial);
        this.painelCabecalho.Controls.Add(this.LblFilial);
        this.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top;
        this.painelCabecalho.Location = new System.Drawing.Point(0, 0);
        this.painelCabecalho.Name = "painelCabecalho";
        this.painelCabecalho.Size = new System.Drawing.Size(1261, 94);
        this.painelCabecalho.TabIndex = 1;
        // 
        // cbLocal
        // 
        this.cbLocal.AddItemSeparator = ';';
        this.cbLocal.AutoCompletion = true;
        this.cbLocal.AutoDropDown = true;
        this.cbLocal.AutoSelect = true;
        this.cbLocal.AutoSize = false;
        this.cbLocal.Caption = "";
        this.cbLocal.CaptionHeight = 14;
        this.cbLocal.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
        this.cbLocal.ColumnCaptionHeight = 14;
        this.cbLocal.ColumnFooterHeight = 14;
        // 
        // 
        // 
        this.cbLocal.ContentHeight = 13;
        this.cbLocal.DeadAreaBackColor = System.Drawing.Color.Empty;
        this.cbLocal.EditorBackColor = System.Drawing.SystemColors.Window;
        this.cbLocal.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
        this.cbLocal.EditorForeColor = System.Drawing.SystemColors.WindowText;
        this.cbLocal.EditorHeight = 13;
        this.cbLocal.Images.Add(((System.Drawing.Image)(resources.GetObject("cbLocal.Images"))));
        this.cbLocal.ItemHeight = 15;
        this.cbLocal.Location = new System.Drawing.Point(143, 40);
        this.cbLocal.MatchEntryTimeout = ((long)(2000));
        this.cbLocal.MaxDropDownItems = ((short)(5));
        this.cbLocal.MaxLength = 32767;
        this.cbLocal.MouseCursor = System.Windows.Forms.Cursors.Default;
        this.cbLocal.Name = "cbLocal";
        this.cbLocal.RowDivider.Color = System.Drawing.Color.DarkGray;
        this.cbLocal.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
        this.cbLocal.RowSubDividerColor = System.Drawing.Color.DarkGray;
        this.cbLocal.Size = new System.Drawing.Size(339, 19);
        this.cbLocal.TabIndex = 188;
        // 
        // 
        // 
        this.cbLocal.Tag = null;
        this.cbLocal.PropBag = "<?xml version=\"1.0\"?><Component xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instan" +
    "ce\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\" GroupsHeight=\"0\"><Height>15</He" +
    "ight></Component>";
        this.cbLocal.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Silver;
        // 
        // label1
        // 
        this.label1.AutoSize = true;
        this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
        this.label1.Location = new System.Drawing.Point(104, 45);
        this.label1.Name = "label1";
        this.label1.Size = new System.Drawing.Size(33, 13);
        this.label1.TabIndex = 189;
        this.label1.Text = "Local";
        // 
        // tbProduto
        // 
        this.tbProduto.Location = new System.Drawing.Point(573, 14);
        this.tbProduto.Name = "tbProduto";
        this.tbProduto.Size = new System.Drawing.Size(69, 20);
        this.tbProduto.TabIndex = 187;
        this.tbProduto.TextChanged += new System.EventHandler(this.tbProduto_TextChanged);
        // 
        // c1Button3
        // 
        this.c1Button3.Image = global::My.Resources.Resources.printer1_1_;
        this.c1Button3.Location = new System.Drawing.Point(980, 45);
        this.c1Button3.Name = "c1Button3";
        this.c1Button3.Size = new System.Drawing.Size(44, 37);
        this.c1Button3.TabIndex = 186;
        this.c1Button3.UseVisualStyleBackColor = true;
        this.c1Button3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007;
        this.c1Button3.Click += new System.EventHandler(this.c1Button3_Click);
        // 
        // c1Button1
        // 
        this.c1Button1.Image = global::My.Resources.Resources.office2007__12_;
        this.c1Button1.Location = new System.Drawing.Point(926, 45);
        this.c1Button1.Name = "c1Button1";
        this.c1Button1.Size = new System.Drawing.Size(48, 37);
        this.c1Button1.TabIndex = 171;
        this.c1Button1.UseVisualStyleBackColor = true;
        this.c1Button1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007;
        this.c1Button1.Click += new System.EventHandler(this.c1Button1_Click);
        // 
        // cbEstoque
        // 
        this.cbEstoque.AddItemSeparator = ';';
        this.cbEstoque.AutoCompletion = true;
        this.cbEstoque.AutoDropDown = true;
        this.cbEstoque.AutoSelect = true;
        this.cbEstoque.AutoSize = false;
        this.cbEstoque.Caption = "";
        this.cbEstoque.CaptionHeight = 14;
        this.cbEstoque.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
        this.cbEstoque.ColumnCaptionHeight = 14;
        this.cbEstoque.ColumnFooterHeight = 14;
        // 
        // 
        // 
        this.cbEstoque.ContentHeight = 13;
        this.cbEstoque.DeadAreaBackColor = System.Drawing.Color.Empty;
        this.cbEstoque.EditorBackColor = System.Drawing.SystemColors.Window;
        this.cbEstoque.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
        this.cbEstoque.EditorForeColor = System.Drawing.SystemColors.WindowText;
        this.cbEstoque.EditorHeight = 13;
        this.cbEstoque.Images.Add(((System.Drawing.Image)(resources.GetObject("cbEstoque.Images"))));
        this.cbEstoque.ItemHeight = 15;
        this.cbEstoque.Location = new System.Drawing.Point(573, 40);
        this.cbEstoque.MatchEntryTimeout = ((long)(2000));
        this.cbEstoque.MaxDropDownItems = ((short)(5));
        this.cbEstoque.MaxLength = 32767;
        this.cbEstoque.MouseCursor = System.Windows.Forms.Cursors.Default;
        this.cbEstoque.Name = "cbEstoque";
        this.cbEstoque.RowDivider.Color = System.Drawing.Color.DarkGray;
        this.cbEstoque.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
        this.cbEstoque.RowSubDividerColor = System.Drawing.Color.DarkGray;
        this.cbEstoque.Size = new System.Drawing.Size(347, 19);
        this.cbEstoque.TabIndex = 4;
        // 
        // 
        // 
        this.cbEstoque.Tag = null;
        this.cbEstoque.PropBag = "<?xml version=\"1.0\"?><Component xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instan" +
    "ce\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\" GroupsHeight=\"0\"><Height>15</He" +
    "ight></Component>";
        this.cbEstoque.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Silver;
        // 
        // LblEstoque
        // 
        this.LblEstoque.AutoSize = true;
        this.LblEstoque.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
        this.LblEstoque.Location = new System.Drawing.Point(521, 45);
        this.LblEstoque.Name = "LblEstoque";
        this.LblEstoque.Size = new System.Drawing.Size(46, 13);
        this.LblEstoque.TabIndex = 166;
        this.LblEstoque.Text = "Estoque";
        // 
        // BtConsultar
        // 
        this.BtConsultar.Location = new System.Drawing.Point(926, 14);
        this.BtConsultar.Name = "BtConsultar";
        this.BtConsultar.Size = new System.Drawing.Size(98, 25);
        this.BtConsultar.TabIndex = 3;
        this.BtConsultar.Text = "Consultar";
        this.BtConsultar.UseVisualStyleBackColor = true;
        this.BtConsultar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007;
        this.BtConsultar.Click += new System.EventHandler(this.BtConsultar_Click);
        // 
        // cbProduto
        // 
        this.cbProduto.AddItemSeparator = ';';
        this.cbProduto.AutoCompletion = true;
        this.cbProduto.AutoDropDown = true;
        this.cbProduto.AutoSelect = true;
        this.cbProduto.AutoSize = false;
        this.cbProduto.Caption = "";
        this.cbProduto.CaptionHeight = 14;
        this.cbProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
        this.cbProduto.ColumnCaptionHeight = 14;
        this.cbProduto.ColumnFooterHeight = 14;
        // 
        // 
        // 
        this.cbProduto.ContentHeight = 13;
        this.cbProduto.DeadAreaBackColor = System.Drawing.Color.Empty;
        this.cbProduto.EditorBackColor = System.Drawing.SystemColors.Window;
        this.cbProduto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
        this.cbProduto.EditorForeColor = System.Drawing.SystemColors.WindowText;
        this.cbProduto.EditorHeight = 13;
        this.cbProduto.Images.Add(((System.Drawing.Image)(resources.GetObject("cbProduto.Images"))));
        this.cbProduto.ItemHeight = 15;
        this.cbProduto.Location = new System.Drawing.Point(648, 15);
        this.cbProduto.MatchEntryTimeout = ((long)(2000));
        this.cbProduto.MaxDropDownItems = ((short)(5));
        this.cbProduto.MaxLength = 32767;
        this.cbProduto.MouseCursor = System.Windows.Forms.Cursors.Default;
        this.cbProduto.Name = "cbProduto";
        this.cbProduto.RowDivider.Color = System.Drawing.Color.DarkGray;
        this.cbProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
        this.cbProduto.RowSubDividerColor = System.Drawing.Color.DarkGray;
        this.cbProduto.Size = new System.Drawing.Size(272, 19);
        this.cbProduto.TabIndex = 1;
        // 
        // 
        // 
        this.cbProduto.Tag = null;
        this.cbProduto.PropBag = "<?xml version=\"1.0\"?><Component xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instan" +
    "ce\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\" GroupsHeight=\"0\"><Height>15</He" +
    "ight></Component>";
        this.cbProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Silver;
        // 
        // LblProduto
        // 
        this.LblProduto.AutoSize = true;
        this.LblProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
        this.LblProduto.Location = new System.Drawing.Point(523, 20);
        this.LblProduto.Name = "LblProduto";
        this.LblProduto.Size = new System.Drawing.Size(44, 13);
        this.LblProduto.TabIndex = 161;
        this.LblProduto.Text = "Produto";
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
        // 
        // 
        // 
        this.cbFilial.ContentHeight = 13;
        this.cbFilial.DeadAreaBackColor = System.Drawing.Color.Empty;
        this.cbFilial.EditorBackColor = System.Drawing.SystemColors.Window;
        this.cbFilial.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
        this.cbFilial.EditorForeColor = System.Drawing.SystemColors.WindowText;
        this.cbFilial.EditorHeight = 13;
        this.cbFilial.Images.Add(((System.Drawing.Image)(resources.GetObject("cbFilial.Images"))));
        this.cbFilial.ItemHeight = 15;
        this.cbFilial.Location = new System.Drawing.Point(143, 14);
        this.cbFilial.MatchEntryTimeout = ((long)(2000));
        this.cbFilial.MaxDropDownItems = ((short)(5));
        this.cbFilial.MaxLength = 32767;
        this.cbFilial.MouseCursor = System.Windows.Forms.Cursors.Default;
        this.cbFilial.Name = "cbFilial";
        this.cbFilial.RowDivider.Color = System.Drawing.Color.DarkGray;
        this.cbFilial.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
        this.cbFilial.RowSubDividerColor = System.Drawing.Color.DarkGray;
        this.cbFilial.Size = new System.Drawing.Size(339, 19);
        this.cbFilial.TabIndex = 5;
        // 
        // 
        // 
        this.cbFilial.Tag = null;
        this.cbFilial.PropBag = "<?xml version=\"1.0\"?><Component xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instan" +
    "ce\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\" GroupsHeight=\"0\"><Height>15</He" +
    "ight></Component>";
        this.cbFilial.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Silver;
        // 
        // LblFilial
        // 
        this.LblFilial.AutoSize = true;
        this.LblFilial.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
        this.LblFilial.Location = new System.Drawing.Point(93, 17);
        this.LblFilial.Name = "LblFilial";
        this.LblFilial.Size = new System.Drawing.Size(48, 13);
        this.LblFilial.TabIndex = 155;
        this.LblFilial.Text = "Filial/loja";
        // 
        // radGridCfop
        // 
        this.radGridCfop.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
        this.radGridCfop.BackColor = System.Drawing.SystemColors.Control;
        this.radGridCfop.Cursor = System.Windows.Forms.Cursors.Default;
        this.radGridCfop.Font = new System.Drawing.Font("Segoe UI", 8.25F);
        this.radGridCfop.ForeColor = System.Drawing.SystemColors.ControlText;
        this.radGridCfop.ImeMode = System.Windows.Forms.ImeMode.NoControl;
        this.radGridCfop.Location = new System.Drawing.Point(0, 99);
        this.radGridCfop.Margin = new System.Windows.Forms.Padding(2);
        // 
        // radGridCfop
        // 
        this.radGridCfop.MasterTemplate.AllowAddNewRow = false;
        this.radGridCfop.MasterTemplate.AutoGenerateColumns = false;
        gridViewTextBoxColumn1.EnableExpressionEditor = false;
        gridViewTextBoxColumn1.HeaderText = "Produto";
        gridViewTextBoxColumn1.Name = "column34";
        gridViewTextBoxColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
        gridViewTextBoxColumn1.Width = 85;
        gridViewTextBoxColumn2.EnableExpressionEditor = false;
        gridViewTextBoxColumn2.HeaderText = "Descrição";
        gridViewTextBoxColumn2.Name = "column41";
        gridViewTextBoxColumn2.Width = 283;
        gridViewTextBoxColumn3.EnableExpressionEditor = false;
        gridViewTextBoxColumn3.HeaderText = "Complemento";
        gridViewTextBoxColumn3.Name = "column3";
        gridViewTextBoxColumn3.Width = 215;
        gridViewTextBoxColumn4.EnableExpressionEditor = false;
        gridViewTextBoxColumn4.HeaderText = "Marca";
        gridViewTextBoxColumn4.Name = "column9";
        gridViewTextBoxColumn4.Width = 130;
        gridViewTextBoxColumn5.EnableExpressionEditor = false;
        gridViewTextBoxColumn5.HeaderText = "Empresa";
        gridViewTextBoxColumn5.Name = "column13";
        gridViewTextBoxColumn5.Width = 66;
        gridViewTextBoxColumn6.EnableExpressionEditor = false;
        gridViewTextBoxColumn6.HeaderText = "Filial";
        gridViewTextBoxColumn6.Name = "column2";
        gridViewTextBoxColumn6.Width = 182;
        gridViewTextBoxColumn7.EnableExpressionEditor = false;
        gridViewTextBoxColumn7.HeaderText = "Estoque";
        gridViewTextBoxColumn7.Name = "column1";
        gridViewTextBoxColumn7.Width = 118;
        gridViewTextBoxColumn8.EnableExpressionEditor = false;
        gridViewTextBoxColumn8.HeaderText = "Local";
        gridViewTextBoxColumn8.Name = "column14";
        gridViewTextBoxColumn8.Width = 64;
        gridViewTextBoxColumn9.EnableExpressionEditor = false;
        gridViewTextBoxColumn9.HeaderText = "Descrição Local";
        gridViewTextBoxColumn9.Name = "column11";
        gridViewTextBoxColumn9.Width = 143;
        gridViewTextBoxColumn10.EnableExpressionEditor = false;
        gridViewTextBoxColumn10.HeaderText = "Unidade";
        gridViewTextBoxColumn10.Name = "column7";
        gridViewTextBoxColumn10.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
        gridViewTextBoxColumn10.Width = 58;
        gridViewTextBoxColumn11.EnableExpressionEditor = false;
        gridViewTextBoxColumn11.HeaderText = "Qtde Local";
        gridViewTextBoxColumn11.Name = "column12";
        gridViewTextBoxColumn11.Width = 100;
        gridViewTextBoxColumn12.EnableExpressionEditor = false;
        gridViewTextBoxColumn12.HeaderText = "Qtde Estoque";
        gridViewTextBoxColumn12.Name = "column4";
        gridViewTextBoxColumn12.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
        gridViewTextBoxColumn12.Width = 90;
        gridViewTextBoxColumn13.EnableExpressionEditor = false;
        gridViewTextBoxColumn13.HeaderText = "Todos Estoques";
        gridViewTextBoxColumn13.Name = "column5";
        gridViewTextBoxColumn13.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
        gridViewTextBoxColumn13.Width = 92;
        gridViewTextBoxColumn14.EnableExpressionEditor = false;
        gridViewTextBoxColumn14.HeaderText = "Valor Estoque";
        gridViewTextBoxColumn14.Name = "column6";
        gridViewTextBoxColumn14.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
        gridViewTextBoxColumn14.Width = 96;
        gridViewTextBoxColumn15.EnableExpressionEditor = false;
        gridViewTextBoxColumn15.HeaderText = "Custo Médio";
        gridViewTextBoxColumn15.Name = "column10";
        gridViewTextBoxColumn15.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
        gridViewTextBoxColumn15.Width = 100;
        gridViewTextBoxColumn16.EnableExpressionEditor = false;
        gridViewTextBoxColumn16.HeaderText = "Custo Compra";
        gridViewTextBoxColumn16.Name = "column8";
        gridViewTextBoxColumn16.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
        gridViewTextBoxColumn16.Width = 100;
        this.radGridCfop.MasterTemplate.Columns.AddRange(new Telerik.WinControls.UI.GridViewDataColumn[] {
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
            gridViewTextBoxColumn16});
        this.radGridCfop.MasterTemplate.EnableFiltering = true;
        this.radGridCfop.Name = "radGridCfop";
        this.radGridCfop.ReadOnly = true;
        this.radGridCfop.RightToLeft = System.Windows.Forms.RightToLeft.No;
        this.radGridCfop.Size = new System.Drawing.Size(1261, 633);
        this.radGridCfop.TabIndex = 2;
        this.radGridCfop.Text = "radGridView1";
        // 
        // cbEstoqueNegativo
        // 
        this.cbEstoqueNegativo.AddItemSeparator = ';';
        this.cbEstoqueNegativo.AutoCompletion = true;
        this.cbEstoqueNegativo.AutoDropDown = true;
        this.cbEstoqueNegativo.AutoSelect = true;
        this.cbEstoqueNegativo.AutoSize = false;
        this.cbEstoqueNegativo.Caption = "";
        this.cbEstoqueNegativo.CaptionHeight = 14;
        this.cbEstoqueNegativo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
        this.cbEstoqueNegativo.ColumnCaptionHeight = 14;
        this.cbEstoqueNegativo.ColumnFooterHeight = 14;
        // 
        // 
        // 
        this.cbEstoqueNegativo.ContentHeight = 13;
        this.cbEstoqueNegativo.DeadAreaBackColor = System.Drawing.Color.Empty;
        this.cbEstoqueNegativo.EditorBackColor = System.Drawing.SystemColors.Window;
        this.cbEstoqueNegativo.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
        this.cbEstoqueNegativo.EditorForeColor = System.Drawing.SystemColors.WindowText;
        this.cbEstoqueNegativo.EditorHeight = 13;
        this.cbEstoqueNegativo.Images.Add(((System.Drawing.Image)(resources.GetObject("cbEstoqueNegativo.Images"))));
        this.cbEstoqueNegativo.ItemHeight = 15;
        this.cbEstoqueNegativo.Location = new System.Drawing.Point(143, 65);
        this.cbEstoqueNegativo.MatchEntryTimeout = ((long)(2000));
        this.cbEstoqueNegativo.MaxDropDownItems = ((short)(5));
        this.cbEstoqueNegativo.MaxLength = 32767;
        this.cbEstoqueNegativo.MouseCursor = System.Windows.Forms.Cursors.Default;
        this.cbEstoqueNegativo.Name = "cbEstoqueNegativo";
        this.cbEstoqueNegativo.RowDivider.Color = System.Drawing.Color.DarkGray;
        this.cbEstoqueNegativo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
        this.cbEstoqueNegativo.RowSubDividerColor = System.Drawing.Color.DarkGray;
        this.cbEstoqueNegativo.Size = new System.Drawing.Size(95, 19);
        this.cbEstoqueNegativo.TabIndex = 190;
        // 
        // 
        // 
        this.cbEstoqueNegativo.Tag = null;
        this.cbEstoqueNegativo.PropBag = "<?xml version=\"1.0\"?><Component xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instan" +
    "ce\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\" GroupsHeight=\"0\"><Height>15</He" +
    "ight></Component>";
        this.cbEstoqueNegativo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Silver;
        // 
        // LblEstoqueNegativo
        // 
        this.LblEstoqueNegativo.AutoSize = true;
        this.LblEstoqueNegativo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
        this.LblEstoqueNegativo.Location = new System.Drawing.Point(1, 67);
        this.LblEstoqueNegativo.Name = "LblEstoqueNegativo";
        this.LblEstoqueNegativo.Size = new System.Drawing.Size(142, 13);
        this.LblEstoqueNegativo.TabIndex = 191;
        this.LblEstoqueNegativo.Text = "Lista produtos sem estoque?";
        // 
        // FormRelatEstoque
        // 
        this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
        this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
        this.ClientSize = new System.Drawing.Size(1261, 743);
        this.Controls.Add(this.radGridCfop);
        this.Controls.Add(this.painelCabecalho);
        this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
        this.Name = "FormRelatEstoque";
        this.Text = "Consulta Estoque de Produtos";
        this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
        this.Load += new System.EventHandler(this.FormRelatEstoque_Load);
        this.painelCabecalho.ResumeLayout(false);
        this.painelCabecalho.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.cbLocal)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.cbEstoque)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.cbProduto)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.cbFilial)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.radGridCfop.MasterTemplate)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.radGridCfop)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.cbEstoqueNegativo)).EndInit();
        this.ResumeLayout(false);
    }

        #endregion

        private System.Windows.Forms.Panel painelCabecalho;
        private C1.Win.C1Input.C1Button c1Button3;
        private C1.Win.C1Input.C1Button c1Button1;
        private C1.Win.C1List.C1Combo cbEstoque;
        private System.Windows.Forms.Label LblEstoque;
        private C1.Win.C1Input.C1Button BtConsultar;
        private C1.Win.C1List.C1Combo cbProduto;
        private System.Windows.Forms.Label LblProduto;
        private C1.Win.C1List.C1Combo cbFilial;
        private System.Windows.Forms.Label LblFilial;
        private Telerik.WinControls.UI.RadGridView radGridCfop;
        private System.Windows.Forms.SaveFileDialog DialogoBox;
        private System.Windows.Forms.TextBox tbProduto;
        private C1.Win.C1List.C1Combo cbLocal;
        private System.Windows.Forms.Label label1;
        private C1.Win.C1List.C1Combo cbEstoqueNegativo;
        private System.Windows.Forms.Label LblEstoqueNegativo;
    }
}
