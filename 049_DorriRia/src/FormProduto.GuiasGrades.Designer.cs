using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1Input;

namespace DorriRia
{
	public partial class FormProduto : System.Windows.Forms.Form
	{
		/// <summary>
		/// Navigator button images load from FormProduto's resources; position fields stay
		/// disabled.
		/// </summary>
		private void InitializeComponentPart6()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormProduto));
			this.prodRealUsinado3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.prodRealUsinado3.DateTimeInput = false;
			this.prodRealUsinado3.Location = new System.Drawing.Point(204, 75);
			this.prodRealUsinado3.Name = "prodRealUsinado3";
			this.prodRealUsinado3.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.prodRealUsinado3.Size = new System.Drawing.Size(80, 18);
			this.prodRealUsinado3.TabIndex = 10;
			this.prodRealUsinado3.Tag = null;
			this.prodRealUsinado3.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			this.prodRealUsinado3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			this.prodRealUsinado3.Validating += new System.ComponentModel.CancelEventHandler(this.prodRealUsinado3_Validating);
			// 
			// prodRealBruto3
			// 
			this.prodRealBruto3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.prodRealBruto3.DateTimeInput = false;
			this.prodRealBruto3.Location = new System.Drawing.Point(125, 75);
			this.prodRealBruto3.Name = "prodRealBruto3";
			this.prodRealBruto3.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.prodRealBruto3.Size = new System.Drawing.Size(80, 18);
			this.prodRealBruto3.TabIndex = 9;
			this.prodRealBruto3.Tag = null;
			this.prodRealBruto3.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			this.prodRealBruto3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			this.prodRealBruto3.Validating += new System.ComponentModel.CancelEventHandler(this.prodRealBruto3_Validating);
			// 
			// prodPosicao3
			// 
			this.prodPosicao3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.prodPosicao3.DateTimeInput = false;
			this.prodPosicao3.Enabled = false;
			this.prodPosicao3.Location = new System.Drawing.Point(88, 75);
			this.prodPosicao3.Name = "prodPosicao3";
			this.prodPosicao3.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.prodPosicao3.Size = new System.Drawing.Size(38, 18);
			this.prodPosicao3.TabIndex = 8;
			this.prodPosicao3.Tag = null;
			this.prodPosicao3.Value = "3";
			this.prodPosicao3.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			this.prodPosicao3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			// 
			// prodRealUsinado2
			// 
			this.prodRealUsinado2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.prodRealUsinado2.DateTimeInput = false;
			this.prodRealUsinado2.Location = new System.Drawing.Point(204, 58);
			this.prodRealUsinado2.Name = "prodRealUsinado2";
			this.prodRealUsinado2.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.prodRealUsinado2.Size = new System.Drawing.Size(80, 18);
			this.prodRealUsinado2.TabIndex = 7;
			this.prodRealUsinado2.Tag = null;
			this.prodRealUsinado2.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			this.prodRealUsinado2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			this.prodRealUsinado2.Validating += new System.ComponentModel.CancelEventHandler(this.prodRealUsinado2_Validating);
			// 
			// prodRealBruto2
			// 
			this.prodRealBruto2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.prodRealBruto2.DateTimeInput = false;
			this.prodRealBruto2.Location = new System.Drawing.Point(125, 58);
			this.prodRealBruto2.Name = "prodRealBruto2";
			this.prodRealBruto2.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.prodRealBruto2.Size = new System.Drawing.Size(80, 18);
			this.prodRealBruto2.TabIndex = 6;
			this.prodRealBruto2.Tag = null;
			this.prodRealBruto2.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			this.prodRealBruto2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			this.prodRealBruto2.Validating += new System.ComponentModel.CancelEventHandler(this.prodRealBruto2_Validating);
			// 
			// prodPosicao2
			// 
			this.prodPosicao2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.prodPosicao2.DateTimeInput = false;
			this.prodPosicao2.Enabled = false;
			this.prodPosicao2.Location = new System.Drawing.Point(88, 58);
			this.prodPosicao2.Name = "prodPosicao2";
			this.prodPosicao2.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.prodPosicao2.Size = new System.Drawing.Size(38, 18);
			this.prodPosicao2.TabIndex = 5;
			this.prodPosicao2.Tag = null;
			this.prodPosicao2.Value = "2";
			this.prodPosicao2.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			this.prodPosicao2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			// 
			// prodRealUsinado1
			// 
			this.prodRealUsinado1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.prodRealUsinado1.DateTimeInput = false;
			this.prodRealUsinado1.Location = new System.Drawing.Point(204, 41);
			this.prodRealUsinado1.Name = "prodRealUsinado1";
			this.prodRealUsinado1.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.prodRealUsinado1.Size = new System.Drawing.Size(80, 18);
			this.prodRealUsinado1.TabIndex = 4;
			this.prodRealUsinado1.Tag = null;
			this.prodRealUsinado1.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			this.prodRealUsinado1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			this.prodRealUsinado1.Validating += new System.ComponentModel.CancelEventHandler(this.prodRealUsinado1_Validating);
			// 
			// prodRealBruto1
			// 
			this.prodRealBruto1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.prodRealBruto1.DateTimeInput = false;
			this.prodRealBruto1.Location = new System.Drawing.Point(125, 41);
			this.prodRealBruto1.Name = "prodRealBruto1";
			this.prodRealBruto1.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.prodRealBruto1.Size = new System.Drawing.Size(80, 18);
			this.prodRealBruto1.TabIndex = 3;
			this.prodRealBruto1.Tag = null;
			this.prodRealBruto1.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			this.prodRealBruto1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			this.prodRealBruto1.Validating += new System.ComponentModel.CancelEventHandler(this.prodRealBruto1_Validating);
			// 
			// prodPosicao1
			// 
			this.prodPosicao1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.prodPosicao1.DateTimeInput = false;
			this.prodPosicao1.Enabled = false;
			this.prodPosicao1.Location = new System.Drawing.Point(88, 41);
			this.prodPosicao1.Name = "prodPosicao1";
			this.prodPosicao1.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.prodPosicao1.Size = new System.Drawing.Size(38, 18);
			this.prodPosicao1.TabIndex = 2;
			this.prodPosicao1.Tag = null;
			this.prodPosicao1.Value = "1";
			this.prodPosicao1.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			this.prodPosicao1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			// 
			// LblPesoEstimado
			// 
			this.LblPesoEstimado.AutoSize = true;
			this.LblPesoEstimado.Location = new System.Drawing.Point(11, 25);
			this.LblPesoEstimado.Name = "LblPesoEstimado";
			this.LblPesoEstimado.Size = new System.Drawing.Size(76, 13);
			this.LblPesoEstimado.TabIndex = 142;
			this.LblPesoEstimado.Text = "Peso estimado";
			// 
			// prodPesoEstimado
			// 
			this.prodPesoEstimado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.prodPesoEstimado.DateTimeInput = false;
			this.prodPesoEstimado.Location = new System.Drawing.Point(9, 41);
			this.prodPesoEstimado.Name = "prodPesoEstimado";
			this.prodPesoEstimado.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.prodPesoEstimado.Size = new System.Drawing.Size(80, 18);
			this.prodPesoEstimado.TabIndex = 1;
			this.prodPesoEstimado.Tag = null;
			this.prodPesoEstimado.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			this.prodPesoEstimado.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver;
			// 
			// GuiaGradeProduto
			// 
			this.GuiaGradeProduto.Controls.Add(this.painelEngeProduto);
			this.GuiaGradeProduto.Controls.Add(this.painelExcluiProduto);
			this.GuiaGradeProduto.Location = new System.Drawing.Point(1, 24);
			this.GuiaGradeProduto.Name = "GuiaGradeProduto";
			this.GuiaGradeProduto.Size = new System.Drawing.Size(1399, 351);
			this.GuiaGradeProduto.TabIndex = 0;
			this.GuiaGradeProduto.Text = "Grade de produtos";
			// 
			// painelEngeProduto
			// 
			this.painelEngeProduto.Dock = System.Windows.Forms.DockStyle.Fill;
			this.painelEngeProduto.Location = new System.Drawing.Point(0, 35);
			this.painelEngeProduto.Name = "painelEngeProduto";
			this.painelEngeProduto.Size = new System.Drawing.Size(1399, 316);
			this.painelEngeProduto.TabIndex = 0;
			// 
			// painelExcluiProduto
			// 
			this.painelExcluiProduto.Dock = System.Windows.Forms.DockStyle.Top;
			this.painelExcluiProduto.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.painelExcluiProduto.Items.Add(this.NavEnge_produto);
			this.painelExcluiProduto.Location = new System.Drawing.Point(0, 0);
			this.painelExcluiProduto.Name = "painelExcluiProduto";
			this.painelExcluiProduto.Size = new System.Drawing.Size(1399, 35);
			this.painelExcluiProduto.TabIndex = 20;
			this.painelExcluiProduto.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2010Silver;
			this.NavEnge_produto.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavEnge_produto.AddNewImage")));
			this.NavEnge_produto.AddNewToolTip = "Novo";
			this.NavEnge_produto.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavEnge_produto.ApplyImage")));
			this.NavEnge_produto.ApplyToolTip = "Aplicar alterações";
			this.NavEnge_produto.Break = C1.Win.C1InputPanel.BreakType.None;
			this.NavEnge_produto.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavEnge_produto.CancelImage")));
			this.NavEnge_produto.CancelToolTip = "Cancelar alterações";
			this.NavEnge_produto.CountLabelFormat = "de {0}";
			this.NavEnge_produto.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavEnge_produto.DeleteImage")));
			this.NavEnge_produto.DeleteToolTip = "Excluir";
			this.NavEnge_produto.Height = 30;
			this.NavEnge_produto.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavEnge_produto.MoveFirstImage")));
			this.NavEnge_produto.MoveFirstToolTip = "Primeiro";
			this.NavEnge_produto.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavEnge_produto.MoveLastImage")));
			this.NavEnge_produto.MoveLastToolTip = "Último";
			this.NavEnge_produto.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavEnge_produto.MoveNextImage")));
			this.NavEnge_produto.MoveNextToolTip = "Próximo";
			this.NavEnge_produto.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavEnge_produto.MovePreviousImage")));
			this.NavEnge_produto.MovePreviousToolTip = "Anterior";
			this.NavEnge_produto.Name = "NavEnge_produto";
			this.NavEnge_produto.NavigatorItems = C1.Win.C1InputPanel.InputNavigatorItems.Count | C1.Win.C1InputPanel.InputNavigatorItems.Navigators | C1.Win.C1InputPanel.InputNavigatorItems.AddNewButton | C1.Win.C1InputPanel.InputNavigatorItems.Edit | C1.Win.C1InputPanel.InputNavigatorItems.DeleteButton;
			this.NavEnge_produto.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// GuiaEstoque
			// 
			this.GuiaEstoque.Controls.Add(this.painelEstoque);
			this.GuiaEstoque.Location = new System.Drawing.Point(1, 24);
			this.GuiaEstoque.Name = "GuiaEstoque";
			this.GuiaEstoque.Size = new System.Drawing.Size(1399, 351);
			this.GuiaEstoque.TabIndex = 9;
			this.GuiaEstoque.Text = "Estoque";
			// 
			// painelEstoque
			// 
			this.painelEstoque.Controls.Add(this.painelEstoqueLocal);
			this.painelEstoque.Controls.Add(this.c1Button1);
			this.painelEstoque.Controls.Add(this.painelEstoqueMaster);
			this.painelEstoque.Dock = System.Windows.Forms.DockStyle.Fill;
			this.painelEstoque.Location = new System.Drawing.Point(0, 0);
			this.painelEstoque.Name = "painelEstoque";
			this.painelEstoque.Size = new System.Drawing.Size(1399, 351);
			this.painelEstoque.TabIndex = 125;
			// 
			// painelEstoqueLocal
			// 
			this.painelEstoqueLocal.Dock = System.Windows.Forms.DockStyle.Fill;
			this.painelEstoqueLocal.Location = new System.Drawing.Point(0, 137);
			this.painelEstoqueLocal.Name = "painelEstoqueLocal";
			this.painelEstoqueLocal.Size = new System.Drawing.Size(1399, 214);
			this.painelEstoqueLocal.TabIndex = 123;
			// 
			// c1Button1
			// 
			this.c1Button1.Dock = System.Windows.Forms.DockStyle.Top;
			this.c1Button1.Enabled = false;
			this.c1Button1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.c1Button1.Location = new System.Drawing.Point(0, 117);
			this.c1Button1.Name = "c1Button1";
			this.c1Button1.Size = new System.Drawing.Size(1399, 20);
			this.c1Button1.TabIndex = 122;
			this.c1Button1.Text = "Locais do produto no estoque";
			this.c1Button1.TextAlign = System.Drawing.ContentAlignment.TopLeft;
			this.c1Button1.UseVisualStyleBackColor = false;
			// 
			// painelEstoqueMaster
			// 
			this.painelEstoqueMaster.Dock = System.Windows.Forms.DockStyle.Top;
			this.painelEstoqueMaster.Location = new System.Drawing.Point(0, 0);
			this.painelEstoqueMaster.Name = "painelEstoqueMaster";
			this.painelEstoqueMaster.Size = new System.Drawing.Size(1399, 117);
			this.painelEstoqueMaster.TabIndex = 2;
			// 
			// GuiaGradeFornecedor
			// 
			this.GuiaGradeFornecedor.Controls.Add(this.painelEntradasFornecedor);
			this.GuiaGradeFornecedor.Controls.Add(this.c1Button4);
			this.GuiaGradeFornecedor.Controls.Add(this.PainelFornecedor);
			this.GuiaGradeFornecedor.Controls.Add(this.c1PainelAplicacao);
			this.GuiaGradeFornecedor.Location = new System.Drawing.Point(1, 24);
			this.GuiaGradeFornecedor.Name = "GuiaGradeFornecedor";
			this.GuiaGradeFornecedor.Size = new System.Drawing.Size(1399, 351);
			this.GuiaGradeFornecedor.TabIndex = 4;
			this.GuiaGradeFornecedor.Text = "Fornecedores";
			// 
			// painelEntradasFornecedor
			// 
			this.painelEntradasFornecedor.Dock = System.Windows.Forms.DockStyle.Fill;
			this.painelEntradasFornecedor.Location = new System.Drawing.Point(0, 134);
			this.painelEntradasFornecedor.Name = "painelEntradasFornecedor";
			this.painelEntradasFornecedor.Size = new System.Drawing.Size(1399, 217);
			this.painelEntradasFornecedor.TabIndex = 122;
			// 
			// c1Button4
			// 
			this.c1Button4.Dock = System.Windows.Forms.DockStyle.Top;
			this.c1Button4.Enabled = false;
			this.c1Button4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.c1Button4.Location = new System.Drawing.Point(0, 114);
			this.c1Button4.Name = "c1Button4";
			this.c1Button4.Size = new System.Drawing.Size(1399, 20);
			this.c1Button4.TabIndex = 121;
			this.c1Button4.Text = "Compras do produto acima para o fornecedor";
			this.c1Button4.TextAlign = System.Drawing.ContentAlignment.TopLeft;
			this.c1Button4.UseVisualStyleBackColor = false;
			// 
			// PainelFornecedor
			// 
			this.PainelFornecedor.Dock = System.Windows.Forms.DockStyle.Top;
			this.PainelFornecedor.Location = new System.Drawing.Point(0, 33);
			this.PainelFornecedor.Name = "PainelFornecedor";
			this.PainelFornecedor.Size = new System.Drawing.Size(1399, 81);
			this.PainelFornecedor.TabIndex = 1;
			// 
			// c1PainelAplicacao
			// 
			this.c1PainelAplicacao.Dock = System.Windows.Forms.DockStyle.Top;
			this.c1PainelAplicacao.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.c1PainelAplicacao.Items.Add(this.NavAdmmProdutoFornecedor);
			this.c1PainelAplicacao.Location = new System.Drawing.Point(0, 0);
			this.c1PainelAplicacao.Name = "c1PainelAplicacao";
			this.c1PainelAplicacao.Size = new System.Drawing.Size(1399, 33);
			this.c1PainelAplicacao.TabIndex = 123;
			this.c1PainelAplicacao.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2010Silver;
			this.NavAdmmProdutoFornecedor.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavAdmmProdutoFornecedor.AddNewImage")));
			this.NavAdmmProdutoFornecedor.AddNewToolTip = "Novo";
			this.NavAdmmProdutoFornecedor.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavAdmmProdutoFornecedor.ApplyImage")));
			this.NavAdmmProdutoFornecedor.ApplyToolTip = "Aplicar alterações";
			this.NavAdmmProdutoFornecedor.Break = C1.Win.C1InputPanel.BreakType.None;
			this.NavAdmmProdutoFornecedor.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavAdmmProdutoFornecedor.CancelImage")));
			this.NavAdmmProdutoFornecedor.CancelToolTip = "Cancelar alterações";
			this.NavAdmmProdutoFornecedor.CountLabelFormat = "de {0}";
			this.NavAdmmProdutoFornecedor.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavAdmmProdutoFornecedor.DeleteImage")));
			this.NavAdmmProdutoFornecedor.DeleteToolTip = "Desvincular o fornecedor";
			this.NavAdmmProdutoFornecedor.Height = 26;
			this.NavAdmmProdutoFornecedor.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavAdmmProdutoFornecedor.MoveFirstImage")));
			this.NavAdmmProdutoFornecedor.MoveFirstToolTip = "Primeiro";
			this.NavAdmmProdutoFornecedor.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavAdmmProdutoFornecedor.MoveLastImage")));
			this.NavAdmmProdutoFornecedor.MoveLastToolTip = "Último";
			this.NavAdmmProdutoFornecedor.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavAdmmProdutoFornecedor.MoveNextImage")));
			this.NavAdmmProdutoFornecedor.MoveNextToolTip = "Próximo";
			this.NavAdmmProdutoFornecedor.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavAdmmProdutoFornecedor.MovePreviousImage")));
			this.NavAdmmProdutoFornecedor.MovePreviousToolTip = "Anterior";
			this.NavAdmmProdutoFornecedor.Name = "NavAdmmProdutoFornecedor";
			this.NavAdmmProdutoFornecedor.NavigatorItems = C1.Win.C1InputPanel.InputNavigatorItems.Count | C1.Win.C1InputPanel.InputNavigatorItems.Navigators | C1.Win.C1InputPanel.InputNavigatorItems.AddNewButton | C1.Win.C1InputPanel.InputNavigatorItems.Edit | C1.Win.C1InputPanel.InputNavigatorItems.DeleteButton;
			this.NavAdmmProdutoFornecedor.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// GuiaGradeCertificado
			// 
			this.GuiaGradeCertificado.Controls.Add(this.painelCertificado);
			this.GuiaGradeCertificado.Controls.Add(this.c1PainelCertificado);
			this.GuiaGradeCertificado.Location = new System.Drawing.Point(1, 24);
			this.GuiaGradeCertificado.Name = "GuiaGradeCertificado";
			this.GuiaGradeCertificado.Size = new System.Drawing.Size(1399, 351);
			this.GuiaGradeCertificado.TabIndex = 8;
			this.GuiaGradeCertificado.Text = "Certificados";
			// 
			// painelCertificado
			// 
			this.painelCertificado.Dock = System.Windows.Forms.DockStyle.Fill;
			this.painelCertificado.Location = new System.Drawing.Point(0, 33);
			this.painelCertificado.Name = "painelCertificado";
			this.painelCertificado.Size = new System.Drawing.Size(1399, 318);
			this.painelCertificado.TabIndex = 124;
			// 
			// c1PainelCertificado
			// 
			this.c1PainelCertificado.Dock = System.Windows.Forms.DockStyle.Top;
			this.c1PainelCertificado.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.c1PainelCertificado.Items.Add(this.NavEngeProdutoCertificado);
			this.c1PainelCertificado.Location = new System.Drawing.Point(0, 0);
			this.c1PainelCertificado.Name = "c1PainelCertificado";
			this.c1PainelCertificado.Size = new System.Drawing.Size(1399, 33);
			this.c1PainelCertificado.TabIndex = 125;
			this.c1PainelCertificado.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2010Silver;
			this.NavEngeProdutoCertificado.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoCertificado.AddNewImage")));
			this.NavEngeProdutoCertificado.AddNewToolTip = "Novo";
			this.NavEngeProdutoCertificado.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoCertificado.ApplyImage")));
			this.NavEngeProdutoCertificado.ApplyToolTip = "Aplicar alterações";
			this.NavEngeProdutoCertificado.Break = C1.Win.C1InputPanel.BreakType.None;
			this.NavEngeProdutoCertificado.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoCertificado.CancelImage")));
			this.NavEngeProdutoCertificado.CancelToolTip = "Cancelar alterações";
			this.NavEngeProdutoCertificado.CountLabelFormat = "de {0}";
			this.NavEngeProdutoCertificado.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoCertificado.DeleteImage")));
			this.NavEngeProdutoCertificado.DeleteToolTip = "Desvincular o fornecedor";
			this.NavEngeProdutoCertificado.Height = 26;
			this.NavEngeProdutoCertificado.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoCertificado.MoveFirstImage")));
			this.NavEngeProdutoCertificado.MoveFirstToolTip = "Primeiro";
			this.NavEngeProdutoCertificado.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoCertificado.MoveLastImage")));
			this.NavEngeProdutoCertificado.MoveLastToolTip = "Último";
			this.NavEngeProdutoCertificado.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoCertificado.MoveNextImage")));
			this.NavEngeProdutoCertificado.MoveNextToolTip = "Próximo";
			this.NavEngeProdutoCertificado.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoCertificado.MovePreviousImage")));
			this.NavEngeProdutoCertificado.MovePreviousToolTip = "Anterior";
			this.NavEngeProdutoCertificado.Name = "NavEngeProdutoCertificado";
			this.NavEngeProdutoCertificado.NavigatorItems = C1.Win.C1InputPanel.InputNavigatorItems.Count | C1.Win.C1InputPanel.InputNavigatorItems.Navigators | C1.Win.C1InputPanel.InputNavigatorItems.AddNewButton | C1.Win.C1InputPanel.InputNavigatorItems.Edit | C1.Win.C1InputPanel.InputNavigatorItems.DeleteButton;
			this.NavEngeProdutoCertificado.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// painelSimilar1
			// 
			this.painelSimilar1.BackColor = System.Drawing.Color.White;
			this.painelSimilar1.Controls.Add(this.tbProdDestSimilar);
			this.painelSimilar1.Controls.Add(this.btCopiarSimilar);
			this.painelSimilar1.Controls.Add(this.label24);
			this.painelSimilar1.Controls.Add(this.painelSimilar);
			this.painelSimilar1.Controls.Add(this.c1PainelSimilar);
			this.painelSimilar1.Location = new System.Drawing.Point(1, 24);
			this.painelSimilar1.Name = "painelSimilar1";
			this.painelSimilar1.Size = new System.Drawing.Size(1399, 351);
			this.painelSimilar1.TabIndex = 10;
			this.painelSimilar1.Text = "Similares";
			// 
			// tbProdDestSimilar
			// 
			this.tbProdDestSimilar.Location = new System.Drawing.Point(402, 8);
			this.tbProdDestSimilar.Name = "tbProdDestSimilar";
			this.tbProdDestSimilar.Size = new System.Drawing.Size(124, 20);
			this.tbProdDestSimilar.TabIndex = 180;
			// 
			// btCopiarSimilar
			// 
			this.btCopiarSimilar.Location = new System.Drawing.Point(532, 6);
			this.btCopiarSimilar.Name = "btCopiarSimilar";
			this.btCopiarSimilar.Size = new System.Drawing.Size(75, 23);
			this.btCopiarSimilar.TabIndex = 179;
			this.btCopiarSimilar.Text = "Copiar";
			this.btCopiarSimilar.UseVisualStyleBackColor = true;
			this.btCopiarSimilar.Click += new System.EventHandler(this.btCopiarSimilar_Click);
			// 
			// label24
			// 
			this.label24.AutoSize = true;
			this.label24.BackColor = System.Drawing.SystemColors.GradientActiveCaption;
			this.label24.Location = new System.Drawing.Point(290, 11);
			this.label24.Name = "label24";
			this.label24.Size = new System.Drawing.Size(106, 13);
			this.label24.TabIndex = 178;
			this.label24.Text = "Copiar similares para:";
			// 
			// painelSimilar
			// 
			this.painelSimilar.Dock = System.Windows.Forms.DockStyle.Fill;
			this.painelSimilar.Location = new System.Drawing.Point(0, 33);
			this.painelSimilar.Name = "painelSimilar";
			this.painelSimilar.Size = new System.Drawing.Size(1399, 318);
			this.painelSimilar.TabIndex = 127;
			// 
			// c1PainelSimilar
			// 
			this.c1PainelSimilar.Dock = System.Windows.Forms.DockStyle.Top;
			this.c1PainelSimilar.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.c1PainelSimilar.Items.Add(this.NavEngeProdutoSimilar);
			this.c1PainelSimilar.Location = new System.Drawing.Point(0, 0);
			this.c1PainelSimilar.Name = "c1PainelSimilar";
			this.c1PainelSimilar.Size = new System.Drawing.Size(1399, 33);
			this.c1PainelSimilar.TabIndex = 126;
			this.c1PainelSimilar.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2010Silver;
			this.NavEngeProdutoSimilar.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoSimilar.AddNewImage")));
			this.NavEngeProdutoSimilar.AddNewToolTip = "Novo";
			this.NavEngeProdutoSimilar.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoSimilar.ApplyImage")));
			this.NavEngeProdutoSimilar.ApplyToolTip = "Aplicar alterações";
			this.NavEngeProdutoSimilar.Break = C1.Win.C1InputPanel.BreakType.None;
			this.NavEngeProdutoSimilar.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoSimilar.CancelImage")));
			this.NavEngeProdutoSimilar.CancelToolTip = "Cancelar alterações";
			this.NavEngeProdutoSimilar.CountLabelFormat = "de {0}";
			this.NavEngeProdutoSimilar.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoSimilar.DeleteImage")));
			this.NavEngeProdutoSimilar.DeleteToolTip = "Desvincular o fornecedor";
			this.NavEngeProdutoSimilar.Height = 26;
			this.NavEngeProdutoSimilar.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoSimilar.MoveFirstImage")));
			this.NavEngeProdutoSimilar.MoveFirstToolTip = "Primeiro";
			this.NavEngeProdutoSimilar.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoSimilar.MoveLastImage")));
			this.NavEngeProdutoSimilar.MoveLastToolTip = "Último";
			this.NavEngeProdutoSimilar.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoSimilar.MoveNextImage")));
			this.NavEngeProdutoSimilar.MoveNextToolTip = "Próximo";
			this.NavEngeProdutoSimilar.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoSimilar.MovePreviousImage")));
			this.NavEngeProdutoSimilar.MovePreviousToolTip = "Anterior";
			this.NavEngeProdutoSimilar.Name = "NavEngeProdutoSimilar";
			this.NavEngeProdutoSimilar.NavigatorItems = C1.Win.C1InputPanel.InputNavigatorItems.Count | C1.Win.C1InputPanel.InputNavigatorItems.Navigators | C1.Win.C1InputPanel.InputNavigatorItems.AddNewButton | C1.Win.C1InputPanel.InputNavigatorItems.Edit | C1.Win.C1InputPanel.InputNavigatorItems.DeleteButton;
			this.NavEngeProdutoSimilar.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// painelAgregados1
			// 
			this.painelAgregados1.Controls.Add(this.label5);
			this.painelAgregados1.Controls.Add(this.painelAgregados);
			this.painelAgregados1.Controls.Add(this.c1PainelAgregados);
			this.painelAgregados1.Location = new System.Drawing.Point(1, 24);
			this.painelAgregados1.Name = "painelAgregados1";
			this.painelAgregados1.Size = new System.Drawing.Size(1399, 351);
			this.painelAgregados1.TabIndex = 11;
			this.painelAgregados1.Text = "Agregados";
			// 
			// label5
			// 
			this.label5.AutoSize = true;
			this.label5.BackColor = System.Drawing.Color.Transparent;
			this.label5.Location = new System.Drawing.Point(230, 17);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(539, 13);
			this.label5.TabIndex = 129;
			this.label5.Text = "* Para alterar um item abaixo primeiro exclua e depois insira o novo, novos itens" +
    " podem ser inseridos normalmente";
			// 
			// painelAgregados
			// 
			this.painelAgregados.Dock = System.Windows.Forms.DockStyle.Fill;
			this.painelAgregados.Location = new System.Drawing.Point(0, 33);
			this.painelAgregados.Name = "painelAgregados";
			this.painelAgregados.Size = new System.Drawing.Size(1399, 318);
			this.painelAgregados.TabIndex = 128;
			// 
			// c1PainelAgregados
			// 
			this.c1PainelAgregados.Dock = System.Windows.Forms.DockStyle.Top;
			this.c1PainelAgregados.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.c1PainelAgregados.Items.Add(this.NavEngeProdutoAgregado);
			this.c1PainelAgregados.Location = new System.Drawing.Point(0, 0);
			this.c1PainelAgregados.Name = "c1PainelAgregados";
			this.c1PainelAgregados.Size = new System.Drawing.Size(1399, 33);
			this.c1PainelAgregados.TabIndex = 127;
			this.c1PainelAgregados.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2010Silver;
			this.NavEngeProdutoAgregado.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoAgregado.AddNewImage")));
			this.NavEngeProdutoAgregado.AddNewToolTip = "Novo";
			this.NavEngeProdutoAgregado.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoAgregado.ApplyImage")));
			this.NavEngeProdutoAgregado.ApplyToolTip = "Aplicar alterações";
			this.NavEngeProdutoAgregado.Break = C1.Win.C1InputPanel.BreakType.None;
			this.NavEngeProdutoAgregado.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoAgregado.CancelImage")));
			this.NavEngeProdutoAgregado.CancelToolTip = "Cancelar alterações";
			this.NavEngeProdutoAgregado.CountLabelFormat = "de {0}";
			this.NavEngeProdutoAgregado.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoAgregado.DeleteImage")));
			this.NavEngeProdutoAgregado.DeleteToolTip = "Desvincular o fornecedor";
			this.NavEngeProdutoAgregado.Height = 26;
			this.NavEngeProdutoAgregado.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoAgregado.MoveFirstImage")));
			this.NavEngeProdutoAgregado.MoveFirstToolTip = "Primeiro";
			this.NavEngeProdutoAgregado.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoAgregado.MoveLastImage")));
			this.NavEngeProdutoAgregado.MoveLastToolTip = "Último";
			this.NavEngeProdutoAgregado.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoAgregado.MoveNextImage")));
			this.NavEngeProdutoAgregado.MoveNextToolTip = "Próximo";
			this.NavEngeProdutoAgregado.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoAgregado.MovePreviousImage")));
			this.NavEngeProdutoAgregado.MovePreviousToolTip = "Anterior";
			this.NavEngeProdutoAgregado.Name = "NavEngeProdutoAgregado";
			this.NavEngeProdutoAgregado.NavigatorItems = C1.Win.C1InputPanel.InputNavigatorItems.Count | C1.Win.C1InputPanel.InputNavigatorItems.Navigators | C1.Win.C1InputPanel.InputNavigatorItems.AddNewButton | C1.Win.C1InputPanel.InputNavigatorItems.Edit | C1.Win.C1InputPanel.InputNavigatorItems.DeleteButton;
			this.NavEngeProdutoAgregado.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// painelServicos1
			// 
			this.painelServicos1.Controls.Add(this.painelServicos);
			this.painelServicos1.Controls.Add(this.c1PainelServicos);
			this.painelServicos1.Location = new System.Drawing.Point(1, 24);
			this.painelServicos1.Name = "painelServicos1";
			this.painelServicos1.Size = new System.Drawing.Size(1399, 351);
			this.painelServicos1.TabIndex = 12;
			this.painelServicos1.Text = "Serviços Terceiros";
			// 
			// painelServicos
			// 
			this.painelServicos.Dock = System.Windows.Forms.DockStyle.Fill;
			this.painelServicos.Location = new System.Drawing.Point(0, 33);
			this.painelServicos.Name = "painelServicos";
			this.painelServicos.Size = new System.Drawing.Size(1399, 318);
			this.painelServicos.TabIndex = 128;
			// 
			// c1PainelServicos
			// 
			this.c1PainelServicos.Dock = System.Windows.Forms.DockStyle.Top;
			this.c1PainelServicos.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.c1PainelServicos.Items.Add(this.NavEngeProdutoServicos);
			this.c1PainelServicos.Location = new System.Drawing.Point(0, 0);
			this.c1PainelServicos.Name = "c1PainelServicos";
			this.c1PainelServicos.Size = new System.Drawing.Size(1399, 33);
			this.c1PainelServicos.TabIndex = 127;
			this.c1PainelServicos.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2010Silver;
			this.NavEngeProdutoServicos.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoServicos.AddNewImage")));
			this.NavEngeProdutoServicos.AddNewToolTip = "Novo";
			this.NavEngeProdutoServicos.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoServicos.ApplyImage")));
			this.NavEngeProdutoServicos.ApplyToolTip = "Aplicar alterações";
			this.NavEngeProdutoServicos.Break = C1.Win.C1InputPanel.BreakType.None;
			this.NavEngeProdutoServicos.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoServicos.CancelImage")));
			this.NavEngeProdutoServicos.CancelToolTip = "Cancelar alterações";
			this.NavEngeProdutoServicos.CountLabelFormat = "de {0}";
			this.NavEngeProdutoServicos.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoServicos.DeleteImage")));
			this.NavEngeProdutoServicos.DeleteToolTip = "Desvincular o fornecedor";
			this.NavEngeProdutoServicos.Height = 26;
			this.NavEngeProdutoServicos.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoServicos.MoveFirstImage")));
			this.NavEngeProdutoServicos.MoveFirstToolTip = "Primeiro";
			this.NavEngeProdutoServicos.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoServicos.MoveLastImage")));
			this.NavEngeProdutoServicos.MoveLastToolTip = "Último";
			this.NavEngeProdutoServicos.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoServicos.MoveNextImage")));
			this.NavEngeProdutoServicos.MoveNextToolTip = "Próximo";
			this.NavEngeProdutoServicos.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoServicos.MovePreviousImage")));
			this.NavEngeProdutoServicos.MovePreviousToolTip = "Anterior";
			this.NavEngeProdutoServicos.Name = "NavEngeProdutoServicos";
			this.NavEngeProdutoServicos.NavigatorItems = C1.Win.C1InputPanel.InputNavigatorItems.Count | C1.Win.C1InputPanel.InputNavigatorItems.Navigators | C1.Win.C1InputPanel.InputNavigatorItems.AddNewButton | C1.Win.C1InputPanel.InputNavigatorItems.Edit | C1.Win.C1InputPanel.InputNavigatorItems.DeleteButton;
			this.NavEngeProdutoServicos.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// painelUsinagem1
			// 
			this.painelUsinagem1.Controls.Add(this.painelUsinagem);
			this.painelUsinagem1.Controls.Add(this.c1PainelUsinagem);
			this.painelUsinagem1.Location = new System.Drawing.Point(1, 24);
			this.painelUsinagem1.Name = "painelUsinagem1";
			this.painelUsinagem1.Size = new System.Drawing.Size(1399, 351);
			this.painelUsinagem1.TabIndex = 13;
			this.painelUsinagem1.Text = "Usinagem";
			// 
			// painelUsinagem
			// 
			this.painelUsinagem.Dock = System.Windows.Forms.DockStyle.Fill;
			this.painelUsinagem.Location = new System.Drawing.Point(0, 33);
			this.painelUsinagem.Name = "painelUsinagem";
			this.painelUsinagem.Size = new System.Drawing.Size(1399, 318);
			this.painelUsinagem.TabIndex = 129;
			// 
			// c1PainelUsinagem
			// 
			this.c1PainelUsinagem.Dock = System.Windows.Forms.DockStyle.Top;
			this.c1PainelUsinagem.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.c1PainelUsinagem.Items.Add(this.NavEngeProdutoUsinagem);
			this.c1PainelUsinagem.Location = new System.Drawing.Point(0, 0);
			this.c1PainelUsinagem.Name = "c1PainelUsinagem";
			this.c1PainelUsinagem.Size = new System.Drawing.Size(1399, 33);
			this.c1PainelUsinagem.TabIndex = 128;
			this.c1PainelUsinagem.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2010Silver;
			this.NavEngeProdutoUsinagem.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoUsinagem.AddNewImage")));
			this.NavEngeProdutoUsinagem.AddNewToolTip = "Novo";
			this.NavEngeProdutoUsinagem.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoUsinagem.ApplyImage")));
			this.NavEngeProdutoUsinagem.ApplyToolTip = "Aplicar alterações";
			this.NavEngeProdutoUsinagem.Break = C1.Win.C1InputPanel.BreakType.None;
			this.NavEngeProdutoUsinagem.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoUsinagem.CancelImage")));
			this.NavEngeProdutoUsinagem.CancelToolTip = "Cancelar alterações";
			this.NavEngeProdutoUsinagem.CountLabelFormat = "de {0}";
			this.NavEngeProdutoUsinagem.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoUsinagem.DeleteImage")));
			this.NavEngeProdutoUsinagem.DeleteToolTip = "Desvincular o fornecedor";
			this.NavEngeProdutoUsinagem.Height = 26;
			this.NavEngeProdutoUsinagem.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoUsinagem.MoveFirstImage")));
			this.NavEngeProdutoUsinagem.MoveFirstToolTip = "Primeiro";
			this.NavEngeProdutoUsinagem.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoUsinagem.MoveLastImage")));
			this.NavEngeProdutoUsinagem.MoveLastToolTip = "Último";
			this.NavEngeProdutoUsinagem.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoUsinagem.MoveNextImage")));
			this.NavEngeProdutoUsinagem.MoveNextToolTip = "Próximo";
			this.NavEngeProdutoUsinagem.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoUsinagem.MovePreviousImage")));
			this.NavEngeProdutoUsinagem.MovePreviousToolTip = "Anterior";
			this.NavEngeProdutoUsinagem.Name = "NavEngeProdutoUsinagem";
			this.NavEngeProdutoUsinagem.NavigatorItems = C1.Win.C1InputPanel.InputNavigatorItems.Count | C1.Win.C1InputPanel.InputNavigatorItems.Navigators | C1.Win.C1InputPanel.InputNavigatorItems.AddNewButton | C1.Win.C1InputPanel.InputNavigatorItems.Edit | C1.Win.C1InputPanel.InputNavigatorItems.DeleteButton;
			this.NavEngeProdutoUsinagem.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// painelKit1
			// 
			this.painelKit1.Controls.Add(this.painelKit);
			this.painelKit1.Controls.Add(this.c1PainelKit);
			this.painelKit1.Location = new System.Drawing.Point(1, 24);
			this.painelKit1.Name = "painelKit1";
			this.painelKit1.Size = new System.Drawing.Size(1399, 351);
			this.painelKit1.TabIndex = 14;
			this.painelKit1.Text = "Kit";
			// 
			// painelKit
			// 
			this.painelKit.Dock = System.Windows.Forms.DockStyle.Fill;
			this.painelKit.Location = new System.Drawing.Point(0, 33);
			this.painelKit.Name = "painelKit";
			this.painelKit.Size = new System.Drawing.Size(1399, 318);
			this.painelKit.TabIndex = 130;
			// 
			// c1PainelKit
			// 
			this.c1PainelKit.Dock = System.Windows.Forms.DockStyle.Top;
			this.c1PainelKit.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.c1PainelKit.Items.Add(this.NavEngeProdutoKit);
			this.c1PainelKit.Location = new System.Drawing.Point(0, 0);
			this.c1PainelKit.Name = "c1PainelKit";
			this.c1PainelKit.Size = new System.Drawing.Size(1399, 33);
			this.c1PainelKit.TabIndex = 129;
			this.c1PainelKit.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2010Silver;
			this.NavEngeProdutoKit.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoKit.AddNewImage")));
			this.NavEngeProdutoKit.AddNewToolTip = "Novo";
			this.NavEngeProdutoKit.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoKit.ApplyImage")));
			this.NavEngeProdutoKit.ApplyToolTip = "Aplicar alterações";
			this.NavEngeProdutoKit.Break = C1.Win.C1InputPanel.BreakType.None;
			this.NavEngeProdutoKit.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoKit.CancelImage")));
			this.NavEngeProdutoKit.CancelToolTip = "Cancelar alterações";
			this.NavEngeProdutoKit.CountLabelFormat = "de {0}";
			this.NavEngeProdutoKit.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoKit.DeleteImage")));
			this.NavEngeProdutoKit.DeleteToolTip = "Apagar item do Kit";
			this.NavEngeProdutoKit.Height = 26;
			this.NavEngeProdutoKit.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoKit.MoveFirstImage")));
			this.NavEngeProdutoKit.MoveFirstToolTip = "Primeiro";
			this.NavEngeProdutoKit.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoKit.MoveLastImage")));
			this.NavEngeProdutoKit.MoveLastToolTip = "Último";
			this.NavEngeProdutoKit.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoKit.MoveNextImage")));
			this.NavEngeProdutoKit.MoveNextToolTip = "Próximo";
			this.NavEngeProdutoKit.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavEngeProdutoKit.MovePreviousImage")));
			this.NavEngeProdutoKit.MovePreviousToolTip = "Anterior";
			this.NavEngeProdutoKit.Name = "NavEngeProdutoKit";
			this.NavEngeProdutoKit.NavigatorItems = C1.Win.C1InputPanel.InputNavigatorItems.Count | C1.Win.C1InputPanel.InputNavigatorItems.Navigators | C1.Win.C1InputPanel.InputNavigatorItems.AddNewButton | C1.Win.C1InputPanel.InputNavigatorItems.Edit | C1.Win.C1InputPanel.InputNavigatorItems.DeleteButton;
			this.NavEngeProdutoKit.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// DialogoBox
			// 
			this.DialogoBox.FileName = "openFileDialog1";
			// 
			// TxtCodigoProcurar
			// 
			this.TxtCodigoProcurar.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.TxtCodigoProcurar.BackColor = System.Drawing.Color.White;
			this.TxtCodigoProcurar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.TxtCodigoProcurar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
			this.TxtCodigoProcurar.Location = new System.Drawing.Point(1205, 47);
			this.TxtCodigoProcurar.Name = "TxtCodigoProcurar";
			this.TxtCodigoProcurar.Size = new System.Drawing.Size(124, 18);
			this.TxtCodigoProcurar.TabIndex = 0;
			this.TxtCodigoProcurar.Tag = null;
			this.TxtCodigoProcurar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
			this.TxtCodigoProcurar.TextChanged += new System.EventHandler(this.TxtCodigoProcurar_TextChanged);
			// 
			// LblFiltroDescricao
			// 
			this.LblFiltroDescricao.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.LblFiltroDescricao.AutoSize = true;
			this.LblFiltroDescricao.Location = new System.Drawing.Point(1067, 9);
			this.LblFiltroDescricao.Name = "LblFiltroDescricao";
			this.LblFiltroDescricao.Size = new System.Drawing.Size(135, 13);
			this.LblFiltroDescricao.TabIndex = 146;
			this.LblFiltroDescricao.Text = "Filtrar descrição do produto";
			// 
			// TxtFiltrarDescricao
			// 
			this.TxtFiltrarDescricao.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.TxtFiltrarDescricao.BackColor = System.Drawing.Color.White;
			this.TxtFiltrarDescricao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.TxtFiltrarDescricao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
			this.TxtFiltrarDescricao.Location = new System.Drawing.Point(1205, 6);
			this.TxtFiltrarDescricao.Name = "TxtFiltrarDescricao";
			this.TxtFiltrarDescricao.Size = new System.Drawing.Size(221, 18);
			this.TxtFiltrarDescricao.TabIndex = 147;
			this.TxtFiltrarDescricao.Tag = null;
			this.TxtFiltrarDescricao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
			// 
			// LblFiltroCodigo
			// 
			this.LblFiltroCodigo.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.LblFiltroCodigo.AutoSize = true;
			this.LblFiltroCodigo.Location = new System.Drawing.Point(1123, 49);
			this.LblFiltroCodigo.Name = "LblFiltroCodigo";
			this.LblFiltroCodigo.Size = new System.Drawing.Size(79, 13);
			this.LblFiltroCodigo.TabIndex = 148;
			this.LblFiltroCodigo.Text = "Código produto";
			// 
			// LblFiltrarParteDescricao
			// 
			this.LblFiltrarParteDescricao.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.LblFiltrarParteDescricao.AutoSize = true;
			this.LblFiltrarParteDescricao.Location = new System.Drawing.Point(1079, 29);
			this.LblFiltrarParteDescricao.Name = "LblFiltrarParteDescricao";
			this.LblFiltrarParteDescricao.Size = new System.Drawing.Size(123, 13);
			this.LblFiltrarParteDescricao.TabIndex = 149;
			this.LblFiltrarParteDescricao.Text = "Filtrar parte da descrição";
			// 
			// label1
			// 
			this.label1.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.label1.AutoSize = true;
			this.label1.Location = new System.Drawing.Point(697, 8);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(140, 13);
			this.label1.TabIndex = 162;
			this.label1.Text = "Filtrar parte do complemento";
			// 
			// label2
			// 
			this.label2.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.label2.AutoSize = true;
			this.label2.Location = new System.Drawing.Point(694, 29);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(141, 13);
			this.label2.TabIndex = 164;
			this.label2.Text = "Filtrar parte do nome popular";
			// 
			// label6
			// 
			this.label6.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.label6.AutoSize = true;
			this.label6.Location = new System.Drawing.Point(745, 50);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(89, 13);
			this.label6.TabIndex = 167;
			this.label6.Text = "Data de cadastro";
			// 
			// txtDatadecadastro
			// 
			this.txtDatadecadastro.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.txtDatadecadastro.BackColor = System.Drawing.Color.White;
			this.txtDatadecadastro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.txtDatadecadastro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
			this.txtDatadecadastro.Location = new System.Drawing.Point(840, 47);
			this.txtDatadecadastro.Name = "txtDatadecadastro";
			this.txtDatadecadastro.Size = new System.Drawing.Size(99, 18);
			this.txtDatadecadastro.TabIndex = 166;
			this.txtDatadecadastro.Tag = null;
			this.txtDatadecadastro.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
			// 
			// label7
			// 
			this.label7.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.label7.AutoSize = true;
			this.label7.Location = new System.Drawing.Point(793, 72);
			this.label7.Name = "label7";
			this.label7.Size = new System.Drawing.Size(41, 13);
			this.label7.TabIndex = 169;
			this.label7.Text = "Família";
			// 
			// label8
			// 
			this.label8.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.label8.AutoSize = true;
			this.label8.Location = new System.Drawing.Point(1104, 72);
			this.label8.Name = "label8";
			this.label8.Size = new System.Drawing.Size(98, 13);
			this.label8.TabIndex = 171;
			this.label8.Text = "Grupo / Sub-Grupo";
			// 
			// cbGrupoConsulta
			// 
			this.cbGrupoConsulta.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.cbGrupoConsulta.FormattingEnabled = true;
			this.cbGrupoConsulta.Location = new System.Drawing.Point(1204, 68);
			this.cbGrupoConsulta.Name = "cbGrupoConsulta";
			this.cbGrupoConsulta.Size = new System.Drawing.Size(221, 21);
			this.cbGrupoConsulta.TabIndex = 172;
			// 
			// cbFamiliaConsulta
			// 
			this.cbFamiliaConsulta.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.cbFamiliaConsulta.FormattingEnabled = true;
			this.cbFamiliaConsulta.Location = new System.Drawing.Point(840, 68);
			this.cbFamiliaConsulta.Name = "cbFamiliaConsulta";
			this.cbFamiliaConsulta.Size = new System.Drawing.Size(221, 21);
			this.cbFamiliaConsulta.TabIndex = 173;
			// 
			// cbAtivoInativo
			// 
			this.cbAtivoInativo.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.cbAtivoInativo.FormattingEnabled = true;
			this.cbAtivoInativo.Location = new System.Drawing.Point(979, 91);
			this.cbAtivoInativo.Name = "cbAtivoInativo";
			this.cbAtivoInativo.Size = new System.Drawing.Size(82, 21);
			this.cbAtivoInativo.TabIndex = 175;
			// 
			// label9
			// 
			this.label9.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.label9.AutoSize = true;
			this.label9.Location = new System.Drawing.Point(945, 94);
			this.label9.Name = "label9";
			this.label9.Size = new System.Drawing.Size(32, 13);
			this.label9.TabIndex = 174;
			this.label9.Text = "Listar";
			// 
			// label14
			// 
			this.label14.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.label14.AutoSize = true;
			this.label14.Location = new System.Drawing.Point(1115, 94);
			this.label14.Name = "label14";
			this.label14.Size = new System.Drawing.Size(87, 13);
			this.label14.TabIndex = 177;
			this.label14.Text = "Código de barras";
			// 
			// txtCodigoBarras
			// 
			this.txtCodigoBarras.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.txtCodigoBarras.BackColor = System.Drawing.Color.White;
			this.txtCodigoBarras.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.txtCodigoBarras.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
			this.txtCodigoBarras.Location = new System.Drawing.Point(1205, 92);
			this.txtCodigoBarras.Name = "txtCodigoBarras";
			this.txtCodigoBarras.Size = new System.Drawing.Size(124, 18);
			this.txtCodigoBarras.TabIndex = 176;
			this.txtCodigoBarras.Tag = null;
			this.txtCodigoBarras.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
			// 
			// inputDataNavigator1
			// 
			this.inputDataNavigator1.AddNewImage = ((System.Drawing.Image)(resources.GetObject("inputDataNavigator1.AddNewImage")));
			this.inputDataNavigator1.AddNewToolTip = "Novo";
			this.inputDataNavigator1.ApplyImage = ((System.Drawing.Image)(resources.GetObject("inputDataNavigator1.ApplyImage")));
			this.inputDataNavigator1.ApplyToolTip = "Aplicar alterações";
			this.inputDataNavigator1.Break = C1.Win.C1InputPanel.BreakType.None;
			this.inputDataNavigator1.CancelImage = ((System.Drawing.Image)(resources.GetObject("inputDataNavigator1.CancelImage")));
			this.inputDataNavigator1.CancelToolTip = "Cancelar alterações";
			this.inputDataNavigator1.CountLabelFormat = "de {0}";
			this.inputDataNavigator1.DeleteImage = ((System.Drawing.Image)(resources.GetObject("inputDataNavigator1.DeleteImage")));
			this.inputDataNavigator1.DeleteToolTip = "Desvincular o fornecedor";
			this.inputDataNavigator1.Height = 26;
			this.inputDataNavigator1.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("inputDataNavigator1.MoveFirstImage")));
			this.inputDataNavigator1.MoveFirstToolTip = "Primeiro";
			this.inputDataNavigator1.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("inputDataNavigator1.MoveLastImage")));
			this.inputDataNavigator1.MoveLastToolTip = "Último";
			this.inputDataNavigator1.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("inputDataNavigator1.MoveNextImage")));
			this.inputDataNavigator1.MoveNextToolTip = "Próximo";
		}
	}
}
