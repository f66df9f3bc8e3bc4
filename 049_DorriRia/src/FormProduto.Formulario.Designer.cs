using System;
using System.Drawing;
using System.Windows.Forms;
using ClasseBelvebex;
using C1.Win.C1Input;
using SCompras;
using System.Security.Cryptography;
using ComboBelvebex;
using SEngenharia;
using C1.Win.C1List;
using SControle;

namespace DorriRia
{
    public partial class FormProduto : System.Windows.Forms.Form
    {
        #region Inicialição do formulario

        /// <summary>
        /// Finishes each control's EndInit and ResumeLayout, so these calls must stay after their
        /// property settings.
        /// </summary>
        private void InitializeComponentPart7()
        
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormProduto));
            this.inputDataNavigator1.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("inputDataNavigator1.MovePreviousImage")));
            this.inputDataNavigator1.MovePreviousToolTip = "Anterior";
            this.inputDataNavigator1.Name = "inputDataNavigator1";
            this.inputDataNavigator1.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(((((((C1.Win.C1InputPanel.InputNavigatorItems.MoveNext |
                        C1.Win.C1InputPanel.InputNavigatorItems.MovePrevious) 
                        | C1.Win.C1InputPanel.InputNavigatorItems.MoveFirst) 
                        | C1.Win.C1InputPanel.InputNavigatorItems.MoveLast) 
                        | C1.Win.C1InputPanel.InputNavigatorItems.Edit) 
                        | C1.Win.C1InputPanel.InputNavigatorItems.AddNew) 
                        | C1.Win.C1InputPanel.InputNavigatorItems.Save)));
            this.inputDataNavigator1.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // label38
            // 
            this.label38.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label38.AutoSize = true;
            this.label38.Location = new System.Drawing.Point(698, 94);
            this.label38.Name = "label38";
            this.label38.Size = new System.Drawing.Size(136, 13);
            this.label38.TabIndex = 189;
            this.label38.Text = "Código produto Fornecedor";
            // 
            // txtCodigoProdutoFornecedor
            // 
            this.txtCodigoProdutoFornecedor.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtCodigoProdutoFornecedor.BackColor = System.Drawing.Color.White;
            this.txtCodigoProdutoFornecedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtCodigoProdutoFornecedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.txtCodigoProdutoFornecedor.Location = new System.Drawing.Point(840, 92);
            this.txtCodigoProdutoFornecedor.Name = "txtCodigoProdutoFornecedor";
            this.txtCodigoProdutoFornecedor.Size = new System.Drawing.Size(99, 18);
            this.txtCodigoProdutoFornecedor.TabIndex = 188;
            this.txtCodigoProdutoFornecedor.Tag = null;
            this.txtCodigoProdutoFornecedor.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.System;
            // 
            // txtINCI
            // 
            this.txtINCI.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtINCI.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.txtINCI.Location = new System.Drawing.Point(979, 46);
            this.txtINCI.Name = "txtINCI";
            this.txtINCI.Size = new System.Drawing.Size(82, 20);
            this.txtINCI.TabIndex = 190;
            // 
            // label39
            // 
            this.label39.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label39.AutoSize = true;
            this.label39.Location = new System.Drawing.Point(945, 49);
            this.label39.Name = "label39";
            this.label39.Size = new System.Drawing.Size(28, 13);
            this.label39.TabIndex = 191;
            this.label39.Text = "INCI";
            // 
            // cbTipoItemSped
            // 
            this.cbTipoItemSped.AddItemSeparator = ';';
            this.cbTipoItemSped.AutoSize = false;
            this.cbTipoItemSped.Caption = "";
            this.cbTipoItemSped.CaptionHeight = 14;
            this.cbTipoItemSped.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbTipoItemSped.ColumnCaptionHeight = 14;
            this.cbTipoItemSped.ColumnFooterHeight = 14;
            this.cbTipoItemSped.ContentHeight = 12;
            this.cbTipoItemSped.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbTipoItemSped.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbTipoItemSped.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbTipoItemSped.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbTipoItemSped.EditorHeight = 12;
            this.cbTipoItemSped.FlatStyle = C1.Win.C1List.FlatModeEnum.Flat;
            this.cbTipoItemSped.Images.Add(((System.Drawing.Image)(resources.GetObject("cbTipoItemSped.Images"))));
            this.cbTipoItemSped.ItemHeight = 15;
            this.cbTipoItemSped.Location = new System.Drawing.Point(104, 273);
            this.cbTipoItemSped.MatchEntryTimeout = ((long)(2000));
            this.cbTipoItemSped.MaxDropDownItems = ((short)(5));
            this.cbTipoItemSped.MaxLength = 32767;
            this.cbTipoItemSped.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbTipoItemSped.Name = "cbTipoItemSped";
            this.cbTipoItemSped.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbTipoItemSped.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbTipoItemSped.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbTipoItemSped.Size = new System.Drawing.Size(391, 18);
            this.cbTipoItemSped.TabIndex = 223;
            this.cbTipoItemSped.VisualStyle = C1.Win.C1List.VisualStyle.Office2003;
            this.cbTipoItemSped.PropBag = ((string)(resources.GetObject("cbTipoItemSped.PropBag")));
            // 
            // FormProduto
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoScroll = true;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(1403, 698);
            this.Controls.Add(this.label39);
            this.Controls.Add(this.txtINCI);
            this.Controls.Add(this.label38);
            this.Controls.Add(this.txtCodigoProdutoFornecedor);
            this.Controls.Add(this.label14);
            this.Controls.Add(this.txtCodigoBarras);
            this.Controls.Add(this.cbAtivoInativo);
            this.Controls.Add(this.label9);
            this.Controls.Add(this.cbFamiliaConsulta);
            this.Controls.Add(this.cbGrupoConsulta);
            this.Controls.Add(this.label8);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.txtDatadecadastro);
            this.Controls.Add(this.TxtFiltroNomePopular);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.TxtFiltrarComplemento);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.TxtFiltroParteDescricao);
            this.Controls.Add(this.LblFiltrarParteDescricao);
            this.Controls.Add(this.LblFiltroCodigo);
            this.Controls.Add(this.TxtFiltrarDescricao);
            this.Controls.Add(this.LblFiltroDescricao);
            this.Controls.Add(this.painelPrincipal);
            this.Controls.Add(this.TxtCodigoProcurar);
            this.Controls.Add(this.painelGuias);
            this.Controls.Add(this.c1PainelNavegaProduto);
            this.Controls.Add(this.prodLogin);
            this.Controls.Add(this.prodLoginAlteracao);
            this.Controls.Add(this.prodSubGrupo);
            this.Controls.Add(this.prodColecao);
            this.Controls.Add(this.prodLinha);
            this.Controls.Add(this.prodTipoEmbalagem);
            this.Controls.Add(this.prodCertificado);
            this.Controls.Add(this.prodCERTIF_ANALISE_QUIMICA);
            this.Controls.Add(this.prodCERTIF_TRATAMENTO_TERMICO);
            this.Controls.Add(this.prodCERTIF_PARTICULAS_MAGNETICAS);
            this.Controls.Add(this.prodCERTIF_OUTROS);
            this.Controls.Add(this.prodCERTIF_DUREZA_EM_HB);
            this.Controls.Add(this.prodCERTIF_BALANCEAMENTO);
            this.Controls.Add(this.prodCERTIF_LIQUIDO_PENETRANTE);
            this.Controls.Add(this.prodCERTIF_DIMENSIONAL);
            this.Controls.Add(this.prodCERTIF_ULTRA_SOM);
            this.Controls.Add(this.prodCERTIF_ENSAIO_MECANICO);
            this.Controls.Add(this.prodProcesso);
            this.Controls.Add(this.prodTipoProcesso);
            this.Controls.Add(this.prodProtecao);
            this.Controls.Add(this.prodEmpresa);
            this.Controls.Add(this.prodGrupo);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.Name = "FormProduto";
            this.Text = "Cadastro de produtos";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormProduto_FormClosing);
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.FormProduto_FormClosed);
            this.Load += new System.EventHandler(this.FormProduto_Load);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.FormProduto_KeyDown);
            ((System.ComponentModel.ISupportInitialize)(this.c1PainelNavegaProduto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodFoto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodFator)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAtivo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtFiltroParteDescricao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbPeso)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtFiltrarComplemento)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtFiltroNomePopular)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbControlaLote)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbCodBarProprio)).EndInit();
            this.GrupoEmbalagem.ResumeLayout(false);
            this.GrupoEmbalagem.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.prodEmbalagemEspecial)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbMaterialCodigo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbColecaoLinha)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodDureza)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodDesenho)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAtualizaCustoFicha)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbGrauDificuldade)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbPEI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodAltura)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodConjunto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodPecas)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodM3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodLargura)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodTonalidade)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodM2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodLitros)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodComprimento)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodBitola)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodDimensoes)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodPosicao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodRevisao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodModelo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodAplicacao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbMaterial)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbLocalModelo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbMateriaPrima)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodEstoqueMinimo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbVendeUnitario)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbControlaEstoque)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodPesoBruto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodPesoLiquido)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbLocalArmazenagem)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodPrazoGarantia)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbUnidadeCompra)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbUnidadeUso)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodEstoqueMaximo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodEstoqueNegativo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodQtdeCaixa)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodQtdePallet)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFamilia)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbGeneroProduto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbExtipi)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodTipoEmbalagem)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCertificado)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCERTIF_ANALISE_QUIMICA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCERTIF_TRATAMENTO_TERMICO)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCERTIF_PARTICULAS_MAGNETICAS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCERTIF_OUTROS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCERTIF_DUREZA_EM_HB)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCERTIF_BALANCEAMENTO)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCERTIF_LIQUIDO_PENETRANTE)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCERTIF_DIMENSIONAL)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCERTIF_ULTRA_SOM)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCERTIF_ENSAIO_MECANICO)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodProcesso)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodTipoProcesso)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodProtecao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodColecao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodLinha)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbClassifCodigo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbClassifFiscal)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodLogin)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodLoginAlteracao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodGrupo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodSubGrupo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbPortifolio)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodSituacaoTributaria)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCodigo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCodigoBarrasEAN13)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodDescricao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodComplemento)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodNomePopular)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodComissao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CBTipoProduto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodTolerancia)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbGrupoSubGrupo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbMarca)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodFabricante)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbContaCusto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbContaContabil)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCadastradoPor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodInativadoEm)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCadastradoEm)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodObservacoes)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodEmpresa)).EndInit();
            this.painelGuias.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.TabGuias)).EndInit();
            this.TabGuias.ResumeLayout(false);
            this.GuiaInformacoes.ResumeLayout(false);
            this.painelGuiaInformacoes.ResumeLayout(false);
            this.painelGuiaInformacoes.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.prodSIF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodConsultaCCreceita)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbContaCustoReceita)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodConsCC)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodAlteradoEm)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodAlteradoPor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCest)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodFatorExp)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbUnidadeExp)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbKit)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodINCI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodExcIBPT)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodOrigemCST)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCfopCompra)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCfopVenda)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbSituacaoTribIPI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbCor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodFatorGuiaBasica)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodEspessuraGuiaBasica)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodPolegadaGuiaBasica)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodComprimentoGuiaBasica)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodLarguraGuiaBasica)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodDimensoesGuiaBasica)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodBitolaGuiaBasica)).EndInit();
            this.GuiaEstoqueArmazenagem.ResumeLayout(false);
            this.painelFundoEstoque.ResumeLayout(false);
            this.painelConversaoMedidas.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.c1PainelUsuario)).EndInit();
            this.painelGuiaEstoque.ResumeLayout(false);
            this.painelGuiaEstoque.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbCodigoProp)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbIndicadorProp)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodLoteMultiplo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodLoteMinimo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodComissaoEmbalamento)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodComissaoDespenca)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodComissaoMesa)).EndInit();
            this.GuiaPCP.ResumeLayout(false);
            this.painelGuiaPCP.ResumeLayout(false);
            this.painelGuiaPCP.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.prodQtdeMacho)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodCxMachoTipo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ProdQtdeLuva)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ProdLuvaExoTipo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodModeloTipo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodFigura)).EndInit();
            this.groupBox3.ResumeLayout(false);
            this.groupBox3.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.GrupoPesos.ResumeLayout(false);
            this.GrupoPesos.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.prodRealBrutoAlim3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodRealBrutoAlim2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodRealBrutoAlim1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodRealBolo3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodRealBolo2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodRealBolo1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodRealUsinado3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodRealBruto3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodPosicao3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodRealUsinado2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodRealBruto2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodPosicao2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodRealUsinado1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodRealBruto1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodPosicao1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.prodPesoEstimado)).EndInit();
            this.GuiaGradeProduto.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelExcluiProduto)).EndInit();
            this.GuiaEstoque.ResumeLayout(false);
            this.painelEstoque.ResumeLayout(false);
            this.GuiaGradeFornecedor.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.c1PainelAplicacao)).EndInit();
            this.GuiaGradeCertificado.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.c1PainelCertificado)).EndInit();
            this.painelSimilar1.ResumeLayout(false);
            this.painelSimilar1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1PainelSimilar)).EndInit();
            this.painelAgregados1.ResumeLayout(false);
            this.painelAgregados1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1PainelAgregados)).EndInit();
            this.painelServicos1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.c1PainelServicos)).EndInit();
            this.painelUsinagem1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.c1PainelUsinagem)).EndInit();
            this.painelKit1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.c1PainelKit)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCodigoProcurar)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtFiltrarDescricao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtDatadecadastro)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtCodigoBarras)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtCodigoProdutoFornecedor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTipoItemSped)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
    }
}
