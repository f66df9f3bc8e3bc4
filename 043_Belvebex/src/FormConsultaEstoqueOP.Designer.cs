namespace Belvebex {
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;


    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FormConsultaEstoqueOP  : System.Windows.Forms.Form
    {

        //Form overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        //Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        //NOTE: The following procedure is required by the Windows Form Designer
        //It can be modified using the Windows Form Designer.  
        //Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormConsultaEstoqueOP));
            this.painelCabecalho = new System.Windows.Forms.Panel();
            this.tbMaterial = new C1.Win.C1Input.C1TextBox();
            this.cbMaterial = new C1.Win.C1List.C1Combo();
            this.label3 = new System.Windows.Forms.Label();
            this.tbOP = new C1.Win.C1Input.C1TextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.btEstoque = new C1.Win.C1Input.C1Button();
            this.label2 = new System.Windows.Forms.Label();
            this.dataFinal1 = new System.Windows.Forms.DateTimePicker();
            this.btOPs = new C1.Win.C1Input.C1Button();
            this.DataInicial_1 = new System.Windows.Forms.DateTimePicker();
            this.label15 = new System.Windows.Forms.Label();
            this.c1Button3 = new C1.Win.C1Input.C1Button();
            this.c1Button1 = new C1.Win.C1Input.C1Button();
            this.TxtCodigoProduto = new C1.Win.C1Input.C1TextBox();
            this.cbEstoque = new C1.Win.C1List.C1Combo();
            this.LblEstoque = new System.Windows.Forms.Label();
            this.cbProduto = new C1.Win.C1List.C1Combo();
            this.LblProduto = new System.Windows.Forms.Label();
            this.cbFilial = new C1.Win.C1List.C1Combo();
            this.LblFilial = new System.Windows.Forms.Label();
            this.painelEstoque = new System.Windows.Forms.Panel();
            this.painelRodape = new System.Windows.Forms.Panel();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.LblProdutoConsultar = new C1.Win.C1InputPanel.InputLabel();
            this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
            this.btApontamentoCosmeticos = new C1.Win.C1Input.C1Button();
            this.cbSituacao = new C1.Win.C1List.C1Combo();
            this.label4 = new System.Windows.Forms.Label();
            this.painelCabecalho.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbMaterial)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbMaterial)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbOP)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCodigoProduto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbEstoque)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFilial)).BeginInit();
            this.painelRodape.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbSituacao)).BeginInit();
            this.SuspendLayout();
            //
            //painelCabecalho
            //
            this.painelCabecalho.BackColor = System.Drawing.Color.White;
            this.painelCabecalho.Controls.Add(this.label4);
            this.painelCabecalho.Controls.Add(this.cbSituacao);
            this.painelCabecalho.Controls.Add(this.btApontamentoCosmeticos);
            this.painelCabecalho.Controls.Add(this.tbMaterial);
            this.painelCabecalho.Controls.Add(this.cbMaterial);
            this.painelCabecalho.Controls.Add(this.label3);
            this.painelCabecalho.Controls.Add(this.tbOP);
            this.painelCabecalho.Controls.Add(this.label1);
            this.painelCabecalho.Controls.Add(this.btEstoque);
            this.painelCabecalho.Controls.Add(this.label2);
            this.painelCabecalho.Controls.Add(this.dataFinal1);
            this.painelCabecalho.Controls.Add(this.btOPs);
            this.painelCabecalho.Controls.Add(this.DataInicial_1);
            this.painelCabecalho.Controls.Add(this.label15);
            this.painelCabecalho.Controls.Add(this.c1Button3);
            this.painelCabecalho.Controls.Add(this.c1Button1);
            this.painelCabecalho.Controls.Add(this.TxtCodigoProduto);
            this.painelCabecalho.Controls.Add(this.cbEstoque);
            this.painelCabecalho.Controls.Add(this.LblEstoque);
            this.painelCabecalho.Controls.Add(this.cbProduto);
            this.painelCabecalho.Controls.Add(this.LblProduto);
            this.painelCabecalho.Controls.Add(this.cbFilial);
            this.painelCabecalho.Controls.Add(this.LblFilial);
            this.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelCabecalho.Location = new System.Drawing.Point(0, 0);
            this.painelCabecalho.Name = "painelCabecalho";
            this.painelCabecalho.Size = new System.Drawing.Size(1172, 111);
            this.painelCabecalho.TabIndex = 0;
            //
            //tbMaterial
            //
            this.tbMaterial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tbMaterial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.tbMaterial.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular,
            System.Drawing.GraphicsUnit.Point, (byte)0);
            this.tbMaterial.Location = new System.Drawing.Point(143, 65);
            this.tbMaterial.MaxLength = 20;
            this.tbMaterial.Name = "tbMaterial";
            this.tbMaterial.Size = new System.Drawing.Size(84, 18);
            this.tbMaterial.TabIndex = 196;
            this.tbMaterial.Tag = null;
            this.tbMaterial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.tbMaterial.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.tbMaterial.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.tbMaterial.Validating += new System.ComponentModel.CancelEventHandler(this.tbMaterial_Validating);
            //
            //cbMaterial
            //
            this.cbMaterial.AddItemSeparator = ';';
            this.cbMaterial.AutoCompletion = true;
            this.cbMaterial.AutoDropDown = true;
            this.cbMaterial.AutoSelect = true;
            this.cbMaterial.AutoSize = false;
            this.cbMaterial.Caption = "";
            this.cbMaterial.CaptionHeight = 14;
            this.cbMaterial.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbMaterial.ColumnCaptionHeight = 14;
            this.cbMaterial.ColumnFooterHeight = 14;
            this.cbMaterial.ContentHeight = 13;
            this.cbMaterial.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbMaterial.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbMaterial.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular,
            System.Drawing.GraphicsUnit.Point, (byte)0);
            this.cbMaterial.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbMaterial.EditorHeight = 13;
            this.cbMaterial.Images.Add(((System.Drawing.Image)(resources.GetObject("cbMaterial.Images"))));
            this.cbMaterial.ItemHeight = 15;
            this.cbMaterial.Location = new System.Drawing.Point(229, 65);
            this.cbMaterial.MatchEntryTimeout = ((long)(2000));
            this.cbMaterial.MaxDropDownItems = ((short)(5));
            this.cbMaterial.MaxLength = 32767;
            this.cbMaterial.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbMaterial.Name = "cbMaterial";
            this.cbMaterial.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbMaterial.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbMaterial.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbMaterial.Size = new System.Drawing.Size(253, 19);
            this.cbMaterial.TabIndex = 197;
            this.cbMaterial.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbMaterial.PropBag = resources.GetString("cbMaterial.PropBag");
            //
            //label3
            //
            this.label3.AutoSize = true;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular,
            System.Drawing.GraphicsUnit.Point, (byte)0);
            this.label3.Location = new System.Drawing.Point(93, 67);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(44, 13);
            this.label3.TabIndex = 198;
            this.label3.Text = "Material";
            //
            //tbOP
            //
            this.tbOP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tbOP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.tbOP.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular,
            System.Drawing.GraphicsUnit.Point, (byte)0);
            this.tbOP.Location = new System.Drawing.Point(143, 41);
            this.tbOP.MaxLength = 20;
            this.tbOP.Name = "tbOP";
            this.tbOP.Size = new System.Drawing.Size(84, 18);
            this.tbOP.TabIndex = 194;
            this.tbOP.Tag = null;
            this.tbOP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.tbOP.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.tbOP.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            //
            //label1
            //
            this.label1.AutoSize = true;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular,
            System.Drawing.GraphicsUnit.Point, (byte)0);
            this.label1.Location = new System.Drawing.Point(115, 41);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(22, 13);
            this.label1.TabIndex = 195;
            this.label1.Text = "OP";
            //
            //btEstoque
            //
            this.btEstoque.Location = new System.Drawing.Point(742, 65);
            this.btEstoque.Name = "btEstoque";
            this.btEstoque.Size = new System.Drawing.Size(98, 40);
            this.btEstoque.TabIndex = 193;
            this.btEstoque.Text = "Consultar" + "\r\n" + "Estoques";
            this.btEstoque.UseVisualStyleBackColor = true;
            this.btEstoque.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.btEstoque.Click += new System.EventHandler(this.btEstoque_Click);
            //
            //label2
            //
            this.label2.AutoSize = true;
            this.label2.BackColor = System.Drawing.Color.White;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular,
            System.Drawing.GraphicsUnit.Point, (byte)0);
            this.label2.Location = new System.Drawing.Point(969, 40);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(55, 13);
            this.label2.TabIndex = 192;
            this.label2.Text = "Data Final";
            //
            //dataFinal1
            //
            this.dataFinal1.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dataFinal1.Location = new System.Drawing.Point(1030, 40);
            this.dataFinal1.Name = "dataFinal1";
            this.dataFinal1.Size = new System.Drawing.Size(99, 20);
            this.dataFinal1.TabIndex = 191;
            //
            //btOPs
            //
            this.btOPs.Location = new System.Drawing.Point(638, 65);
            this.btOPs.Name = "btOPs";
            this.btOPs.Size = new System.Drawing.Size(98, 40);
            this.btOPs.TabIndex = 188;
            this.btOPs.Text = "Consultar" + "\r\n" + "OPs";
            this.btOPs.UseVisualStyleBackColor = true;
            this.btOPs.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.btOPs.Click += new System.EventHandler(this.btOPs_Click);
            //
            //DataInicial_1
            //
            this.DataInicial_1.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.DataInicial_1.Location = new System.Drawing.Point(1030, 14);
            this.DataInicial_1.Name = "DataInicial_1";
            this.DataInicial_1.Size = new System.Drawing.Size(99, 20);
            this.DataInicial_1.TabIndex = 190;
            //
            //label15
            //
            this.label15.AutoSize = true;
            this.label15.BackColor = System.Drawing.Color.White;
            this.label15.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular,
            System.Drawing.GraphicsUnit.Point, (byte)0);
            this.label15.Location = new System.Drawing.Point(966, 14);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(58, 13);
            this.label15.TabIndex = 189;
            this.label15.Text = "Data Inicio";
            //
            //c1Button3
            //
            this.c1Button3.Image = global::My.Resources.Resources.printer1_1_;
            this.c1Button3.Location = new System.Drawing.Point(1085, 69);
            this.c1Button3.Name = "c1Button3";
            this.c1Button3.Size = new System.Drawing.Size(44, 37);
            this.c1Button3.TabIndex = 186;
            this.c1Button3.UseVisualStyleBackColor = true;
            this.c1Button3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.c1Button3.Click += new System.EventHandler(this.c1Button3_Click);
            //
            //c1Button1
            //
            this.c1Button1.Image = global::My.Resources.Resources.office2007__12_;
            this.c1Button1.Location = new System.Drawing.Point(1030, 69);
            this.c1Button1.Name = "c1Button1";
            this.c1Button1.Size = new System.Drawing.Size(48, 37);
            this.c1Button1.TabIndex = 171;
            this.c1Button1.UseVisualStyleBackColor = true;
            this.c1Button1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.c1Button1.Click += new System.EventHandler(this.c1Button1_Click);
            //
            //TxtCodigoProduto
            //
            this.TxtCodigoProduto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtCodigoProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtCodigoProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular,
            System.Drawing.GraphicsUnit.Point, (byte)0);
            this.TxtCodigoProduto.Location = new System.Drawing.Point(552, 15);
            this.TxtCodigoProduto.MaxLength = 20;
            this.TxtCodigoProduto.Name = "TxtCodigoProduto";
            this.TxtCodigoProduto.Size = new System.Drawing.Size(84, 18);
            this.TxtCodigoProduto.TabIndex = 0;
            this.TxtCodigoProduto.Tag = null;
            this.TxtCodigoProduto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TxtCodigoProduto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.TxtCodigoProduto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.TxtCodigoProduto.Validating += new System.ComponentModel.CancelEventHandler(this.TxtCodigoProduto_Validating);
            //
            //cbEstoque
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
            this.cbEstoque.ContentHeight = 13;
            this.cbEstoque.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbEstoque.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbEstoque.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular,
            System.Drawing.GraphicsUnit.Point, (byte)0);
            this.cbEstoque.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbEstoque.EditorHeight = 13;
            this.cbEstoque.Images.Add(((System.Drawing.Image)(resources.GetObject("cbEstoque.Images"))));
            this.cbEstoque.ItemHeight = 15;
            this.cbEstoque.Location = new System.Drawing.Point(638, 41);
            this.cbEstoque.MatchEntryTimeout = ((long)(2000));
            this.cbEstoque.MaxDropDownItems = ((short)(5));
            this.cbEstoque.MaxLength = 32767;
            this.cbEstoque.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbEstoque.Name = "cbEstoque";
            this.cbEstoque.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbEstoque.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbEstoque.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbEstoque.Size = new System.Drawing.Size(306, 19);
            this.cbEstoque.TabIndex = 4;
            this.cbEstoque.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbEstoque.PropBag = resources.GetString("cbEstoque.PropBag");
            //
            //LblEstoque
            //
            this.LblEstoque.AutoSize = true;
            this.LblEstoque.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular,
            System.Drawing.GraphicsUnit.Point, (byte)0);
            this.LblEstoque.Location = new System.Drawing.Point(586, 41);
            this.LblEstoque.Name = "LblEstoque";
            this.LblEstoque.Size = new System.Drawing.Size(46, 13);
            this.LblEstoque.TabIndex = 166;
            this.LblEstoque.Text = "Estoque";
            //
            //cbProduto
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
            this.cbProduto.ContentHeight = 13;
            this.cbProduto.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbProduto.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbProduto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular,
            System.Drawing.GraphicsUnit.Point, (byte)0);
            this.cbProduto.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbProduto.EditorHeight = 13;
            this.cbProduto.Images.Add(((System.Drawing.Image)(resources.GetObject("cbProduto.Images"))));
            this.cbProduto.ItemHeight = 15;
            this.cbProduto.Location = new System.Drawing.Point(638, 15);
            this.cbProduto.MatchEntryTimeout = ((long)(2000));
            this.cbProduto.MaxDropDownItems = ((short)(5));
            this.cbProduto.MaxLength = 32767;
            this.cbProduto.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbProduto.Name = "cbProduto";
            this.cbProduto.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbProduto.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbProduto.Size = new System.Drawing.Size(306, 19);
            this.cbProduto.TabIndex = 1;
            this.cbProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbProduto.PropBag = resources.GetString("cbProduto.PropBag");
            //
            //LblProduto
            //
            this.LblProduto.AutoSize = true;
            this.LblProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular,
            System.Drawing.GraphicsUnit.Point, (byte)0);
            this.LblProduto.Location = new System.Drawing.Point(506, 17);
            this.LblProduto.Name = "LblProduto";
            this.LblProduto.Size = new System.Drawing.Size(44, 13);
            this.LblProduto.TabIndex = 161;
            this.LblProduto.Text = "Produto";
            //
            //cbFilial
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
            this.cbFilial.ContentHeight = 13;
            this.cbFilial.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbFilial.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbFilial.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular,
            System.Drawing.GraphicsUnit.Point, (byte)0);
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
            this.cbFilial.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbFilial.PropBag = resources.GetString("cbFilial.PropBag");
            //
            //LblFilial
            //
            this.LblFilial.AutoSize = true;
            this.LblFilial.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular,
            System.Drawing.GraphicsUnit.Point, (byte)0);
            this.LblFilial.Location = new System.Drawing.Point(93, 17);
            this.LblFilial.Name = "LblFilial";
            this.LblFilial.Size = new System.Drawing.Size(48, 13);
            this.LblFilial.TabIndex = 155;
            this.LblFilial.Text = "Filial/loja";
            //
            //painelEstoque
            //
            this.painelEstoque.BackColor = System.Drawing.Color.White;
            this.painelEstoque.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelEstoque.Location = new System.Drawing.Point(0, 111);
            this.painelEstoque.Name = "painelEstoque";
            this.painelEstoque.Size = new System.Drawing.Size(1172, 491);
            this.painelEstoque.TabIndex = 1;
            //
            //painelRodape
            //
            this.painelRodape.BackColor = System.Drawing.Color.White;
            this.painelRodape.Controls.Add(this.pictureBox1);
            this.painelRodape.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.painelRodape.Location = new System.Drawing.Point(0, 602);
            this.painelRodape.Name = "painelRodape";
            this.painelRodape.Size = new System.Drawing.Size(1172, 37);
            this.painelRodape.TabIndex = 2;
            //
            //pictureBox1
            //
            this.pictureBox1.Image = global::My.Resources.Resources.Carrinho;
            this.pictureBox1.Location = new System.Drawing.Point(900, 3);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(41, 31);
            this.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pictureBox1.TabIndex = 0;
            this.pictureBox1.TabStop = false;
            //
            //LblProdutoConsultar
            //
            this.LblProdutoConsultar.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold,
            System.Drawing.GraphicsUnit.Point, (byte)0);
            this.LblProdutoConsultar.Name = "LblProdutoConsultar";
            this.LblProdutoConsultar.Text = "Código do produto a consultar:";
            this.LblProdutoConsultar.Width = 181;
            //
            //btApontamentoCosmeticos
            //
            this.btApontamentoCosmeticos.Location = new System.Drawing.Point(846, 65);
            this.btApontamentoCosmeticos.Name = "btApontamentoCosmeticos";
            this.btApontamentoCosmeticos.Size = new System.Drawing.Size(98, 40);
            this.btApontamentoCosmeticos.TabIndex = 199;
            this.btApontamentoCosmeticos.Text = "Consultar" + "\r\n" + "Apontamentos";
            this.btApontamentoCosmeticos.UseVisualStyleBackColor = true;
            this.btApontamentoCosmeticos.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.btApontamentoCosmeticos.Click += new System.EventHandler(this.btApontamentoCosmeticos_Click);
            //
            //cbSituacao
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
            this.cbSituacao.ContentHeight = 13;
            this.cbSituacao.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbSituacao.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbSituacao.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular,
            System.Drawing.GraphicsUnit.Point, (byte)0);
            this.cbSituacao.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbSituacao.EditorHeight = 13;
            this.cbSituacao.Images.Add(((System.Drawing.Image)(resources.GetObject("cbSituacao.Images"))));
            this.cbSituacao.ItemHeight = 15;
            this.cbSituacao.Location = new System.Drawing.Point(357, 41);
            this.cbSituacao.MatchEntryTimeout = ((long)(2000));
            this.cbSituacao.MaxDropDownItems = ((short)(5));
            this.cbSituacao.MaxLength = 32767;
            this.cbSituacao.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbSituacao.Name = "cbSituacao";
            this.cbSituacao.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbSituacao.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbSituacao.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbSituacao.Size = new System.Drawing.Size(125, 19);
            this.cbSituacao.TabIndex = 200;
            this.cbSituacao.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbSituacao.PropBag = resources.GetString("cbSituacao.PropBag");
            //
            //label4
            //
            this.label4.AutoSize = true;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular,
            System.Drawing.GraphicsUnit.Point, (byte)0);
            this.label4.Location = new System.Drawing.Point(302, 43);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(49, 13);
            this.label4.TabIndex = 201;
            this.label4.Text = "Situação";
            //
            //FormConsultaEstoqueOP
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1172, 639);
            this.Controls.Add(this.painelEstoque);
            this.Controls.Add(this.painelRodape);
            this.Controls.Add(this.painelCabecalho);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.Name = "FormConsultaEstoqueOP";
            this.Text = "Consulta de materiais OP";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FormConsultaEstoqueOP_Load);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.FormConsultaEstoqueOP_KeyDown);
            this.painelCabecalho.ResumeLayout(false);
            this.painelCabecalho.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbMaterial)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbMaterial)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbOP)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCodigoProduto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbEstoque)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFilial)).EndInit();
            this.painelRodape.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbSituacao)).EndInit();
            this.ResumeLayout(false);

        }
        private System.Windows.Forms.Panel painelCabecalho;
        private System.Windows.Forms.Panel painelEstoque;
        private System.Windows.Forms.Panel painelRodape;
        private C1.Win.C1List.C1Combo cbProduto;
        private System.Windows.Forms.Label LblProduto;
        private C1.Win.C1List.C1Combo cbFilial;
        private System.Windows.Forms.Label LblFilial;
        private System.Windows.Forms.PictureBox pictureBox1;
        private C1.Win.C1InputPanel.InputLabel LblProdutoConsultar;
        private C1.Win.C1List.C1Combo cbEstoque;
        private System.Windows.Forms.Label LblEstoque;
        private C1.Win.C1Input.C1TextBox TxtCodigoProduto;
        private C1.Win.C1Input.C1Button c1Button1;
        private System.Windows.Forms.SaveFileDialog DialogoBox;
        private C1.Win.C1Input.C1Button c1Button3;
        private C1.Win.C1Input.C1Button btOPs;
        private System.Windows.Forms.Label label15;
        private System.Windows.Forms.DateTimePicker DataInicial_1;
        private C1.Win.C1Input.C1Button btEstoque;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.DateTimePicker dataFinal1;
        private C1.Win.C1Input.C1TextBox tbOP;
        private System.Windows.Forms.Label label1;
        private C1.Win.C1Input.C1TextBox tbMaterial;
        private C1.Win.C1List.C1Combo cbMaterial;
        private System.Windows.Forms.Label label3;
        private C1.Win.C1Input.C1Button btApontamentoCosmeticos;
        private System.Windows.Forms.Label label4;
        private C1.Win.C1List.C1Combo cbSituacao;
    }
}
