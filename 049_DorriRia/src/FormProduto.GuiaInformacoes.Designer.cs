using System;
using System.ComponentModel;
using System.Drawing;
using System.Data;
using System.Text;
using System.Windows.Forms;

using System.Data.OracleClient;

namespace DorriRia
{
    public partial class FormProduto : System.Windows.Forms.Form
    {
        /// <summary>
        /// Starts batched setup; each BeginInit or SuspendLayout here needs a matching EndInit or
        /// ResumeLayout.
        /// </summary>
        private void InitializeComponentPart4()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormProduto));
            ((System.ComponentModel.ISupportInitialize)(this.prodTolerancia)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbGrupoSubGrupo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbMarca)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodFabricante)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbContaCusto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbContaContabil)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCadastradoPor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodInativadoEm)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCadastradoEm)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodObservacoes)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodEmpresa)).BeginInit();
            this.painelGuias.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TabGuias)).BeginInit();
            this.TabGuias.SuspendLayout();
            this.GuiaInformacoes.SuspendLayout();
            this.painelGuiaInformacoes.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.prodConsultaCCreceita)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbContaCustoReceita)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodConsCC)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodAlteradoEm)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodAlteradoPor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodFatorExp)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbUnidadeExp)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbKit)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodINCI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodExcIBPT)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodOrigemCST)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbSituacaoTribIPI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbCor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodFatorGuiaBasica)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodEspessuraGuiaBasica)).BeginInit();
            this.prodTolerancia.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodTolerancia.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // cbGrupoSubGrupo
            // 
            this.cbGrupoSubGrupo.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.cbGrupoSubGrupo.AddItemSeparator = ';';
            this.cbGrupoSubGrupo.AutoCompletion = true;
            this.cbGrupoSubGrupo.AutoSize = false;
            this.cbGrupoSubGrupo.Caption = "";
            this.cbGrupoSubGrupo.CaptionHeight = 14;
            this.cbGrupoSubGrupo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbGrupoSubGrupo.ColumnCaptionHeight = 14;
            this.cbGrupoSubGrupo.ColumnFooterHeight = 14;
            this.cbGrupoSubGrupo.ContentHeight = 12;
            this.cbGrupoSubGrupo.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbGrupoSubGrupo.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbGrupoSubGrupo.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbGrupoSubGrupo.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbGrupoSubGrupo.EditorHeight = 12;
            this.cbGrupoSubGrupo.Images.Add(((System.Drawing.Image)(resources.GetObject("cbGrupoSubGrupo.Images"))));
            this.cbGrupoSubGrupo.ItemHeight = 15;
            this.cbGrupoSubGrupo.Location = new System.Drawing.Point(104, 171);
            this.cbGrupoSubGrupo.MatchEntryTimeout = ((long)(2000));
            this.cbGrupoSubGrupo.MaxDropDownItems = ((short)(5));
            this.cbGrupoSubGrupo.MaxLength = 32767;
            this.cbGrupoSubGrupo.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbGrupoSubGrupo.Name = "cbGrupoSubGrupo";
            this.cbGrupoSubGrupo.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbGrupoSubGrupo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbGrupoSubGrupo.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbGrupoSubGrupo.Size = new System.Drawing.Size(391, 18);
            this.cbGrupoSubGrupo.TabIndex = 9;
            this.cbGrupoSubGrupo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbGrupoSubGrupo.Close += new C1.Win.C1List.CloseEventHandler(this.cbGrupoSubGrupo_Close);
            this.cbGrupoSubGrupo.PropBag = resources.GetString("cbGrupoSubGrupo.PropBag");
            // 
            // cbMarca
            // 
            this.cbMarca.AddItemSeparator = ';';
            this.cbMarca.AutoCompletion = true;
            this.cbMarca.AutoDropDown = true;
            this.cbMarca.AutoSelect = true;
            this.cbMarca.AutoSize = false;
            this.cbMarca.Caption = "";
            this.cbMarca.CaptionHeight = 14;
            this.cbMarca.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbMarca.ColumnCaptionHeight = 14;
            this.cbMarca.ColumnFooterHeight = 14;
            this.cbMarca.ContentHeight = 12;
            this.cbMarca.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbMarca.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbMarca.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbMarca.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbMarca.EditorHeight = 12;
            this.cbMarca.Images.Add(((System.Drawing.Image)(resources.GetObject("cbMarca.Images"))));
            this.cbMarca.ItemHeight = 15;
            this.cbMarca.Location = new System.Drawing.Point(104, 191);
            this.cbMarca.MatchEntryTimeout = ((long)(2000));
            this.cbMarca.MaxDropDownItems = ((short)(5));
            this.cbMarca.MaxLength = 32767;
            this.cbMarca.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbMarca.Name = "cbMarca";
            this.cbMarca.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbMarca.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbMarca.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbMarca.Size = new System.Drawing.Size(391, 18);
            this.cbMarca.TabIndex = 10;
            this.cbMarca.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbMarca.PropBag = resources.GetString("cbMarca.PropBag");
            // 
            // prodFabricante
            // 
            this.prodFabricante.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodFabricante.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.prodFabricante.Location = new System.Drawing.Point(104, 211);
            this.prodFabricante.MaxLength = 30;
            this.prodFabricante.Name = "prodFabricante";
            this.prodFabricante.Size = new System.Drawing.Size(205, 18);
            this.prodFabricante.TabIndex = 11;
            this.prodFabricante.Tag = null;
            this.prodFabricante.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodFabricante.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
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
            this.cbContaCusto.Location = new System.Drawing.Point(795, 13);
            this.cbContaCusto.MatchEntryTimeout = ((long)(2000));
            this.cbContaCusto.MaxDropDownItems = ((short)(5));
            this.cbContaCusto.MaxLength = 32767;
            this.cbContaCusto.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbContaCusto.Name = "cbContaCusto";
            this.cbContaCusto.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbContaCusto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbContaCusto.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbContaCusto.Size = new System.Drawing.Size(257, 18);
            this.cbContaCusto.TabIndex = 16;
            this.cbContaCusto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbContaCusto.PropBag = resources.GetString("cbContaCusto.PropBag");
            // 
            // cbContaContabil
            // 
            this.cbContaContabil.AddItemSeparator = ';';
            this.cbContaContabil.AutoCompletion = true;
            this.cbContaContabil.AutoDropDown = true;
            this.cbContaContabil.AutoSelect = true;
            this.cbContaContabil.AutoSize = false;
            this.cbContaContabil.Caption = "";
            this.cbContaContabil.CaptionHeight = 14;
            this.cbContaContabil.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbContaContabil.ColumnCaptionHeight = 14;
            this.cbContaContabil.ColumnFooterHeight = 14;
            this.cbContaContabil.ContentHeight = 12;
            this.cbContaContabil.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbContaContabil.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbContaContabil.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbContaContabil.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbContaContabil.EditorHeight = 12;
            this.cbContaContabil.Images.Add(((System.Drawing.Image)(resources.GetObject("cbContaContabil.Images"))));
            this.cbContaContabil.ItemHeight = 15;
            this.cbContaContabil.Location = new System.Drawing.Point(684, 73);
            this.cbContaContabil.MatchEntryTimeout = ((long)(2000));
            this.cbContaContabil.MaxDropDownItems = ((short)(5));
            this.cbContaContabil.MaxLength = 32767;
            this.cbContaContabil.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbContaContabil.Name = "cbContaContabil";
            this.cbContaContabil.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbContaContabil.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbContaContabil.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbContaContabil.Size = new System.Drawing.Size(368, 18);
            this.cbContaContabil.TabIndex = 19;
            this.cbContaContabil.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbContaContabil.PropBag = resources.GetString("cbContaContabil.PropBag");
            // 
            // prodCadastradoPor
            // 
            this.prodCadastradoPor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodCadastradoPor.Enabled = false;
            this.prodCadastradoPor.Location = new System.Drawing.Point(1165, 253);
            this.prodCadastradoPor.Name = "prodCadastradoPor";
            this.prodCadastradoPor.ReadOnly = true;
            this.prodCadastradoPor.Size = new System.Drawing.Size(212, 18);
            this.prodCadastradoPor.TabIndex = 16;
            this.prodCadastradoPor.Tag = null;
            this.prodCadastradoPor.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodCadastradoPor.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodInativadoEm
            // 
            this.prodInativadoEm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodInativadoEm.Enabled = false;
            this.prodInativadoEm.Location = new System.Drawing.Point(914, 153);
            this.prodInativadoEm.Name = "prodInativadoEm";
            this.prodInativadoEm.ReadOnly = true;
            this.prodInativadoEm.Size = new System.Drawing.Size(137, 18);
            this.prodInativadoEm.TabIndex = 22;
            this.prodInativadoEm.Tag = null;
            this.prodInativadoEm.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodInativadoEm.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodCadastradoEm
            // 
            this.prodCadastradoEm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodCadastradoEm.Enabled = false;
            this.prodCadastradoEm.Location = new System.Drawing.Point(1165, 273);
            this.prodCadastradoEm.Name = "prodCadastradoEm";
            this.prodCadastradoEm.ReadOnly = true;
            this.prodCadastradoEm.Size = new System.Drawing.Size(212, 18);
            this.prodCadastradoEm.TabIndex = 17;
            this.prodCadastradoEm.Tag = null;
            this.prodCadastradoEm.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodCadastradoEm.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodObservacoes
            // 
            this.prodObservacoes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodObservacoes.Location = new System.Drawing.Point(104, 293);
            this.prodObservacoes.MaxLength = 500;
            this.prodObservacoes.Multiline = true;
            this.prodObservacoes.Name = "prodObservacoes";
            this.prodObservacoes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.prodObservacoes.Size = new System.Drawing.Size(391, 38);
            this.prodObservacoes.TabIndex = 189;
            this.prodObservacoes.Tag = null;
            this.prodObservacoes.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodObservacoes.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodEmpresa
            // 
            this.prodEmpresa.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.prodEmpresa.AutoSize = false;
            this.prodEmpresa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodEmpresa.Enabled = false;
            this.prodEmpresa.Location = new System.Drawing.Point(660, 41);
            this.prodEmpresa.Name = "prodEmpresa";
            this.prodEmpresa.Size = new System.Drawing.Size(49, 18);
            this.prodEmpresa.TabIndex = 148;
            this.prodEmpresa.Tag = null;
            this.prodEmpresa.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodEmpresa.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // painelGuias
            // 
            this.painelGuias.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.painelGuias.Controls.Add(this.TabGuias);
            this.painelGuias.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.painelGuias.Location = new System.Drawing.Point(0, 315);
            this.painelGuias.Name = "painelGuias";
            this.painelGuias.Size = new System.Drawing.Size(1403, 383);
            this.painelGuias.TabIndex = 144;
            // 
            // TabGuias
            // 
            this.TabGuias.Controls.Add(this.GuiaInformacoes);
            this.TabGuias.Controls.Add(this.GuiaEstoqueArmazenagem);
            this.TabGuias.Controls.Add(this.GuiaPCP);
            this.TabGuias.Controls.Add(this.GuiaGradeProduto);
            this.TabGuias.Controls.Add(this.GuiaEstoque);
            this.TabGuias.Controls.Add(this.GuiaGradeFornecedor);
            this.TabGuias.Controls.Add(this.GuiaGradeCertificado);
            this.TabGuias.Controls.Add(this.painelSimilar1);
            this.TabGuias.Controls.Add(this.painelAgregados1);
            this.TabGuias.Controls.Add(this.painelServicos1);
            this.TabGuias.Controls.Add(this.painelUsinagem1);
            this.TabGuias.Controls.Add(this.painelKit1);
            this.TabGuias.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.TabGuias.Location = new System.Drawing.Point(0, 5);
            this.TabGuias.Name = "TabGuias";
            this.TabGuias.SelectedIndex = 11;
            this.TabGuias.Size = new System.Drawing.Size(1401, 376);
            this.TabGuias.TabIndex = 2;
            this.TabGuias.TabsSpacing = 5;
            this.TabGuias.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007;
            this.TabGuias.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue;
            this.TabGuias.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue;
            // 
            // GuiaInformacoes
            // 
            this.GuiaInformacoes.Controls.Add(this.painelGuiaInformacoes);
            this.GuiaInformacoes.Location = new System.Drawing.Point(1, 24);
            this.GuiaInformacoes.Name = "GuiaInformacoes";
            this.GuiaInformacoes.Size = new System.Drawing.Size(1399, 351);
            this.GuiaInformacoes.TabIndex = 5;
            this.GuiaInformacoes.Text = "Informações básicas";
            // 
            // painelGuiaInformacoes
            // 
            this.painelGuiaInformacoes.AutoScroll = true;
            this.painelGuiaInformacoes.Controls.Add(this.cbTipoItemSped);
            this.painelGuiaInformacoes.Controls.Add(this.label40);
            this.painelGuiaInformacoes.Controls.Add(this.label37);
            this.painelGuiaInformacoes.Controls.Add(this.prodSIF);
            this.painelGuiaInformacoes.Controls.Add(this.prodConsultaCCreceita);
            this.painelGuiaInformacoes.Controls.Add(this.cbContaCustoReceita);
            this.painelGuiaInformacoes.Controls.Add(this.label36);
            this.painelGuiaInformacoes.Controls.Add(this.label35);
            this.painelGuiaInformacoes.Controls.Add(this.cbCodBarProprio);
            this.painelGuiaInformacoes.Controls.Add(this.btTabelaPreco);
            this.painelGuiaInformacoes.Controls.Add(this.prodConsCC);
            this.painelGuiaInformacoes.Controls.Add(this.label25);
            this.painelGuiaInformacoes.Controls.Add(this.label26);
            this.painelGuiaInformacoes.Controls.Add(this.prodAlteradoEm);
            this.painelGuiaInformacoes.Controls.Add(this.prodAlteradoPor);
            this.painelGuiaInformacoes.Controls.Add(this.prodCest);
            this.painelGuiaInformacoes.Controls.Add(this.label23);
            this.painelGuiaInformacoes.Controls.Add(this.prodFatorExp);
            this.painelGuiaInformacoes.Controls.Add(this.label22);
            this.painelGuiaInformacoes.Controls.Add(this.label21);
            this.painelGuiaInformacoes.Controls.Add(this.cbUnidadeExp);
            this.painelGuiaInformacoes.Controls.Add(this.cbKit);
            this.painelGuiaInformacoes.Controls.Add(this.label20);
            this.painelGuiaInformacoes.Controls.Add(this.label19);
            this.painelGuiaInformacoes.Controls.Add(this.cbControlaLote);
            this.painelGuiaInformacoes.Controls.Add(this.label18);
            this.painelGuiaInformacoes.Controls.Add(this.prodINCI);
            this.painelGuiaInformacoes.Controls.Add(this.prodExcIBPT);
            this.painelGuiaInformacoes.Controls.Add(this.label11);
            this.painelGuiaInformacoes.Controls.Add(this.prodOrigemCST);
            this.painelGuiaInformacoes.Controls.Add(this.label10);
            this.painelGuiaInformacoes.Controls.Add(this.label4);
            this.painelGuiaInformacoes.Controls.Add(this.prodCfopCompra);
            this.painelGuiaInformacoes.Controls.Add(this.label3);
            this.painelGuiaInformacoes.Controls.Add(this.prodCfopVenda);
            this.painelGuiaInformacoes.Controls.Add(this.cbSituacaoTribIPI);
            this.painelGuiaInformacoes.Controls.Add(this.LblSituacaoTribIPI);
            this.painelGuiaInformacoes.Controls.Add(this.LblPeso);
            this.painelGuiaInformacoes.Controls.Add(this.cbPeso);
            this.painelGuiaInformacoes.Controls.Add(this.LblCor);
            this.painelGuiaInformacoes.Controls.Add(this.cbCor);
            this.painelGuiaInformacoes.Controls.Add(this.prodFatorGuiaBasica);
            this.painelGuiaInformacoes.Controls.Add(this.LblFatorGuiaBasica);
            this.painelGuiaInformacoes.Controls.Add(this.prodEspessuraGuiaBasica);
            this.painelGuiaInformacoes.Controls.Add(this.LblEspessura);
            this.painelGuiaInformacoes.Controls.Add(this.prodPolegadaGuiaBasica);
            this.painelGuiaInformacoes.Controls.Add(this.LblPolegada);
            this.painelGuiaInformacoes.Controls.Add(this.prodPesoLiquido);
            this.painelGuiaInformacoes.Controls.Add(this.LblPesoLiquido);
            this.painelGuiaInformacoes.Controls.Add(this.prodPesoBruto);
            this.painelGuiaInformacoes.Controls.Add(this.LblPesoBruto);
            this.painelGuiaInformacoes.Controls.Add(this.prodComprimentoGuiaBasica);
            this.painelGuiaInformacoes.Controls.Add(this.LblComprimentoGuiaBasica);
            this.painelGuiaInformacoes.Controls.Add(this.prodLarguraGuiaBasica);
            this.painelGuiaInformacoes.Controls.Add(this.LblLarguraGuiaBasica);
            this.painelGuiaInformacoes.Controls.Add(this.prodDimensoesGuiaBasica);
            this.painelGuiaInformacoes.Controls.Add(this.LblDimensoesGuiaBasica);
            this.painelGuiaInformacoes.Controls.Add(this.prodBitolaGuiaBasica);
            this.painelGuiaInformacoes.Controls.Add(this.LblBitolaGuiaBasica);
            this.painelGuiaInformacoes.Controls.Add(this.cbUnidadeCompra);
            this.painelGuiaInformacoes.Controls.Add(this.cbFamilia);
            this.painelGuiaInformacoes.Controls.Add(this.LblUnidadeUso);
            this.painelGuiaInformacoes.Controls.Add(this.prodObservacoes);
            this.painelGuiaInformacoes.Controls.Add(this.cbUnidadeUso);
            this.painelGuiaInformacoes.Controls.Add(this.LblUnidadeCompra);
            this.painelGuiaInformacoes.Controls.Add(this.cbPortifolio);
            this.painelGuiaInformacoes.Controls.Add(this.cbClassifCodigo);
            this.painelGuiaInformacoes.Controls.Add(this.LblPortifolio);
            this.painelGuiaInformacoes.Controls.Add(this.cbGeneroProduto);
            this.painelGuiaInformacoes.Controls.Add(this.LblTolerancia);
            this.painelGuiaInformacoes.Controls.Add(this.cbClassifFiscal);
            this.painelGuiaInformacoes.Controls.Add(this.LblComissao);
            this.painelGuiaInformacoes.Controls.Add(this.LblObservacoes);
            this.painelGuiaInformacoes.Controls.Add(this.LblDescricao);
            this.painelGuiaInformacoes.Controls.Add(this.prodFoto);
            this.painelGuiaInformacoes.Controls.Add(this.LblMarca);
            this.painelGuiaInformacoes.Controls.Add(this.LblGeneroProduto);
            this.painelGuiaInformacoes.Controls.Add(this.LblGrupoSubGrupo);
            this.painelGuiaInformacoes.Controls.Add(this.LblCadastradoPor);
            this.painelGuiaInformacoes.Controls.Add(this.LblFamilia);
            this.painelGuiaInformacoes.Controls.Add(this.LblSituacaoTributaria);
            this.painelGuiaInformacoes.Controls.Add(this.LblTipoProduto);
            this.painelGuiaInformacoes.Controls.Add(this.LblContaContabil);
            this.painelGuiaInformacoes.Controls.Add(this.LblNomePopular);
            this.painelGuiaInformacoes.Controls.Add(this.cbAtivo);
            this.painelGuiaInformacoes.Controls.Add(this.LblComplemento);
            this.painelGuiaInformacoes.Controls.Add(this.LblClassifFiscal);
            this.painelGuiaInformacoes.Controls.Add(this.LblCodigoBarras);
            this.painelGuiaInformacoes.Controls.Add(this.prodSituacaoTributaria);
            this.painelGuiaInformacoes.Controls.Add(this.LblCodigo);
            this.painelGuiaInformacoes.Controls.Add(this.LblContaCusto);
            this.painelGuiaInformacoes.Controls.Add(this.cbExtipi);
            this.painelGuiaInformacoes.Controls.Add(this.prodCodigo);
            this.painelGuiaInformacoes.Controls.Add(this.LblCodigoFabricante);
            this.painelGuiaInformacoes.Controls.Add(this.prodCodigoBarrasEAN13);
            this.painelGuiaInformacoes.Controls.Add(this.LblCadastradoEm);
            this.painelGuiaInformacoes.Controls.Add(this.prodDescricao);
            this.painelGuiaInformacoes.Controls.Add(this.LblExtipi);
            this.painelGuiaInformacoes.Controls.Add(this.prodComplemento);
            this.painelGuiaInformacoes.Controls.Add(this.prodInativadoEm);
            this.painelGuiaInformacoes.Controls.Add(this.prodNomePopular);
            this.painelGuiaInformacoes.Controls.Add(this.prodComissao);
            this.painelGuiaInformacoes.Controls.Add(this.LblInativadoEm);
            this.painelGuiaInformacoes.Controls.Add(this.CBTipoProduto);
            this.painelGuiaInformacoes.Controls.Add(this.prodTolerancia);
            this.painelGuiaInformacoes.Controls.Add(this.LblAtivo);
            this.painelGuiaInformacoes.Controls.Add(this.cbGrupoSubGrupo);
            this.painelGuiaInformacoes.Controls.Add(this.cbMarca);
            this.painelGuiaInformacoes.Controls.Add(this.prodCadastradoEm);
            this.painelGuiaInformacoes.Controls.Add(this.prodFabricante);
            this.painelGuiaInformacoes.Controls.Add(this.prodCadastradoPor);
            this.painelGuiaInformacoes.Controls.Add(this.cbContaContabil);
            this.painelGuiaInformacoes.Controls.Add(this.cbContaCusto);
            this.painelGuiaInformacoes.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.painelGuiaInformacoes.Location = new System.Drawing.Point(0, 3);
            this.painelGuiaInformacoes.Name = "painelGuiaInformacoes";
            this.painelGuiaInformacoes.Size = new System.Drawing.Size(1399, 348);
            this.painelGuiaInformacoes.TabIndex = 0;
            // 
            // label40
            // 
            this.label40.AutoSize = true;
            this.label40.Location = new System.Drawing.Point(19, 276);
            this.label40.Name = "label40";
            this.label40.Size = new System.Drawing.Size(79, 13);
            this.label40.TabIndex = 222;
            this.label40.Text = "Tipo Item Sped";
            // 
            // label37
            // 
            this.label37.AutoSize = true;
            this.label37.Location = new System.Drawing.Point(774, 176);
            this.label37.Name = "label37";
            this.label37.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.label37.Size = new System.Drawing.Size(23, 13);
            this.label37.TabIndex = 220;
            this.label37.Text = "SIF";
            // 
            // prodSIF
            // 
            this.prodSIF.AcceptsReturn = true;
            this.prodSIF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodSIF.Location = new System.Drawing.Point(800, 173);
            this.prodSIF.MaxLength = 9;
            this.prodSIF.Name = "prodSIF";
            this.prodSIF.Size = new System.Drawing.Size(96, 18);
            this.prodSIF.TabIndex = 219;
            this.prodSIF.Tag = null;
            this.prodSIF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodSIF.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodSIF.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodConsultaCCreceita
            // 
            this.prodConsultaCCreceita.AcceptsReturn = true;
            this.prodConsultaCCreceita.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodConsultaCCreceita.Location = new System.Drawing.Point(684, 33);
            this.prodConsultaCCreceita.MaxLength = 9;
            this.prodConsultaCCreceita.Name = "prodConsultaCCreceita";
            this.prodConsultaCCreceita.Size = new System.Drawing.Size(109, 18);
            this.prodConsultaCCreceita.TabIndex = 218;
            this.prodConsultaCCreceita.Tag = null;
            this.prodConsultaCCreceita.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodConsultaCCreceita.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodConsultaCCreceita.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodConsultaCCreceita.TextChanged += new System.EventHandler(this.prodConsCCR_TextChanged);
            // 
            // cbContaCustoReceita
            // 
            this.cbContaCustoReceita.AddItemSeparator = ';';
            this.cbContaCustoReceita.AutoSize = false;
            this.cbContaCustoReceita.Caption = "";
            this.cbContaCustoReceita.CaptionHeight = 14;
            this.cbContaCustoReceita.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbContaCustoReceita.ColumnCaptionHeight = 14;
            this.cbContaCustoReceita.ColumnFooterHeight = 14;
            this.cbContaCustoReceita.ContentHeight = 12;
            this.cbContaCustoReceita.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbContaCustoReceita.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbContaCustoReceita.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbContaCustoReceita.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbContaCustoReceita.EditorHeight = 12;
            this.cbContaCustoReceita.FlatStyle = C1.Win.C1List.FlatModeEnum.Standard;
            this.cbContaCustoReceita.Images.Add(((System.Drawing.Image)(resources.GetObject("cbContaCustoReceita.Images"))));
            this.cbContaCustoReceita.ItemHeight = 15;
            this.cbContaCustoReceita.Location = new System.Drawing.Point(795, 33);
            this.cbContaCustoReceita.MatchEntryTimeout = ((long)(2000));
            this.cbContaCustoReceita.MaxDropDownItems = ((short)(5));
            this.cbContaCustoReceita.MaxLength = 32767;
            this.cbContaCustoReceita.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbContaCustoReceita.Name = "cbContaCustoReceita";
            this.cbContaCustoReceita.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbContaCustoReceita.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbContaCustoReceita.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbContaCustoReceita.Size = new System.Drawing.Size(257, 18);
            this.cbContaCustoReceita.TabIndex = 217;
            this.cbContaCustoReceita.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbContaCustoReceita.PropBag = resources.GetString("cbContaCustoReceita.PropBag");
            // 
            // label36
            // 
            this.label36.AutoSize = true;
            this.label36.Location = new System.Drawing.Point(562, 35);
            this.label36.Name = "label36";
            this.label36.Size = new System.Drawing.Size(119, 13);
            this.label36.TabIndex = 216;
            this.label36.Text = "Conta de custo Receita";
            // 
            // label35
            // 
            this.label35.AutoSize = true;
            this.label35.Location = new System.Drawing.Point(896, 255);
            this.label35.Name = "label35";
            this.label35.Size = new System.Drawing.Size(98, 13);
            this.label35.TabIndex = 214;
            this.label35.Text = "Cod. Barras Próprio";
            // 
            // btTabelaPreco
            // 
            this.btTabelaPreco.Location = new System.Drawing.Point(971, 195);
            this.btTabelaPreco.Name = "btTabelaPreco";
            this.btTabelaPreco.Size = new System.Drawing.Size(80, 36);
            this.btTabelaPreco.TabIndex = 212;
            this.btTabelaPreco.Text = "Tabela de Preços";
            this.btTabelaPreco.UseVisualStyleBackColor = true;
            this.btTabelaPreco.Click += new System.EventHandler(this.btTabelaPreco_Click);
            // 
            // prodConsCC
            // 
            this.prodConsCC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodConsCC.Location = new System.Drawing.Point(684, 13);
            this.prodConsCC.MaxLength = 10;
            this.prodConsCC.Name = "prodConsCC";
            this.prodConsCC.Size = new System.Drawing.Size(109, 18);
            this.prodConsCC.TabIndex = 211;
            this.prodConsCC.Tag = null;
            this.prodConsCC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodConsCC.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodConsCC.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodConsCC.TextChanged += new System.EventHandler(this.prodConsCC_TextChanged);
            // 
            // label25
            // 
            this.label25.AutoSize = true;
            this.label25.Location = new System.Drawing.Point(1097, 295);
            this.label25.Name = "label25";
            this.label25.Size = new System.Drawing.Size(64, 13);
            this.label25.TabIndex = 209;
            this.label25.Text = "Alterado por";
            // 
            // prodAlteradoEm
            // 
            this.prodAlteradoEm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodAlteradoEm.Enabled = false;
            this.prodAlteradoEm.Location = new System.Drawing.Point(1165, 313);
            this.prodAlteradoEm.Name = "prodAlteradoEm";
            this.prodAlteradoEm.ReadOnly = true;
            this.prodAlteradoEm.Size = new System.Drawing.Size(212, 18);
            this.prodAlteradoEm.TabIndex = 208;
            this.prodAlteradoEm.Tag = null;
            this.prodAlteradoEm.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodAlteradoEm.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodAlteradoPor
            // 
            this.prodAlteradoPor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodAlteradoPor.Enabled = false;
            this.prodAlteradoPor.Location = new System.Drawing.Point(1165, 293);
            this.prodAlteradoPor.Name = "prodAlteradoPor";
            this.prodAlteradoPor.ReadOnly = true;
            this.prodAlteradoPor.Size = new System.Drawing.Size(212, 18);
            this.prodAlteradoPor.TabIndex = 207;
            this.prodAlteradoPor.Tag = null;
            this.prodAlteradoPor.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodAlteradoPor.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodCest
            // 
            this.prodCest.AcceptsReturn = true;
            this.prodCest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodCest.Location = new System.Drawing.Point(971, 173);
            this.prodCest.MaxLength = 9;
            this.prodCest.Name = "prodCest";
            this.prodCest.Size = new System.Drawing.Size(80, 18);
            this.prodCest.TabIndex = 205;
            this.prodCest.Tag = null;
            this.prodCest.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodCest.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodCest.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label23
            // 
            this.label23.AutoSize = true;
            this.label23.Location = new System.Drawing.Point(931, 175);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(35, 13);
            this.label23.TabIndex = 206;
            this.label23.Text = "CEST";
            // 
            // prodFatorExp
            // 
            this.prodFatorExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodFatorExp.Location = new System.Drawing.Point(986, 293);
            this.prodFatorExp.MaxLength = 10;
            this.prodFatorExp.Name = "prodFatorExp";
            this.prodFatorExp.Size = new System.Drawing.Size(65, 18);
            this.prodFatorExp.TabIndex = 203;
            this.prodFatorExp.Tag = null;
            this.prodFatorExp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodFatorExp.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodFatorExp.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label22
            // 
            this.label22.AutoSize = true;
            this.label22.Location = new System.Drawing.Point(900, 295);
            this.label22.Name = "label22";
            this.label22.Size = new System.Drawing.Size(81, 13);
            this.label22.TabIndex = 204;
            this.label22.Text = "Fator de export.";
            // 
            // label21
            // 
            this.label21.AutoSize = true;
            this.label21.ForeColor = System.Drawing.Color.Black;
            this.label21.Location = new System.Drawing.Point(803, 276);
            this.label21.Name = "label21";
            this.label21.Size = new System.Drawing.Size(97, 13);
            this.label21.TabIndex = 202;
            this.label21.Text = "Unidade de export.";
            // 
            // cbUnidadeExp
            // 
            this.cbUnidadeExp.AddItemSeparator = ';';
            this.cbUnidadeExp.AutoSize = false;
            this.cbUnidadeExp.Caption = "";
            this.cbUnidadeExp.CaptionHeight = 14;
            this.cbUnidadeExp.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbUnidadeExp.ColumnCaptionHeight = 14;
            this.cbUnidadeExp.ColumnFooterHeight = 14;
            this.cbUnidadeExp.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList;
            this.cbUnidadeExp.ContentHeight = 12;
            this.cbUnidadeExp.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbUnidadeExp.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbUnidadeExp.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbUnidadeExp.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbUnidadeExp.EditorHeight = 12;
            this.cbUnidadeExp.Images.Add(((System.Drawing.Image)(resources.GetObject("cbUnidadeExp.Images"))));
            this.cbUnidadeExp.ItemHeight = 15;
            this.cbUnidadeExp.Location = new System.Drawing.Point(903, 273);
            this.cbUnidadeExp.MatchEntryTimeout = ((long)(2000));
            this.cbUnidadeExp.MaxDropDownItems = ((short)(5));
            this.cbUnidadeExp.MaxLength = 32767;
            this.cbUnidadeExp.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbUnidadeExp.Name = "cbUnidadeExp";
            this.cbUnidadeExp.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbUnidadeExp.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbUnidadeExp.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbUnidadeExp.Size = new System.Drawing.Size(149, 18);
            this.cbUnidadeExp.TabIndex = 201;
            this.cbUnidadeExp.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbUnidadeExp.PropBag = resources.GetString("cbUnidadeExp.PropBag");
            // 
            // cbKit
            // 
            this.cbKit.AddItemSeparator = ';';
            this.cbKit.AutoSize = false;
            this.cbKit.Caption = "";
            this.cbKit.CaptionHeight = 14;
            this.cbKit.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbKit.ColumnCaptionHeight = 14;
            this.cbKit.ColumnFooterHeight = 14;
            this.cbKit.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList;
            this.cbKit.ContentHeight = 12;
            this.cbKit.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbKit.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbKit.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbKit.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbKit.EditorHeight = 12;
            this.cbKit.Images.Add(((System.Drawing.Image)(resources.GetObject("cbKit.Images"))));
            this.cbKit.ItemHeight = 15;
            this.cbKit.Location = new System.Drawing.Point(440, 253);
            this.cbKit.MatchEntryTimeout = ((long)(2000));
            this.cbKit.MaxDropDownItems = ((short)(5));
            this.cbKit.MaxLength = 32767;
            this.cbKit.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbKit.Name = "cbKit";
            this.cbKit.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbKit.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbKit.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbKit.Size = new System.Drawing.Size(55, 18);
            this.cbKit.TabIndex = 199;
            this.cbKit.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbKit.PropBag = resources.GetString("cbKit.PropBag");
            // 
            // label20
            // 
            this.label20.AutoSize = true;
            this.label20.Location = new System.Drawing.Point(355, 255);
            this.label20.Name = "label20";
            this.label20.Size = new System.Drawing.Size(79, 13);
            this.label20.TabIndex = 200;
            this.label20.Text = "Kit de Produtos";
            // 
            // label19
            // 
            this.label19.AutoSize = true;
            this.label19.Location = new System.Drawing.Point(780, 295);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(49, 13);
            this.label19.TabIndex = 198;
            this.label19.Text = "Util. Lote";
            // 
            // label18
            // 
            this.label18.AutoSize = true;
            this.label18.Location = new System.Drawing.Point(40, 93);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(59, 13);
            this.label18.TabIndex = 196;
            this.label18.Text = "Nome INCI";
            // 
            // prodINCI
            // 
            this.prodINCI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodINCI.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.prodINCI.Location = new System.Drawing.Point(104, 91);
            this.prodINCI.MaxLength = 100;
            this.prodINCI.Name = "prodINCI";
            this.prodINCI.NullText = "\"\"";
            this.prodINCI.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.All;
            this.prodINCI.Size = new System.Drawing.Size(391, 18);
            this.prodINCI.TabIndex = 5;
            this.prodINCI.Tag = null;
            this.prodINCI.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodINCI.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // prodExcIBPT
            // 
            this.prodExcIBPT.AcceptsReturn = true;
            this.prodExcIBPT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodExcIBPT.Location = new System.Drawing.Point(684, 173);
            this.prodExcIBPT.MaxLength = 9;
            this.prodExcIBPT.Name = "prodExcIBPT";
            this.prodExcIBPT.Size = new System.Drawing.Size(80, 18);
            this.prodExcIBPT.TabIndex = 193;
            this.prodExcIBPT.Tag = null;
            this.prodExcIBPT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodExcIBPT.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodExcIBPT.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.Location = new System.Drawing.Point(626, 175);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(55, 13);
            this.label11.TabIndex = 194;
            this.label11.Text = "Exc. IBPT";
            // 
            // prodOrigemCST
            // 
            this.prodOrigemCST.AddItemSeparator = ';';
            this.prodOrigemCST.AutoCompletion = true;
            this.prodOrigemCST.AutoDropDown = true;
            this.prodOrigemCST.AutoSelect = true;
            this.prodOrigemCST.AutoSize = false;
            this.prodOrigemCST.Caption = "";
            this.prodOrigemCST.CaptionHeight = 14;
            this.prodOrigemCST.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.prodOrigemCST.ColumnCaptionHeight = 14;
            this.prodOrigemCST.ColumnFooterHeight = 14;
            this.prodOrigemCST.ContentHeight = 12;
            this.prodOrigemCST.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.prodOrigemCST.EditorBackColor = System.Drawing.SystemColors.Window;
            this.prodOrigemCST.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.prodOrigemCST.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.prodOrigemCST.EditorHeight = 12;
            this.prodOrigemCST.Images.Add(((System.Drawing.Image)(resources.GetObject("prodOrigemCST.Images"))));
            this.prodOrigemCST.ItemHeight = 15;
            this.prodOrigemCST.Location = new System.Drawing.Point(684, 313);
            this.prodOrigemCST.MatchEntryTimeout = ((long)(2000));
            this.prodOrigemCST.MaxDropDownItems = ((short)(5));
            this.prodOrigemCST.MaxLength = 32767;
            this.prodOrigemCST.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.prodOrigemCST.Name = "prodOrigemCST";
            this.prodOrigemCST.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.prodOrigemCST.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.prodOrigemCST.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.prodOrigemCST.Size = new System.Drawing.Size(368, 18);
            this.prodOrigemCST.TabIndex = 192;
            this.prodOrigemCST.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.prodOrigemCST.PropBag = resources.GetString("prodOrigemCST.PropBag");
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.Location = new System.Drawing.Point(577, 314);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(104, 13);
            this.label10.TabIndex = 191;
            this.label10.Text = "Origem Produto CST";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(182, 254);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(68, 13);
            this.label4.TabIndex = 189;
            this.label4.Text = "Cfop Compra";
            // 
            // prodCfopCompra
            // 
            this.prodCfopCompra.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodCfopCompra.Location = new System.Drawing.Point(255, 252);
            this.prodCfopCompra.Name = "prodCfopCompra";
            this.prodCfopCompra.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodCfopCompra.Size = new System.Drawing.Size(54, 18);
            this.prodCfopCompra.TabIndex = 188;
            this.prodCfopCompra.Tag = null;
            this.prodCfopCompra.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodCfopCompra.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodCfopCompra.TextChanged += new System.EventHandler(this.prodCfopCompra_TextChanged);
            this.prodCfopCompra.Leave += new System.EventHandler(this.prodCfopCompra_Leave);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(36, 254);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(63, 13);
            this.label3.TabIndex = 187;
            this.label3.Text = "Cfop Venda";
            // 
            // prodCfopVenda
            // 
            this.prodCfopVenda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodCfopVenda.Location = new System.Drawing.Point(104, 252);
            this.prodCfopVenda.Name = "prodCfopVenda";
            this.prodCfopVenda.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.prodCfopVenda.Size = new System.Drawing.Size(54, 18);
            this.prodCfopVenda.TabIndex = 186;
            this.prodCfopVenda.Tag = null;
            this.prodCfopVenda.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodCfopVenda.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodCfopVenda.TextChanged += new System.EventHandler(this.prodCfopVenda_TextChanged);
            this.prodCfopVenda.Leave += new System.EventHandler(this.prodCfopVenda_Leave);
            // 
            // cbSituacaoTribIPI
            // 
            this.cbSituacaoTribIPI.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.cbSituacaoTribIPI.AddItemSeparator = ';';
            this.cbSituacaoTribIPI.AutoSize = false;
            this.cbSituacaoTribIPI.Caption = "";
            this.cbSituacaoTribIPI.CaptionHeight = 14;
            this.cbSituacaoTribIPI.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbSituacaoTribIPI.ColumnCaptionHeight = 14;
            this.cbSituacaoTribIPI.ColumnFooterHeight = 14;
            this.cbSituacaoTribIPI.ContentHeight = 12;
            this.cbSituacaoTribIPI.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbSituacaoTribIPI.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbSituacaoTribIPI.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbSituacaoTribIPI.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbSituacaoTribIPI.EditorHeight = 12;
            this.cbSituacaoTribIPI.Images.Add(((System.Drawing.Image)(resources.GetObject("cbSituacaoTribIPI.Images"))));
            this.cbSituacaoTribIPI.ItemHeight = 15;
            this.cbSituacaoTribIPI.Location = new System.Drawing.Point(903, 93);
            this.cbSituacaoTribIPI.MatchEntryTimeout = ((long)(2000));
            this.cbSituacaoTribIPI.MaxDropDownItems = ((short)(5));
            this.cbSituacaoTribIPI.MaxLength = 32767;
            this.cbSituacaoTribIPI.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbSituacaoTribIPI.Name = "cbSituacaoTribIPI";
            this.cbSituacaoTribIPI.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbSituacaoTribIPI.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbSituacaoTribIPI.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbSituacaoTribIPI.Size = new System.Drawing.Size(149, 18);
            this.cbSituacaoTribIPI.TabIndex = 184;
            this.cbSituacaoTribIPI.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbSituacaoTribIPI.PropBag = resources.GetString("cbSituacaoTribIPI.PropBag");
            // 
            // LblSituacaoTribIPI
            // 
            this.LblSituacaoTribIPI.AutoSize = true;
            this.LblSituacaoTribIPI.Location = new System.Drawing.Point(822, 96);
            this.LblSituacaoTribIPI.Name = "LblSituacaoTribIPI";
            this.LblSituacaoTribIPI.Size = new System.Drawing.Size(82, 13);
            this.LblSituacaoTribIPI.TabIndex = 185;
            this.LblSituacaoTribIPI.Text = "Sit.Tributária IPI";
            // 
            // LblPeso
            // 
            this.LblPeso.AutoSize = true;
            this.LblPeso.Location = new System.Drawing.Point(780, 255);
            this.LblPeso.Name = "LblPeso";
            this.LblPeso.Size = new System.Drawing.Size(48, 13);
            this.LblPeso.TabIndex = 183;
            this.LblPeso.Text = "Util.peso";
            // 
            // LblCor
            // 
            this.LblCor.AutoSize = true;
            this.LblCor.Location = new System.Drawing.Point(326, 133);
            this.LblCor.Name = "LblCor";
            this.LblCor.Size = new System.Drawing.Size(23, 13);
            this.LblCor.TabIndex = 181;
            this.LblCor.Text = "Cor";
            // 
            // cbCor
            // 
            this.cbCor.AddItemSeparator = ';';
            this.cbCor.AutoSize = false;
            this.cbCor.Caption = "";
            this.cbCor.CaptionHeight = 14;
            this.cbCor.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbCor.ColumnCaptionHeight = 14;
            this.cbCor.ColumnFooterHeight = 14;
            this.cbCor.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList;
            this.cbCor.ContentHeight = 12;
            this.cbCor.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbCor.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbCor.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbCor.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbCor.EditorHeight = 12;
            this.cbCor.Images.Add(((System.Drawing.Image)(resources.GetObject("cbCor.Images"))));
            this.cbCor.ItemHeight = 15;
            this.cbCor.Location = new System.Drawing.Point(352, 131);
            this.cbCor.MatchEntryTimeout = ((long)(2000));
            this.cbCor.MaxDropDownItems = ((short)(5));
            this.cbCor.MaxLength = 32767;
            this.cbCor.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbCor.Name = "cbCor";
            this.cbCor.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbCor.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbCor.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbCor.Size = new System.Drawing.Size(143, 18);
            this.cbCor.TabIndex = 180;
            this.cbCor.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbCor.PropBag = resources.GetString("cbCor.PropBag");
            // 
            // prodFatorGuiaBasica
            // 
            this.prodFatorGuiaBasica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodFatorGuiaBasica.Location = new System.Drawing.Point(831, 233);
            this.prodFatorGuiaBasica.MaxLength = 10;
            this.prodFatorGuiaBasica.Name = "prodFatorGuiaBasica";
            this.prodFatorGuiaBasica.Size = new System.Drawing.Size(65, 18);
            this.prodFatorGuiaBasica.TabIndex = 32;
            this.prodFatorGuiaBasica.Tag = null;
            this.prodFatorGuiaBasica.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.prodFatorGuiaBasica.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodFatorGuiaBasica.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.prodFatorGuiaBasica.KeyDown += new System.Windows.Forms.KeyEventHandler(this.prodFatorGuiaBasica_KeyDown);
            // 
            // LblFatorGuiaBasica
            // 
            this.LblFatorGuiaBasica.AutoSize = true;
            this.LblFatorGuiaBasica.Location = new System.Drawing.Point(797, 235);
            this.LblFatorGuiaBasica.Name = "LblFatorGuiaBasica";
            this.LblFatorGuiaBasica.Size = new System.Drawing.Size(31, 13);
            this.LblFatorGuiaBasica.TabIndex = 179;
            this.LblFatorGuiaBasica.Text = "Fator";
            // 
            // prodEspessuraGuiaBasica
            // 
            this.prodEspessuraGuiaBasica.AcceptsReturn = true;
            this.prodEspessuraGuiaBasica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.prodEspessuraGuiaBasica.DataType = typeof(double);
            this.prodEspessuraGuiaBasica.DisplayFormat.CustomFormat = "###,##0.00";
            this.prodEspessuraGuiaBasica.DisplayFormat.Inherit = ((C1.Win.C1Input.FormatInfoInheritFlags)(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat | C1.Win.C1Input.FormatInfoInheritFlags.NullText) | C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) | C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) | C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd)));
            this.prodEspessuraGuiaBasica.EditFormat.Inherit = ((C1.Win.C1Input.FormatInfoInheritFlags)((((C1.Win.C1Input.FormatInfoInheritFlags.NullText | C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) | C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) | C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd)));
            this.prodEspessuraGuiaBasica.Location = new System.Drawing.Point(684, 293);
            this.prodEspessuraGuiaBasica.MaxLength = 11;
            this.prodEspessuraGuiaBasica.Name = "prodEspessuraGuiaBasica";
        }
    }
}
