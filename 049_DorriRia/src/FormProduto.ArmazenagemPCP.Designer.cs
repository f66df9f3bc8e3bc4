namespace DorriRia
{
    using System.Windows.Forms;

    public partial class FormProduto
    {
        private void InitializeComponentPart5()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormProduto));

            this.prodEspessuraGuiaBasica.Size = new System.Drawing.Size(80, 18);
            this.prodEspessuraGuiaBasica.TabIndex = 29;
            this.prodEspessuraGuiaBasica.Tag = null;
            this.prodEspessuraGuiaBasica.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodEspessuraGuiaBasica.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodEspessuraGuiaBasica.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblEspessura
            // 
            this.LblEspessura.AutoSize = true;
            this.LblEspessura.Location = new System.Drawing.Point(625, 295);
            this.LblEspessura.Name = "LblEspessura";
            this.LblEspessura.Size = new System.Drawing.Size(56, 13);
            this.LblEspessura.TabIndex = 177;
            this.LblEspessura.Text = "Espessura";
            // 
            // prodPolegadaGuiaBasica
            // 
            this.prodPolegadaGuiaBasica.AcceptsReturn = true;
            this.prodPolegadaGuiaBasica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodPolegadaGuiaBasica.Location = new System.Drawing.Point(684, 273);
            this.prodPolegadaGuiaBasica.MaxLength = 20;
            this.prodPolegadaGuiaBasica.Name = "prodPolegadaGuiaBasica";
            this.prodPolegadaGuiaBasica.Size = new System.Drawing.Size(114, 18);
            this.prodPolegadaGuiaBasica.TabIndex = 28;
            this.prodPolegadaGuiaBasica.Tag = null;
            this.prodPolegadaGuiaBasica.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodPolegadaGuiaBasica.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblPolegada
            // 
            this.LblPolegada.AutoSize = true;
            this.LblPolegada.Location = new System.Drawing.Point(629, 275);
            this.LblPolegada.Name = "LblPolegada";
            this.LblPolegada.Size = new System.Drawing.Size(52, 13);
            this.LblPolegada.TabIndex = 175;
            this.LblPolegada.Text = "Polegada";
            // 
            // prodComprimentoGuiaBasica
            // 
            this.prodComprimentoGuiaBasica.AcceptsReturn = true;
            this.prodComprimentoGuiaBasica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodComprimentoGuiaBasica.Location = new System.Drawing.Point(684, 253);
            this.prodComprimentoGuiaBasica.MaxLength = 9;
            this.prodComprimentoGuiaBasica.Name = "prodComprimentoGuiaBasica";
            this.prodComprimentoGuiaBasica.Size = new System.Drawing.Size(80, 18);
            this.prodComprimentoGuiaBasica.TabIndex = 27;
            this.prodComprimentoGuiaBasica.Tag = null;
            this.prodComprimentoGuiaBasica.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodComprimentoGuiaBasica.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodComprimentoGuiaBasica.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblComprimentoGuiaBasica
            // 
            this.LblComprimentoGuiaBasica.AutoSize = true;
            this.LblComprimentoGuiaBasica.Location = new System.Drawing.Point(613, 255);
            this.LblComprimentoGuiaBasica.Name = "LblComprimentoGuiaBasica";
            this.LblComprimentoGuiaBasica.Size = new System.Drawing.Size(68, 13);
            this.LblComprimentoGuiaBasica.TabIndex = 172;
            this.LblComprimentoGuiaBasica.Text = "Comprimento";
            // 
            // prodLarguraGuiaBasica
            // 
            this.prodLarguraGuiaBasica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodLarguraGuiaBasica.Location = new System.Drawing.Point(831, 213);
            this.prodLarguraGuiaBasica.MaxLength = 10;
            this.prodLarguraGuiaBasica.Name = "prodLarguraGuiaBasica";
            this.prodLarguraGuiaBasica.Size = new System.Drawing.Size(65, 18);
            this.prodLarguraGuiaBasica.TabIndex = 31;
            this.prodLarguraGuiaBasica.Tag = null;
            this.prodLarguraGuiaBasica.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodLarguraGuiaBasica.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodLarguraGuiaBasica.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblLarguraGuiaBasica
            // 
            this.LblLarguraGuiaBasica.AutoSize = true;
            this.LblLarguraGuiaBasica.Location = new System.Drawing.Point(785, 215);
            this.LblLarguraGuiaBasica.Name = "LblLarguraGuiaBasica";
            this.LblLarguraGuiaBasica.Size = new System.Drawing.Size(43, 13);
            this.LblLarguraGuiaBasica.TabIndex = 173;
            this.LblLarguraGuiaBasica.Text = "Largura";
            // 
            // prodDimensoesGuiaBasica
            // 
            this.prodDimensoesGuiaBasica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodDimensoesGuiaBasica.Location = new System.Drawing.Point(684, 233);
            this.prodDimensoesGuiaBasica.MaxLength = 20;
            this.prodDimensoesGuiaBasica.Name = "prodDimensoesGuiaBasica";
            this.prodDimensoesGuiaBasica.Size = new System.Drawing.Size(80, 18);
            this.prodDimensoesGuiaBasica.TabIndex = 26;
            this.prodDimensoesGuiaBasica.Tag = null;
            this.prodDimensoesGuiaBasica.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodDimensoesGuiaBasica.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodDimensoesGuiaBasica.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblDimensoesGuiaBasica
            // 
            this.LblDimensoesGuiaBasica.AutoSize = true;
            this.LblDimensoesGuiaBasica.Location = new System.Drawing.Point(622, 236);
            this.LblDimensoesGuiaBasica.Name = "LblDimensoesGuiaBasica";
            this.LblDimensoesGuiaBasica.Size = new System.Drawing.Size(59, 13);
            this.LblDimensoesGuiaBasica.TabIndex = 169;
            this.LblDimensoesGuiaBasica.Text = "Dimensões";
            // 
            // prodBitolaGuiaBasica
            // 
            this.prodBitolaGuiaBasica.AcceptsReturn = true;
            this.prodBitolaGuiaBasica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodBitolaGuiaBasica.Location = new System.Drawing.Point(800, 193);
            this.prodBitolaGuiaBasica.MaxLength = 30;
            this.prodBitolaGuiaBasica.Name = "prodBitolaGuiaBasica";
            this.prodBitolaGuiaBasica.Size = new System.Drawing.Size(96, 18);
            this.prodBitolaGuiaBasica.TabIndex = 30;
            this.prodBitolaGuiaBasica.Tag = null;
            this.prodBitolaGuiaBasica.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodBitolaGuiaBasica.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblBitolaGuiaBasica
            // 
            this.LblBitolaGuiaBasica.AutoSize = true;
            this.LblBitolaGuiaBasica.Location = new System.Drawing.Point(768, 195);
            this.LblBitolaGuiaBasica.Name = "LblBitolaGuiaBasica";
            this.LblBitolaGuiaBasica.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.LblBitolaGuiaBasica.Size = new System.Drawing.Size(33, 13);
            this.LblBitolaGuiaBasica.TabIndex = 167;
            this.LblBitolaGuiaBasica.Text = "Bitola";
            // 
            // GuiaEstoqueArmazenagem
            // 
            this.GuiaEstoqueArmazenagem.Controls.Add(this.painelFundoEstoque);
            this.GuiaEstoqueArmazenagem.Location = new System.Drawing.Point(1, 24);
            this.GuiaEstoqueArmazenagem.Name = "GuiaEstoqueArmazenagem";
            this.GuiaEstoqueArmazenagem.Size = new System.Drawing.Size(1399, 351);
            this.GuiaEstoqueArmazenagem.TabIndex = 6;
            this.GuiaEstoqueArmazenagem.Text = "Estoque/Armazenagem";
            // 
            // painelFundoEstoque
            // 
            this.painelFundoEstoque.Controls.Add(this.painelConversaoMedidas);
            this.painelFundoEstoque.Controls.Add(this.painelGuiaEstoque);
            this.painelFundoEstoque.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelFundoEstoque.Location = new System.Drawing.Point(0, 0);
            this.painelFundoEstoque.Name = "painelFundoEstoque";
            this.painelFundoEstoque.Size = new System.Drawing.Size(1399, 351);
            this.painelFundoEstoque.TabIndex = 2;
            // 
            // painelConversaoMedidas
            // 
            this.painelConversaoMedidas.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
						| System.Windows.Forms.AnchorStyles.Right)));
            this.painelConversaoMedidas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.painelConversaoMedidas.Controls.Add(this.painelMedidasConversao);
            this.painelConversaoMedidas.Controls.Add(this.c1PainelUsuario);
            this.painelConversaoMedidas.Location = new System.Drawing.Point(1159, 0);
            this.painelConversaoMedidas.Name = "painelConversaoMedidas";
            this.painelConversaoMedidas.Size = new System.Drawing.Size(242, 347);
            this.painelConversaoMedidas.TabIndex = 2;
            // 
            // painelMedidasConversao
            // 
            this.painelMedidasConversao.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelMedidasConversao.Location = new System.Drawing.Point(0, 58);
            this.painelMedidasConversao.Name = "painelMedidasConversao";
            this.painelMedidasConversao.Size = new System.Drawing.Size(240, 287);
            this.painelMedidasConversao.TabIndex = 14;
            // 
            // c1PainelUsuario
            // 
            this.c1PainelUsuario.BackColor = System.Drawing.Color.White;
            this.c1PainelUsuario.Dock = System.Windows.Forms.DockStyle.Top;
            this.c1PainelUsuario.Font = new System.Drawing.Font("Tahoma", 8.25f);
            this.c1PainelUsuario.Items.Add(this.LblFatoresMedidas);
            this.c1PainelUsuario.Items.Add(this.NavEngeProdutoMestreConversao);
            this.c1PainelUsuario.Location = new System.Drawing.Point(0, 0);
            this.c1PainelUsuario.Name = "c1PainelUsuario";
            this.c1PainelUsuario.Size = new System.Drawing.Size(240, 58);
            this.c1PainelUsuario.TabIndex = 13;
            this.c1PainelUsuario.VisualStyle = C1.Win.C1InputPanel.VisualStyle.System;
            // 
            // LblFatoresMedidas
            // 
            this.LblFatoresMedidas.Break = C1.Win.C1InputPanel.BreakType.Row;
            this.LblFatoresMedidas.Font = new System.Drawing.Font("Arial Narrow", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, 0);
            this.LblFatoresMedidas.Name = "LblFatoresMedidas";
            this.LblFatoresMedidas.Text = "Tabela de fatores de medidas";
            // 
            // NavEngeProdutoMestreConversao
            // 
            this.NavEngeProdutoMestreConversao.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoMestreConversao.AddNewImage")));
            this.NavEngeProdutoMestreConversao.AddNewToolTip = "Novo";
            this.NavEngeProdutoMestreConversao.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoMestreConversao.ApplyImage")));
            this.NavEngeProdutoMestreConversao.ApplyToolTip = "Aplicar alterações";
            this.NavEngeProdutoMestreConversao.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavEngeProdutoMestreConversao.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoMestreConversao.CancelImage")));
            this.NavEngeProdutoMestreConversao.CancelToolTip = "Cancelar alterações";
            this.NavEngeProdutoMestreConversao.CountLabelFormat = "de {0}";
            this.NavEngeProdutoMestreConversao.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoMestreConversao.DeleteImage")));
            this.NavEngeProdutoMestreConversao.DeleteToolTip = "Excluir";
            this.NavEngeProdutoMestreConversao.Height = 29;
            this.NavEngeProdutoMestreConversao.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoMestreConversao.MoveFirstImage")));
            this.NavEngeProdutoMestreConversao.MoveFirstToolTip = "Primeiro";
            this.NavEngeProdutoMestreConversao.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoMestreConversao.MoveLastImage")));
            this.NavEngeProdutoMestreConversao.MoveLastToolTip = "Último";
            this.NavEngeProdutoMestreConversao.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoMestreConversao.MoveNextImage")));
            this.NavEngeProdutoMestreConversao.MoveNextToolTip = "Próximo";
            this.NavEngeProdutoMestreConversao.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoMestreConversao.MovePreviousImage")));
            this.NavEngeProdutoMestreConversao.MovePreviousToolTip = "Anterior";
            this.NavEngeProdutoMestreConversao.Name = "NavEngeProdutoMestreConversao";
            this.NavEngeProdutoMestreConversao.NavigatorItems = C1.Win.C1InputPanel.InputNavigatorItems.MoveFirst | C1.Win.C1InputPanel.InputNavigatorItems.MovePrevious | C1.Win.C1InputPanel.InputNavigatorItems.MoveNext | C1.Win.C1InputPanel.InputNavigatorItems.MoveLast | C1.Win.C1InputPanel.InputNavigatorItems.Position | C1.Win.C1InputPanel.InputNavigatorItems.Count;
            this.NavEngeProdutoMestreConversao.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // painelGuiaEstoque
            // 
            this.painelGuiaEstoque.Controls.Add(this.label34);
            this.painelGuiaEstoque.Controls.Add(this.label33);
            this.painelGuiaEstoque.Controls.Add(this.cbCodigoProp);
            this.painelGuiaEstoque.Controls.Add(this.cbIndicadorProp);
            this.painelGuiaEstoque.Controls.Add(this.prodLoteMultiplo);
            this.painelGuiaEstoque.Controls.Add(this.label13);
            this.painelGuiaEstoque.Controls.Add(this.prodLoteMinimo);
            this.painelGuiaEstoque.Controls.Add(this.label12);
            this.painelGuiaEstoque.Controls.Add(this.prodComissaoEmbalamento);
            this.painelGuiaEstoque.Controls.Add(this.prodComissaoDespenca);
            this.painelGuiaEstoque.Controls.Add(this.cbMateriaPrima);
            this.painelGuiaEstoque.Controls.Add(this.LblComissaoEmbalamento);
            this.painelGuiaEstoque.Controls.Add(this.prodEstoqueMinimo);
            this.painelGuiaEstoque.Controls.Add(this.LblMP);
            this.painelGuiaEstoque.Controls.Add(this.LblComissaoDespenca);
            this.painelGuiaEstoque.Controls.Add(this.prodQtdePallet);
            this.painelGuiaEstoque.Controls.Add(this.prodQtdeCaixa);
            this.painelGuiaEstoque.Controls.Add(this.LblComissaoMesa);
            this.painelGuiaEstoque.Controls.Add(this.cbVendeUnitario);
            this.painelGuiaEstoque.Controls.Add(this.prodComissaoMesa);
            this.painelGuiaEstoque.Controls.Add(this.prodEstoqueNegativo);
            this.painelGuiaEstoque.Controls.Add(this.LblVendeUnitario);
            this.painelGuiaEstoque.Controls.Add(this.prodEstoqueMaximo);
            this.painelGuiaEstoque.Controls.Add(this.cbControlaEstoque);
            this.painelGuiaEstoque.Controls.Add(this.LblControlaEstoque);
            this.painelGuiaEstoque.Controls.Add(this.prodPrazoGarantia);
            this.painelGuiaEstoque.Controls.Add(this.cbLocalArmazenagem);
            this.painelGuiaEstoque.Controls.Add(this.LblLocalArmazenagem);
            this.painelGuiaEstoque.Controls.Add(this.LblPrazoGarantia);
            this.painelGuiaEstoque.Controls.Add(this.LblQtdePorPalet);
            this.painelGuiaEstoque.Controls.Add(this.LblQtdePorCaixa);
            this.painelGuiaEstoque.Controls.Add(this.LblEstoqueNegativo);
            this.painelGuiaEstoque.Controls.Add(this.LblEstoqueMinimo);
            this.painelGuiaEstoque.Controls.Add(this.LblEstoqueMaximo);
            this.painelGuiaEstoque.Location = new System.Drawing.Point(0, 3);
            this.painelGuiaEstoque.Name = "painelGuiaEstoque";
            this.painelGuiaEstoque.Size = new System.Drawing.Size(499, 287);
            this.painelGuiaEstoque.TabIndex = 1;
            // 
            // label34
            // 
            this.label34.AutoSize = true;
            this.label34.Location = new System.Drawing.Point(42, 85);
            this.label34.Name = "label34";
            this.label34.Size = new System.Drawing.Size(96, 13);
            this.label34.TabIndex = 156;
            this.label34.Text = "Código Proprietário";
            // 
            // label33
            // 
            this.label33.AutoSize = true;
            this.label33.Location = new System.Drawing.Point(27, 65);
            this.label33.Name = "label33";
            this.label33.Size = new System.Drawing.Size(111, 13);
            this.label33.TabIndex = 155;
            this.label33.Text = "Indicador Propriedade";
            // 
            // cbCodigoProp
            // 
            this.cbCodigoProp.AddItemSeparator = ';';
            this.cbCodigoProp.AutoCompletion = true;
            this.cbCodigoProp.AutoDropDown = true;
            this.cbCodigoProp.AutoSelect = true;
            this.cbCodigoProp.AutoSize = false;
            this.cbCodigoProp.Caption = "";
            this.cbCodigoProp.CaptionHeight = 14;
            this.cbCodigoProp.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbCodigoProp.ColumnCaptionHeight = 14;
            this.cbCodigoProp.ColumnFooterHeight = 14;
            this.cbCodigoProp.ContentHeight = 12;
            this.cbCodigoProp.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbCodigoProp.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbCodigoProp.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            this.cbCodigoProp.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbCodigoProp.EditorHeight = 12;
            this.cbCodigoProp.Images.Add(((System.Drawing.Image)(resources.GetObject("cbCodigoProp.Images"))));
            this.cbCodigoProp.ItemHeight = 15;
            this.cbCodigoProp.Location = new System.Drawing.Point(144, 83);
            this.cbCodigoProp.MatchEntryTimeout = ((long)(2000));
            this.cbCodigoProp.MaxDropDownItems = ((short)(5));
            this.cbCodigoProp.MaxLength = 32767;
            this.cbCodigoProp.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbCodigoProp.Name = "cbCodigoProp";
            this.cbCodigoProp.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbCodigoProp.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbCodigoProp.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbCodigoProp.Size = new System.Drawing.Size(316, 18);
            this.cbCodigoProp.TabIndex = 154;
            this.cbCodigoProp.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbCodigoProp.PropBag = resources.GetString("cbCodigoProp.PropBag");
            // 
            // cbIndicadorProp
            // 
            this.cbIndicadorProp.AddItemSeparator = ';';
            this.cbIndicadorProp.AutoCompletion = true;
            this.cbIndicadorProp.AutoDropDown = true;
            this.cbIndicadorProp.AutoSelect = true;
            this.cbIndicadorProp.AutoSize = false;
            this.cbIndicadorProp.Caption = "";
            this.cbIndicadorProp.CaptionHeight = 14;
            this.cbIndicadorProp.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbIndicadorProp.ColumnCaptionHeight = 14;
            this.cbIndicadorProp.ColumnFooterHeight = 14;
            this.cbIndicadorProp.ContentHeight = 12;
            this.cbIndicadorProp.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbIndicadorProp.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbIndicadorProp.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            this.cbIndicadorProp.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbIndicadorProp.EditorHeight = 12;
            this.cbIndicadorProp.Images.Add(((System.Drawing.Image)(resources.GetObject("cbIndicadorProp.Images"))));
            this.cbIndicadorProp.ItemHeight = 15;
            this.cbIndicadorProp.Location = new System.Drawing.Point(144, 63);
            this.cbIndicadorProp.MatchEntryTimeout = ((long)(2000));
            this.cbIndicadorProp.MaxDropDownItems = ((short)(5));
            this.cbIndicadorProp.MaxLength = 32767;
            this.cbIndicadorProp.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbIndicadorProp.Name = "cbIndicadorProp";
            this.cbIndicadorProp.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbIndicadorProp.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbIndicadorProp.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbIndicadorProp.Size = new System.Drawing.Size(316, 18);
            this.cbIndicadorProp.TabIndex = 153;
            this.cbIndicadorProp.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbIndicadorProp.PropBag = resources.GetString("cbIndicadorProp.PropBag");
            // 
            // prodLoteMultiplo
            // 
            this.prodLoteMultiplo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodLoteMultiplo.Location = new System.Drawing.Point(380, 124);
            this.prodLoteMultiplo.Name = "prodLoteMultiplo";
            this.prodLoteMultiplo.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodLoteMultiplo.Size = new System.Drawing.Size(80, 18);
            this.prodLoteMultiplo.TabIndex = 151;
            this.prodLoteMultiplo.Tag = null;
            this.prodLoteMultiplo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodLoteMultiplo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label13
            // 
            this.label13.AutoSize = true;
            this.label13.Location = new System.Drawing.Point(311, 126);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(66, 13);
            this.label13.TabIndex = 152;
            this.label13.Text = "Lote múltiplo";
            // 
            // prodLoteMinimo
            // 
            this.prodLoteMinimo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodLoteMinimo.Location = new System.Drawing.Point(380, 104);
            this.prodLoteMinimo.Name = "prodLoteMinimo";
            this.prodLoteMinimo.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodLoteMinimo.Size = new System.Drawing.Size(80, 18);
            this.prodLoteMinimo.TabIndex = 149;
            this.prodLoteMinimo.Tag = null;
            this.prodLoteMinimo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodLoteMinimo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.Location = new System.Drawing.Point(312, 106);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(65, 13);
            this.label12.TabIndex = 150;
            this.label12.Text = "Lote mínimo";
            // 
            // prodComissaoEmbalamento
            // 
            this.prodComissaoEmbalamento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodComissaoEmbalamento.Location = new System.Drawing.Point(144, 223);
            this.prodComissaoEmbalamento.Name = "prodComissaoEmbalamento";
            this.prodComissaoEmbalamento.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodComissaoEmbalamento.Size = new System.Drawing.Size(80, 18);
            this.prodComissaoEmbalamento.TabIndex = 135;
            this.prodComissaoEmbalamento.Tag = null;
            this.prodComissaoEmbalamento.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodComissaoEmbalamento.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodComissaoDespenca
            // 
            this.prodComissaoDespenca.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodComissaoDespenca.Location = new System.Drawing.Point(144, 263);
            this.prodComissaoDespenca.Name = "prodComissaoDespenca";
            this.prodComissaoDespenca.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodComissaoDespenca.Size = new System.Drawing.Size(80, 18);
            this.prodComissaoDespenca.TabIndex = 139;
            this.prodComissaoDespenca.Tag = null;
            this.prodComissaoDespenca.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodComissaoDespenca.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblComissaoEmbalamento
            // 
            this.LblComissaoEmbalamento.AutoSize = true;
            this.LblComissaoEmbalamento.Location = new System.Drawing.Point(6, 225);
            this.LblComissaoEmbalamento.Name = "LblComissaoEmbalamento";
            this.LblComissaoEmbalamento.Size = new System.Drawing.Size(135, 13);
            this.LblComissaoEmbalamento.TabIndex = 136;
            this.LblComissaoEmbalamento.Text = "R$ Comissão embalamento";
            // 
            // LblComissaoDespenca
            // 
            this.LblComissaoDespenca.AutoSize = true;
            this.LblComissaoDespenca.Location = new System.Drawing.Point(22, 265);
            this.LblComissaoDespenca.Name = "LblComissaoDespenca";
            this.LblComissaoDespenca.Size = new System.Drawing.Size(119, 13);
            this.LblComissaoDespenca.TabIndex = 140;
            this.LblComissaoDespenca.Text = "R$ Comissão despenca";
            // 
            // LblComissaoMesa
            // 
            this.LblComissaoMesa.AutoSize = true;
            this.LblComissaoMesa.Location = new System.Drawing.Point(44, 245);
            this.LblComissaoMesa.Name = "LblComissaoMesa";
            this.LblComissaoMesa.Size = new System.Drawing.Size(97, 13);
            this.LblComissaoMesa.TabIndex = 138;
            this.LblComissaoMesa.Text = "R$ Comissão mesa";
            // 
            // prodComissaoMesa
            // 
            this.prodComissaoMesa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodComissaoMesa.Location = new System.Drawing.Point(144, 243);
            this.prodComissaoMesa.Name = "prodComissaoMesa";
            this.prodComissaoMesa.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodComissaoMesa.Size = new System.Drawing.Size(80, 18);
            this.prodComissaoMesa.TabIndex = 137;
            this.prodComissaoMesa.Tag = null;
            this.prodComissaoMesa.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodComissaoMesa.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // GuiaPCP
            // 
            this.GuiaPCP.Controls.Add(this.painelGuiaPCP);
            this.GuiaPCP.Location = new System.Drawing.Point(1, 24);
            this.GuiaPCP.Name = "GuiaPCP";
            this.GuiaPCP.Size = new System.Drawing.Size(1399, 351);
            this.GuiaPCP.TabIndex = 7;
            this.GuiaPCP.Text = "Fabricação / PCP";
            // 
            // painelGuiaPCP
            // 
            this.painelGuiaPCP.AutoScroll = true;
            this.painelGuiaPCP.Controls.Add(this.prodQtdeMacho);
            this.painelGuiaPCP.Controls.Add(this.label32);
            this.painelGuiaPCP.Controls.Add(this.prodCxMachoTipo);
            this.painelGuiaPCP.Controls.Add(this.label31);
            this.painelGuiaPCP.Controls.Add(this.ProdQtdeLuva);
            this.painelGuiaPCP.Controls.Add(this.label30);
            this.painelGuiaPCP.Controls.Add(this.ProdLuvaExoTipo);
            this.painelGuiaPCP.Controls.Add(this.label29);
            this.painelGuiaPCP.Controls.Add(this.prodModeloTipo);
            this.painelGuiaPCP.Controls.Add(this.label28);
            this.painelGuiaPCP.Controls.Add(this.prodFigura);
            this.painelGuiaPCP.Controls.Add(this.label27);
            this.painelGuiaPCP.Controls.Add(this.cbProtecao);
            this.painelGuiaPCP.Controls.Add(this.label17);
            this.painelGuiaPCP.Controls.Add(this.groupBox3);
            this.painelGuiaPCP.Controls.Add(this.groupBox2);
            this.painelGuiaPCP.Controls.Add(this.groupBox1);
            this.painelGuiaPCP.Controls.Add(this.GrupoPesos);
            this.painelGuiaPCP.Controls.Add(this.cbMaterialCodigo);
            this.painelGuiaPCP.Controls.Add(this.GrupoEmbalagem);
            this.painelGuiaPCP.Controls.Add(this.LblDesenho);
            this.painelGuiaPCP.Controls.Add(this.LblFator);
            this.painelGuiaPCP.Controls.Add(this.prodDesenho);
            this.painelGuiaPCP.Controls.Add(this.prodComprimento);
            this.painelGuiaPCP.Controls.Add(this.cbAtualizaCustoFicha);
            this.painelGuiaPCP.Controls.Add(this.LblDureza);
            this.painelGuiaPCP.Controls.Add(this.LblAtualizaCustoFicha);
            this.painelGuiaPCP.Controls.Add(this.prodFator);
            this.painelGuiaPCP.Controls.Add(this.cbGrauDificuldade);
            this.painelGuiaPCP.Controls.Add(this.prodDureza);
            this.painelGuiaPCP.Controls.Add(this.cbPEI);
            this.painelGuiaPCP.Controls.Add(this.prodLitros);
            this.painelGuiaPCP.Controls.Add(this.LblPEI);
            this.painelGuiaPCP.Controls.Add(this.prodM3);
            this.painelGuiaPCP.Controls.Add(this.LblLocalModelo);
            this.painelGuiaPCP.Controls.Add(this.LblColecaoLinha);
            this.painelGuiaPCP.Controls.Add(this.LblMaterial);
            this.painelGuiaPCP.Controls.Add(this.LblM3);
            this.painelGuiaPCP.Controls.Add(this.LblAplicacao);
            this.painelGuiaPCP.Controls.Add(this.LblComprimento);
            this.painelGuiaPCP.Controls.Add(this.LblGrauDificuldade);
            this.painelGuiaPCP.Controls.Add(this.cbColecaoLinha);
            this.painelGuiaPCP.Controls.Add(this.LblModelo);
            this.painelGuiaPCP.Controls.Add(this.LblLitros);
            this.painelGuiaPCP.Controls.Add(this.LblPosicao);
            this.painelGuiaPCP.Controls.Add(this.LblAltura);
            this.painelGuiaPCP.Controls.Add(this.LblRevisao);
            this.painelGuiaPCP.Controls.Add(this.prodDimensoes);
            this.painelGuiaPCP.Controls.Add(this.prodAltura);
            this.painelGuiaPCP.Controls.Add(this.prodPosicao);
            this.painelGuiaPCP.Controls.Add(this.prodRevisao);
            this.painelGuiaPCP.Controls.Add(this.prodBitola);
            this.painelGuiaPCP.Controls.Add(this.prodModelo);
            this.painelGuiaPCP.Controls.Add(this.LblPecas);
            this.painelGuiaPCP.Controls.Add(this.prodAplicacao);
            this.painelGuiaPCP.Controls.Add(this.prodM2);
            this.painelGuiaPCP.Controls.Add(this.cbMaterial);
            this.painelGuiaPCP.Controls.Add(this.LblConjunto);
            this.painelGuiaPCP.Controls.Add(this.cbLocalModelo);
            this.painelGuiaPCP.Controls.Add(this.prodTonalidade);
            this.painelGuiaPCP.Controls.Add(this.LblBitola);
            this.painelGuiaPCP.Controls.Add(this.prodLargura);
            this.painelGuiaPCP.Controls.Add(this.LblTonalidade);
            this.painelGuiaPCP.Controls.Add(this.prodPecas);
            this.painelGuiaPCP.Controls.Add(this.LblDimensoes);
            this.painelGuiaPCP.Controls.Add(this.prodConjunto);
            this.painelGuiaPCP.Controls.Add(this.LblLargura);
            this.painelGuiaPCP.Controls.Add(this.LblM2);
            this.painelGuiaPCP.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGuiaPCP.Location = new System.Drawing.Point(0, 0);
            this.painelGuiaPCP.Name = "painelGuiaPCP";
            this.painelGuiaPCP.Size = new System.Drawing.Size(1399, 351);
            this.painelGuiaPCP.TabIndex = 1;
            // 
            // prodQtdeMacho
            // 
            this.prodQtdeMacho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodQtdeMacho.Location = new System.Drawing.Point(1034, 115);
            this.prodQtdeMacho.MaxLength = 30;
            this.prodQtdeMacho.Name = "prodQtdeMacho";
            this.prodQtdeMacho.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.prodQtdeMacho.Size = new System.Drawing.Size(111, 18);
            this.prodQtdeMacho.TabIndex = 176;
            this.prodQtdeMacho.Tag = null;
            this.prodQtdeMacho.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodQtdeMacho.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label32
            // 
            this.label32.AutoSize = true;
            this.label32.Location = new System.Drawing.Point(962, 118);
            this.label32.Name = "label32";
            this.label32.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.label32.Size = new System.Drawing.Size(66, 13);
            this.label32.TabIndex = 177;
            this.label32.Text = "Qtde Macho";
            // 
            // prodCxMachoTipo
            // 
            this.prodCxMachoTipo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodCxMachoTipo.Location = new System.Drawing.Point(1034, 95);
            this.prodCxMachoTipo.MaxLength = 30;
            this.prodCxMachoTipo.Name = "prodCxMachoTipo";
            this.prodCxMachoTipo.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.prodCxMachoTipo.Size = new System.Drawing.Size(157, 18);
            this.prodCxMachoTipo.TabIndex = 174;
            this.prodCxMachoTipo.Tag = null;
            this.prodCxMachoTipo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodCxMachoTipo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label31
            // 
            this.label31.AutoSize = true;
            this.label31.Location = new System.Drawing.Point(920, 98);
            this.label31.Name = "label31";
            this.label31.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.label31.Size = new System.Drawing.Size(108, 13);
            this.label31.TabIndex = 175;
            this.label31.Text = "Caixa de Macho Tipo";
            // 
            // ProdQtdeLuva
            // 
            this.ProdQtdeLuva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.ProdQtdeLuva.Location = new System.Drawing.Point(1034, 76);
            this.ProdQtdeLuva.MaxLength = 30;
            this.ProdQtdeLuva.Name = "ProdQtdeLuva";
            this.ProdQtdeLuva.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.ProdQtdeLuva.Size = new System.Drawing.Size(111, 18);
            this.ProdQtdeLuva.TabIndex = 172;
            this.ProdQtdeLuva.Tag = null;
            this.ProdQtdeLuva.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.ProdQtdeLuva.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label30
            // 
            this.label30.AutoSize = true;
            this.label30.Location = new System.Drawing.Point(913, 78);
            this.label30.Name = "label30";
            this.label30.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.label30.Size = new System.Drawing.Size(115, 13);
            this.label30.TabIndex = 173;
            this.label30.Text = "Qtde de Luvas Modelo";
            // 
            // ProdLuvaExoTipo
            // 
            this.ProdLuvaExoTipo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.ProdLuvaExoTipo.Location = new System.Drawing.Point(1034, 56);
            this.ProdLuvaExoTipo.MaxLength = 30;
            this.ProdLuvaExoTipo.Name = "ProdLuvaExoTipo";
            this.ProdLuvaExoTipo.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.ProdLuvaExoTipo.Size = new System.Drawing.Size(157, 18);
            this.ProdLuvaExoTipo.TabIndex = 170;
            this.ProdLuvaExoTipo.Tag = null;
            this.ProdLuvaExoTipo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.ProdLuvaExoTipo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label29
            // 
            this.label29.AutoSize = true;
            this.label29.Location = new System.Drawing.Point(918, 58);
            this.label29.Name = "label29";
            this.label29.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.label29.Size = new System.Drawing.Size(110, 13);
            this.label29.TabIndex = 171;
            this.label29.Text = "Luva Exotérmica Tipo";
            // 
            // prodModeloTipo
            // 
            this.prodModeloTipo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodModeloTipo.Location = new System.Drawing.Point(1034, 15);
            this.prodModeloTipo.MaxLength = 30;
            this.prodModeloTipo.Name = "prodModeloTipo";
            this.prodModeloTipo.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.prodModeloTipo.Size = new System.Drawing.Size(157, 18);
            this.prodModeloTipo.TabIndex = 168;
            this.prodModeloTipo.Tag = null;
            this.prodModeloTipo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodModeloTipo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label28
            // 
            this.label28.AutoSize = true;
            this.label28.Location = new System.Drawing.Point(964, 16);
            this.label28.Name = "label28";
            this.label28.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.label28.Size = new System.Drawing.Size(66, 13);
            this.label28.TabIndex = 169;
            this.label28.Text = "Modelo Tipo";
            // 
            // prodFigura
            // 
            this.prodFigura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodFigura.Location = new System.Drawing.Point(1034, 35);
            this.prodFigura.MaxLength = 30;
            this.prodFigura.Name = "prodFigura";
            this.prodFigura.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.prodFigura.Size = new System.Drawing.Size(111, 18);
            this.prodFigura.TabIndex = 166;
            this.prodFigura.Tag = null;
            this.prodFigura.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodFigura.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label27
            // 
            this.label27.AutoSize = true;
            this.label27.Location = new System.Drawing.Point(908, 36);
            this.label27.Name = "label27";
            this.label27.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.label27.Size = new System.Drawing.Size(120, 13);
            this.label27.TabIndex = 167;
            this.label27.Text = "Qtde de Figuras Modelo";
            // 
            // cbProtecao
            // 
            this.cbProtecao.FormattingEnabled = true;
            this.cbProtecao.Location = new System.Drawing.Point(782, 136);
            this.cbProtecao.Name = "cbProtecao";
            this.cbProtecao.Size = new System.Drawing.Size(121, 21);
            this.cbProtecao.TabIndex = 165;
            this.cbProtecao.SelectedIndexChanged += new System.EventHandler(this.cbProtecao_SelectedIndexChanged);
            // 
            // label17
            // 
            this.label17.AutoSize = true;
            this.label17.Location = new System.Drawing.Point(730, 138);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(50, 13);
            this.label17.TabIndex = 164;
            this.label17.Text = "Proteção";
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.rbProcBruto);
            this.groupBox3.Controls.Add(this.rbProcUsinado);
            this.groupBox3.Location = new System.Drawing.Point(107, 207);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(350, 42);
            this.groupBox3.TabIndex = 57;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Tipo de Item";
            // 
            // rbProcBruto
            // 
            this.rbProcBruto.AutoSize = true;
            this.rbProcBruto.FlatAppearance.CheckedBackColor = System.Drawing.Color.SteelBlue;
            this.rbProcBruto.Location = new System.Drawing.Point(3, 19);
            this.rbProcBruto.Name = "rbProcBruto";
            this.rbProcBruto.Size = new System.Drawing.Size(50, 17);
            this.rbProcBruto.TabIndex = 51;
            this.rbProcBruto.TabStop = true;
            this.rbProcBruto.Text = "Bruto";
            this.rbProcBruto.UseVisualStyleBackColor = true;
            // 
            // rbProcUsinado
            // 
            this.rbProcUsinado.AutoSize = true;
            this.rbProcUsinado.FlatAppearance.CheckedBackColor = System.Drawing.Color.SteelBlue;
            this.rbProcUsinado.Location = new System.Drawing.Point(82, 19);
            this.rbProcUsinado.Name = "rbProcUsinado";
            this.rbProcUsinado.Size = new System.Drawing.Size(64, 17);
            this.rbProcUsinado.TabIndex = 52;
            this.rbProcUsinado.TabStop = true;
            this.rbProcUsinado.Text = "Usinado";
            this.rbProcUsinado.UseVisualStyleBackColor = true;
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.rbCertOutros);
            this.groupBox2.Controls.Add(this.rbCertAQ);
            this.groupBox2.Controls.Add(this.rbCertEM);
            this.groupBox2.Controls.Add(this.rbCertDureza);
            this.groupBox2.Controls.Add(this.rbCertLP);
            this.groupBox2.Controls.Add(this.rbCertDimensional);
            this.groupBox2.Controls.Add(this.rbCertTT);
            this.groupBox2.Controls.Add(this.rbCertBalanceamento);
            this.groupBox2.Controls.Add(this.rbCertUltrassom);
            this.groupBox2.Controls.Add(this.rbCertPartMagnet);
            this.groupBox2.Location = new System.Drawing.Point(532, 222);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(339, 123);
            this.groupBox2.TabIndex = 57;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Certificado";
            // 
            // rbCertOutros
            // 
            this.rbCertOutros.AutoSize = true;
            this.rbCertOutros.Location = new System.Drawing.Point(177, 96);
            this.rbCertOutros.Name = "rbCertOutros";
            this.rbCertOutros.Size = new System.Drawing.Size(57, 17);
            this.rbCertOutros.TabIndex = 172;
            this.rbCertOutros.Text = "Outros";
            this.rbCertOutros.UseVisualStyleBackColor = true;
            // 
            // rbCertAQ
            // 
            this.rbCertAQ.AutoSize = true;
            this.rbCertAQ.Location = new System.Drawing.Point(18, 20);
            this.rbCertAQ.Name = "rbCertAQ";
            this.rbCertAQ.Size = new System.Drawing.Size(101, 17);
            this.rbCertAQ.TabIndex = 163;
            this.rbCertAQ.Text = "Análise Quimica";
            this.rbCertAQ.UseVisualStyleBackColor = true;
            // 
            // rbCertEM
            // 
            this.rbCertEM.AutoSize = true;
            this.rbCertEM.Location = new System.Drawing.Point(177, 77);
            this.rbCertEM.Name = "rbCertEM";
            this.rbCertEM.Size = new System.Drawing.Size(108, 17);
            this.rbCertEM.TabIndex = 171;
            this.rbCertEM.Text = "Ensaio Mecânico";
            this.rbCertEM.UseVisualStyleBackColor = true;
            // 
            // rbCertDureza
            // 
            this.rbCertDureza.AutoSize = true;
            this.rbCertDureza.Location = new System.Drawing.Point(18, 39);
            this.rbCertDureza.Name = "rbCertDureza";
            this.rbCertDureza.Size = new System.Drawing.Size(60, 17);
            this.rbCertDureza.TabIndex = 164;
            this.rbCertDureza.Text = "Dureza";
            this.rbCertDureza.UseVisualStyleBackColor = true;
            // 
            // rbCertLP
            // 
            this.rbCertLP.AutoSize = true;
            this.rbCertLP.Location = new System.Drawing.Point(177, 58);
            this.rbCertLP.Name = "rbCertLP";
            this.rbCertLP.Size = new System.Drawing.Size(115, 17);
            this.rbCertLP.TabIndex = 170;
            this.rbCertLP.Text = "Liquido Penetrante";
            this.rbCertLP.UseVisualStyleBackColor = true;
            // 
            // rbCertDimensional
            // 
            this.rbCertDimensional.AutoSize = true;
            this.rbCertDimensional.Location = new System.Drawing.Point(18, 58);
            this.rbCertDimensional.Name = "rbCertDimensional";
            this.rbCertDimensional.Size = new System.Drawing.Size(83, 17);
            this.rbCertDimensional.TabIndex = 165;
            this.rbCertDimensional.Text = "Dimensional";
            this.rbCertDimensional.UseVisualStyleBackColor = true;
            // 
            // rbCertTT
            // 
            this.rbCertTT.AutoSize = true;
            this.rbCertTT.Location = new System.Drawing.Point(177, 39);
            this.rbCertTT.Name = "rbCertTT";
            this.rbCertTT.Size = new System.Drawing.Size(121, 17);
            this.rbCertTT.TabIndex = 169;
            this.rbCertTT.Text = "Tratamento Térmico";
            this.rbCertTT.UseVisualStyleBackColor = true;
            // 
            // rbCertBalanceamento
            // 
            this.rbCertBalanceamento.AutoSize = true;
            this.rbCertBalanceamento.Location = new System.Drawing.Point(18, 77);
            this.rbCertBalanceamento.Name = "rbCertBalanceamento";
            this.rbCertBalanceamento.Size = new System.Drawing.Size(100, 17);
            this.rbCertBalanceamento.TabIndex = 166;
            this.rbCertBalanceamento.Text = "Balanceamento";
            this.rbCertBalanceamento.UseVisualStyleBackColor = true;
            // 
            // rbCertUltrassom
            // 
            this.rbCertUltrassom.AutoSize = true;
            this.rbCertUltrassom.Location = new System.Drawing.Point(177, 20);
            this.rbCertUltrassom.Name = "rbCertUltrassom";
            this.rbCertUltrassom.Size = new System.Drawing.Size(72, 17);
            this.rbCertUltrassom.TabIndex = 168;
            this.rbCertUltrassom.Text = "Ultrassom";
            this.rbCertUltrassom.UseVisualStyleBackColor = true;
            // 
            // rbCertPartMagnet
            // 
            this.rbCertPartMagnet.AutoSize = true;
            this.rbCertPartMagnet.Location = new System.Drawing.Point(18, 96);
            this.rbCertPartMagnet.Name = "rbCertPartMagnet";
            this.rbCertPartMagnet.Size = new System.Drawing.Size(130, 17);
            this.rbCertPartMagnet.TabIndex = 167;
            this.rbCertPartMagnet.Text = "Particulas Magnéticas";
            this.rbCertPartMagnet.UseVisualStyleBackColor = true;
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.rbProcCalderaria);
            this.groupBox1.Controls.Add(this.rbProcFundido);
            this.groupBox1.Controls.Add(this.rbProcLaminado);
            this.groupBox1.Location = new System.Drawing.Point(106, 159);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(350, 42);
            this.groupBox1.TabIndex = 56;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Processo";
            // 
            // rbProcCalderaria
            // 
            this.rbProcCalderaria.AutoSize = true;
            this.rbProcCalderaria.FlatAppearance.CheckedBackColor = System.Drawing.Color.SteelBlue;
            this.rbProcCalderaria.Location = new System.Drawing.Point(181, 14);
            this.rbProcCalderaria.Name = "rbProcCalderaria";
            this.rbProcCalderaria.Size = new System.Drawing.Size(72, 17);
            this.rbProcCalderaria.TabIndex = 54;
            this.rbProcCalderaria.TabStop = true;
            this.rbProcCalderaria.Text = "Calderaria";
            this.rbProcCalderaria.UseVisualStyleBackColor = true;
            // 
            // rbProcFundido
            // 
            this.rbProcFundido.AutoSize = true;
            this.rbProcFundido.FlatAppearance.CheckedBackColor = System.Drawing.Color.SteelBlue;
            this.rbProcFundido.Location = new System.Drawing.Point(4, 14);
            this.rbProcFundido.Name = "rbProcFundido";
            this.rbProcFundido.Size = new System.Drawing.Size(63, 17);
            this.rbProcFundido.TabIndex = 50;
            this.rbProcFundido.TabStop = true;
            this.rbProcFundido.Text = "Fundido";
            this.rbProcFundido.UseVisualStyleBackColor = true;
            // 
            // rbProcLaminado
            // 
            this.rbProcLaminado.AutoSize = true;
            this.rbProcLaminado.FlatAppearance.CheckedBackColor = System.Drawing.Color.SteelBlue;
            this.rbProcLaminado.Location = new System.Drawing.Point(83, 14);
            this.rbProcLaminado.Name = "rbProcLaminado";
            this.rbProcLaminado.Size = new System.Drawing.Size(71, 17);
            this.rbProcLaminado.TabIndex = 53;
            this.rbProcLaminado.TabStop = true;
            this.rbProcLaminado.Text = "Laminado";
            this.rbProcLaminado.UseVisualStyleBackColor = true;
            // 
            // GrupoPesos
            // 
            this.GrupoPesos.Controls.Add(this.label16);
            this.GrupoPesos.Controls.Add(this.prodRealBrutoAlim3);
            this.GrupoPesos.Controls.Add(this.prodRealBrutoAlim2);
            this.GrupoPesos.Controls.Add(this.prodRealBrutoAlim1);
            this.GrupoPesos.Controls.Add(this.label15);
            this.GrupoPesos.Controls.Add(this.prodRealBolo3);
            this.GrupoPesos.Controls.Add(this.prodRealBolo2);
            this.GrupoPesos.Controls.Add(this.prodRealBolo1);
            this.GrupoPesos.Controls.Add(this.LblPesoUsinado);
            this.GrupoPesos.Controls.Add(this.LblPesoBrutoGrade);
            this.GrupoPesos.Controls.Add(this.LblPosicaoPeso);
            this.GrupoPesos.Controls.Add(this.prodRealUsinado3);
            this.GrupoPesos.Controls.Add(this.prodRealBruto3);
            this.GrupoPesos.Controls.Add(this.prodPosicao3);
            this.GrupoPesos.Controls.Add(this.prodRealUsinado2);
            this.GrupoPesos.Controls.Add(this.prodRealBruto2);
            this.GrupoPesos.Controls.Add(this.prodPosicao2);
            this.GrupoPesos.Controls.Add(this.prodRealUsinado1);
            this.GrupoPesos.Controls.Add(this.prodRealBruto1);
            this.GrupoPesos.Controls.Add(this.prodPosicao1);
            this.GrupoPesos.Controls.Add(this.LblPesoEstimado);
            this.GrupoPesos.Controls.Add(this.prodPesoEstimado);
            this.GrupoPesos.Location = new System.Drawing.Point(6, 249);
            this.GrupoPesos.Name = "GrupoPesos";
            this.GrupoPesos.Size = new System.Drawing.Size(454, 99);
            this.GrupoPesos.TabIndex = 13;
            this.GrupoPesos.TabStop = false;
            this.GrupoPesos.Text = "Pesos";
            // 
            // label16
            // 
            this.label16.AutoSize = true;
            this.label16.Location = new System.Drawing.Point(381, 13);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(54, 26);
            this.label16.TabIndex = 164;
            this.label16.Text = "Peso total\r\nde árvore";
            this.label16.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            // 
            // prodRealBrutoAlim3
            // 
            this.prodRealBrutoAlim3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodRealBrutoAlim3.DateTimeInput = false;
            this.prodRealBrutoAlim3.Location = new System.Drawing.Point(368, 75);
            this.prodRealBrutoAlim3.Name = "prodRealBrutoAlim3";
            this.prodRealBrutoAlim3.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodRealBrutoAlim3.Size = new System.Drawing.Size(80, 18);
            this.prodRealBrutoAlim3.TabIndex = 163;
            this.prodRealBrutoAlim3.Tag = null;
            this.prodRealBrutoAlim3.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodRealBrutoAlim3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodRealBrutoAlim2
            // 
            this.prodRealBrutoAlim2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodRealBrutoAlim2.DateTimeInput = false;
            this.prodRealBrutoAlim2.Location = new System.Drawing.Point(368, 58);
            this.prodRealBrutoAlim2.Name = "prodRealBrutoAlim2";
            this.prodRealBrutoAlim2.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodRealBrutoAlim2.Size = new System.Drawing.Size(80, 18);
            this.prodRealBrutoAlim2.TabIndex = 162;
            this.prodRealBrutoAlim2.Tag = null;
            this.prodRealBrutoAlim2.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodRealBrutoAlim2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodRealBrutoAlim1
            // 
            this.prodRealBrutoAlim1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodRealBrutoAlim1.DateTimeInput = false;
            this.prodRealBrutoAlim1.Location = new System.Drawing.Point(368, 41);
            this.prodRealBrutoAlim1.Name = "prodRealBrutoAlim1";
            this.prodRealBrutoAlim1.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodRealBrutoAlim1.Size = new System.Drawing.Size(80, 18);
            this.prodRealBrutoAlim1.TabIndex = 161;
            this.prodRealBrutoAlim1.Tag = null;
            this.prodRealBrutoAlim1.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodRealBrutoAlim1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label15
            // 
            this.label15.AutoSize = true;
            this.label15.Location = new System.Drawing.Point(304, 13);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(54, 26);
            this.label15.TabIndex = 160;
            this.label15.Text = "Peso total\r\nde bolo";
            this.label15.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            // 
            // prodRealBolo3
            // 
            this.prodRealBolo3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodRealBolo3.DateTimeInput = false;
            this.prodRealBolo3.Location = new System.Drawing.Point(286, 75);
            this.prodRealBolo3.Name = "prodRealBolo3";
            this.prodRealBolo3.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodRealBolo3.Size = new System.Drawing.Size(80, 18);
            this.prodRealBolo3.TabIndex = 159;
            this.prodRealBolo3.Tag = null;
            this.prodRealBolo3.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodRealBolo3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodRealBolo2
            // 
            this.prodRealBolo2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodRealBolo2.DateTimeInput = false;
            this.prodRealBolo2.Location = new System.Drawing.Point(286, 58);
            this.prodRealBolo2.Name = "prodRealBolo2";
            this.prodRealBolo2.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodRealBolo2.Size = new System.Drawing.Size(80, 18);
            this.prodRealBolo2.TabIndex = 158;
            this.prodRealBolo2.Tag = null;
            this.prodRealBolo2.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodRealBolo2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodRealBolo1
            // 
            this.prodRealBolo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodRealBolo1.DateTimeInput = false;
            this.prodRealBolo1.Location = new System.Drawing.Point(286, 41);
            this.prodRealBolo1.Name = "prodRealBolo1";
            this.prodRealBolo1.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodRealBolo1.Size = new System.Drawing.Size(80, 18);
            this.prodRealBolo1.TabIndex = 157;
            this.prodRealBolo1.Tag = null;
            this.prodRealBolo1.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodRealBolo1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblPesoUsinado
            // 
            this.LblPesoUsinado.AutoSize = true;
            this.LblPesoUsinado.Location = new System.Drawing.Point(210, 13);
            this.LblPesoUsinado.Name = "LblPesoUsinado";
            this.LblPesoUsinado.Size = new System.Drawing.Size(69, 26);
            this.LblPesoUsinado.TabIndex = 156;
            this.LblPesoUsinado.Text = "Peso Liquido\r\nReal usinado";
            this.LblPesoUsinado.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            // 
            // LblPesoBrutoGrade
            // 
            this.LblPesoBrutoGrade.AutoSize = true;
            this.LblPesoBrutoGrade.Location = new System.Drawing.Point(132, 12);
            this.LblPesoBrutoGrade.Name = "LblPesoBrutoGrade";
            this.LblPesoBrutoGrade.Size = new System.Drawing.Size(68, 26);
            this.LblPesoBrutoGrade.TabIndex = 155;
            this.LblPesoBrutoGrade.Text = "Peso Liquido\r\nReal bruto";
            this.LblPesoBrutoGrade.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            // 
            // LblPosicaoPeso
            // 
            this.LblPosicaoPeso.AutoSize = true;
            this.LblPosicaoPeso.Location = new System.Drawing.Point(91, 25);
            this.LblPosicaoPeso.Name = "LblPosicaoPeso";
            this.LblPosicaoPeso.Size = new System.Drawing.Size(28, 13);
            this.LblPosicaoPeso.TabIndex = 154;
            this.LblPosicaoPeso.Text = "Pos.";
        }
    }
}
