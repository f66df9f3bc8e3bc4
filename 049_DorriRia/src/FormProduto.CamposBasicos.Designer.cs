namespace DorriRia
{
    partial class FormProduto
    {
		private void InitializeComponentPart3()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormProduto));
            this.prodPesoLiquido.Size = new System.Drawing.Size(80, 18);
            this.prodPesoLiquido.TabIndex = 25;
            this.prodPesoLiquido.Tag = null;
            this.prodPesoLiquido.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodPesoLiquido.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodPesoLiquido.KeyDown += new System.Windows.Forms.KeyEventHandler(this.prodPesoLiquido_KeyDown);
            // 
            // LblQtdePorPalet
            // 
            this.LblQtdePorPalet.AutoSize = true;
            this.LblQtdePorPalet.Location = new System.Drawing.Point(63, 167);
            this.LblQtdePorPalet.Name = "LblQtdePorPalet";
            this.LblQtdePorPalet.Size = new System.Drawing.Size(76, 13);
            this.LblQtdePorPalet.TabIndex = 136;
            this.LblQtdePorPalet.Text = "Qtde por pallet";
            // 
            // LblQtdePorCaixa
            // 
            this.LblQtdePorCaixa.AutoSize = true;
            this.LblQtdePorCaixa.Location = new System.Drawing.Point(63, 185);
            this.LblQtdePorCaixa.Name = "LblQtdePorCaixa";
            this.LblQtdePorCaixa.Size = new System.Drawing.Size(76, 13);
            this.LblQtdePorCaixa.TabIndex = 135;
            this.LblQtdePorCaixa.Text = "Qtde por caixa";
            // 
            // LblEstoqueNegativo
            // 
            this.LblEstoqueNegativo.AutoSize = true;
            this.LblEstoqueNegativo.Location = new System.Drawing.Point(21, 205);
            this.LblEstoqueNegativo.Name = "LblEstoqueNegativo";
            this.LblEstoqueNegativo.Size = new System.Drawing.Size(119, 13);
            this.LblEstoqueNegativo.TabIndex = 134;
            this.LblEstoqueNegativo.Text = "Limite estoque negativo";
            // 
            // LblEstoqueMaximo
            // 
            this.LblEstoqueMaximo.AutoSize = true;
            this.LblEstoqueMaximo.Location = new System.Drawing.Point(56, 125);
            this.LblEstoqueMaximo.Name = "LblEstoqueMaximo";
            this.LblEstoqueMaximo.Size = new System.Drawing.Size(84, 13);
            this.LblEstoqueMaximo.TabIndex = 133;
            this.LblEstoqueMaximo.Text = "Estoque máximo";
            // 
            // LblEstoqueMinimo
            // 
            this.LblEstoqueMinimo.AutoSize = true;
            this.LblEstoqueMinimo.Location = new System.Drawing.Point(56, 106);
            this.LblEstoqueMinimo.Name = "LblEstoqueMinimo";
            this.LblEstoqueMinimo.Size = new System.Drawing.Size(83, 13);
            this.LblEstoqueMinimo.TabIndex = 132;
            this.LblEstoqueMinimo.Text = "Estoque mínimo";
            // 
            // LblUnidadeUso
            // 
            this.LblUnidadeUso.AutoSize = true;
            this.LblUnidadeUso.ForeColor = System.Drawing.Color.Red;
            this.LblUnidadeUso.Location = new System.Drawing.Point(267, 114);
            this.LblUnidadeUso.Name = "LblUnidadeUso";
            this.LblUnidadeUso.Size = new System.Drawing.Size(82, 13);
            this.LblUnidadeUso.TabIndex = 131;
            this.LblUnidadeUso.Text = "Unidade de uso";
            // 
            // LblUnidadeCompra
            // 
            this.LblUnidadeCompra.AutoSize = true;
            this.LblUnidadeCompra.ForeColor = System.Drawing.Color.Red;
            this.LblUnidadeCompra.Location = new System.Drawing.Point(-1, 113);
            this.LblUnidadeCompra.Name = "LblUnidadeCompra";
            this.LblUnidadeCompra.Size = new System.Drawing.Size(100, 13);
            this.LblUnidadeCompra.TabIndex = 130;
            this.LblUnidadeCompra.Text = "Unidade de compra";
            // 
            // LblPrazoGarantia
            // 
            this.LblPrazoGarantia.AutoSize = true;
            this.LblPrazoGarantia.Location = new System.Drawing.Point(22, 145);
            this.LblPrazoGarantia.Name = "LblPrazoGarantia";
            this.LblPrazoGarantia.Size = new System.Drawing.Size(118, 13);
            this.LblPrazoGarantia.TabIndex = 129;
            this.LblPrazoGarantia.Text = "Prazo de garantia (dias)";
            // 
            // LblLocalArmazenagem
            // 
            this.LblLocalArmazenagem.AutoSize = true;
            this.LblLocalArmazenagem.Location = new System.Drawing.Point(22, 45);
            this.LblLocalArmazenagem.Name = "LblLocalArmazenagem";
            this.LblLocalArmazenagem.Size = new System.Drawing.Size(117, 13);
            this.LblLocalArmazenagem.TabIndex = 128;
            this.LblLocalArmazenagem.Text = "Local de armazenagem";
            // 
            // cbLocalArmazenagem
            // 
            this.cbLocalArmazenagem.AddItemSeparator = ';';
            this.cbLocalArmazenagem.AutoCompletion = true;
            this.cbLocalArmazenagem.AutoDropDown = true;
            this.cbLocalArmazenagem.AutoSelect = true;
            this.cbLocalArmazenagem.AutoSize = false;
            this.cbLocalArmazenagem.Caption = "";
            this.cbLocalArmazenagem.CaptionHeight = 14;
            this.cbLocalArmazenagem.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbLocalArmazenagem.ColumnCaptionHeight = 14;
            this.cbLocalArmazenagem.ColumnFooterHeight = 14;
            this.cbLocalArmazenagem.ContentHeight = 12;
            this.cbLocalArmazenagem.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbLocalArmazenagem.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbLocalArmazenagem.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbLocalArmazenagem.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbLocalArmazenagem.EditorHeight = 12;
            this.cbLocalArmazenagem.Images.Add(((System.Drawing.Image)(resources.GetObject("cbLocalArmazenagem.Images"))));
            this.cbLocalArmazenagem.ItemHeight = 15;
            this.cbLocalArmazenagem.Location = new System.Drawing.Point(144, 43);
            this.cbLocalArmazenagem.MatchEntryTimeout = ((long)(2000));
            this.cbLocalArmazenagem.MaxDropDownItems = ((short)(5));
            this.cbLocalArmazenagem.MaxLength = 32767;
            this.cbLocalArmazenagem.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbLocalArmazenagem.Name = "cbLocalArmazenagem";
            this.cbLocalArmazenagem.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbLocalArmazenagem.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbLocalArmazenagem.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbLocalArmazenagem.Size = new System.Drawing.Size(316, 18);
            this.cbLocalArmazenagem.TabIndex = 3;
            this.cbLocalArmazenagem.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbLocalArmazenagem.PropBag = resources.GetString("cbLocalArmazenagem.PropBag");
            // 
            // prodPrazoGarantia
            // 
            this.prodPrazoGarantia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodPrazoGarantia.Location = new System.Drawing.Point(144, 143);
            this.prodPrazoGarantia.Name = "prodPrazoGarantia";
            this.prodPrazoGarantia.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodPrazoGarantia.Size = new System.Drawing.Size(43, 18);
            this.prodPrazoGarantia.TabIndex = 8;
            this.prodPrazoGarantia.Tag = null;
            this.prodPrazoGarantia.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodPrazoGarantia.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // cbUnidadeCompra
            // 
            this.cbUnidadeCompra.AddItemSeparator = ';';
            this.cbUnidadeCompra.AutoSize = false;
            this.cbUnidadeCompra.Caption = "";
            this.cbUnidadeCompra.CaptionHeight = 14;
            this.cbUnidadeCompra.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbUnidadeCompra.ColumnCaptionHeight = 14;
            this.cbUnidadeCompra.ColumnFooterHeight = 14;
            this.cbUnidadeCompra.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList;
            this.cbUnidadeCompra.ContentHeight = 12;
            this.cbUnidadeCompra.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbUnidadeCompra.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbUnidadeCompra.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbUnidadeCompra.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbUnidadeCompra.EditorHeight = 12;
            this.cbUnidadeCompra.Images.Add(((System.Drawing.Image)(resources.GetObject("cbUnidadeCompra.Images"))));
            this.cbUnidadeCompra.ItemHeight = 15;
            this.cbUnidadeCompra.Location = new System.Drawing.Point(104, 111);
            this.cbUnidadeCompra.MatchEntryTimeout = ((long)(2000));
            this.cbUnidadeCompra.MaxDropDownItems = ((short)(5));
            this.cbUnidadeCompra.MaxLength = 32767;
            this.cbUnidadeCompra.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbUnidadeCompra.Name = "cbUnidadeCompra";
            this.cbUnidadeCompra.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbUnidadeCompra.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbUnidadeCompra.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbUnidadeCompra.Size = new System.Drawing.Size(143, 18);
            this.cbUnidadeCompra.TabIndex = 6;
            this.cbUnidadeCompra.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbUnidadeCompra.PropBag = resources.GetString("cbUnidadeCompra.PropBag");
            // 
            // cbUnidadeUso
            // 
            this.cbUnidadeUso.AddItemSeparator = ';';
            this.cbUnidadeUso.AutoSize = false;
            this.cbUnidadeUso.Caption = "";
            this.cbUnidadeUso.CaptionHeight = 14;
            this.cbUnidadeUso.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbUnidadeUso.ColumnCaptionHeight = 14;
            this.cbUnidadeUso.ColumnFooterHeight = 14;
            this.cbUnidadeUso.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList;
            this.cbUnidadeUso.ContentHeight = 12;
            this.cbUnidadeUso.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbUnidadeUso.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbUnidadeUso.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbUnidadeUso.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbUnidadeUso.EditorHeight = 12;
            this.cbUnidadeUso.Images.Add(((System.Drawing.Image)(resources.GetObject("cbUnidadeUso.Images"))));
            this.cbUnidadeUso.ItemHeight = 15;
            this.cbUnidadeUso.Location = new System.Drawing.Point(352, 111);
            this.cbUnidadeUso.MatchEntryTimeout = ((long)(2000));
            this.cbUnidadeUso.MaxDropDownItems = ((short)(5));
            this.cbUnidadeUso.MaxLength = 32767;
            this.cbUnidadeUso.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbUnidadeUso.Name = "cbUnidadeUso";
            this.cbUnidadeUso.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbUnidadeUso.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbUnidadeUso.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbUnidadeUso.Size = new System.Drawing.Size(143, 18);
            this.cbUnidadeUso.TabIndex = 7;
            this.cbUnidadeUso.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbUnidadeUso.PropBag = resources.GetString("cbUnidadeUso.PropBag");
            // 
            // prodEstoqueMaximo
            // 
            this.prodEstoqueMaximo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.prodEstoqueMaximo.DateTimeInput = false;
            this.prodEstoqueMaximo.Location = new System.Drawing.Point(144, 123);
            this.prodEstoqueMaximo.Name = "prodEstoqueMaximo";
            this.prodEstoqueMaximo.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodEstoqueMaximo.Size = new System.Drawing.Size(80, 18);
            this.prodEstoqueMaximo.TabIndex = 5;
            this.prodEstoqueMaximo.Tag = null;
            this.prodEstoqueMaximo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodEstoqueMaximo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodEstoqueNegativo
            // 
            this.prodEstoqueNegativo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodEstoqueNegativo.Location = new System.Drawing.Point(144, 203);
            this.prodEstoqueNegativo.Name = "prodEstoqueNegativo";
            this.prodEstoqueNegativo.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodEstoqueNegativo.Size = new System.Drawing.Size(80, 18);
            this.prodEstoqueNegativo.TabIndex = 11;
            this.prodEstoqueNegativo.Tag = null;
            this.prodEstoqueNegativo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodEstoqueNegativo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodEstoqueNegativo.KeyDown += new System.Windows.Forms.KeyEventHandler(this.prodEstoqueNegativo_KeyDown);
            // 
            // prodQtdeCaixa
            // 
            this.prodQtdeCaixa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodQtdeCaixa.Location = new System.Drawing.Point(144, 183);
            this.prodQtdeCaixa.Name = "prodQtdeCaixa";
            this.prodQtdeCaixa.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodQtdeCaixa.Size = new System.Drawing.Size(80, 18);
            this.prodQtdeCaixa.TabIndex = 10;
            this.prodQtdeCaixa.Tag = null;
            this.prodQtdeCaixa.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodQtdeCaixa.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodQtdePallet
            // 
            this.prodQtdePallet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodQtdePallet.Location = new System.Drawing.Point(144, 163);
            this.prodQtdePallet.Name = "prodQtdePallet";
            this.prodQtdePallet.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodQtdePallet.Size = new System.Drawing.Size(80, 18);
            this.prodQtdePallet.TabIndex = 9;
            this.prodQtdePallet.Tag = null;
            this.prodQtdePallet.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodQtdePallet.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // cbFamilia
            // 
            this.cbFamilia.AddItemSeparator = ';';
            this.cbFamilia.AutoCompletion = true;
            this.cbFamilia.AutoDropDown = true;
            this.cbFamilia.AutoSelect = true;
            this.cbFamilia.AutoSize = false;
            this.cbFamilia.Caption = "";
            this.cbFamilia.CaptionHeight = 14;
            this.cbFamilia.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbFamilia.ColumnCaptionHeight = 14;
            this.cbFamilia.ColumnFooterHeight = 14;
            this.cbFamilia.ContentHeight = 12;
            this.cbFamilia.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbFamilia.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbFamilia.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbFamilia.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbFamilia.EditorHeight = 12;
            this.cbFamilia.Images.Add(((System.Drawing.Image)(resources.GetObject("cbFamilia.Images"))));
            this.cbFamilia.ItemHeight = 15;
            this.cbFamilia.Location = new System.Drawing.Point(104, 151);
            this.cbFamilia.MatchEntryTimeout = ((long)(2000));
            this.cbFamilia.MaxDropDownItems = ((short)(5));
            this.cbFamilia.MaxLength = 32767;
            this.cbFamilia.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbFamilia.Name = "cbFamilia";
            this.cbFamilia.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbFamilia.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbFamilia.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbFamilia.Size = new System.Drawing.Size(391, 18);
            this.cbFamilia.TabIndex = 8;
            this.cbFamilia.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbFamilia.PropBag = resources.GetString("cbFamilia.PropBag");
            // 
            // cbGeneroProduto
            // 
            this.cbGeneroProduto.AddItemSeparator = ';';
            this.cbGeneroProduto.AutoCompletion = true;
            this.cbGeneroProduto.AutoDropDown = true;
            this.cbGeneroProduto.AutoSelect = true;
            this.cbGeneroProduto.AutoSize = false;
            this.cbGeneroProduto.Caption = "";
            this.cbGeneroProduto.CaptionHeight = 14;
            this.cbGeneroProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbGeneroProduto.ColumnCaptionHeight = 14;
            this.cbGeneroProduto.ColumnFooterHeight = 14;
            this.cbGeneroProduto.ContentHeight = 12;
            this.cbGeneroProduto.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbGeneroProduto.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbGeneroProduto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbGeneroProduto.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbGeneroProduto.EditorHeight = 12;
            this.cbGeneroProduto.Images.Add(((System.Drawing.Image)(resources.GetObject("cbGeneroProduto.Images"))));
            this.cbGeneroProduto.ItemHeight = 15;
            this.cbGeneroProduto.Location = new System.Drawing.Point(684, 133);
            this.cbGeneroProduto.MatchEntryTimeout = ((long)(2000));
            this.cbGeneroProduto.MaxDropDownItems = ((short)(5));
            this.cbGeneroProduto.MaxLength = 32767;
            this.cbGeneroProduto.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbGeneroProduto.Name = "cbGeneroProduto";
            this.cbGeneroProduto.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbGeneroProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbGeneroProduto.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbGeneroProduto.Size = new System.Drawing.Size(367, 18);
            this.cbGeneroProduto.TabIndex = 22;
            this.cbGeneroProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbGeneroProduto.PropBag = resources.GetString("cbGeneroProduto.PropBag");
            // 
            // LblGeneroProduto
            // 
            this.LblGeneroProduto.AutoSize = true;
            this.LblGeneroProduto.Location = new System.Drawing.Point(585, 135);
            this.LblGeneroProduto.Name = "LblGeneroProduto";
            this.LblGeneroProduto.Size = new System.Drawing.Size(96, 13);
            this.LblGeneroProduto.TabIndex = 165;
            this.LblGeneroProduto.Text = "Gênero do produto";
            // 
            // cbExtipi
            // 
            this.cbExtipi.AddItemSeparator = ';';
            this.cbExtipi.AutoCompletion = true;
            this.cbExtipi.AutoDropDown = true;
            this.cbExtipi.AutoSelect = true;
            this.cbExtipi.AutoSize = false;
            this.cbExtipi.Caption = "";
            this.cbExtipi.CaptionHeight = 14;
            this.cbExtipi.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbExtipi.ColumnCaptionHeight = 14;
            this.cbExtipi.ColumnFooterHeight = 14;
            this.cbExtipi.ContentHeight = 12;
            this.cbExtipi.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbExtipi.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbExtipi.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbExtipi.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbExtipi.EditorHeight = 12;
            this.cbExtipi.Images.Add(((System.Drawing.Image)(resources.GetObject("cbExtipi.Images"))));
            this.cbExtipi.ItemHeight = 15;
            this.cbExtipi.Location = new System.Drawing.Point(684, 113);
            this.cbExtipi.MatchEntryTimeout = ((long)(2000));
            this.cbExtipi.MaxDropDownItems = ((short)(5));
            this.cbExtipi.MaxLength = 32767;
            this.cbExtipi.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbExtipi.Name = "cbExtipi";
            this.cbExtipi.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbExtipi.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbExtipi.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbExtipi.Size = new System.Drawing.Size(368, 18);
            this.cbExtipi.TabIndex = 21;
            this.cbExtipi.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbExtipi.PropBag = resources.GetString("cbExtipi.PropBag");
            // 
            // LblExtipi
            // 
            this.LblExtipi.AutoSize = true;
            this.LblExtipi.Location = new System.Drawing.Point(612, 115);
            this.LblExtipi.Name = "LblExtipi";
            this.LblExtipi.Size = new System.Drawing.Size(69, 13);
            this.LblExtipi.TabIndex = 163;
            this.LblExtipi.Text = "Excessão IPI";
            // 
            // prodTipoEmbalagem
            // 
            this.prodTipoEmbalagem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodTipoEmbalagem.Location = new System.Drawing.Point(458, 44);
            this.prodTipoEmbalagem.Name = "prodTipoEmbalagem";
            this.prodTipoEmbalagem.Size = new System.Drawing.Size(43, 18);
            this.prodTipoEmbalagem.TabIndex = 161;
            this.prodTipoEmbalagem.Tag = null;
            this.prodTipoEmbalagem.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodTipoEmbalagem.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodTipoEmbalagem.TextChanged += new System.EventHandler(this.prodTipoEmbalagem_TextChanged);
            // 
            // prodCertificado
            // 
            this.prodCertificado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodCertificado.Location = new System.Drawing.Point(458, 44);
            this.prodCertificado.Name = "prodCertificado";
            this.prodCertificado.Size = new System.Drawing.Size(43, 18);
            this.prodCertificado.TabIndex = 161;
            this.prodCertificado.Tag = null;
            this.prodCertificado.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodCertificado.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodCertificado.TextChanged += new System.EventHandler(this.prodCertificado_TextChanged);
            // 
            // prodCERTIF_ANALISE_QUIMICA
            // 
            this.prodCERTIF_ANALISE_QUIMICA.Location = new System.Drawing.Point(0, 0);
            this.prodCERTIF_ANALISE_QUIMICA.Name = "prodCERTIF_ANALISE_QUIMICA";
            this.prodCERTIF_ANALISE_QUIMICA.Size = new System.Drawing.Size(100, 20);
            this.prodCERTIF_ANALISE_QUIMICA.TabIndex = 178;
            this.prodCERTIF_ANALISE_QUIMICA.Tag = null;
            this.prodCERTIF_ANALISE_QUIMICA.TextChanged += new System.EventHandler(this.prodCERTIF_ANALISE_QUIMICA_TextChanged);
            // 
            // prodCERTIF_TRATAMENTO_TERMICO
            // 
            this.prodCERTIF_TRATAMENTO_TERMICO.Location = new System.Drawing.Point(0, 0);
            this.prodCERTIF_TRATAMENTO_TERMICO.Name = "prodCERTIF_TRATAMENTO_TERMICO";
            this.prodCERTIF_TRATAMENTO_TERMICO.Size = new System.Drawing.Size(100, 20);
            this.prodCERTIF_TRATAMENTO_TERMICO.TabIndex = 179;
            this.prodCERTIF_TRATAMENTO_TERMICO.Tag = null;
            this.prodCERTIF_TRATAMENTO_TERMICO.TextChanged += new System.EventHandler(this.prodCERTIF_TRATAMENTO_TERMICO_TextChanged);
            // 
            // prodCERTIF_PARTICULAS_MAGNETICAS
            // 
            this.prodCERTIF_PARTICULAS_MAGNETICAS.Location = new System.Drawing.Point(0, 0);
            this.prodCERTIF_PARTICULAS_MAGNETICAS.Name = "prodCERTIF_PARTICULAS_MAGNETICAS";
            this.prodCERTIF_PARTICULAS_MAGNETICAS.Size = new System.Drawing.Size(100, 20);
            this.prodCERTIF_PARTICULAS_MAGNETICAS.TabIndex = 180;
            this.prodCERTIF_PARTICULAS_MAGNETICAS.Tag = null;
            this.prodCERTIF_PARTICULAS_MAGNETICAS.TextChanged += new System.EventHandler(this.prodCERTIF_PARTICULAS_MAGNETICAS_TextChanged);
            // 
            // prodCERTIF_OUTROS
            // 
            this.prodCERTIF_OUTROS.Location = new System.Drawing.Point(0, 0);
            this.prodCERTIF_OUTROS.Name = "prodCERTIF_OUTROS";
            this.prodCERTIF_OUTROS.Size = new System.Drawing.Size(100, 20);
            this.prodCERTIF_OUTROS.TabIndex = 181;
            this.prodCERTIF_OUTROS.Tag = null;
            this.prodCERTIF_OUTROS.TextChanged += new System.EventHandler(this.prodCERTIF_OUTROS_TextChanged);
            // 
            // prodCERTIF_DUREZA_EM_HB
            // 
            this.prodCERTIF_DUREZA_EM_HB.Location = new System.Drawing.Point(0, 0);
            this.prodCERTIF_DUREZA_EM_HB.Name = "prodCERTIF_DUREZA_EM_HB";
            this.prodCERTIF_DUREZA_EM_HB.Size = new System.Drawing.Size(100, 20);
            this.prodCERTIF_DUREZA_EM_HB.TabIndex = 182;
            this.prodCERTIF_DUREZA_EM_HB.Tag = null;
            this.prodCERTIF_DUREZA_EM_HB.TextChanged += new System.EventHandler(this.prodCERTIF_DUREZA_EM_HB_TextChanged);
            // 
            // prodCERTIF_BALANCEAMENTO
            // 
            this.prodCERTIF_BALANCEAMENTO.Location = new System.Drawing.Point(0, 0);
            this.prodCERTIF_BALANCEAMENTO.Name = "prodCERTIF_BALANCEAMENTO";
            this.prodCERTIF_BALANCEAMENTO.Size = new System.Drawing.Size(100, 20);
            this.prodCERTIF_BALANCEAMENTO.TabIndex = 183;
            this.prodCERTIF_BALANCEAMENTO.Tag = null;
            this.prodCERTIF_BALANCEAMENTO.TextChanged += new System.EventHandler(this.prodCERTIF_BALANCEAMENTO_TextChanged);
            // 
            // prodCERTIF_LIQUIDO_PENETRANTE
            // 
            this.prodCERTIF_LIQUIDO_PENETRANTE.Location = new System.Drawing.Point(0, 0);
            this.prodCERTIF_LIQUIDO_PENETRANTE.Name = "prodCERTIF_LIQUIDO_PENETRANTE";
            this.prodCERTIF_LIQUIDO_PENETRANTE.Size = new System.Drawing.Size(100, 20);
            this.prodCERTIF_LIQUIDO_PENETRANTE.TabIndex = 184;
            this.prodCERTIF_LIQUIDO_PENETRANTE.Tag = null;
            this.prodCERTIF_LIQUIDO_PENETRANTE.TextChanged += new System.EventHandler(this.prodCERTIF_LIQUIDO_PENETRANTE_TextChanged);
            // 
            // prodCERTIF_DIMENSIONAL
            // 
            this.prodCERTIF_DIMENSIONAL.Location = new System.Drawing.Point(0, 0);
            this.prodCERTIF_DIMENSIONAL.Name = "prodCERTIF_DIMENSIONAL";
            this.prodCERTIF_DIMENSIONAL.Size = new System.Drawing.Size(100, 20);
            this.prodCERTIF_DIMENSIONAL.TabIndex = 185;
            this.prodCERTIF_DIMENSIONAL.Tag = null;
            this.prodCERTIF_DIMENSIONAL.TextChanged += new System.EventHandler(this.prodCERTIF_DIMENSIONAL_TextChanged);
            // 
            // prodCERTIF_ULTRA_SOM
            // 
            this.prodCERTIF_ULTRA_SOM.Location = new System.Drawing.Point(0, 0);
            this.prodCERTIF_ULTRA_SOM.Name = "prodCERTIF_ULTRA_SOM";
            this.prodCERTIF_ULTRA_SOM.Size = new System.Drawing.Size(100, 20);
            this.prodCERTIF_ULTRA_SOM.TabIndex = 186;
            this.prodCERTIF_ULTRA_SOM.Tag = null;
            this.prodCERTIF_ULTRA_SOM.TextChanged += new System.EventHandler(this.prodCERTIF_ULTRA_SOM_TextChanged);
            // 
            // prodCERTIF_ENSAIO_MECANICO
            // 
            this.prodCERTIF_ENSAIO_MECANICO.Location = new System.Drawing.Point(0, 0);
            this.prodCERTIF_ENSAIO_MECANICO.Name = "prodCERTIF_ENSAIO_MECANICO";
            this.prodCERTIF_ENSAIO_MECANICO.Size = new System.Drawing.Size(100, 20);
            this.prodCERTIF_ENSAIO_MECANICO.TabIndex = 187;
            this.prodCERTIF_ENSAIO_MECANICO.Tag = null;
            this.prodCERTIF_ENSAIO_MECANICO.TextChanged += new System.EventHandler(this.prodCERTIF_ENSAIO_MECANICO_TextChanged);
            // 
            // prodProcesso
            // 
            this.prodProcesso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodProcesso.Location = new System.Drawing.Point(458, 44);
            this.prodProcesso.Name = "prodProcesso";
            this.prodProcesso.Size = new System.Drawing.Size(43, 18);
            this.prodProcesso.TabIndex = 161;
            this.prodProcesso.Tag = null;
            this.prodProcesso.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodProcesso.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodProcesso.TextChanged += new System.EventHandler(this.prodProcesso_TextChanged);
            // 
            // prodTipoProcesso
            // 
            this.prodTipoProcesso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodTipoProcesso.Location = new System.Drawing.Point(458, 44);
            this.prodTipoProcesso.Name = "prodTipoProcesso";
            this.prodTipoProcesso.Size = new System.Drawing.Size(43, 18);
            this.prodTipoProcesso.TabIndex = 161;
            this.prodTipoProcesso.Tag = null;
            this.prodTipoProcesso.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodTipoProcesso.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodTipoProcesso.TextChanged += new System.EventHandler(this.prodTipoProcesso_TextChanged);
            // 
            // prodProtecao
            // 
            this.prodProtecao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodProtecao.Location = new System.Drawing.Point(458, 44);
            this.prodProtecao.Name = "prodProtecao";
            this.prodProtecao.Size = new System.Drawing.Size(43, 18);
            this.prodProtecao.TabIndex = 161;
            this.prodProtecao.Tag = null;
            this.prodProtecao.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodProtecao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodProtecao.TextChanged += new System.EventHandler(this.prodProtecao_TextChanged);
            // 
            // prodColecao
            // 
            this.prodColecao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodColecao.Location = new System.Drawing.Point(358, 44);
            this.prodColecao.Name = "prodColecao";
            this.prodColecao.Size = new System.Drawing.Size(49, 18);
            this.prodColecao.TabIndex = 160;
            this.prodColecao.Tag = null;
            this.prodColecao.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodColecao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodLinha
            // 
            this.prodLinha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodLinha.Location = new System.Drawing.Point(413, 44);
            this.prodLinha.Name = "prodLinha";
            this.prodLinha.Size = new System.Drawing.Size(39, 18);
            this.prodLinha.TabIndex = 159;
            this.prodLinha.Tag = null;
            this.prodLinha.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodLinha.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // cbClassifCodigo
            // 
            this.cbClassifCodigo.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.cbClassifCodigo.AddItemSeparator = ';';
            this.cbClassifCodigo.AutoSize = false;
            this.cbClassifCodigo.Caption = "";
            this.cbClassifCodigo.CaptionHeight = 14;
            this.cbClassifCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbClassifCodigo.ColumnCaptionHeight = 14;
            this.cbClassifCodigo.ColumnFooterHeight = 14;
            this.cbClassifCodigo.ContentHeight = 12;
            this.cbClassifCodigo.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbClassifCodigo.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbClassifCodigo.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbClassifCodigo.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbClassifCodigo.EditorHeight = 12;
            this.cbClassifCodigo.Images.Add(((System.Drawing.Image)(resources.GetObject("cbClassifCodigo.Images"))));
            this.cbClassifCodigo.ItemHeight = 15;
            this.cbClassifCodigo.Location = new System.Drawing.Point(684, 53);
            this.cbClassifCodigo.MatchEntryTimeout = ((long)(2000));
            this.cbClassifCodigo.MaxDropDownItems = ((short)(5));
            this.cbClassifCodigo.MaxLength = 32767;
            this.cbClassifCodigo.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbClassifCodigo.Name = "cbClassifCodigo";
            this.cbClassifCodigo.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbClassifCodigo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbClassifCodigo.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbClassifCodigo.Size = new System.Drawing.Size(109, 18);
            this.cbClassifCodigo.TabIndex = 17;
            this.cbClassifCodigo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbClassifCodigo.PropBag = resources.GetString("cbClassifCodigo.PropBag");
            // 
            // cbClassifFiscal
            // 
            this.cbClassifFiscal.AddItemSeparator = ';';
            this.cbClassifFiscal.AutoSize = false;
            this.cbClassifFiscal.Caption = "";
            this.cbClassifFiscal.CaptionHeight = 14;
            this.cbClassifFiscal.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbClassifFiscal.ColumnCaptionHeight = 14;
            this.cbClassifFiscal.ColumnFooterHeight = 14;
            this.cbClassifFiscal.ContentHeight = 12;
            this.cbClassifFiscal.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbClassifFiscal.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbClassifFiscal.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbClassifFiscal.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbClassifFiscal.EditorHeight = 12;
            this.cbClassifFiscal.FlatStyle = C1.Win.C1List.FlatModeEnum.Flat;
            this.cbClassifFiscal.Images.Add(((System.Drawing.Image)(resources.GetObject("cbClassifFiscal.Images"))));
            this.cbClassifFiscal.ItemHeight = 15;
            this.cbClassifFiscal.Location = new System.Drawing.Point(795, 53);
            this.cbClassifFiscal.MatchEntryTimeout = ((long)(2000));
            this.cbClassifFiscal.MaxDropDownItems = ((short)(5));
            this.cbClassifFiscal.MaxLength = 32767;
            this.cbClassifFiscal.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbClassifFiscal.Name = "cbClassifFiscal";
            this.cbClassifFiscal.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbClassifFiscal.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbClassifFiscal.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbClassifFiscal.Size = new System.Drawing.Size(257, 18);
            this.cbClassifFiscal.TabIndex = 18;
            this.cbClassifFiscal.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbClassifFiscal.SelectedValueChanged += new System.EventHandler(this.cbClassifFiscal_SelectedValueChanged);
            this.cbClassifFiscal.PropBag = resources.GetString("cbClassifFiscal.PropBag");
            // 
            // prodLogin
            // 
            this.prodLogin.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.prodLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodLogin.Location = new System.Drawing.Point(317, 41);
            this.prodLogin.Name = "prodLogin";
            this.prodLogin.Size = new System.Drawing.Size(488, 18);
            this.prodLogin.TabIndex = 149;
            this.prodLogin.Tag = null;
            this.prodLogin.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodLogin.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodLoginAlteracao
            // 
            this.prodLoginAlteracao.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.prodLoginAlteracao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodLoginAlteracao.Location = new System.Drawing.Point(317, 41);
            this.prodLoginAlteracao.Name = "prodLoginAlteracao";
            this.prodLoginAlteracao.Size = new System.Drawing.Size(488, 18);
            this.prodLoginAlteracao.TabIndex = 149;
            this.prodLoginAlteracao.Tag = null;
            this.prodLoginAlteracao.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodLoginAlteracao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodGrupo
            // 
            this.prodGrupo.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.prodGrupo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodGrupo.Location = new System.Drawing.Point(262, 41);
            this.prodGrupo.Name = "prodGrupo";
            this.prodGrupo.Size = new System.Drawing.Size(502, 18);
            this.prodGrupo.TabIndex = 147;
            this.prodGrupo.Tag = null;
            this.prodGrupo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodGrupo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodSubGrupo
            // 
            this.prodSubGrupo.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.prodSubGrupo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodSubGrupo.Location = new System.Drawing.Point(162, 41);
            this.prodSubGrupo.Name = "prodSubGrupo";
            this.prodSubGrupo.Size = new System.Drawing.Size(492, 18);
            this.prodSubGrupo.TabIndex = 146;
            this.prodSubGrupo.Tag = null;
            this.prodSubGrupo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodSubGrupo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblAtivo
            // 
            this.LblAtivo.AutoSize = true;
            this.LblAtivo.Location = new System.Drawing.Point(611, 155);
            this.LblAtivo.Name = "LblAtivo";
            this.LblAtivo.Size = new System.Drawing.Size(70, 13);
            this.LblAtivo.TabIndex = 144;
            this.LblAtivo.Text = "Produto ativo";
            // 
            // cbPortifolio
            // 
            this.cbPortifolio.AddItemSeparator = ';';
            this.cbPortifolio.AutoSize = false;
            this.cbPortifolio.Caption = "";
            this.cbPortifolio.CaptionHeight = 14;
            this.cbPortifolio.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbPortifolio.ColumnCaptionHeight = 14;
            this.cbPortifolio.ColumnFooterHeight = 14;
            this.cbPortifolio.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList;
            this.cbPortifolio.ContentHeight = 12;
            this.cbPortifolio.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbPortifolio.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbPortifolio.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbPortifolio.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbPortifolio.EditorHeight = 12;
            this.cbPortifolio.Images.Add(((System.Drawing.Image)(resources.GetObject("cbPortifolio.Images"))));
            this.cbPortifolio.ItemHeight = 15;
            this.cbPortifolio.Location = new System.Drawing.Point(440, 211);
            this.cbPortifolio.MatchEntryTimeout = ((long)(2000));
            this.cbPortifolio.MaxDropDownItems = ((short)(5));
            this.cbPortifolio.MaxLength = 32767;
            this.cbPortifolio.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbPortifolio.Name = "cbPortifolio";
            this.cbPortifolio.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbPortifolio.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbPortifolio.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbPortifolio.Size = new System.Drawing.Size(55, 18);
            this.cbPortifolio.TabIndex = 12;
            this.cbPortifolio.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbPortifolio.PropBag = resources.GetString("cbPortifolio.PropBag");
            // 
            // LblPortifolio
            // 
            this.LblPortifolio.AutoSize = true;
            this.LblPortifolio.Location = new System.Drawing.Point(337, 214);
            this.LblPortifolio.Name = "LblPortifolio";
            this.LblPortifolio.Size = new System.Drawing.Size(101, 13);
            this.LblPortifolio.TabIndex = 142;
            this.LblPortifolio.Text = "Produto no portifólio";
            // 
            // LblSituacaoTributaria
            // 
            this.LblSituacaoTributaria.AutoSize = true;
            this.LblSituacaoTributaria.Location = new System.Drawing.Point(585, 96);
            this.LblSituacaoTributaria.Name = "LblSituacaoTributaria";
            this.LblSituacaoTributaria.Size = new System.Drawing.Size(96, 13);
            this.LblSituacaoTributaria.TabIndex = 141;
            this.LblSituacaoTributaria.Text = "Situação Tributária";
            // 
            // prodSituacaoTributaria
            // 
            this.prodSituacaoTributaria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodSituacaoTributaria.Location = new System.Drawing.Point(684, 93);
            this.prodSituacaoTributaria.MaxLength = 10;
            this.prodSituacaoTributaria.Name = "prodSituacaoTributaria";
            this.prodSituacaoTributaria.Size = new System.Drawing.Size(137, 18);
            this.prodSituacaoTributaria.TabIndex = 20;
            this.prodSituacaoTributaria.Tag = null;
            this.prodSituacaoTributaria.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodSituacaoTributaria.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblObservacoes
            // 
            this.LblObservacoes.AutoSize = true;
            this.LblObservacoes.Location = new System.Drawing.Point(29, 298);
            this.LblObservacoes.Name = "LblObservacoes";
            this.LblObservacoes.Size = new System.Drawing.Size(70, 13);
            this.LblObservacoes.TabIndex = 138;
            this.LblObservacoes.Text = "Observações";
            // 
            // LblCadastradoPor
            // 
            this.LblCadastradoPor.AutoSize = true;
            this.LblCadastradoPor.Location = new System.Drawing.Point(1082, 254);
            this.LblCadastradoPor.Name = "LblCadastradoPor";
            this.LblCadastradoPor.Size = new System.Drawing.Size(79, 13);
            this.LblCadastradoPor.TabIndex = 135;
            this.LblCadastradoPor.Text = "Cadastrado por";
            // 
            // LblContaContabil
            // 
            this.LblContaContabil.AutoSize = true;
            this.LblContaContabil.Location = new System.Drawing.Point(606, 76);
            this.LblContaContabil.Name = "LblContaContabil";
            this.LblContaContabil.Size = new System.Drawing.Size(75, 13);
            this.LblContaContabil.TabIndex = 134;
            this.LblContaContabil.Text = "Conta contábil";
            // 
            // LblClassifFiscal
            // 
            this.LblClassifFiscal.AutoSize = true;
            this.LblClassifFiscal.ForeColor = System.Drawing.Color.Red;
            this.LblClassifFiscal.Location = new System.Drawing.Point(614, 55);
            this.LblClassifFiscal.Name = "LblClassifFiscal";
            this.LblClassifFiscal.Size = new System.Drawing.Size(67, 13);
            this.LblClassifFiscal.TabIndex = 133;
            this.LblClassifFiscal.Text = "Classif. fiscal";
            // 
            // LblContaCusto
            // 
            this.LblContaCusto.AutoSize = true;
            this.LblContaCusto.Location = new System.Drawing.Point(557, 15);
            this.LblContaCusto.Name = "LblContaCusto";
            this.LblContaCusto.Size = new System.Drawing.Size(124, 13);
            this.LblContaCusto.TabIndex = 132;
            this.LblContaCusto.Text = "Conta de custo Despesa";
            // 
            // LblCodigoFabricante
            // 
            this.LblCodigoFabricante.AutoSize = true;
            this.LblCodigoFabricante.Location = new System.Drawing.Point(9, 213);
            this.LblCodigoFabricante.Name = "LblCodigoFabricante";
            this.LblCodigoFabricante.Size = new System.Drawing.Size(90, 13);
            this.LblCodigoFabricante.TabIndex = 131;
            this.LblCodigoFabricante.Text = "Código fabricante";
            // 
            // LblTolerancia
            // 
            this.LblTolerancia.AutoSize = true;
            this.LblTolerancia.ForeColor = System.Drawing.Color.Red;
            this.LblTolerancia.Location = new System.Drawing.Point(301, 234);
            this.LblTolerancia.Name = "LblTolerancia";
            this.LblTolerancia.Size = new System.Drawing.Size(136, 13);
            this.LblTolerancia.TabIndex = 130;
            this.LblTolerancia.Text = "Tolerância para compra (%)";
            // 
            // LblComissao
            // 
            this.LblComissao.AutoSize = true;
            this.LblComissao.Location = new System.Drawing.Point(30, 234);
            this.LblComissao.Name = "LblComissao";
            this.LblComissao.Size = new System.Drawing.Size(69, 13);
            this.LblComissao.TabIndex = 129;
            this.LblComissao.Text = "Comissão (%)";
            // 
            // LblDescricao
            // 
            this.LblDescricao.AutoSize = true;
            this.LblDescricao.ForeColor = System.Drawing.Color.Red;
            this.LblDescricao.Location = new System.Drawing.Point(44, 31);
            this.LblDescricao.Name = "LblDescricao";
            this.LblDescricao.Size = new System.Drawing.Size(55, 13);
            this.LblDescricao.TabIndex = 128;
            this.LblDescricao.Text = "Descrição";
            // 
            // LblMarca
            // 
            this.LblMarca.AutoSize = true;
            this.LblMarca.Location = new System.Drawing.Point(62, 192);
            this.LblMarca.Name = "LblMarca";
            this.LblMarca.Size = new System.Drawing.Size(37, 13);
            this.LblMarca.TabIndex = 127;
            this.LblMarca.Text = "Marca";
            // 
            // LblGrupoSubGrupo
            // 
            this.LblGrupoSubGrupo.AutoSize = true;
            this.LblGrupoSubGrupo.Location = new System.Drawing.Point(9, 170);
            this.LblGrupoSubGrupo.Name = "LblGrupoSubGrupo";
            this.LblGrupoSubGrupo.Size = new System.Drawing.Size(90, 13);
            this.LblGrupoSubGrupo.TabIndex = 125;
            this.LblGrupoSubGrupo.Text = "Grupo/Sub-grupo";
            // 
            // LblFamilia
            // 
            this.LblFamilia.AutoSize = true;
            this.LblFamilia.Location = new System.Drawing.Point(58, 152);
            this.LblFamilia.Name = "LblFamilia";
            this.LblFamilia.Size = new System.Drawing.Size(41, 13);
            this.LblFamilia.TabIndex = 124;
            this.LblFamilia.Text = "Família";
            // 
            // LblTipoProduto
            // 
            this.LblTipoProduto.AutoSize = true;
            this.LblTipoProduto.ForeColor = System.Drawing.Color.Red;
            this.LblTipoProduto.Location = new System.Drawing.Point(17, 135);
            this.LblTipoProduto.Name = "LblTipoProduto";
            this.LblTipoProduto.Size = new System.Drawing.Size(82, 13);
            this.LblTipoProduto.TabIndex = 123;
            this.LblTipoProduto.Text = "Tipo de produto";
            // 
            // LblNomePopular
            // 
            this.LblNomePopular.AutoSize = true;
            this.LblNomePopular.Location = new System.Drawing.Point(26, 73);
            this.LblNomePopular.Name = "LblNomePopular";
            this.LblNomePopular.Size = new System.Drawing.Size(73, 13);
            this.LblNomePopular.TabIndex = 122;
            this.LblNomePopular.Text = "Nome popular";
            // 
            // LblComplemento
            // 
            this.LblComplemento.AutoSize = true;
            this.LblComplemento.Location = new System.Drawing.Point(28, 53);
            this.LblComplemento.Name = "LblComplemento";
            this.LblComplemento.Size = new System.Drawing.Size(71, 13);
            this.LblComplemento.TabIndex = 121;
            this.LblComplemento.Text = "Complemento";
            // 
            // LblCodigoBarras
            // 
            this.LblCodigoBarras.AutoSize = true;
            this.LblCodigoBarras.Location = new System.Drawing.Point(281, 13);
            this.LblCodigoBarras.Name = "LblCodigoBarras";
            this.LblCodigoBarras.Size = new System.Drawing.Size(90, 13);
            this.LblCodigoBarras.TabIndex = 120;
            this.LblCodigoBarras.Text = "Código de barras ";
            // 
            // LblCodigo
            // 
            this.LblCodigo.AutoSize = true;
            this.LblCodigo.Location = new System.Drawing.Point(59, 13);
            this.LblCodigo.Name = "LblCodigo";
            this.LblCodigo.Size = new System.Drawing.Size(40, 13);
            this.LblCodigo.TabIndex = 119;
            this.LblCodigo.Text = "Código";
            // 
            // prodCodigo
            // 
            this.prodCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.prodCodigo.Location = new System.Drawing.Point(104, 11);
            this.prodCodigo.MaxLength = 20;
            this.prodCodigo.Name = "prodCodigo";
            this.prodCodigo.Size = new System.Drawing.Size(121, 18);
            this.prodCodigo.TabIndex = 0;
            this.prodCodigo.Tag = null;
            this.prodCodigo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodCodigo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodCodigoBarrasEAN13
            // 
            this.prodCodigoBarrasEAN13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodCodigoBarrasEAN13.Location = new System.Drawing.Point(374, 11);
            this.prodCodigoBarrasEAN13.MaxLength = 15;
            this.prodCodigoBarrasEAN13.Name = "prodCodigoBarrasEAN13";
            this.prodCodigoBarrasEAN13.Size = new System.Drawing.Size(121, 18);
            this.prodCodigoBarrasEAN13.TabIndex = 1;
            this.prodCodigoBarrasEAN13.Tag = null;
            this.prodCodigoBarrasEAN13.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodCodigoBarrasEAN13.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodCodigoBarrasEAN13.TextChanged += new System.EventHandler(this.prodCodigoBarrasEAN13_TextChanged);
            this.prodCodigoBarrasEAN13.Leave += new System.EventHandler(this.prodCodigoBarrasEAN13_Leave);
            // 
            // prodDescricao
            // 
            this.prodDescricao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodDescricao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.prodDescricao.Location = new System.Drawing.Point(104, 31);
            this.prodDescricao.MaxLength = 100;
            this.prodDescricao.Name = "prodDescricao";
            this.prodDescricao.Size = new System.Drawing.Size(391, 18);
            this.prodDescricao.TabIndex = 2;
            this.prodDescricao.Tag = null;
            this.prodDescricao.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodDescricao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodComplemento
            // 
            this.prodComplemento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodComplemento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.prodComplemento.Location = new System.Drawing.Point(104, 51);
            this.prodComplemento.MaxLength = 150;
            this.prodComplemento.Name = "prodComplemento";
            this.prodComplemento.Size = new System.Drawing.Size(391, 18);
            this.prodComplemento.TabIndex = 3;
            this.prodComplemento.Tag = null;
            this.prodComplemento.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodComplemento.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodNomePopular
            // 
            this.prodNomePopular.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodNomePopular.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.prodNomePopular.Location = new System.Drawing.Point(104, 71);
            this.prodNomePopular.MaxLength = 50;
            this.prodNomePopular.Name = "prodNomePopular";
			this.prodNomePopular.NullText = "\"\"";
			this.prodNomePopular.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.All;
            this.prodNomePopular.Size = new System.Drawing.Size(391, 18);
            this.prodNomePopular.TabIndex = 4;
            this.prodNomePopular.Tag = null;
            this.prodNomePopular.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodNomePopular.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodComissao
            // 
            this.prodComissao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodComissao.Location = new System.Drawing.Point(104, 232);
            this.prodComissao.Name = "prodComissao";
            this.prodComissao.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodComissao.Size = new System.Drawing.Size(54, 18);
            this.prodComissao.TabIndex = 13;
            this.prodComissao.Tag = null;
            this.prodComissao.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodComissao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // CBTipoProduto
            // 
            this.CBTipoProduto.AddItemSeparator = ';';
            this.CBTipoProduto.AutoCompletion = true;
            this.CBTipoProduto.AutoDropDown = true;
            this.CBTipoProduto.AutoSelect = true;
            this.CBTipoProduto.AutoSize = false;
            this.CBTipoProduto.Caption = "";
            this.CBTipoProduto.CaptionHeight = 14;
            this.CBTipoProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.CBTipoProduto.ColumnCaptionHeight = 14;
            this.CBTipoProduto.ColumnFooterHeight = 14;
            this.CBTipoProduto.ContentHeight = 12;
            this.CBTipoProduto.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.CBTipoProduto.EditorBackColor = System.Drawing.SystemColors.Window;
            this.CBTipoProduto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.CBTipoProduto.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.CBTipoProduto.EditorHeight = 12;
            this.CBTipoProduto.Images.Add(((System.Drawing.Image)(resources.GetObject("CBTipoProduto.Images"))));
            this.CBTipoProduto.ItemHeight = 15;
            this.CBTipoProduto.Location = new System.Drawing.Point(104, 131);
            this.CBTipoProduto.MatchEntryTimeout = ((long)(2000));
            this.CBTipoProduto.MaxDropDownItems = ((short)(5));
            this.CBTipoProduto.MaxLength = 32767;
            this.CBTipoProduto.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.CBTipoProduto.Name = "CBTipoProduto";
            this.CBTipoProduto.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.CBTipoProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.CBTipoProduto.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.CBTipoProduto.Size = new System.Drawing.Size(205, 18);
            this.CBTipoProduto.TabIndex = 7;
            this.CBTipoProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.CBTipoProduto.PropBag = resources.GetString("CBTipoProduto.PropBag");
            // 
            // prodTolerancia
            // 
            this.prodTolerancia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodTolerancia.Location = new System.Drawing.Point(440, 232);
            this.prodTolerancia.Name = "prodTolerancia";
            this.prodTolerancia.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodTolerancia.Size = new System.Drawing.Size(55, 18);
            this.prodTolerancia.TabIndex = 14;
            this.prodTolerancia.Tag = null;
		}
	}
}
