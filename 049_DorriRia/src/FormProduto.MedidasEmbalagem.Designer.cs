using System;
using System.Data;
using System.Text;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using System.Data.OracleClient;
using System.Drawing.Imaging;
using SControle;
using SEngenharia;
using SCompras;

namespace DorriRia
{
    public partial class FormProduto : Form
    {
        /// <summary>
        /// Resource keys follow control names, so renaming a control means renaming its resource
        /// entries.
        /// </summary>
        private void InitializeComponentPart2()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormProduto));
            this.TxtFiltroNomePopular.TabIndex = 165;
            this.TxtFiltroNomePopular.Tag = null;
            this.c1SuperTooltip1.SetToolTip(this.TxtFiltroNomePopular, "A informação que você digitar neste campo será filtrada pelo sistema que mostrar" +
        "á todos os produtos que contenham esta informação no complemento");
            this.TxtFiltroNomePopular.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            this.cbControlaLote.AddItemSeparator = ';';
            this.cbControlaLote.AutoSize = false;
            this.cbControlaLote.Caption = "";
            this.cbControlaLote.CaptionHeight = 14;
            this.cbControlaLote.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbControlaLote.ColumnCaptionHeight = 14;
            this.cbControlaLote.ColumnFooterHeight = 14;
            this.cbControlaLote.ContentHeight = 12;
            this.cbControlaLote.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbControlaLote.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbControlaLote.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbControlaLote.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbControlaLote.EditorHeight = 12;
            this.cbControlaLote.Images.Add(((System.Drawing.Image)(resources.GetObject("cbControlaLote.Images"))));
            this.cbControlaLote.ItemHeight = 15;
            this.cbControlaLote.Location = new System.Drawing.Point(831, 293);
            this.cbControlaLote.MatchEntryTimeout = ((long)(2000));
            this.cbControlaLote.MaxDropDownItems = ((short)(5));
            this.cbControlaLote.MaxLength = 32767;
            this.cbControlaLote.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbControlaLote.Name = "cbControlaLote";
            this.cbControlaLote.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbControlaLote.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbControlaLote.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbControlaLote.Size = new System.Drawing.Size(55, 18);
            this.cbControlaLote.TabIndex = 197;
            this.c1SuperTooltip1.SetToolTip(this.cbControlaLote, "Coloque não quando você não utilizar mais este produto");
            this.cbControlaLote.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbControlaLote.PropBag = resources.GetString("cbControlaLote.PropBag");
            // 
            // label26
            // 
            this.label26.AutoSize = true;
            this.label26.Location = new System.Drawing.Point(1098, 315);
            this.label26.Name = "label26";
            this.label26.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.label26.Size = new System.Drawing.Size(63, 13);
            this.label26.TabIndex = 210;
            this.label26.Text = "Alterado em";
            this.label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.c1SuperTooltip1.SetToolTip(this.label26, "0");
            // 
            // cbCodBarProprio
            // 
            this.cbCodBarProprio.AddItemSeparator = ';';
            this.cbCodBarProprio.AutoSize = false;
            this.cbCodBarProprio.Caption = "";
            this.cbCodBarProprio.CaptionHeight = 14;
            this.cbCodBarProprio.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbCodBarProprio.ColumnCaptionHeight = 14;
            this.cbCodBarProprio.ColumnFooterHeight = 14;
            this.cbCodBarProprio.ContentHeight = 12;
            this.cbCodBarProprio.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbCodBarProprio.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbCodBarProprio.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbCodBarProprio.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbCodBarProprio.EditorHeight = 12;
            this.cbCodBarProprio.Images.Add(((System.Drawing.Image)(resources.GetObject("cbCodBarProprio.Images"))));
            this.cbCodBarProprio.ItemHeight = 15;
            this.cbCodBarProprio.Location = new System.Drawing.Point(998, 253);
            this.cbCodBarProprio.MatchEntryTimeout = ((long)(2000));
            this.cbCodBarProprio.MaxDropDownItems = ((short)(5));
            this.cbCodBarProprio.MaxLength = 32767;
            this.cbCodBarProprio.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbCodBarProprio.Name = "cbCodBarProprio";
            this.cbCodBarProprio.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbCodBarProprio.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbCodBarProprio.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbCodBarProprio.Size = new System.Drawing.Size(55, 18);
            this.cbCodBarProprio.TabIndex = 213;
            this.c1SuperTooltip1.SetToolTip(this.cbCodBarProprio, "Coloque não quando você não utilizar mais este produto");
            this.cbCodBarProprio.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbCodBarProprio.PropBag = resources.GetString("cbCodBarProprio.PropBag");
            // 
            // inputGroupHeader2
            // 
            this.inputGroupHeader2.Name = "inputGroupHeader2";
            this.inputGroupHeader2.Text = "Informações do produto";
            // 
            // painelPrincipal
            // 
            this.painelPrincipal.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelPrincipal.Location = new System.Drawing.Point(0, 118);
            this.painelPrincipal.Name = "painelPrincipal";
            this.painelPrincipal.Size = new System.Drawing.Size(1403, 197);
            this.painelPrincipal.TabIndex = 143;
            // 
            // LblFator
            // 
            this.LblFator.AutoSize = true;
            this.LblFator.Location = new System.Drawing.Point(547, 98);
            this.LblFator.Name = "LblFator";
            this.LblFator.Size = new System.Drawing.Size(31, 13);
            this.LblFator.TabIndex = 162;
            this.LblFator.Text = "Fator";
            // 
            // GrupoEmbalagem
            // 
            this.GrupoEmbalagem.Controls.Add(this.RBEmbSolto);
            this.GrupoEmbalagem.Controls.Add(this.prodEmbalagemEspecial);
            this.GrupoEmbalagem.Controls.Add(this.RBEmbPallet);
            this.GrupoEmbalagem.Controls.Add(this.RBEmbCaixaFechada);
            this.GrupoEmbalagem.Controls.Add(this.RBEmbEspecial);
            this.GrupoEmbalagem.Controls.Add(this.RBEmbCaixaAberta);
            this.GrupoEmbalagem.Location = new System.Drawing.Point(532, 163);
            this.GrupoEmbalagem.Name = "GrupoEmbalagem";
            this.GrupoEmbalagem.Size = new System.Drawing.Size(350, 53);
            this.GrupoEmbalagem.TabIndex = 11;
            this.GrupoEmbalagem.TabStop = false;
            this.GrupoEmbalagem.Text = "Tipo de embalagem";
            // 
            // RBEmbSolto
            // 
            this.RBEmbSolto.AutoSize = true;
            this.RBEmbSolto.FlatAppearance.CheckedBackColor = System.Drawing.Color.SteelBlue;
            this.RBEmbSolto.Location = new System.Drawing.Point(4, 14);
            this.RBEmbSolto.Name = "RBEmbSolto";
            this.RBEmbSolto.Size = new System.Drawing.Size(49, 17);
            this.RBEmbSolto.TabIndex = 50;
            this.RBEmbSolto.TabStop = true;
            this.RBEmbSolto.Text = "Solto";
            this.RBEmbSolto.UseVisualStyleBackColor = true;
            this.RBEmbSolto.CheckedChanged += new System.EventHandler(this.RBEmbSolto_CheckedChanged);
            // 
            // prodEmbalagemEspecial
            // 
            this.prodEmbalagemEspecial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodEmbalagemEspecial.Location = new System.Drawing.Point(74, 31);
            this.prodEmbalagemEspecial.MaxLength = 80;
            this.prodEmbalagemEspecial.Name = "prodEmbalagemEspecial";
            this.prodEmbalagemEspecial.Size = new System.Drawing.Size(269, 18);
            this.prodEmbalagemEspecial.TabIndex = 55;
            this.prodEmbalagemEspecial.Tag = null;
            this.prodEmbalagemEspecial.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodEmbalagemEspecial.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // RBEmbPallet
            // 
            this.RBEmbPallet.AutoSize = true;
            this.RBEmbPallet.FlatAppearance.CheckedBackColor = System.Drawing.Color.SteelBlue;
            this.RBEmbPallet.Location = new System.Drawing.Point(74, 13);
            this.RBEmbPallet.Name = "RBEmbPallet";
            this.RBEmbPallet.Size = new System.Drawing.Size(51, 17);
            this.RBEmbPallet.TabIndex = 51;
            this.RBEmbPallet.TabStop = true;
            this.RBEmbPallet.Text = "Pallet";
            this.RBEmbPallet.UseVisualStyleBackColor = true;
            this.RBEmbPallet.CheckedChanged += new System.EventHandler(this.RBEmbPallet_CheckedChanged);
            // 
            // RBEmbCaixaFechada
            // 
            this.RBEmbCaixaFechada.AutoSize = true;
            this.RBEmbCaixaFechada.FlatAppearance.CheckedBackColor = System.Drawing.Color.SteelBlue;
            this.RBEmbCaixaFechada.Location = new System.Drawing.Point(250, 13);
            this.RBEmbCaixaFechada.Name = "RBEmbCaixaFechada";
            this.RBEmbCaixaFechada.Size = new System.Drawing.Size(93, 17);
            this.RBEmbCaixaFechada.TabIndex = 53;
            this.RBEmbCaixaFechada.TabStop = true;
            this.RBEmbCaixaFechada.Text = "Caixa fechada";
            this.RBEmbCaixaFechada.UseVisualStyleBackColor = true;
            this.RBEmbCaixaFechada.CheckedChanged += new System.EventHandler(this.RBEmbCaixaFechada_CheckedChanged);
            // 
            // RBEmbEspecial
            // 
            this.RBEmbEspecial.AutoSize = true;
            this.RBEmbEspecial.FlatAppearance.CheckedBackColor = System.Drawing.Color.SteelBlue;
            this.RBEmbEspecial.Location = new System.Drawing.Point(4, 30);
            this.RBEmbEspecial.Name = "RBEmbEspecial";
            this.RBEmbEspecial.Size = new System.Drawing.Size(65, 17);
            this.RBEmbEspecial.TabIndex = 54;
            this.RBEmbEspecial.TabStop = true;
            this.RBEmbEspecial.Text = "Especial";
            this.RBEmbEspecial.UseVisualStyleBackColor = true;
            this.RBEmbEspecial.CheckedChanged += new System.EventHandler(this.RBEmbEspecial_CheckedChanged);
            // 
            // RBEmbCaixaAberta
            // 
            this.RBEmbCaixaAberta.AutoSize = true;
            this.RBEmbCaixaAberta.FlatAppearance.CheckedBackColor = System.Drawing.Color.SteelBlue;
            this.RBEmbCaixaAberta.Location = new System.Drawing.Point(141, 14);
            this.RBEmbCaixaAberta.Name = "RBEmbCaixaAberta";
            this.RBEmbCaixaAberta.Size = new System.Drawing.Size(84, 17);
            this.RBEmbCaixaAberta.TabIndex = 52;
            this.RBEmbCaixaAberta.TabStop = true;
            this.RBEmbCaixaAberta.Text = "Caixa aberta";
            this.RBEmbCaixaAberta.UseVisualStyleBackColor = true;
            this.RBEmbCaixaAberta.CheckedChanged += new System.EventHandler(this.RBEmbCaixaAberta_CheckedChanged);
            // 
            // LblColecaoLinha
            // 
            this.LblColecaoLinha.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.LblColecaoLinha.AutoSize = true;
            this.LblColecaoLinha.Location = new System.Drawing.Point(27, 138);
            this.LblColecaoLinha.Name = "LblColecaoLinha";
            this.LblColecaoLinha.Size = new System.Drawing.Size(77, 13);
            this.LblColecaoLinha.TabIndex = 160;
            this.LblColecaoLinha.Text = "Coleção/Linha";
            // 
            // cbMaterialCodigo
            // 
            this.cbMaterialCodigo.AddItemSeparator = ';';
            this.cbMaterialCodigo.AutoSize = false;
            this.cbMaterialCodigo.Caption = "";
            this.cbMaterialCodigo.CaptionHeight = 14;
            this.cbMaterialCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbMaterialCodigo.ColumnCaptionHeight = 14;
            this.cbMaterialCodigo.ColumnFooterHeight = 14;
            this.cbMaterialCodigo.ContentHeight = 12;
            this.cbMaterialCodigo.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbMaterialCodigo.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbMaterialCodigo.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbMaterialCodigo.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbMaterialCodigo.EditorHeight = 12;
            this.cbMaterialCodigo.Images.Add(((System.Drawing.Image)(resources.GetObject("cbMaterialCodigo.Images"))));
            this.cbMaterialCodigo.ItemHeight = 15;
            this.cbMaterialCodigo.Location = new System.Drawing.Point(376, 115);
            this.cbMaterialCodigo.MatchEntryTimeout = ((long)(2000));
            this.cbMaterialCodigo.MaxDropDownItems = ((short)(5));
            this.cbMaterialCodigo.MaxLength = 32767;
            this.cbMaterialCodigo.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbMaterialCodigo.Name = "cbMaterialCodigo";
            this.cbMaterialCodigo.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbMaterialCodigo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbMaterialCodigo.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbMaterialCodigo.Size = new System.Drawing.Size(80, 18);
            this.cbMaterialCodigo.TabIndex = 10;
            this.cbMaterialCodigo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbMaterialCodigo.SelectedValueChanged += new System.EventHandler(this.cbMaterialCodigo_SelectedValueChanged);
            this.cbMaterialCodigo.PropBag = resources.GetString("cbMaterialCodigo.PropBag");
            // 
            // cbColecaoLinha
            // 
            this.cbColecaoLinha.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.cbColecaoLinha.AddItemSeparator = ';';
            this.cbColecaoLinha.AutoSize = false;
            this.cbColecaoLinha.Caption = "";
            this.cbColecaoLinha.CaptionHeight = 14;
            this.cbColecaoLinha.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbColecaoLinha.ColumnCaptionHeight = 14;
            this.cbColecaoLinha.ColumnFooterHeight = 14;
            this.cbColecaoLinha.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList;
            this.cbColecaoLinha.ContentHeight = 12;
            this.cbColecaoLinha.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbColecaoLinha.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbColecaoLinha.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbColecaoLinha.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbColecaoLinha.EditorHeight = 12;
            this.cbColecaoLinha.Images.Add(((System.Drawing.Image)(resources.GetObject("cbColecaoLinha.Images"))));
            this.cbColecaoLinha.ItemHeight = 15;
            this.cbColecaoLinha.Location = new System.Drawing.Point(107, 136);
            this.cbColecaoLinha.MatchEntryTimeout = ((long)(2000));
            this.cbColecaoLinha.MaxDropDownItems = ((short)(5));
            this.cbColecaoLinha.MaxLength = 32767;
            this.cbColecaoLinha.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbColecaoLinha.Name = "cbColecaoLinha";
            this.cbColecaoLinha.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbColecaoLinha.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbColecaoLinha.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbColecaoLinha.Size = new System.Drawing.Size(349, 18);
            this.cbColecaoLinha.TabIndex = 12;
            this.cbColecaoLinha.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbColecaoLinha.Close += new C1.Win.C1List.CloseEventHandler(this.cbColecaoLinha_Close);
            this.cbColecaoLinha.PropBag = resources.GetString("cbColecaoLinha.PropBag");
            // 
            // LblDureza
            // 
            this.LblDureza.AutoSize = true;
            this.LblDureza.Location = new System.Drawing.Point(537, 78);
            this.LblDureza.Name = "LblDureza";
            this.LblDureza.Size = new System.Drawing.Size(41, 13);
            this.LblDureza.TabIndex = 156;
            this.LblDureza.Text = "Dureza";
            // 
            // prodDureza
            // 
            this.prodDureza.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodDureza.Location = new System.Drawing.Point(581, 75);
            this.prodDureza.MaxLength = 20;
            this.prodDureza.Name = "prodDureza";
            this.prodDureza.Size = new System.Drawing.Size(89, 18);
            this.prodDureza.TabIndex = 16;
            this.prodDureza.Tag = null;
            this.prodDureza.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodDureza.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodDureza.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblDesenho
            // 
            this.LblDesenho.AutoSize = true;
            this.LblDesenho.Location = new System.Drawing.Point(54, 37);
            this.LblDesenho.Name = "LblDesenho";
            this.LblDesenho.Size = new System.Drawing.Size(50, 13);
            this.LblDesenho.TabIndex = 154;
            this.LblDesenho.Text = "Desenho";
            // 
            // prodDesenho
            // 
            this.prodDesenho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodDesenho.Location = new System.Drawing.Point(107, 35);
            this.prodDesenho.MaxLength = 30;
            this.prodDesenho.Name = "prodDesenho";
            this.prodDesenho.Size = new System.Drawing.Size(349, 18);
            this.prodDesenho.TabIndex = 3;
            this.prodDesenho.Tag = null;
            this.prodDesenho.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodDesenho.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // cbAtualizaCustoFicha
            // 
            this.cbAtualizaCustoFicha.AddItemSeparator = ';';
            this.cbAtualizaCustoFicha.AutoSize = false;
            this.cbAtualizaCustoFicha.Caption = "";
            this.cbAtualizaCustoFicha.CaptionHeight = 14;
            this.cbAtualizaCustoFicha.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbAtualizaCustoFicha.ColumnCaptionHeight = 14;
            this.cbAtualizaCustoFicha.ColumnFooterHeight = 14;
            this.cbAtualizaCustoFicha.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList;
            this.cbAtualizaCustoFicha.ContentHeight = 12;
            this.cbAtualizaCustoFicha.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbAtualizaCustoFicha.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbAtualizaCustoFicha.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbAtualizaCustoFicha.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbAtualizaCustoFicha.EditorHeight = 12;
            this.cbAtualizaCustoFicha.Images.Add(((System.Drawing.Image)(resources.GetObject("cbAtualizaCustoFicha.Images"))));
            this.cbAtualizaCustoFicha.ItemHeight = 15;
            this.cbAtualizaCustoFicha.Location = new System.Drawing.Point(401, 75);
            this.cbAtualizaCustoFicha.MatchEntryTimeout = ((long)(2000));
            this.cbAtualizaCustoFicha.MaxDropDownItems = ((short)(5));
            this.cbAtualizaCustoFicha.MaxLength = 32767;
            this.cbAtualizaCustoFicha.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbAtualizaCustoFicha.Name = "cbAtualizaCustoFicha";
            this.cbAtualizaCustoFicha.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbAtualizaCustoFicha.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbAtualizaCustoFicha.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbAtualizaCustoFicha.Size = new System.Drawing.Size(55, 18);
            this.cbAtualizaCustoFicha.TabIndex = 6;
            this.cbAtualizaCustoFicha.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbAtualizaCustoFicha.PropBag = resources.GetString("cbAtualizaCustoFicha.PropBag");
            // 
            // LblAtualizaCustoFicha
            // 
            this.LblAtualizaCustoFicha.AutoSize = true;
            this.LblAtualizaCustoFicha.Location = new System.Drawing.Point(262, 77);
            this.LblAtualizaCustoFicha.Name = "LblAtualizaCustoFicha";
            this.LblAtualizaCustoFicha.Size = new System.Drawing.Size(137, 13);
            this.LblAtualizaCustoFicha.TabIndex = 148;
            this.LblAtualizaCustoFicha.Text = "Atualiza custo ficha técnica";
            // 
            // cbGrauDificuldade
            // 
            this.cbGrauDificuldade.AddItemSeparator = ';';
            this.cbGrauDificuldade.AutoSize = false;
            this.cbGrauDificuldade.Caption = "";
            this.cbGrauDificuldade.CaptionHeight = 14;
            this.cbGrauDificuldade.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbGrauDificuldade.ColumnCaptionHeight = 14;
            this.cbGrauDificuldade.ColumnFooterHeight = 14;
            this.cbGrauDificuldade.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList;
            this.cbGrauDificuldade.ContentHeight = 12;
            this.cbGrauDificuldade.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbGrauDificuldade.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbGrauDificuldade.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbGrauDificuldade.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbGrauDificuldade.EditorHeight = 12;
            this.cbGrauDificuldade.Images.Add(((System.Drawing.Image)(resources.GetObject("cbGrauDificuldade.Images"))));
            this.cbGrauDificuldade.ItemHeight = 15;
            this.cbGrauDificuldade.Location = new System.Drawing.Point(107, 75);
            this.cbGrauDificuldade.MatchEntryTimeout = ((long)(2000));
            this.cbGrauDificuldade.MaxDropDownItems = ((short)(5));
            this.cbGrauDificuldade.MaxLength = 32767;
            this.cbGrauDificuldade.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbGrauDificuldade.Name = "cbGrauDificuldade";
            this.cbGrauDificuldade.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbGrauDificuldade.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbGrauDificuldade.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbGrauDificuldade.Size = new System.Drawing.Size(132, 18);
            this.cbGrauDificuldade.TabIndex = 5;
            this.cbGrauDificuldade.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbGrauDificuldade.PropBag = resources.GetString("cbGrauDificuldade.PropBag");
            // 
            // cbPEI
            // 
            this.cbPEI.AddItemSeparator = ';';
            this.cbPEI.AutoSize = false;
            this.cbPEI.Caption = "";
            this.cbPEI.CaptionHeight = 14;
            this.cbPEI.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbPEI.ColumnCaptionHeight = 14;
            this.cbPEI.ColumnFooterHeight = 14;
            this.cbPEI.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList;
            this.cbPEI.ContentHeight = 12;
            this.cbPEI.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbPEI.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbPEI.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbPEI.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbPEI.EditorHeight = 12;
            this.cbPEI.Images.Add(((System.Drawing.Image)(resources.GetObject("cbPEI.Images"))));
            this.cbPEI.ItemHeight = 15;
            this.cbPEI.Location = new System.Drawing.Point(401, 95);
            this.cbPEI.MatchEntryTimeout = ((long)(2000));
            this.cbPEI.MaxDropDownItems = ((short)(5));
            this.cbPEI.MaxLength = 32767;
            this.cbPEI.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbPEI.Name = "cbPEI";
            this.cbPEI.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbPEI.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbPEI.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbPEI.Size = new System.Drawing.Size(55, 18);
            this.cbPEI.TabIndex = 8;
            this.cbPEI.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbPEI.PropBag = resources.GetString("cbPEI.PropBag");
            // 
            // LblAltura
            // 
            this.LblAltura.AutoSize = true;
            this.LblAltura.Location = new System.Drawing.Point(746, 117);
            this.LblAltura.Name = "LblAltura";
            this.LblAltura.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.LblAltura.Size = new System.Drawing.Size(34, 13);
            this.LblAltura.TabIndex = 152;
            this.LblAltura.Text = "Altura";
            // 
            // prodAltura
            // 
            this.prodAltura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodAltura.Location = new System.Drawing.Point(782, 115);
            this.prodAltura.MaxLength = 10;
            this.prodAltura.Name = "prodAltura";
            this.prodAltura.Size = new System.Drawing.Size(89, 18);
            this.prodAltura.TabIndex = 21;
            this.prodAltura.Tag = null;
            this.prodAltura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodAltura.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodAltura.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblPecas
            // 
            this.LblPecas.AutoSize = true;
            this.LblPecas.Location = new System.Drawing.Point(541, 57);
            this.LblPecas.Name = "LblPecas";
            this.LblPecas.Size = new System.Drawing.Size(37, 13);
            this.LblPecas.TabIndex = 150;
            this.LblPecas.Text = "Peças";
            // 
            // LblConjunto
            // 
            this.LblConjunto.AutoSize = true;
            this.LblConjunto.Location = new System.Drawing.Point(529, 38);
            this.LblConjunto.Name = "LblConjunto";
            this.LblConjunto.Size = new System.Drawing.Size(49, 13);
            this.LblConjunto.TabIndex = 149;
            this.LblConjunto.Text = "Conjunto";
            // 
            // LblLitros
            // 
            this.LblLitros.AutoSize = true;
            this.LblLitros.Location = new System.Drawing.Point(747, 18);
            this.LblLitros.Name = "LblLitros";
            this.LblLitros.Size = new System.Drawing.Size(32, 13);
            this.LblLitros.TabIndex = 147;
            this.LblLitros.Text = "Litros";
            // 
            // LblBitola
            // 
            this.LblBitola.AutoSize = true;
            this.LblBitola.Location = new System.Drawing.Point(545, 138);
            this.LblBitola.Name = "LblBitola";
            this.LblBitola.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.LblBitola.Size = new System.Drawing.Size(33, 13);
            this.LblBitola.TabIndex = 146;
            this.LblBitola.Text = "Bitola";
            // 
            // LblTonalidade
            // 
            this.LblTonalidade.AutoSize = true;
            this.LblTonalidade.Location = new System.Drawing.Point(517, 118);
            this.LblTonalidade.Name = "LblTonalidade";
            this.LblTonalidade.Size = new System.Drawing.Size(60, 13);
            this.LblTonalidade.TabIndex = 145;
            this.LblTonalidade.Text = "Tonalidade";
            // 
            // LblDimensoes
            // 
            this.LblDimensoes.AutoSize = true;
            this.LblDimensoes.Location = new System.Drawing.Point(519, 18);
            this.LblDimensoes.Name = "LblDimensoes";
            this.LblDimensoes.Size = new System.Drawing.Size(59, 13);
            this.LblDimensoes.TabIndex = 144;
            this.LblDimensoes.Text = "Dimensões";
            // 
            // LblLargura
            // 
            this.LblLargura.AutoSize = true;
            this.LblLargura.Location = new System.Drawing.Point(736, 97);
            this.LblLargura.Name = "LblLargura";
            this.LblLargura.Size = new System.Drawing.Size(43, 13);
            this.LblLargura.TabIndex = 143;
            this.LblLargura.Text = "Largura";
            // 
            // LblComprimento
            // 
            this.LblComprimento.AutoSize = true;
            this.LblComprimento.Location = new System.Drawing.Point(711, 77);
            this.LblComprimento.Name = "LblComprimento";
            this.LblComprimento.Size = new System.Drawing.Size(68, 13);
            this.LblComprimento.TabIndex = 142;
            this.LblComprimento.Text = "Comprimento";
            // 
            // LblM3
            // 
            this.LblM3.AutoSize = true;
            this.LblM3.Location = new System.Drawing.Point(675, 58);
            this.LblM3.Name = "LblM3";
            this.LblM3.Size = new System.Drawing.Size(105, 13);
            this.LblM3.TabIndex = 141;
            this.LblM3.Text = "Volume M3/Unidade";
            // 
            // LblM2
            // 
            this.LblM2.AutoSize = true;
            this.LblM2.Location = new System.Drawing.Point(757, 37);
            this.LblM2.Name = "LblM2";
            this.LblM2.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.LblM2.Size = new System.Drawing.Size(22, 13);
            this.LblM2.TabIndex = 140;
            this.LblM2.Text = "M2";
            // 
            // LblPEI
            // 
            this.LblPEI.AutoSize = true;
            this.LblPEI.Location = new System.Drawing.Point(379, 98);
            this.LblPEI.Name = "LblPEI";
            this.LblPEI.Size = new System.Drawing.Size(24, 13);
            this.LblPEI.TabIndex = 139;
            this.LblPEI.Text = "PEI";
            // 
            // LblLocalModelo
            // 
            this.LblLocalModelo.AutoSize = true;
            this.LblLocalModelo.Location = new System.Drawing.Point(19, 56);
            this.LblLocalModelo.Name = "LblLocalModelo";
            this.LblLocalModelo.Size = new System.Drawing.Size(85, 13);
            this.LblLocalModelo.TabIndex = 138;
            this.LblLocalModelo.Text = "Local do modelo";
            // 
            // LblMaterial
            // 
            this.LblMaterial.AutoSize = true;
            this.LblMaterial.Location = new System.Drawing.Point(59, 116);
            this.LblMaterial.Name = "LblMaterial";
            this.LblMaterial.Size = new System.Drawing.Size(44, 13);
            this.LblMaterial.TabIndex = 137;
            this.LblMaterial.Text = "Material";
            // 
            // LblAplicacao
            // 
            this.LblAplicacao.AutoSize = true;
            this.LblAplicacao.Location = new System.Drawing.Point(50, 97);
            this.LblAplicacao.Name = "LblAplicacao";
            this.LblAplicacao.Size = new System.Drawing.Size(54, 13);
            this.LblAplicacao.TabIndex = 136;
            this.LblAplicacao.Text = "Aplicação";
            // 
            // LblGrauDificuldade
            // 
            this.LblGrauDificuldade.AutoSize = true;
            this.LblGrauDificuldade.Location = new System.Drawing.Point(20, 77);
            this.LblGrauDificuldade.Name = "LblGrauDificuldade";
            this.LblGrauDificuldade.Size = new System.Drawing.Size(84, 13);
            this.LblGrauDificuldade.TabIndex = 135;
            this.LblGrauDificuldade.Text = "Grau dificuldade";
            // 
            // prodConjunto
            // 
            this.prodConjunto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodConjunto.Location = new System.Drawing.Point(581, 35);
            this.prodConjunto.MaxLength = 30;
            this.prodConjunto.Name = "prodConjunto";
            this.prodConjunto.Size = new System.Drawing.Size(89, 18);
            this.prodConjunto.TabIndex = 14;
            this.prodConjunto.Tag = null;
            this.prodConjunto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodConjunto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodConjunto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodPecas
            // 
            this.prodPecas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodPecas.Location = new System.Drawing.Point(581, 55);
            this.prodPecas.MaxLength = 20;
            this.prodPecas.Name = "prodPecas";
            this.prodPecas.Size = new System.Drawing.Size(89, 18);
            this.prodPecas.TabIndex = 15;
            this.prodPecas.Tag = null;
            this.prodPecas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodPecas.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodPecas.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodM3
            // 
            this.prodM3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodM3.Location = new System.Drawing.Point(782, 55);
            this.prodM3.MaxLength = 15;
            this.prodM3.Name = "prodM3";
            this.prodM3.Size = new System.Drawing.Size(80, 18);
            this.prodM3.TabIndex = 24;
            this.prodM3.Tag = null;
            this.prodM3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodM3.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodM3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblModelo
            // 
            this.LblModelo.AutoSize = true;
            this.LblModelo.Location = new System.Drawing.Point(330, 17);
            this.LblModelo.Name = "LblModelo";
            this.LblModelo.Size = new System.Drawing.Size(42, 13);
            this.LblModelo.TabIndex = 134;
            this.LblModelo.Text = "Modelo";
            // 
            // LblPosicao
            // 
            this.LblPosicao.AutoSize = true;
            this.LblPosicao.Location = new System.Drawing.Point(186, 17);
            this.LblPosicao.Name = "LblPosicao";
            this.LblPosicao.Size = new System.Drawing.Size(45, 13);
            this.LblPosicao.TabIndex = 133;
            this.LblPosicao.Text = "Posição";
            // 
            // prodLargura
            // 
            this.prodLargura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodLargura.Location = new System.Drawing.Point(782, 95);
            this.prodLargura.MaxLength = 10;
            this.prodLargura.Name = "prodLargura";
            this.prodLargura.Size = new System.Drawing.Size(89, 18);
            this.prodLargura.TabIndex = 20;
            this.prodLargura.Tag = null;
            this.prodLargura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodLargura.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodLargura.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodTonalidade
            // 
            this.prodTonalidade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodTonalidade.Location = new System.Drawing.Point(581, 115);
            this.prodTonalidade.MaxLength = 3;
            this.prodTonalidade.Name = "prodTonalidade";
            this.prodTonalidade.Size = new System.Drawing.Size(30, 18);
            this.prodTonalidade.TabIndex = 18;
            this.prodTonalidade.Tag = null;
            this.prodTonalidade.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodTonalidade.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodTonalidade.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodM2
            // 
            this.prodM2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodM2.Location = new System.Drawing.Point(782, 35);
            this.prodM2.MaxLength = 13;
            this.prodM2.Name = "prodM2";
            this.prodM2.Size = new System.Drawing.Size(80, 18);
            this.prodM2.TabIndex = 23;
            this.prodM2.Tag = null;
            this.prodM2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodM2.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodM2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodLitros
            // 
            this.prodLitros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodLitros.Location = new System.Drawing.Point(782, 15);
            this.prodLitros.MaxLength = 20;
            this.prodLitros.Name = "prodLitros";
            this.prodLitros.Size = new System.Drawing.Size(80, 18);
            this.prodLitros.TabIndex = 22;
            this.prodLitros.Tag = null;
            this.prodLitros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodLitros.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodLitros.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodComprimento
            // 
            this.prodComprimento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodComprimento.Location = new System.Drawing.Point(782, 75);
            this.prodComprimento.MaxLength = 9;
            this.prodComprimento.Name = "prodComprimento";
            this.prodComprimento.Size = new System.Drawing.Size(89, 18);
            this.prodComprimento.TabIndex = 19;
            this.prodComprimento.Tag = null;
            this.prodComprimento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodComprimento.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodComprimento.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodBitola
            // 
            this.prodBitola.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodBitola.Location = new System.Drawing.Point(581, 136);
            this.prodBitola.MaxLength = 30;
            this.prodBitola.Name = "prodBitola";
            this.prodBitola.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.prodBitola.Size = new System.Drawing.Size(111, 18);
            this.prodBitola.TabIndex = 25;
            this.prodBitola.Tag = null;
            this.prodBitola.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodBitola.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblRevisao
            // 
            this.LblRevisao.AutoSize = true;
            this.LblRevisao.Location = new System.Drawing.Point(58, 17);
            this.LblRevisao.Name = "LblRevisao";
            this.LblRevisao.Size = new System.Drawing.Size(46, 13);
            this.LblRevisao.TabIndex = 128;
            this.LblRevisao.Text = "Revisão";
            // 
            // prodDimensoes
            // 
            this.prodDimensoes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodDimensoes.Location = new System.Drawing.Point(581, 15);
            this.prodDimensoes.MaxLength = 20;
            this.prodDimensoes.Name = "prodDimensoes";
            this.prodDimensoes.Size = new System.Drawing.Size(89, 18);
            this.prodDimensoes.TabIndex = 13;
            this.prodDimensoes.Tag = null;
            this.prodDimensoes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodDimensoes.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodDimensoes.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodPosicao
            // 
            this.prodPosicao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodPosicao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.prodPosicao.Location = new System.Drawing.Point(234, 15);
            this.prodPosicao.MaxLength = 30;
            this.prodPosicao.Name = "prodPosicao";
            this.prodPosicao.Size = new System.Drawing.Size(84, 18);
            this.prodPosicao.TabIndex = 1;
            this.prodPosicao.Tag = null;
            this.prodPosicao.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodPosicao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodRevisao
            // 
            this.prodRevisao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodRevisao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.prodRevisao.Location = new System.Drawing.Point(107, 15);
            this.prodRevisao.MaxLength = 20;
            this.prodRevisao.Name = "prodRevisao";
            this.prodRevisao.Size = new System.Drawing.Size(43, 18);
            this.prodRevisao.TabIndex = 0;
            this.prodRevisao.Tag = null;
            this.prodRevisao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodRevisao.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodRevisao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodModelo
            // 
            this.prodModelo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodModelo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.prodModelo.Location = new System.Drawing.Point(376, 15);
            this.prodModelo.MaxLength = 20;
            this.prodModelo.Name = "prodModelo";
            this.prodModelo.Size = new System.Drawing.Size(80, 18);
            this.prodModelo.TabIndex = 2;
            this.prodModelo.Tag = null;
            this.prodModelo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodModelo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodAplicacao
            // 
            this.prodAplicacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodAplicacao.Location = new System.Drawing.Point(107, 95);
            this.prodAplicacao.MaxLength = 2000;
            this.prodAplicacao.Name = "prodAplicacao";
            this.prodAplicacao.Size = new System.Drawing.Size(266, 18);
            this.prodAplicacao.TabIndex = 7;
            this.prodAplicacao.Tag = null;
            this.prodAplicacao.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodAplicacao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // cbMaterial
            // 
            this.cbMaterial.AddItemSeparator = ';';
            this.cbMaterial.AutoSize = false;
            this.cbMaterial.Caption = "";
            this.cbMaterial.CaptionHeight = 14;
            this.cbMaterial.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbMaterial.ColumnCaptionHeight = 14;
            this.cbMaterial.ColumnFooterHeight = 14;
            this.cbMaterial.ContentHeight = 12;
            this.cbMaterial.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbMaterial.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbMaterial.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbMaterial.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbMaterial.EditorHeight = 12;
            this.cbMaterial.Images.Add(((System.Drawing.Image)(resources.GetObject("cbMaterial.Images"))));
            this.cbMaterial.ItemHeight = 15;
            this.cbMaterial.Location = new System.Drawing.Point(107, 115);
            this.cbMaterial.MatchEntryTimeout = ((long)(2000));
            this.cbMaterial.MaxDropDownItems = ((short)(5));
            this.cbMaterial.MaxLength = 32767;
            this.cbMaterial.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbMaterial.Name = "cbMaterial";
            this.cbMaterial.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbMaterial.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbMaterial.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbMaterial.Size = new System.Drawing.Size(266, 18);
            this.cbMaterial.TabIndex = 9;
            this.cbMaterial.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbMaterial.SelChange += new System.ComponentModel.CancelEventHandler(this.cbMaterial_SelChange);
            this.cbMaterial.Close += new C1.Win.C1List.CloseEventHandler(this.cbMaterial_Close);
            this.cbMaterial.PropBag = resources.GetString("cbMaterial.PropBag");
            // 
            // cbLocalModelo
            // 
            this.cbLocalModelo.AddItemSeparator = ';';
            this.cbLocalModelo.AutoSize = false;
            this.cbLocalModelo.Caption = "";
            this.cbLocalModelo.CaptionHeight = 14;
            this.cbLocalModelo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbLocalModelo.ColumnCaptionHeight = 14;
            this.cbLocalModelo.ColumnFooterHeight = 14;
            this.cbLocalModelo.ContentHeight = 12;
            this.cbLocalModelo.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbLocalModelo.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbLocalModelo.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbLocalModelo.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbLocalModelo.EditorHeight = 12;
            this.cbLocalModelo.Images.Add(((System.Drawing.Image)(resources.GetObject("cbLocalModelo.Images"))));
            this.cbLocalModelo.ItemHeight = 15;
            this.cbLocalModelo.Location = new System.Drawing.Point(107, 55);
            this.cbLocalModelo.MatchEntryTimeout = ((long)(2000));
            this.cbLocalModelo.MaxDropDownItems = ((short)(5));
            this.cbLocalModelo.MaxLength = 32767;
            this.cbLocalModelo.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbLocalModelo.Name = "cbLocalModelo";
            this.cbLocalModelo.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbLocalModelo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbLocalModelo.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbLocalModelo.Size = new System.Drawing.Size(349, 18);
            this.cbLocalModelo.TabIndex = 4;
            this.cbLocalModelo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbLocalModelo.PropBag = resources.GetString("cbLocalModelo.PropBag");
            // 
            // cbMateriaPrima
            // 
            this.cbMateriaPrima.AddItemSeparator = ';';
            this.cbMateriaPrima.AutoSize = false;
            this.cbMateriaPrima.Caption = "";
            this.cbMateriaPrima.CaptionHeight = 14;
            this.cbMateriaPrima.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbMateriaPrima.ColumnCaptionHeight = 14;
            this.cbMateriaPrima.ColumnFooterHeight = 14;
            this.cbMateriaPrima.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList;
            this.cbMateriaPrima.ContentHeight = 12;
            this.cbMateriaPrima.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbMateriaPrima.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbMateriaPrima.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbMateriaPrima.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbMateriaPrima.EditorHeight = 12;
            this.cbMateriaPrima.Images.Add(((System.Drawing.Image)(resources.GetObject("cbMateriaPrima.Images"))));
            this.cbMateriaPrima.ItemHeight = 15;
            this.cbMateriaPrima.Location = new System.Drawing.Point(273, 23);
            this.cbMateriaPrima.MatchEntryTimeout = ((long)(2000));
            this.cbMateriaPrima.MaxDropDownItems = ((short)(5));
            this.cbMateriaPrima.MaxLength = 32767;
            this.cbMateriaPrima.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbMateriaPrima.Name = "cbMateriaPrima";
            this.cbMateriaPrima.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbMateriaPrima.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbMateriaPrima.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbMateriaPrima.Size = new System.Drawing.Size(56, 18);
            this.cbMateriaPrima.TabIndex = 1;
            this.cbMateriaPrima.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbMateriaPrima.PropBag = resources.GetString("cbMateriaPrima.PropBag");
            // 
            // LblMP
            // 
            this.LblMP.AutoSize = true;
            this.LblMP.ForeColor = System.Drawing.Color.Red;
            this.LblMP.Location = new System.Drawing.Point(201, 25);
            this.LblMP.Name = "LblMP";
            this.LblMP.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.LblMP.Size = new System.Drawing.Size(70, 13);
            this.LblMP.TabIndex = 148;
            this.LblMP.Text = "Matéria-prima";
            this.LblMP.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // prodEstoqueMinimo
            // 
            this.prodEstoqueMinimo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodEstoqueMinimo.DataType = typeof(double);
            this.prodEstoqueMinimo.EmptyAsNull = true;
            this.prodEstoqueMinimo.Location = new System.Drawing.Point(144, 103);
            this.prodEstoqueMinimo.Name = "prodEstoqueMinimo";
            this.prodEstoqueMinimo.NumericInputKeys = ((C1.Win.C1Input.NumericInputKeyFlags)(255));
            this.prodEstoqueMinimo.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodEstoqueMinimo.Size = new System.Drawing.Size(80, 18);
            this.prodEstoqueMinimo.TabIndex = 4;
            this.prodEstoqueMinimo.Tag = null;
            this.prodEstoqueMinimo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodEstoqueMinimo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // cbVendeUnitario
            // 
            this.cbVendeUnitario.AddItemSeparator = ';';
            this.cbVendeUnitario.AutoSize = false;
            this.cbVendeUnitario.Caption = "";
            this.cbVendeUnitario.CaptionHeight = 14;
            this.cbVendeUnitario.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbVendeUnitario.ColumnCaptionHeight = 14;
            this.cbVendeUnitario.ColumnFooterHeight = 14;
            this.cbVendeUnitario.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList;
            this.cbVendeUnitario.ContentHeight = 12;
            this.cbVendeUnitario.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbVendeUnitario.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbVendeUnitario.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbVendeUnitario.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbVendeUnitario.EditorHeight = 12;
            this.cbVendeUnitario.Images.Add(((System.Drawing.Image)(resources.GetObject("cbVendeUnitario.Images"))));
            this.cbVendeUnitario.ItemHeight = 15;
            this.cbVendeUnitario.Location = new System.Drawing.Point(405, 23);
            this.cbVendeUnitario.MatchEntryTimeout = ((long)(2000));
            this.cbVendeUnitario.MaxDropDownItems = ((short)(5));
            this.cbVendeUnitario.MaxLength = 32767;
            this.cbVendeUnitario.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbVendeUnitario.Name = "cbVendeUnitario";
            this.cbVendeUnitario.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbVendeUnitario.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbVendeUnitario.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbVendeUnitario.Size = new System.Drawing.Size(55, 18);
            this.cbVendeUnitario.TabIndex = 2;
            this.cbVendeUnitario.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbVendeUnitario.PropBag = resources.GetString("cbVendeUnitario.PropBag");
            // 
            // LblVendeUnitario
            // 
            this.LblVendeUnitario.AutoSize = true;
            this.LblVendeUnitario.ForeColor = System.Drawing.Color.Red;
            this.LblVendeUnitario.Location = new System.Drawing.Point(330, 26);
            this.LblVendeUnitario.Name = "LblVendeUnitario";
            this.LblVendeUnitario.Size = new System.Drawing.Size(75, 13);
            this.LblVendeUnitario.TabIndex = 146;
            this.LblVendeUnitario.Text = "Vende unitário";
            // 
            // cbControlaEstoque
            // 
            this.cbControlaEstoque.AddItemSeparator = ';';
            this.cbControlaEstoque.AutoSize = false;
            this.cbControlaEstoque.Caption = "";
            this.cbControlaEstoque.CaptionHeight = 14;
            this.cbControlaEstoque.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbControlaEstoque.ColumnCaptionHeight = 14;
            this.cbControlaEstoque.ColumnFooterHeight = 14;
            this.cbControlaEstoque.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList;
            this.cbControlaEstoque.ContentHeight = 12;
            this.cbControlaEstoque.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbControlaEstoque.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbControlaEstoque.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbControlaEstoque.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbControlaEstoque.EditorHeight = 12;
            this.cbControlaEstoque.Images.Add(((System.Drawing.Image)(resources.GetObject("cbControlaEstoque.Images"))));
            this.cbControlaEstoque.ItemHeight = 15;
            this.cbControlaEstoque.Location = new System.Drawing.Point(144, 23);
            this.cbControlaEstoque.MatchEntryTimeout = ((long)(2000));
            this.cbControlaEstoque.MaxDropDownItems = ((short)(5));
            this.cbControlaEstoque.MaxLength = 32767;
            this.cbControlaEstoque.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbControlaEstoque.Name = "cbControlaEstoque";
            this.cbControlaEstoque.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbControlaEstoque.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbControlaEstoque.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbControlaEstoque.Size = new System.Drawing.Size(54, 18);
            this.cbControlaEstoque.TabIndex = 0;
            this.cbControlaEstoque.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbControlaEstoque.PropBag = resources.GetString("cbControlaEstoque.PropBag");
            // 
            // LblControlaEstoque
            // 
            this.LblControlaEstoque.AutoSize = true;
            this.LblControlaEstoque.ForeColor = System.Drawing.Color.Red;
            this.LblControlaEstoque.Location = new System.Drawing.Point(52, 26);
            this.LblControlaEstoque.Name = "LblControlaEstoque";
            this.LblControlaEstoque.Size = new System.Drawing.Size(87, 13);
            this.LblControlaEstoque.TabIndex = 144;
            this.LblControlaEstoque.Text = "Controla estoque";
            // 
            // LblPesoBruto
            // 
            this.LblPesoBruto.Location = new System.Drawing.Point(581, 195);
            this.LblPesoBruto.Name = "LblPesoBruto";
            this.LblPesoBruto.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.LblPesoBruto.Size = new System.Drawing.Size(100, 13);
            this.LblPesoBruto.TabIndex = 140;
            this.LblPesoBruto.Text = "Peso bruto";
            // 
            // prodPesoBruto
            // 
            this.prodPesoBruto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodPesoBruto.DateTimeInput = false;
            this.prodPesoBruto.Location = new System.Drawing.Point(684, 193);
            this.prodPesoBruto.Name = "prodPesoBruto";
            this.prodPesoBruto.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodPesoBruto.Size = new System.Drawing.Size(80, 18);
            this.prodPesoBruto.TabIndex = 24;
            this.prodPesoBruto.Tag = null;
            this.prodPesoBruto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodPesoBruto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblPesoLiquido
            // 
            this.LblPesoLiquido.Location = new System.Drawing.Point(582, 215);
            this.LblPesoLiquido.Name = "LblPesoLiquido";
            this.LblPesoLiquido.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.LblPesoLiquido.Size = new System.Drawing.Size(99, 13);
            this.LblPesoLiquido.TabIndex = 138;
            this.LblPesoLiquido.Text = "Peso líquido";
            // 
            // prodPesoLiquido
            // 
            this.prodPesoLiquido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodPesoLiquido.Location = new System.Drawing.Point(684, 213);
            this.prodPesoLiquido.Name = "prodPesoLiquido";
            this.prodPesoLiquido.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
        }
    }
}
