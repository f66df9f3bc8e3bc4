using System;
using System.Windows.Forms;
namespace Belvebex
{
    partial class FormBanco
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
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormBanco));
            this.painelGradePrincipal = new System.Windows.Forms.Panel();
            this.painelBanco = new System.Windows.Forms.Panel();
            this.painelLogoMarca = new System.Windows.Forms.Panel();
            this.ImgLogomarca = new C1.Win.C1Input.C1PictureBox();
            this.label1 = new System.Windows.Forms.Label();
            this.painelNavegaBanco = new C1.Win.C1InputPanel.C1InputPanel();
            this.NavContBanco = new C1.Win.C1InputPanel.InputDataNavigator();
            this.BtGravar = new C1.Win.C1InputPanel.InputButton();
            this.BtAtualiza = new C1.Win.C1InputPanel.InputButton();
            this.painelEscritural = new System.Windows.Forms.Panel();
            this.painelLayoutCobranca = new System.Windows.Forms.Panel();
            this.painelNavegaLayout = new C1.Win.C1InputPanel.C1InputPanel();
            this.NavContBancoLayoutPadrao = new C1.Win.C1InputPanel.InputDataNavigator();
            this.BtImprimirLayoutCobranca = new C1.Win.C1InputPanel.InputButton();
            this.TabGeral = new C1.Win.C1Command.C1DockingTab();
            this.GuiaLayoutCobranca = new C1.Win.C1Command.C1DockingTabPage();
            this.GuiaEspecieTitulo = new C1.Win.C1Command.C1DockingTabPage();
            this.painelContabilidade = new System.Windows.Forms.Panel();
            this.painelEspecieTitulo = new System.Windows.Forms.Panel();
            this.painelNavegaEspecie = new C1.Win.C1InputPanel.C1InputPanel();
            this.NavContEspecieTitulo = new C1.Win.C1InputPanel.InputDataNavigator();
            this.BtImprimirEspecieTitulos = new C1.Win.C1InputPanel.InputButton();
            this.GuiaMovtoRemessas = new C1.Win.C1Command.C1DockingTabPage();
            this.painelMovtoRemessa = new System.Windows.Forms.Panel();
            this.painelNavegaMovtoRemessas = new C1.Win.C1InputPanel.C1InputPanel();
            this.NavConMovtoRemessa = new C1.Win.C1InputPanel.InputDataNavigator();
            this.BtImprimirMovtoRemessa = new C1.Win.C1InputPanel.InputButton();
            this.guiaMovtoRetorno = new C1.Win.C1Command.C1DockingTabPage();
            this.painelMovtoRetorno = new System.Windows.Forms.Panel();
            this.painelNavegaMovtoRetorno = new C1.Win.C1InputPanel.C1InputPanel();
            this.NavCrecTipoMovtoRetorno = new C1.Win.C1InputPanel.InputDataNavigator();
            this.BtImprimirMovtoRetornoReceber = new C1.Win.C1InputPanel.InputButton();
            this.guiaOcorrenciasRetorno = new C1.Win.C1Command.C1DockingTabPage();
            this.painelOcorrenciaRetorno = new System.Windows.Forms.Panel();
            this.painelNavegaOcorrenciaRetorno = new C1.Win.C1InputPanel.C1InputPanel();
            this.NavCrecTipoOcorrenciaRetorno = new C1.Win.C1InputPanel.InputDataNavigator();
            this.BtImprimirOcorrenciaRetornoReceber = new C1.Win.C1InputPanel.InputButton();
            this.GuiaMotivoRejeicoes = new C1.Win.C1Command.C1DockingTabPage();
            this.painelMotivoRejeicoes = new System.Windows.Forms.Panel();
            this.painelNavegaMotivoRejeicao = new C1.Win.C1InputPanel.C1InputPanel();
            this.NavCrecMotivoRejeicao = new C1.Win.C1InputPanel.InputDataNavigator();
            this.BtImprimirMotivoRejeicao = new C1.Win.C1InputPanel.InputButton();
            this.GuiaMovtoRetornoPagar = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeCpagBorderoTipoMovto = new System.Windows.Forms.Panel();
            this.painelNavegaMovtoRetornoPagar = new C1.Win.C1InputPanel.C1InputPanel();
            this.NavCpagBorderoTipoMovto = new C1.Win.C1InputPanel.InputDataNavigator();
            this.BtImprimirMvtoRetornoPagar = new C1.Win.C1InputPanel.InputButton();
            this.GuiaOcorrenciaRetornoPagar = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeCpagTipoOcorrenciaRetorno = new System.Windows.Forms.Panel();
            this.painelNavegaCpagTipoOcorrenciaRetPagar = new C1.Win.C1InputPanel.C1InputPanel();
            this.NavCpagTipoOcorrenciaRetorno = new C1.Win.C1InputPanel.InputDataNavigator();
            this.BtImprimirOcorrenciaRetornoPagar = new C1.Win.C1InputPanel.InputButton();
            this.DialogoBox = new System.Windows.Forms.OpenFileDialog();
            this.c1SuperTooltip1 = new C1.Win.C1SuperTooltip.C1SuperTooltip(this.components);
            this.painelGradePrincipal.SuspendLayout();
            this.painelLogoMarca.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ImgLogomarca)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegaBanco)).BeginInit();
            this.painelEscritural.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegaLayout)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TabGeral)).BeginInit();
            this.TabGeral.SuspendLayout();
            this.GuiaLayoutCobranca.SuspendLayout();
            this.GuiaEspecieTitulo.SuspendLayout();
            this.painelContabilidade.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegaEspecie)).BeginInit();
            this.GuiaMovtoRemessas.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegaMovtoRemessas)).BeginInit();
            this.guiaMovtoRetorno.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegaMovtoRetorno)).BeginInit();
            this.guiaOcorrenciasRetorno.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegaOcorrenciaRetorno)).BeginInit();
            this.GuiaMotivoRejeicoes.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegaMotivoRejeicao)).BeginInit();
            this.GuiaMovtoRetornoPagar.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegaMovtoRetornoPagar)).BeginInit();
            this.GuiaOcorrenciaRetornoPagar.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegaCpagTipoOcorrenciaRetPagar)).BeginInit();
            this.SuspendLayout();
            // 
            // painelGradePrincipal
            // 
            this.painelGradePrincipal.BackColor = System.Drawing.Color.White;
            this.painelGradePrincipal.Controls.Add(this.painelBanco);
            this.painelGradePrincipal.Controls.Add(this.painelLogoMarca);
            this.painelGradePrincipal.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelGradePrincipal.Location = new System.Drawing.Point(0, 40);
            this.painelGradePrincipal.Name = "painelGradePrincipal";
            this.painelGradePrincipal.Size = new System.Drawing.Size(798, 213);
            this.painelGradePrincipal.TabIndex = 29;
            // 
            // painelBanco
            // 
            this.painelBanco.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelBanco.Location = new System.Drawing.Point(0, 0);
            this.painelBanco.Name = "painelBanco";
            this.painelBanco.Size = new System.Drawing.Size(656, 213);
            this.painelBanco.TabIndex = 0;
            // 
            // painelLogoMarca
            // 
            this.painelLogoMarca.Controls.Add(this.ImgLogomarca);
            this.painelLogoMarca.Controls.Add(this.label1);
            this.painelLogoMarca.Dock = System.Windows.Forms.DockStyle.Right;
            this.painelLogoMarca.Location = new System.Drawing.Point(656, 0);
            this.painelLogoMarca.Name = "painelLogoMarca";
            this.painelLogoMarca.Size = new System.Drawing.Size(142, 213);
            this.painelLogoMarca.TabIndex = 1;
            // 
            // ImgLogomarca
            // 
            this.ImgLogomarca.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.ImgLogomarca.Dock = System.Windows.Forms.DockStyle.Top;
            this.ImgLogomarca.Location = new System.Drawing.Point(0, 13);
            this.ImgLogomarca.Name = "ImgLogomarca";
            this.ImgLogomarca.Size = new System.Drawing.Size(142, 76);
            this.ImgLogomarca.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.ImgLogomarca.TabIndex = 140;
            this.ImgLogomarca.TabStop = false;
            this.c1SuperTooltip1.SetToolTip(this.ImgLogomarca, "Duplo clique para inserir uma logomarca");
            this.ImgLogomarca.WaitOnLoad = true;
            this.ImgLogomarca.DoubleClick += new System.EventHandler(this.ImgLogomarca_DoubleClick);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Dock = System.Windows.Forms.DockStyle.Top;
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(57, 13);
            this.label1.TabIndex = 141;
            this.label1.Text = "Logomarca";
            // 
            // painelNavegaBanco
            // 
            this.painelNavegaBanco.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(234)))), ((int)(((byte)(241)))), ((int)(((byte)(250)))));
            this.painelNavegaBanco.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelNavegaBanco.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelNavegaBanco.Items.Add(this.NavContBanco);
            this.painelNavegaBanco.Items.Add(this.BtGravar);
            this.painelNavegaBanco.Items.Add(this.BtAtualiza);
            this.painelNavegaBanco.Location = new System.Drawing.Point(0, 0);
            this.painelNavegaBanco.Name = "painelNavegaBanco";
            this.painelNavegaBanco.Size = new System.Drawing.Size(798, 40);
            this.painelNavegaBanco.TabIndex = 30;
            this.painelNavegaBanco.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Money;
            // 
            // NavContBanco
            // 
            this.NavContBanco.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavContBanco.AddNewImage")));
            this.NavContBanco.AddNewToolTip = "Novo";
            this.NavContBanco.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavContBanco.ApplyImage")));
            this.NavContBanco.ApplyToolTip = "Aplicar alterações";
            this.NavContBanco.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavContBanco.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavContBanco.CancelImage")));
            this.NavContBanco.CancelToolTip = "Cancelar alterações";
            this.NavContBanco.CountLabelFormat = "de {0}";
            this.NavContBanco.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavContBanco.DeleteImage")));
            this.NavContBanco.DeleteToolTip = "Excluir";
            this.NavContBanco.Height = 35;
            this.NavContBanco.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavContBanco.MoveFirstImage")));
            this.NavContBanco.MoveFirstToolTip = "Primeiro";
            this.NavContBanco.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavContBanco.MoveLastImage")));
            this.NavContBanco.MoveLastToolTip = "Último";
            this.NavContBanco.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavContBanco.MoveNextImage")));
            this.NavContBanco.MoveNextToolTip = "Próximo";
            this.NavContBanco.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavContBanco.MovePreviousImage")));
            this.NavContBanco.MovePreviousToolTip = "Anterior";
            this.NavContBanco.Name = "NavContBanco";
            this.NavContBanco.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(((((C1.Win.C1InputPanel.InputNavigatorItems.Add | C1.Win.C1InputPanel.InputNavigatorItems.Delete) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Apply) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Cancel) 
            | C1.Win.C1InputPanel.InputNavigatorItems.PositionStatus)));
            this.NavContBanco.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // BtGravar
            // 
            this.BtGravar.Break = C1.Win.C1InputPanel.BreakType.None;
            this.BtGravar.Image = ((System.Drawing.Image)(resources.GetObject("BtGravar.Image")));
            this.BtGravar.Name = "BtGravar";
            this.BtGravar.Text = "Gravar";
            this.BtGravar.Click += new System.EventHandler(this.BtGravar_Click);
            // 
            // BtAtualiza
            // 
            this.BtAtualiza.Image = ((System.Drawing.Image)(resources.GetObject("BtAtualiza.Image")));
            this.BtAtualiza.Name = "BtAtualiza";
            this.BtAtualiza.Text = "Atualizar tela";
            this.BtAtualiza.Click += new System.EventHandler(this.BtAtualiza_Click);
            // 
            // painelEscritural
            // 
            this.painelEscritural.BackColor = System.Drawing.Color.White;
            this.painelEscritural.Controls.Add(this.painelLayoutCobranca);
            this.painelEscritural.Controls.Add(this.painelNavegaLayout);
            this.painelEscritural.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelEscritural.Location = new System.Drawing.Point(0, 0);
            this.painelEscritural.Name = "painelEscritural";
            this.painelEscritural.Size = new System.Drawing.Size(796, 239);
            this.painelEscritural.TabIndex = 0;
            // 
            // painelLayoutCobranca
            // 
            this.painelLayoutCobranca.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.painelLayoutCobranca.BackColor = System.Drawing.Color.White;
            this.painelLayoutCobranca.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelLayoutCobranca.Location = new System.Drawing.Point(0, 39);
            this.painelLayoutCobranca.Name = "painelLayoutCobranca";
            this.painelLayoutCobranca.Size = new System.Drawing.Size(796, 200);
            this.painelLayoutCobranca.TabIndex = 30;
            // 
            // painelNavegaLayout
            // 
            this.painelNavegaLayout.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.painelNavegaLayout.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(234)))), ((int)(((byte)(241)))), ((int)(((byte)(250)))));
            this.painelNavegaLayout.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelNavegaLayout.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelNavegaLayout.Items.Add(this.NavContBancoLayoutPadrao);
            this.painelNavegaLayout.Items.Add(this.BtImprimirLayoutCobranca);
            this.painelNavegaLayout.Location = new System.Drawing.Point(0, 0);
            this.painelNavegaLayout.Name = "painelNavegaLayout";
            this.painelNavegaLayout.Size = new System.Drawing.Size(796, 39);
            this.painelNavegaLayout.TabIndex = 31;
            // 
            // NavContBancoLayoutPadrao
            // 
            this.NavContBancoLayoutPadrao.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavContBancoLayoutPadrao.AddNewImage")));
            this.NavContBancoLayoutPadrao.AddNewToolTip = "Novo";
            this.NavContBancoLayoutPadrao.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavContBancoLayoutPadrao.ApplyImage")));
            this.NavContBancoLayoutPadrao.ApplyToolTip = "Aplicar alterações";
            this.NavContBancoLayoutPadrao.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavContBancoLayoutPadrao.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavContBancoLayoutPadrao.CancelImage")));
            this.NavContBancoLayoutPadrao.CancelToolTip = "Cancelar alterações";
            this.NavContBancoLayoutPadrao.CountLabelFormat = "de {0}";
            this.NavContBancoLayoutPadrao.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavContBancoLayoutPadrao.DeleteImage")));
            this.NavContBancoLayoutPadrao.DeleteToolTip = "Excluir";
            this.NavContBancoLayoutPadrao.Height = 35;
            this.NavContBancoLayoutPadrao.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavContBancoLayoutPadrao.MoveFirstImage")));
            this.NavContBancoLayoutPadrao.MoveFirstToolTip = "Primeiro";
            this.NavContBancoLayoutPadrao.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavContBancoLayoutPadrao.MoveLastImage")));
            this.NavContBancoLayoutPadrao.MoveLastToolTip = "Último";
            this.NavContBancoLayoutPadrao.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavContBancoLayoutPadrao.MoveNextImage")));
            this.NavContBancoLayoutPadrao.MoveNextToolTip = "Próximo";
            this.NavContBancoLayoutPadrao.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavContBancoLayoutPadrao.MovePreviousImage")));
            this.NavContBancoLayoutPadrao.MovePreviousToolTip = "Anterior";
            this.NavContBancoLayoutPadrao.Name = "NavContBancoLayoutPadrao";
            this.NavContBancoLayoutPadrao.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(((((C1.Win.C1InputPanel.InputNavigatorItems.Add | C1.Win.C1InputPanel.InputNavigatorItems.Delete) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Apply) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Cancel) 
            | C1.Win.C1InputPanel.InputNavigatorItems.PositionStatus)));
            this.NavContBancoLayoutPadrao.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            this.NavContBancoLayoutPadrao.ButtonClick += new C1.Win.C1InputPanel.InputNavigatorClickEventHandler(this.NavContBancoLayoutPadrao_ButtonClick);
            // 
            // BtImprimirLayoutCobranca
            // 
            this.BtImprimirLayoutCobranca.Image = global::My.Resources.Resources.printer;
            this.BtImprimirLayoutCobranca.Name = "BtImprimirLayoutCobranca";
            this.BtImprimirLayoutCobranca.Text = "Imprimir";
            this.BtImprimirLayoutCobranca.Click += new System.EventHandler(this.BtImprimirLayoutCobranca_Click);
            // 
            // TabGeral
            // 
            this.TabGeral.Controls.Add(this.GuiaLayoutCobranca);
            this.TabGeral.Controls.Add(this.GuiaEspecieTitulo);
            this.TabGeral.Controls.Add(this.GuiaMovtoRemessas);
            this.TabGeral.Controls.Add(this.guiaMovtoRetorno);
            this.TabGeral.Controls.Add(this.guiaOcorrenciasRetorno);
            this.TabGeral.Controls.Add(this.GuiaMotivoRejeicoes);
            this.TabGeral.Controls.Add(this.GuiaMovtoRetornoPagar);
            this.TabGeral.Controls.Add(this.GuiaOcorrenciaRetornoPagar);
            this.TabGeral.Dock = System.Windows.Forms.DockStyle.Fill;
            this.TabGeral.Location = new System.Drawing.Point(0, 253);
            this.TabGeral.Name = "TabGeral";
            this.TabGeral.Size = new System.Drawing.Size(798, 264);
            this.TabGeral.TabIndex = 31;
            this.TabGeral.TabsSpacing = 5;
            this.TabGeral.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2003WithOutRounding;
            this.TabGeral.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Red;
            this.TabGeral.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Red;
            // 
            // GuiaLayoutCobranca
            // 
            this.GuiaLayoutCobranca.Controls.Add(this.painelEscritural);
            this.GuiaLayoutCobranca.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.GuiaLayoutCobranca.Location = new System.Drawing.Point(1, 24);
            this.GuiaLayoutCobranca.Name = "GuiaLayoutCobranca";
            this.GuiaLayoutCobranca.Size = new System.Drawing.Size(796, 239);
            this.GuiaLayoutCobranca.TabIndex = 0;
            this.GuiaLayoutCobranca.Text = "Layout cobrança";
            // 
            // GuiaEspecieTitulo
            // 
            this.GuiaEspecieTitulo.Controls.Add(this.painelContabilidade);
            this.GuiaEspecieTitulo.Location = new System.Drawing.Point(1, 24);
            this.GuiaEspecieTitulo.Name = "GuiaEspecieTitulo";
            this.GuiaEspecieTitulo.Size = new System.Drawing.Size(796, 239);
            this.GuiaEspecieTitulo.TabIndex = 1;
            this.GuiaEspecieTitulo.Text = "Espécie de títulos";
            // 
            // painelContabilidade
            // 
            this.painelContabilidade.BackColor = System.Drawing.Color.White;
            this.painelContabilidade.Controls.Add(this.painelEspecieTitulo);
            this.painelContabilidade.Controls.Add(this.painelNavegaEspecie);
            this.painelContabilidade.Cursor = System.Windows.Forms.Cursors.IBeam;
            this.painelContabilidade.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelContabilidade.Location = new System.Drawing.Point(0, 0);
            this.painelContabilidade.Name = "painelContabilidade";
            this.painelContabilidade.Size = new System.Drawing.Size(796, 239);
            this.painelContabilidade.TabIndex = 0;
            // 
            // painelEspecieTitulo
            // 
            this.painelEspecieTitulo.AllowDrop = true;
            this.painelEspecieTitulo.BackColor = System.Drawing.Color.White;
            this.painelEspecieTitulo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelEspecieTitulo.Location = new System.Drawing.Point(0, 39);
            this.painelEspecieTitulo.Name = "painelEspecieTitulo";
            this.painelEspecieTitulo.Size = new System.Drawing.Size(796, 200);
            this.painelEspecieTitulo.TabIndex = 30;
            // 
            // painelNavegaEspecie
            // 
            this.painelNavegaEspecie.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.painelNavegaEspecie.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(234)))), ((int)(((byte)(241)))), ((int)(((byte)(250)))));
            this.painelNavegaEspecie.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelNavegaEspecie.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelNavegaEspecie.Items.Add(this.NavContEspecieTitulo);
            this.painelNavegaEspecie.Items.Add(this.BtImprimirEspecieTitulos);
            this.painelNavegaEspecie.Location = new System.Drawing.Point(0, 0);
            this.painelNavegaEspecie.Name = "painelNavegaEspecie";
            this.painelNavegaEspecie.Size = new System.Drawing.Size(796, 39);
            this.painelNavegaEspecie.TabIndex = 31;
            // 
            // NavContEspecieTitulo
            // 
            this.NavContEspecieTitulo.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavContEspecieTitulo.AddNewImage")));
            this.NavContEspecieTitulo.AddNewToolTip = "Novo";
            this.NavContEspecieTitulo.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavContEspecieTitulo.ApplyImage")));
            this.NavContEspecieTitulo.ApplyToolTip = "Aplicar alterações";
            this.NavContEspecieTitulo.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavContEspecieTitulo.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavContEspecieTitulo.CancelImage")));
            this.NavContEspecieTitulo.CancelToolTip = "Cancelar alterações";
            this.NavContEspecieTitulo.CountLabelFormat = "de {0}";
            this.NavContEspecieTitulo.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavContEspecieTitulo.DeleteImage")));
            this.NavContEspecieTitulo.DeleteToolTip = "Excluir";
            this.NavContEspecieTitulo.Height = 35;
            this.NavContEspecieTitulo.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavContEspecieTitulo.MoveFirstImage")));
            this.NavContEspecieTitulo.MoveFirstToolTip = "Primeiro";
            this.NavContEspecieTitulo.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavContEspecieTitulo.MoveLastImage")));
            this.NavContEspecieTitulo.MoveLastToolTip = "Último";
            this.NavContEspecieTitulo.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavContEspecieTitulo.MoveNextImage")));
            this.NavContEspecieTitulo.MoveNextToolTip = "Próximo";
            this.NavContEspecieTitulo.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavContEspecieTitulo.MovePreviousImage")));
            this.NavContEspecieTitulo.MovePreviousToolTip = "Anterior";
            this.NavContEspecieTitulo.Name = "NavContEspecieTitulo";
            this.NavContEspecieTitulo.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(((((C1.Win.C1InputPanel.InputNavigatorItems.Add | C1.Win.C1InputPanel.InputNavigatorItems.Delete) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Apply) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Cancel) 
            | C1.Win.C1InputPanel.InputNavigatorItems.PositionStatus)));
            this.NavContEspecieTitulo.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // BtImprimirEspecieTitulos
            // 
            this.BtImprimirEspecieTitulos.Image = global::My.Resources.Resources.printer;
            this.BtImprimirEspecieTitulos.Name = "BtImprimirEspecieTitulos";
            this.BtImprimirEspecieTitulos.Text = "Imprimir";
            this.BtImprimirEspecieTitulos.Click += new System.EventHandler(this.BtImprimirEspecieTitulos_Click);
            // 
            // GuiaMovtoRemessas
            // 
            this.GuiaMovtoRemessas.Controls.Add(this.painelMovtoRemessa);
            this.GuiaMovtoRemessas.Controls.Add(this.painelNavegaMovtoRemessas);
            this.GuiaMovtoRemessas.Location = new System.Drawing.Point(1, 24);
            this.GuiaMovtoRemessas.Name = "GuiaMovtoRemessas";
            this.GuiaMovtoRemessas.Size = new System.Drawing.Size(796, 239);
            this.GuiaMovtoRemessas.TabIndex = 2;
            this.GuiaMovtoRemessas.Text = "Movimento remessas";
            // 
            // painelMovtoRemessa
            // 
            this.painelMovtoRemessa.BackColor = System.Drawing.Color.White;
            this.painelMovtoRemessa.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelMovtoRemessa.Location = new System.Drawing.Point(0, 39);
            this.painelMovtoRemessa.Name = "painelMovtoRemessa";
            this.painelMovtoRemessa.Size = new System.Drawing.Size(796, 200);
            this.painelMovtoRemessa.TabIndex = 0;
            // 
            // painelNavegaMovtoRemessas
            // 
            this.painelNavegaMovtoRemessas.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.painelNavegaMovtoRemessas.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(234)))), ((int)(((byte)(241)))), ((int)(((byte)(250)))));
            this.painelNavegaMovtoRemessas.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelNavegaMovtoRemessas.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelNavegaMovtoRemessas.Items.Add(this.NavConMovtoRemessa);
            this.painelNavegaMovtoRemessas.Items.Add(this.BtImprimirMovtoRemessa);
            this.painelNavegaMovtoRemessas.Location = new System.Drawing.Point(0, 0);
            this.painelNavegaMovtoRemessas.Name = "painelNavegaMovtoRemessas";
            this.painelNavegaMovtoRemessas.Size = new System.Drawing.Size(796, 39);
            this.painelNavegaMovtoRemessas.TabIndex = 29;
            // 
            // NavConMovtoRemessa
            // 
            this.NavConMovtoRemessa.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavConMovtoRemessa.AddNewImage")));
            this.NavConMovtoRemessa.AddNewToolTip = "Novo";
            this.NavConMovtoRemessa.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavConMovtoRemessa.ApplyImage")));
            this.NavConMovtoRemessa.ApplyToolTip = "Aplicar alterações";
            this.NavConMovtoRemessa.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavConMovtoRemessa.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavConMovtoRemessa.CancelImage")));
            this.NavConMovtoRemessa.CancelToolTip = "Cancelar alterações";
            this.NavConMovtoRemessa.CountLabelFormat = "de {0}";
            this.NavConMovtoRemessa.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavConMovtoRemessa.DeleteImage")));
            this.NavConMovtoRemessa.DeleteToolTip = "Excluir";
            this.NavConMovtoRemessa.Height = 35;
            this.NavConMovtoRemessa.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavConMovtoRemessa.MoveFirstImage")));
            this.NavConMovtoRemessa.MoveFirstToolTip = "Primeiro";
            this.NavConMovtoRemessa.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavConMovtoRemessa.MoveLastImage")));
            this.NavConMovtoRemessa.MoveLastToolTip = "Último";
            this.NavConMovtoRemessa.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavConMovtoRemessa.MoveNextImage")));
            this.NavConMovtoRemessa.MoveNextToolTip = "Próximo";
            this.NavConMovtoRemessa.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavConMovtoRemessa.MovePreviousImage")));
            this.NavConMovtoRemessa.MovePreviousToolTip = "Anterior";
            this.NavConMovtoRemessa.Name = "NavConMovtoRemessa";
            this.NavConMovtoRemessa.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(((((C1.Win.C1InputPanel.InputNavigatorItems.Add | C1.Win.C1InputPanel.InputNavigatorItems.Delete) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Apply) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Cancel) 
            | C1.Win.C1InputPanel.InputNavigatorItems.PositionStatus)));
            this.NavConMovtoRemessa.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // BtImprimirMovtoRemessa
            // 
            this.BtImprimirMovtoRemessa.Image = global::My.Resources.Resources.printer;
            this.BtImprimirMovtoRemessa.Name = "BtImprimirMovtoRemessa";
            this.BtImprimirMovtoRemessa.Text = "Imprimir";
            this.BtImprimirMovtoRemessa.Click += new System.EventHandler(this.BtImprimirMovtoRemessa_Click);
            // 
            // guiaMovtoRetorno
            // 
            this.guiaMovtoRetorno.Controls.Add(this.painelMovtoRetorno);
            this.guiaMovtoRetorno.Controls.Add(this.painelNavegaMovtoRetorno);
            this.guiaMovtoRetorno.Location = new System.Drawing.Point(1, 24);
            this.guiaMovtoRetorno.Name = "guiaMovtoRetorno";
            this.guiaMovtoRetorno.Size = new System.Drawing.Size(796, 239);
            this.guiaMovtoRetorno.TabIndex = 4;
            this.guiaMovtoRetorno.Text = "Movimento retorno Receber";
            // 
            // painelMovtoRetorno
            // 
            this.painelMovtoRetorno.BackColor = System.Drawing.Color.White;
            this.painelMovtoRetorno.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelMovtoRetorno.Location = new System.Drawing.Point(0, 39);
            this.painelMovtoRetorno.Name = "painelMovtoRetorno";
            this.painelMovtoRetorno.Size = new System.Drawing.Size(796, 200);
            this.painelMovtoRetorno.TabIndex = 30;
            // 
            // painelNavegaMovtoRetorno
            // 
            this.painelNavegaMovtoRetorno.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.painelNavegaMovtoRetorno.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(234)))), ((int)(((byte)(241)))), ((int)(((byte)(250)))));
            this.painelNavegaMovtoRetorno.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelNavegaMovtoRetorno.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelNavegaMovtoRetorno.Items.Add(this.NavCrecTipoMovtoRetorno);
            this.painelNavegaMovtoRetorno.Items.Add(this.BtImprimirMovtoRetornoReceber);
            this.painelNavegaMovtoRetorno.Location = new System.Drawing.Point(0, 0);
            this.painelNavegaMovtoRetorno.Name = "painelNavegaMovtoRetorno";
            this.painelNavegaMovtoRetorno.Size = new System.Drawing.Size(796, 39);
            this.painelNavegaMovtoRetorno.TabIndex = 31;
            // 
            // NavCrecTipoMovtoRetorno
            // 
            this.NavCrecTipoMovtoRetorno.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavCrecTipoMovtoRetorno.AddNewImage")));
            this.NavCrecTipoMovtoRetorno.AddNewToolTip = "Novo";
            this.NavCrecTipoMovtoRetorno.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavCrecTipoMovtoRetorno.ApplyImage")));
            this.NavCrecTipoMovtoRetorno.ApplyToolTip = "Aplicar alterações";
            this.NavCrecTipoMovtoRetorno.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavCrecTipoMovtoRetorno.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavCrecTipoMovtoRetorno.CancelImage")));
            this.NavCrecTipoMovtoRetorno.CancelToolTip = "Cancelar alterações";
            this.NavCrecTipoMovtoRetorno.CountLabelFormat = "de {0}";
            this.NavCrecTipoMovtoRetorno.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavCrecTipoMovtoRetorno.DeleteImage")));
            this.NavCrecTipoMovtoRetorno.DeleteToolTip = "Excluir";
            this.NavCrecTipoMovtoRetorno.Height = 35;
            this.NavCrecTipoMovtoRetorno.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavCrecTipoMovtoRetorno.MoveFirstImage")));
            this.NavCrecTipoMovtoRetorno.MoveFirstToolTip = "Primeiro";
            this.NavCrecTipoMovtoRetorno.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavCrecTipoMovtoRetorno.MoveLastImage")));
            this.NavCrecTipoMovtoRetorno.MoveLastToolTip = "Último";
            this.NavCrecTipoMovtoRetorno.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavCrecTipoMovtoRetorno.MoveNextImage")));
            this.NavCrecTipoMovtoRetorno.MoveNextToolTip = "Próximo";
            this.NavCrecTipoMovtoRetorno.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavCrecTipoMovtoRetorno.MovePreviousImage")));
            this.NavCrecTipoMovtoRetorno.MovePreviousToolTip = "Anterior";
            this.NavCrecTipoMovtoRetorno.Name = "NavCrecTipoMovtoRetorno";
            this.NavCrecTipoMovtoRetorno.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(((((C1.Win.C1InputPanel.InputNavigatorItems.Add | C1.Win.C1InputPanel.InputNavigatorItems.Delete) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Apply) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Cancel) 
            | C1.Win.C1InputPanel.InputNavigatorItems.PositionStatus)));
            this.NavCrecTipoMovtoRetorno.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // BtImprimirMovtoRetornoReceber
            // 
            this.BtImprimirMovtoRetornoReceber.Image = global::My.Resources.Resources.printer;
            this.BtImprimirMovtoRetornoReceber.Name = "BtImprimirMovtoRetornoReceber";
            this.BtImprimirMovtoRetornoReceber.Text = "Imprimir";
            this.BtImprimirMovtoRetornoReceber.Click += new System.EventHandler(this.BtImprimirMovtoRetornoReceber_Click);
            // 
            // guiaOcorrenciasRetorno
            // 
            this.guiaOcorrenciasRetorno.Controls.Add(this.painelOcorrenciaRetorno);
            this.guiaOcorrenciasRetorno.Controls.Add(this.painelNavegaOcorrenciaRetorno);
            this.guiaOcorrenciasRetorno.Location = new System.Drawing.Point(1, 24);
            this.guiaOcorrenciasRetorno.Name = "guiaOcorrenciasRetorno";
            this.guiaOcorrenciasRetorno.Size = new System.Drawing.Size(796, 239);
            this.guiaOcorrenciasRetorno.TabIndex = 5;
            this.guiaOcorrenciasRetorno.Text = "Ocorrências retorno Receber";
            // 
            // painelOcorrenciaRetorno
            // 
            this.painelOcorrenciaRetorno.BackColor = System.Drawing.Color.White;
            this.painelOcorrenciaRetorno.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelOcorrenciaRetorno.Location = new System.Drawing.Point(0, 39);
            this.painelOcorrenciaRetorno.Name = "painelOcorrenciaRetorno";
            this.painelOcorrenciaRetorno.Size = new System.Drawing.Size(796, 200);
            this.painelOcorrenciaRetorno.TabIndex = 30;
            // 
            // painelNavegaOcorrenciaRetorno
            // 
            this.painelNavegaOcorrenciaRetorno.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.painelNavegaOcorrenciaRetorno.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(234)))), ((int)(((byte)(241)))), ((int)(((byte)(250)))));
            this.painelNavegaOcorrenciaRetorno.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelNavegaOcorrenciaRetorno.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelNavegaOcorrenciaRetorno.Items.Add(this.NavCrecTipoOcorrenciaRetorno);
            this.painelNavegaOcorrenciaRetorno.Items.Add(this.BtImprimirOcorrenciaRetornoReceber);
            this.painelNavegaOcorrenciaRetorno.Location = new System.Drawing.Point(0, 0);
            this.painelNavegaOcorrenciaRetorno.Name = "painelNavegaOcorrenciaRetorno";
            this.painelNavegaOcorrenciaRetorno.Size = new System.Drawing.Size(796, 39);
            this.painelNavegaOcorrenciaRetorno.TabIndex = 31;
            // 
            // NavCrecTipoOcorrenciaRetorno
            // 
            this.NavCrecTipoOcorrenciaRetorno.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavCrecTipoOcorrenciaRetorno.AddNewImage")));
            this.NavCrecTipoOcorrenciaRetorno.AddNewToolTip = "Novo";
            this.NavCrecTipoOcorrenciaRetorno.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavCrecTipoOcorrenciaRetorno.ApplyImage")));
            this.NavCrecTipoOcorrenciaRetorno.ApplyToolTip = "Aplicar alterações";
            this.NavCrecTipoOcorrenciaRetorno.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavCrecTipoOcorrenciaRetorno.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavCrecTipoOcorrenciaRetorno.CancelImage")));
            this.NavCrecTipoOcorrenciaRetorno.CancelToolTip = "Cancelar alterações";
            this.NavCrecTipoOcorrenciaRetorno.CountLabelFormat = "de {0}";
            this.NavCrecTipoOcorrenciaRetorno.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavCrecTipoOcorrenciaRetorno.DeleteImage")));
            this.NavCrecTipoOcorrenciaRetorno.DeleteToolTip = "Excluir";
            this.NavCrecTipoOcorrenciaRetorno.Height = 35;
            this.NavCrecTipoOcorrenciaRetorno.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavCrecTipoOcorrenciaRetorno.MoveFirstImage")));
            this.NavCrecTipoOcorrenciaRetorno.MoveFirstToolTip = "Primeiro";
            this.NavCrecTipoOcorrenciaRetorno.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavCrecTipoOcorrenciaRetorno.MoveLastImage")));
            this.NavCrecTipoOcorrenciaRetorno.MoveLastToolTip = "Último";
            this.NavCrecTipoOcorrenciaRetorno.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavCrecTipoOcorrenciaRetorno.MoveNextImage")));
            this.NavCrecTipoOcorrenciaRetorno.MoveNextToolTip = "Próximo";
            this.NavCrecTipoOcorrenciaRetorno.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavCrecTipoOcorrenciaRetorno.MovePreviousImage")));
            this.NavCrecTipoOcorrenciaRetorno.MovePreviousToolTip = "Anterior";
            this.NavCrecTipoOcorrenciaRetorno.Name = "NavCrecTipoOcorrenciaRetorno";
            this.NavCrecTipoOcorrenciaRetorno.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(((((C1.Win.C1InputPanel.InputNavigatorItems.Add | C1.Win.C1InputPanel.InputNavigatorItems.Delete) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Apply) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Cancel) 
            | C1.Win.C1InputPanel.InputNavigatorItems.PositionStatus)));
            this.NavCrecTipoOcorrenciaRetorno.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // BtImprimirOcorrenciaRetornoReceber
            // 
            this.BtImprimirOcorrenciaRetornoReceber.Image = global::My.Resources.Resources.printer;
            this.BtImprimirOcorrenciaRetornoReceber.Name = "BtImprimirOcorrenciaRetornoReceber";
            this.BtImprimirOcorrenciaRetornoReceber.Text = "Imprimir";
            this.BtImprimirOcorrenciaRetornoReceber.Click += new System.EventHandler(this.BtImprimirOcorrenciaRetornoReceber_Click);
            // 
            // GuiaMotivoRejeicoes
            // 
            this.GuiaMotivoRejeicoes.Controls.Add(this.painelMotivoRejeicoes);
            this.GuiaMotivoRejeicoes.Controls.Add(this.painelNavegaMotivoRejeicao);
            this.GuiaMotivoRejeicoes.Location = new System.Drawing.Point(1, 24);
            this.GuiaMotivoRejeicoes.Name = "GuiaMotivoRejeicoes";
            this.GuiaMotivoRejeicoes.Size = new System.Drawing.Size(796, 239);
            this.GuiaMotivoRejeicoes.TabIndex = 3;
            this.GuiaMotivoRejeicoes.Text = "Motivos rejeições";
            // 
            // painelMotivoRejeicoes
            // 
            this.painelMotivoRejeicoes.BackColor = System.Drawing.Color.White;
            this.painelMotivoRejeicoes.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelMotivoRejeicoes.Location = new System.Drawing.Point(0, 39);
            this.painelMotivoRejeicoes.Name = "painelMotivoRejeicoes";
            this.painelMotivoRejeicoes.Size = new System.Drawing.Size(796, 200);
            this.painelMotivoRejeicoes.TabIndex = 0;
            // 
            // painelNavegaMotivoRejeicao
            // 
            this.painelNavegaMotivoRejeicao.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(234)))), ((int)(((byte)(241)))), ((int)(((byte)(250)))));
            this.painelNavegaMotivoRejeicao.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelNavegaMotivoRejeicao.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelNavegaMotivoRejeicao.Items.Add(this.NavCrecMotivoRejeicao);
            this.painelNavegaMotivoRejeicao.Items.Add(this.BtImprimirMotivoRejeicao);
            this.painelNavegaMotivoRejeicao.Location = new System.Drawing.Point(0, 0);
            this.painelNavegaMotivoRejeicao.Name = "painelNavegaMotivoRejeicao";
            this.painelNavegaMotivoRejeicao.Size = new System.Drawing.Size(796, 39);
            this.painelNavegaMotivoRejeicao.TabIndex = 30;
            // 
            // NavCrecMotivoRejeicao
            // 
            this.NavCrecMotivoRejeicao.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavCrecMotivoRejeicao.AddNewImage")));
            this.NavCrecMotivoRejeicao.AddNewToolTip = "Novo";
            this.NavCrecMotivoRejeicao.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavCrecMotivoRejeicao.ApplyImage")));
            this.NavCrecMotivoRejeicao.ApplyToolTip = "Aplicar alterações";
            this.NavCrecMotivoRejeicao.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavCrecMotivoRejeicao.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavCrecMotivoRejeicao.CancelImage")));
            this.NavCrecMotivoRejeicao.CancelToolTip = "Cancelar alterações";
            this.NavCrecMotivoRejeicao.CountLabelFormat = "de {0}";
            this.NavCrecMotivoRejeicao.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavCrecMotivoRejeicao.DeleteImage")));
            this.NavCrecMotivoRejeicao.DeleteToolTip = "Excluir";
            this.NavCrecMotivoRejeicao.Height = 35;
            this.NavCrecMotivoRejeicao.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavCrecMotivoRejeicao.MoveFirstImage")));
            this.NavCrecMotivoRejeicao.MoveFirstToolTip = "Primeiro";
            this.NavCrecMotivoRejeicao.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavCrecMotivoRejeicao.MoveLastImage")));
            this.NavCrecMotivoRejeicao.MoveLastToolTip = "Último";
            this.NavCrecMotivoRejeicao.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavCrecMotivoRejeicao.MoveNextImage")));
            this.NavCrecMotivoRejeicao.MoveNextToolTip = "Próximo";
            this.NavCrecMotivoRejeicao.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavCrecMotivoRejeicao.MovePreviousImage")));
            this.NavCrecMotivoRejeicao.MovePreviousToolTip = "Anterior";
            this.NavCrecMotivoRejeicao.Name = "NavCrecMotivoRejeicao";
            this.NavCrecMotivoRejeicao.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(((((C1.Win.C1InputPanel.InputNavigatorItems.Add | C1.Win.C1InputPanel.InputNavigatorItems.Delete) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Apply) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Cancel) 
            | C1.Win.C1InputPanel.InputNavigatorItems.PositionStatus)));
            this.NavCrecMotivoRejeicao.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // BtImprimirMotivoRejeicao
            // 
            this.BtImprimirMotivoRejeicao.CheckOnClick = true;
            this.BtImprimirMotivoRejeicao.Image = global::My.Resources.Resources.printer;
            this.BtImprimirMotivoRejeicao.Name = "BtImprimirMotivoRejeicao";
            this.BtImprimirMotivoRejeicao.Text = "Imprimir";
            this.BtImprimirMotivoRejeicao.Click += new System.EventHandler(this.BtImprimirMotivoRejeicao_Click);
            // 
            // GuiaMovtoRetornoPagar
            // 
            this.GuiaMovtoRetornoPagar.Controls.Add(this.painelGradeCpagBorderoTipoMovto);
            this.GuiaMovtoRetornoPagar.Controls.Add(this.painelNavegaMovtoRetornoPagar);
            this.GuiaMovtoRetornoPagar.Location = new System.Drawing.Point(1, 24);
            this.GuiaMovtoRetornoPagar.Name = "GuiaMovtoRetornoPagar";
            this.GuiaMovtoRetornoPagar.Size = new System.Drawing.Size(796, 239);
            this.GuiaMovtoRetornoPagar.TabIndex = 6;
            this.GuiaMovtoRetornoPagar.Text = "Movimento retorno Pagar";
            // 
            // painelGradeCpagBorderoTipoMovto
            // 
            this.painelGradeCpagBorderoTipoMovto.BackColor = System.Drawing.Color.White;
            this.painelGradeCpagBorderoTipoMovto.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeCpagBorderoTipoMovto.Location = new System.Drawing.Point(0, 39);
            this.painelGradeCpagBorderoTipoMovto.Name = "painelGradeCpagBorderoTipoMovto";
            this.painelGradeCpagBorderoTipoMovto.Size = new System.Drawing.Size(796, 200);
            this.painelGradeCpagBorderoTipoMovto.TabIndex = 32;
            // 
            // painelNavegaMovtoRetornoPagar
            // 
            this.painelNavegaMovtoRetornoPagar.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.painelNavegaMovtoRetornoPagar.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(234)))), ((int)(((byte)(241)))), ((int)(((byte)(250)))));
            this.painelNavegaMovtoRetornoPagar.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelNavegaMovtoRetornoPagar.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelNavegaMovtoRetornoPagar.Items.Add(this.NavCpagBorderoTipoMovto);
            this.painelNavegaMovtoRetornoPagar.Items.Add(this.BtImprimirMvtoRetornoPagar);
            this.painelNavegaMovtoRetornoPagar.Location = new System.Drawing.Point(0, 0);
            this.painelNavegaMovtoRetornoPagar.Name = "painelNavegaMovtoRetornoPagar";
            this.painelNavegaMovtoRetornoPagar.Size = new System.Drawing.Size(796, 39);
            this.painelNavegaMovtoRetornoPagar.TabIndex = 33;
            // 
            // NavCpagBorderoTipoMovto
            // 
            this.NavCpagBorderoTipoMovto.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavCpagBorderoTipoMovto.AddNewImage")));
            this.NavCpagBorderoTipoMovto.AddNewToolTip = "Novo";
            this.NavCpagBorderoTipoMovto.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavCpagBorderoTipoMovto.ApplyImage")));
            this.NavCpagBorderoTipoMovto.ApplyToolTip = "Aplicar alterações";
            this.NavCpagBorderoTipoMovto.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavCpagBorderoTipoMovto.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavCpagBorderoTipoMovto.CancelImage")));
            this.NavCpagBorderoTipoMovto.CancelToolTip = "Cancelar alterações";
            this.NavCpagBorderoTipoMovto.CountLabelFormat = "de {0}";
            this.NavCpagBorderoTipoMovto.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavCpagBorderoTipoMovto.DeleteImage")));
            this.NavCpagBorderoTipoMovto.DeleteToolTip = "Excluir";
            this.NavCpagBorderoTipoMovto.Height = 35;
            this.NavCpagBorderoTipoMovto.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavCpagBorderoTipoMovto.MoveFirstImage")));
            this.NavCpagBorderoTipoMovto.MoveFirstToolTip = "Primeiro";
            this.NavCpagBorderoTipoMovto.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavCpagBorderoTipoMovto.MoveLastImage")));
            this.NavCpagBorderoTipoMovto.MoveLastToolTip = "Último";
            this.NavCpagBorderoTipoMovto.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavCpagBorderoTipoMovto.MoveNextImage")));
            this.NavCpagBorderoTipoMovto.MoveNextToolTip = "Próximo";
            this.NavCpagBorderoTipoMovto.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavCpagBorderoTipoMovto.MovePreviousImage")));
            this.NavCpagBorderoTipoMovto.MovePreviousToolTip = "Anterior";
            this.NavCpagBorderoTipoMovto.Name = "NavCpagBorderoTipoMovto";
            this.NavCpagBorderoTipoMovto.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(((((C1.Win.C1InputPanel.InputNavigatorItems.Add | C1.Win.C1InputPanel.InputNavigatorItems.Delete) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Apply) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Cancel) 
            | C1.Win.C1InputPanel.InputNavigatorItems.PositionStatus)));
            this.NavCpagBorderoTipoMovto.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // BtImprimirMvtoRetornoPagar
            // 
            this.BtImprimirMvtoRetornoPagar.Image = global::My.Resources.Resources.printer;
            this.BtImprimirMvtoRetornoPagar.Name = "BtImprimirMvtoRetornoPagar";
            this.BtImprimirMvtoRetornoPagar.Text = "Imprimir";
            this.BtImprimirMvtoRetornoPagar.Click += new System.EventHandler(this.BtImprimirMvtoRetornoPagar_Click);
            // 
            // GuiaOcorrenciaRetornoPagar
            // 
            this.GuiaOcorrenciaRetornoPagar.Controls.Add(this.painelGradeCpagTipoOcorrenciaRetorno);
            this.GuiaOcorrenciaRetornoPagar.Controls.Add(this.painelNavegaCpagTipoOcorrenciaRetPagar);
            this.GuiaOcorrenciaRetornoPagar.Location = new System.Drawing.Point(1, 24);
            this.GuiaOcorrenciaRetornoPagar.Name = "GuiaOcorrenciaRetornoPagar";
            this.GuiaOcorrenciaRetornoPagar.Size = new System.Drawing.Size(796, 239);
            this.GuiaOcorrenciaRetornoPagar.TabIndex = 7;
            this.GuiaOcorrenciaRetornoPagar.Text = "Ocorrências retorno Pagar";
            // 
            // painelGradeCpagTipoOcorrenciaRetorno
            // 
            this.painelGradeCpagTipoOcorrenciaRetorno.BackColor = System.Drawing.Color.White;
            this.painelGradeCpagTipoOcorrenciaRetorno.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeCpagTipoOcorrenciaRetorno.Location = new System.Drawing.Point(0, 39);
            this.painelGradeCpagTipoOcorrenciaRetorno.Name = "painelGradeCpagTipoOcorrenciaRetorno";
            this.painelGradeCpagTipoOcorrenciaRetorno.Size = new System.Drawing.Size(796, 200);
            this.painelGradeCpagTipoOcorrenciaRetorno.TabIndex = 32;
            // 
            // painelNavegaCpagTipoOcorrenciaRetPagar
            // 
            this.painelNavegaCpagTipoOcorrenciaRetPagar.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.painelNavegaCpagTipoOcorrenciaRetPagar.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(234)))), ((int)(((byte)(241)))), ((int)(((byte)(250)))));
            this.painelNavegaCpagTipoOcorrenciaRetPagar.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelNavegaCpagTipoOcorrenciaRetPagar.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelNavegaCpagTipoOcorrenciaRetPagar.Items.Add(this.NavCpagTipoOcorrenciaRetorno);
            this.painelNavegaCpagTipoOcorrenciaRetPagar.Items.Add(this.BtImprimirOcorrenciaRetornoPagar);
            this.painelNavegaCpagTipoOcorrenciaRetPagar.Location = new System.Drawing.Point(0, 0);
            this.painelNavegaCpagTipoOcorrenciaRetPagar.Name = "painelNavegaCpagTipoOcorrenciaRetPagar";
            this.painelNavegaCpagTipoOcorrenciaRetPagar.Size = new System.Drawing.Size(796, 39);
            this.painelNavegaCpagTipoOcorrenciaRetPagar.TabIndex = 33;
            // 
            // NavCpagTipoOcorrenciaRetorno
            // 
            this.NavCpagTipoOcorrenciaRetorno.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavCpagTipoOcorrenciaRetorno.AddNewImage")));
            this.NavCpagTipoOcorrenciaRetorno.AddNewToolTip = "Novo";
            this.NavCpagTipoOcorrenciaRetorno.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavCpagTipoOcorrenciaRetorno.ApplyImage")));
            this.NavCpagTipoOcorrenciaRetorno.ApplyToolTip = "Aplicar alterações";
            this.NavCpagTipoOcorrenciaRetorno.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavCpagTipoOcorrenciaRetorno.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavCpagTipoOcorrenciaRetorno.CancelImage")));
            this.NavCpagTipoOcorrenciaRetorno.CancelToolTip = "Cancelar alterações";
            this.NavCpagTipoOcorrenciaRetorno.CountLabelFormat = "de {0}";
            this.NavCpagTipoOcorrenciaRetorno.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavCpagTipoOcorrenciaRetorno.DeleteImage")));
            this.NavCpagTipoOcorrenciaRetorno.DeleteToolTip = "Excluir";
            this.NavCpagTipoOcorrenciaRetorno.Height = 35;
            this.NavCpagTipoOcorrenciaRetorno.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavCpagTipoOcorrenciaRetorno.MoveFirstImage")));
            this.NavCpagTipoOcorrenciaRetorno.MoveFirstToolTip = "Primeiro";
            this.NavCpagTipoOcorrenciaRetorno.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavCpagTipoOcorrenciaRetorno.MoveLastImage")));
            this.NavCpagTipoOcorrenciaRetorno.MoveLastToolTip = "Último";
            this.NavCpagTipoOcorrenciaRetorno.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavCpagTipoOcorrenciaRetorno.MoveNextImage")));
            this.NavCpagTipoOcorrenciaRetorno.MoveNextToolTip = "Próximo";
            this.NavCpagTipoOcorrenciaRetorno.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavCpagTipoOcorrenciaRetorno.MovePreviousImage")));
            this.NavCpagTipoOcorrenciaRetorno.MovePreviousToolTip = "Anterior";
            this.NavCpagTipoOcorrenciaRetorno.Name = "NavCpagTipoOcorrenciaRetorno";
            this.NavCpagTipoOcorrenciaRetorno.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(((((C1.Win.C1InputPanel.InputNavigatorItems.Add | C1.Win.C1InputPanel.InputNavigatorItems.Delete) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Apply) 
            | C1.Win.C1InputPanel.InputNavigatorItems.Cancel) 
            | C1.Win.C1InputPanel.InputNavigatorItems.PositionStatus)));
            this.NavCpagTipoOcorrenciaRetorno.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // BtImprimirOcorrenciaRetornoPagar
            // 
            this.BtImprimirOcorrenciaRetornoPagar.Image = global::My.Resources.Resources.printer;
            this.BtImprimirOcorrenciaRetornoPagar.Name = "BtImprimirOcorrenciaRetornoPagar";
            this.BtImprimirOcorrenciaRetornoPagar.Text = "Imprimir";
            this.BtImprimirOcorrenciaRetornoPagar.Click += new System.EventHandler(this.BtImprimirOcorrenciaRetornoPagar_Click);
            // 
            // DialogoBox
            // 
            this.DialogoBox.FileName = "openFileDialog1";
            // 
            // c1SuperTooltip1
            // 
            this.c1SuperTooltip1.BackColor = System.Drawing.Color.Moccasin;
            this.c1SuperTooltip1.Font = new System.Drawing.Font("Tahoma", 8F);
            // 
            // FormBanco
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(798, 517);
            this.Controls.Add(this.TabGeral);
            this.Controls.Add(this.painelGradePrincipal);
            this.Controls.Add(this.painelNavegaBanco);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormBanco";
            this.Text = "Cadastro de bancos";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormBanco_FormClosing);
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.FormBanco_FormClosed);
            this.Load += new System.EventHandler(this.FormBanco_Load);
            this.painelGradePrincipal.ResumeLayout(false);
            this.painelLogoMarca.ResumeLayout(false);
            this.painelLogoMarca.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ImgLogomarca)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegaBanco)).EndInit();
            this.painelEscritural.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegaLayout)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TabGeral)).EndInit();
            this.TabGeral.ResumeLayout(false);
            this.GuiaLayoutCobranca.ResumeLayout(false);
            this.GuiaEspecieTitulo.ResumeLayout(false);
            this.painelContabilidade.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegaEspecie)).EndInit();
            this.GuiaMovtoRemessas.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegaMovtoRemessas)).EndInit();
            this.guiaMovtoRetorno.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegaMovtoRetorno)).EndInit();
            this.guiaOcorrenciasRetorno.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegaOcorrenciaRetorno)).EndInit();
            this.GuiaMotivoRejeicoes.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegaMotivoRejeicao)).EndInit();
            this.GuiaMovtoRetornoPagar.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegaMovtoRetornoPagar)).EndInit();
            this.GuiaOcorrenciaRetornoPagar.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelNavegaCpagTipoOcorrenciaRetPagar)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Panel painelGradePrincipal;
        private Panel painelBanco;
        private C1.Win.C1InputPanel.C1InputPanel painelNavegaBanco;
        private C1.Win.C1InputPanel.InputDataNavigator NavContBanco;
        private C1.Win.C1InputPanel.InputButton BtGravar;
        private C1.Win.C1InputPanel.InputButton BtAtualiza;
        private Panel painelEscritural;
        private C1.Win.C1Command.C1DockingTab TabGeral;
        private C1.Win.C1Command.C1DockingTabPage GuiaLayoutCobranca;
        private C1.Win.C1Command.C1DockingTabPage GuiaEspecieTitulo;
        private Panel painelContabilidade;
        private C1.Win.C1Command.C1DockingTabPage GuiaMotivoRejeicoes;
        private Panel painelMotivoRejeicoes;
        private C1.Win.C1InputPanel.C1InputPanel painelNavegaMotivoRejeicao;
        private C1.Win.C1InputPanel.InputDataNavigator NavCrecMotivoRejeicao;
        private C1.Win.C1Command.C1DockingTabPage GuiaMovtoRemessas;
        private Panel painelMovtoRemessa;
        private C1.Win.C1InputPanel.C1InputPanel painelNavegaMovtoRemessas;
        private C1.Win.C1InputPanel.InputDataNavigator NavConMovtoRemessa;
        private Panel painelLogoMarca;
        private C1.Win.C1Command.C1DockingTabPage guiaMovtoRetorno;
        private C1.Win.C1Command.C1DockingTabPage guiaOcorrenciasRetorno;
        private Panel painelLayoutCobranca;
        private C1.Win.C1InputPanel.C1InputPanel painelNavegaLayout;
        private C1.Win.C1InputPanel.InputDataNavigator NavContBancoLayoutPadrao;
        private Panel painelEspecieTitulo;
        private C1.Win.C1InputPanel.C1InputPanel painelNavegaEspecie;
        private C1.Win.C1InputPanel.InputDataNavigator NavContEspecieTitulo;
        private Panel painelMovtoRetorno;
        private C1.Win.C1InputPanel.C1InputPanel painelNavegaMovtoRetorno;
        private C1.Win.C1InputPanel.InputDataNavigator NavCrecTipoMovtoRetorno;
        private Panel painelOcorrenciaRetorno;
        private C1.Win.C1InputPanel.C1InputPanel painelNavegaOcorrenciaRetorno;
        private C1.Win.C1InputPanel.InputDataNavigator NavCrecTipoOcorrenciaRetorno;
        private OpenFileDialog DialogoBox;
        private C1.Win.C1Input.C1PictureBox ImgLogomarca;
        private Label label1;
        private C1.Win.C1SuperTooltip.C1SuperTooltip c1SuperTooltip1;
        private C1.Win.C1Command.C1DockingTabPage GuiaMovtoRetornoPagar;
        private C1.Win.C1Command.C1DockingTabPage GuiaOcorrenciaRetornoPagar;
        private Panel painelGradeCpagBorderoTipoMovto;
        private C1.Win.C1InputPanel.C1InputPanel painelNavegaMovtoRetornoPagar;
        private C1.Win.C1InputPanel.InputDataNavigator NavCpagBorderoTipoMovto;
        private Panel painelGradeCpagTipoOcorrenciaRetorno;
        private C1.Win.C1InputPanel.C1InputPanel painelNavegaCpagTipoOcorrenciaRetPagar;
        private C1.Win.C1InputPanel.InputDataNavigator NavCpagTipoOcorrenciaRetorno;
        private C1.Win.C1InputPanel.InputButton BtImprimirLayoutCobranca;
        private C1.Win.C1InputPanel.InputButton BtImprimirEspecieTitulos;
        private C1.Win.C1InputPanel.InputButton BtImprimirMovtoRemessa;
        private C1.Win.C1InputPanel.InputButton BtImprimirMovtoRetornoReceber;
        private C1.Win.C1InputPanel.InputButton BtImprimirOcorrenciaRetornoReceber;
        private C1.Win.C1InputPanel.InputButton BtImprimirMotivoRejeicao;
        private C1.Win.C1InputPanel.InputButton BtImprimirMvtoRetornoPagar;
        private C1.Win.C1InputPanel.InputButton BtImprimirOcorrenciaRetornoPagar;
    }
}
