using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using System.Data.OracleClient;

using C1.Win.C1List;
using C1.Win.C1FlexGrid;
using C1.Win.C1Input;
using ClasseBelvebex;
using ComboBelvebex;
using DevExpress;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraBars;


namespace Belvebex
{
    public partial class FormEntradaNota : Form
    {
       #region InicializeComponent()

        // Início da procedure que desenha a tela
        private void InitializeComponent()
        {
            System.Windows.Forms.Label LblEmissao, label5, label6, label7, label8, LblSituacao, LblQtdeItens, label16, label17, label20, label21, label22, label23, label24, label25;
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormEntradaNota));

            this.painelnota = new System.Windows.Forms.Panel();
            this.btBoleto = new System.Windows.Forms.Button();
            this.bt_reabrir = new System.Windows.Forms.Button();
            this.btFinalizar = new System.Windows.Forms.Button();
            this.painelItens = new System.Windows.Forms.Panel();
            this.gpItens = new System.Windows.Forms.GroupBox();
            this.painelGrid = new System.Windows.Forms.Panel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.TxtQtdeItens = new System.Windows.Forms.Label();
            this.pdValorComDesconto = new System.Windows.Forms.Label();
            this.pdTotal = new System.Windows.Forms.Label();
            this.pdDesconto = new C1.Win.C1Input.C1TextBox();
            this.pdPercDesconto = new C1.Win.C1Input.C1TextBox();
            this.painelOBS = new System.Windows.Forms.Panel();
            this.pdOBS = new C1.Win.C1Input.C1TextBox();
            this.LblObs = new System.Windows.Forms.Label();
            this.painelCabecalho = new System.Windows.Forms.Panel();
            this.btImportaXml = new System.Windows.Forms.Button();
            this.pdChaveNfe = new C1.Win.C1Input.C1TextBox();
            this.label10 = new System.Windows.Forms.Label();
            this.gpProdutos = new System.Windows.Forms.GroupBox();
            this.LblEstoque = new System.Windows.Forms.Label();
            this.pdEstoqueAtual = new System.Windows.Forms.Label();
            this.btConsultaProduto = new System.Windows.Forms.Button();
            this.pdDescProduto = new C1.Win.C1Input.C1TextBox();
            this.pdValorItem = new System.Windows.Forms.Label();
            this.pdUnidade = new System.Windows.Forms.Label();
            this.label9 = new System.Windows.Forms.Label();
            this.pdDescontoItem = new C1.Win.C1Input.C1TextBox();
            this.btAddProduto = new System.Windows.Forms.Button();
            this.label4 = new System.Windows.Forms.Label();
            this.pdPercIPI = new C1.Win.C1Input.C1TextBox();
            this.label3 = new System.Windows.Forms.Label();
            this.pdPercICMS = new C1.Win.C1Input.C1TextBox();
            this.LblValorItem = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.pdPrecoUnitario = new C1.Win.C1Input.C1TextBox();
            this.LblQtde = new System.Windows.Forms.Label();
            this.pdQtde = new C1.Win.C1Input.C1TextBox();
            this.LblUnidade = new System.Windows.Forms.Label();
            this.LblDescricao = new System.Windows.Forms.Label();
            this.pdProduto = new C1.Win.C1Input.C1TextBox();
            this.LblClassifFiscal = new System.Windows.Forms.Label();
            this.gpFatura = new System.Windows.Forms.GroupBox();
            this.LblFrete = new System.Windows.Forms.Label();
            this.cbFrete = new C1.Win.C1List.C1Combo();
            this.pdVencto = new System.Windows.Forms.DateTimePicker();
            this.label12 = new System.Windows.Forms.Label();
            this.label11 = new System.Windows.Forms.Label();
            this.pdParcelas = new C1.Win.C1Input.C1TextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.cbFormaPagto = new C1.Win.C1List.C1Combo();
            this.LblTransportador = new System.Windows.Forms.Label();
            this.cbTransp = new C1.Win.C1List.C1Combo();
            this.pdNumero = new C1.Win.C1Input.C1TextBox();
            this.pdDescSituacao = new System.Windows.Forms.Label();
            this.Lblnota = new System.Windows.Forms.Label();
            this.btConsultanota = new System.Windows.Forms.Button();
            this.gpFornecedor = new System.Windows.Forms.GroupBox();
            this.label26 = new System.Windows.Forms.Label();
            this.cbDataCusto = new C1.Win.C1List.C1Combo();
            this.pdIPIFrete = new C1.Win.C1Input.C1TextBox();
            this.pdICMSFrete = new C1.Win.C1Input.C1TextBox();
            this.pdValorFrete = new C1.Win.C1Input.C1TextBox();
            this.pdAcrescimo = new C1.Win.C1Input.C1TextBox();
            this.pdDescontoNota = new C1.Win.C1Input.C1TextBox();
            this.pdValorNota = new C1.Win.C1Input.C1TextBox();
            this.label19 = new System.Windows.Forms.Label();
            this.cbTipoNota = new C1.Win.C1List.C1Combo();
            this.pdSequencia = new C1.Win.C1Input.C1TextBox();
            this.pdCfop = new C1.Win.C1Input.C1TextBox();
            this.label18 = new System.Windows.Forms.Label();
            this.pdEstoque = new System.Windows.Forms.DateTimePicker();
            this.pdEntrada = new System.Windows.Forms.DateTimePicker();
            this.label15 = new System.Windows.Forms.Label();
            this.cbIPIFrete = new C1.Win.C1List.C1Combo();
            this.pdModelo = new C1.Win.C1Input.C1TextBox();
            this.label14 = new System.Windows.Forms.Label();
            this.pdSerie = new C1.Win.C1Input.C1TextBox();
            this.pdNotaFiscal = new C1.Win.C1Input.C1TextBox();
            this.label13 = new System.Windows.Forms.Label();
            this.pdCodigoFornecedor = new C1.Win.C1Input.C1TextBox();
            this.btConsultarFornecedor = new System.Windows.Forms.Button();
            this.pdEmissao = new System.Windows.Forms.DateTimePicker();
            this.LblCodigoFornecedor = new System.Windows.Forms.Label();
            this.LblNome = new System.Windows.Forms.Label();
            this.pdNomeFornecedor = new C1.Win.C1Input.C1TextBox();
            this.pdCPFCNPJ = new C1.Win.C1Input.C1TextBox();
            this.LblCPFCnpj = new System.Windows.Forms.Label();
            this.btImprimir = new System.Windows.Forms.Button();
            this.btCancelar = new System.Windows.Forms.Button();
            this.btNovonota = new System.Windows.Forms.Button();
            this.btGravar = new System.Windows.Forms.Button();
            this.c1PainelAplicacao = new C1.Win.C1InputPanel.C1InputPanel();
            LblEmissao = new System.Windows.Forms.Label();
            label5 = new System.Windows.Forms.Label();
            label6 = new System.Windows.Forms.Label();
            label7 = new System.Windows.Forms.Label();
            label8 = new System.Windows.Forms.Label();
            LblSituacao = new System.Windows.Forms.Label();
            LblQtdeItens = new System.Windows.Forms.Label();
            label16 = new System.Windows.Forms.Label();
            label17 = new System.Windows.Forms.Label();
            label20 = new System.Windows.Forms.Label();
            label21 = new System.Windows.Forms.Label();
            label22 = new System.Windows.Forms.Label();
            label23 = new System.Windows.Forms.Label();
            label24 = new System.Windows.Forms.Label();
            label25 = new System.Windows.Forms.Label();

            this.painelnota.SuspendLayout();
            this.painelItens.SuspendLayout();
            this.gpItens.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pdDesconto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdPercDesconto)).BeginInit();
            this.painelOBS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pdOBS)).BeginInit();
            this.painelCabecalho.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pdChaveNfe)).BeginInit();
            this.gpProdutos.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pdDescProduto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdDescontoItem)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdPercIPI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdPercICMS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdPrecoUnitario)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdQtde)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdProduto)).BeginInit();
            this.gpFatura.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbFrete)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdParcelas)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFormaPagto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTransp)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdNumero)).BeginInit();
            this.gpFornecedor.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbDataCusto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdIPIFrete)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdICMSFrete)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdValorFrete)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdAcrescimo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdDescontoNota)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdValorNota)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTipoNota)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdSequencia)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdCfop)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbIPIFrete)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdModelo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdSerie)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdNotaFiscal)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdCodigoFornecedor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdNomeFornecedor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdCPFCNPJ)).BeginInit();
           
            ((System.ComponentModel.ISupportInitialize)(this.c1PainelAplicacao)).BeginInit();
            this.SuspendLayout();
            // 
            // label5
            // 
            label5.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            label5.AutoSize = true;
            label5.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            label5.Location = new System.Drawing.Point(794, 6);
            label5.Name = "label5";
            label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            label5.Size = new System.Drawing.Size(33, 12);
            label5.TabIndex = 225;
            label5.Text = "Total";
            label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // label6
            // 
            label6.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            label6.AutoSize = true;
            label6.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            label6.Location = new System.Drawing.Point(921, 6);
            label6.Name = "label6";
            label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            label6.Size = new System.Drawing.Size(58, 12);
            label6.TabIndex = 227;
            label6.Text = "Desconto";
            label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // label7
            // 
            label7.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            label7.AutoSize = true;
            label7.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            label7.Location = new System.Drawing.Point(1149, 6);
            label7.Name = "label7";
            label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            label7.Size = new System.Drawing.Size(80, 12);
            label7.TabIndex = 229;
            label7.Text = "Valor do nota";
            label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // label8
            // 
            label8.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            label8.AutoSize = true;
            label8.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            label8.Location = new System.Drawing.Point(981, 6);
            label8.Name = "label8";
            label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            label8.Size = new System.Drawing.Size(22, 12);
            label8.TabIndex = 231;
            label8.Text = "(%)";
            label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // LblSituacao
            // 
            LblSituacao.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            LblSituacao.AutoSize = true;
            LblSituacao.Location = new System.Drawing.Point(1309, 38);
            LblSituacao.Name = "LblSituacao";
            LblSituacao.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            LblSituacao.Size = new System.Drawing.Size(49, 13);
            LblSituacao.TabIndex = 257;
            LblSituacao.Text = "Situação";
            LblSituacao.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // LblQtdeItens
            // 
            LblQtdeItens.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            LblQtdeItens.AutoSize = true;
            LblQtdeItens.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            LblQtdeItens.Location = new System.Drawing.Point(1338, 5);
            LblQtdeItens.Name = "LblQtdeItens";
            LblQtdeItens.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            LblQtdeItens.Size = new System.Drawing.Size(62, 12);
            LblQtdeItens.TabIndex = 282;
            LblQtdeItens.Text = "Qtde itens";
            LblQtdeItens.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // label16
            // 
            label16.AutoSize = true;
            label16.Location = new System.Drawing.Point(368, 105);
            label16.Name = "label16";
            label16.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            label16.Size = new System.Drawing.Size(70, 13);
            label16.TabIndex = 282;
            label16.Text = "Data Entrada";
            label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // label17
            // 
            label17.AutoSize = true;
            label17.Location = new System.Drawing.Point(366, 126);
            label17.Name = "label17";
            label17.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            label17.Size = new System.Drawing.Size(72, 13);
            label17.TabIndex = 284;
            label17.Text = "Data Estoque";
            label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // label20
            // 
            label20.AutoSize = true;
            label20.ForeColor = System.Drawing.Color.Red;
            label20.Location = new System.Drawing.Point(45, 147);
            label20.Name = "label20";
            label20.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            label20.Size = new System.Drawing.Size(57, 13);
            label20.TabIndex = 292;
            label20.Text = "Valor Nota";
            label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // label21
            // 
            label21.AutoSize = true;
            label21.ForeColor = System.Drawing.Color.Red;
            label21.Location = new System.Drawing.Point(269, 147);
            label21.Name = "label21";
            label21.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            label21.Size = new System.Drawing.Size(53, 13);
            label21.TabIndex = 294;
            label21.Text = "Desconto";
            label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // label22
            // 
            label22.AutoSize = true;
            label22.ForeColor = System.Drawing.Color.Red;
            label22.Location = new System.Drawing.Point(260, 189);
            label22.Name = "label22";
            label22.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            label22.Size = new System.Drawing.Size(61, 13);
            label22.TabIndex = 296;
            label22.Text = "Acréscimos";
            label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // label23
            // 
            label23.AutoSize = true;
            label23.ForeColor = System.Drawing.Color.Black;
            label23.Location = new System.Drawing.Point(26, 210);
            label23.Name = "label23";
            label23.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            label23.Size = new System.Drawing.Size(74, 13);
            label23.TabIndex = 302;
            label23.Text = "Valor IPI Frete";
            label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // label24
            // 
            label24.AutoSize = true;
            label24.ForeColor = System.Drawing.Color.Red;
            label24.Location = new System.Drawing.Point(251, 168);
            label24.Name = "label24";
            label24.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            label24.Size = new System.Drawing.Size(71, 13);
            label24.TabIndex = 300;
            label24.Text = "% ICMS Frete";
            label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // label25
            // 
            label25.AutoSize = true;
            label25.ForeColor = System.Drawing.Color.Red;
            label25.Location = new System.Drawing.Point(45, 168);
            label25.Name = "label25";
            label25.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            label25.Size = new System.Drawing.Size(58, 13);
            label25.TabIndex = 298;
            label25.Text = "Valor Frete";
            label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // painelnota
            // 
            this.painelnota.BackColor = System.Drawing.Color.White;
            this.painelnota.Controls.Add(this.btBoleto);
            this.painelnota.Controls.Add(this.bt_reabrir);
            this.painelnota.Controls.Add(this.btFinalizar);
            this.painelnota.Controls.Add(this.painelItens);
            this.painelnota.Controls.Add(this.painelOBS);
            this.painelnota.Controls.Add(this.painelCabecalho);
            this.painelnota.Controls.Add(this.btImprimir);
            this.painelnota.Controls.Add(this.btCancelar);
            this.painelnota.Controls.Add(this.btNovonota);
            this.painelnota.Controls.Add(this.btGravar);
            this.painelnota.Controls.Add(this.c1PainelAplicacao);
            this.painelnota.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelnota.Location = new System.Drawing.Point(0, 0);
            this.painelnota.Name = "painelnota";
            this.painelnota.Size = new System.Drawing.Size(1491, 785);
            this.painelnota.TabIndex = 0;
            // 
            // btBoleto
            // 
            this.btBoleto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btBoleto.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btBoleto.Image = global::My.Resources.Resources.printer;
            this.btBoleto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btBoleto.Location = new System.Drawing.Point(657, 3);
            this.btBoleto.Name = "btBoleto";
            this.btBoleto.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btBoleto.Size = new System.Drawing.Size(93, 28);
            this.btBoleto.TabIndex = 286;
            this.btBoleto.Text = "Boleto";
            this.btBoleto.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btBoleto.UseVisualStyleBackColor = true;
            this.btBoleto.Click += new System.EventHandler(this.btBoleto_Click);
            // 
            // bt_reabrir
            // 
            this.bt_reabrir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.bt_reabrir.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bt_reabrir.Image = ((System.Drawing.Image)(resources.GetObject("bt_reabrir.Image")));
            this.bt_reabrir.Location = new System.Drawing.Point(439, 3);
            this.bt_reabrir.Name = "bt_reabrir";
            this.bt_reabrir.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.bt_reabrir.Size = new System.Drawing.Size(104, 28);
            this.bt_reabrir.TabIndex = 285;
            this.bt_reabrir.Text = "Reabrir";
            this.bt_reabrir.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.bt_reabrir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.bt_reabrir.UseVisualStyleBackColor = true;
            this.bt_reabrir.Click += new System.EventHandler(this.bt_reabrir_Click);
            // 
            // btFinalizar
            // 
            this.btFinalizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btFinalizar.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btFinalizar.Image = global::My.Resources.Resources.lock_large_locked;
            this.btFinalizar.Location = new System.Drawing.Point(221, 3);
            this.btFinalizar.Name = "btFinalizar";
            this.btFinalizar.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btFinalizar.Size = new System.Drawing.Size(104, 28);
            this.btFinalizar.TabIndex = 284;
            this.btFinalizar.Text = "Finalizar";
            this.btFinalizar.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btFinalizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btFinalizar.UseVisualStyleBackColor = true;
            this.btFinalizar.Click += new System.EventHandler(this.btFinalizar_Click);
            // 
            // painelItens
            // 
            this.painelItens.Controls.Add(this.gpItens);
            this.painelItens.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelItens.Location = new System.Drawing.Point(0, 400);
            this.painelItens.Name = "painelItens";
            this.painelItens.Size = new System.Drawing.Size(1491, 328);
            this.painelItens.TabIndex = 282;
            // 
            // gpItens
            // 
            this.gpItens.Controls.Add(this.painelGrid);
            this.gpItens.Controls.Add(this.panel1);
            this.gpItens.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gpItens.Location = new System.Drawing.Point(0, 0);
            this.gpItens.Name = "gpItens";
            this.gpItens.Size = new System.Drawing.Size(1491, 328);
            this.gpItens.TabIndex = 233;
            this.gpItens.TabStop = false;
            this.gpItens.Text = "Itens do nota";
            // 
            // painelGrid
            // 
            this.painelGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGrid.Location = new System.Drawing.Point(3, 16);
            this.painelGrid.Name = "painelGrid";
            this.painelGrid.Size = new System.Drawing.Size(1485, 285);
            this.painelGrid.TabIndex = 2;
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.TxtQtdeItens);
            this.panel1.Controls.Add(LblQtdeItens);
            this.panel1.Controls.Add(this.pdValorComDesconto);
            this.panel1.Controls.Add(this.pdTotal);
            this.panel1.Controls.Add(this.pdDesconto);
            this.panel1.Controls.Add(label8);
            this.panel1.Controls.Add(label7);
            this.panel1.Controls.Add(this.pdPercDesconto);
            this.panel1.Controls.Add(label6);
            this.panel1.Controls.Add(label5);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(3, 301);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(1485, 24);
            this.panel1.TabIndex = 1;
            // 
            // TxtQtdeItens
            // 
            this.TxtQtdeItens.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.TxtQtdeItens.BackColor = System.Drawing.Color.WhiteSmoke;
            this.TxtQtdeItens.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtQtdeItens.Location = new System.Drawing.Point(1405, 2);
            this.TxtQtdeItens.Name = "TxtQtdeItens";
            this.TxtQtdeItens.Size = new System.Drawing.Size(70, 18);
            this.TxtQtdeItens.TabIndex = 283;
            this.TxtQtdeItens.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // pdValorComDesconto
            // 
            this.pdValorComDesconto.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.pdValorComDesconto.BackColor = System.Drawing.Color.WhiteSmoke;
            this.pdValorComDesconto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdValorComDesconto.Location = new System.Drawing.Point(1246, 3);
            this.pdValorComDesconto.Name = "pdValorComDesconto";
            this.pdValorComDesconto.Size = new System.Drawing.Size(88, 18);
            this.pdValorComDesconto.TabIndex = 281;
            this.pdValorComDesconto.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // pdTotal
            // 
            this.pdTotal.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.pdTotal.BackColor = System.Drawing.Color.WhiteSmoke;
            this.pdTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdTotal.Location = new System.Drawing.Point(831, 3);
            this.pdTotal.Name = "pdTotal";
            this.pdTotal.Size = new System.Drawing.Size(88, 18);
            this.pdTotal.TabIndex = 280;
            this.pdTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // pdDesconto
            // 
            this.pdDesconto.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.pdDesconto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdDesconto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdDesconto.Location = new System.Drawing.Point(1066, 3);
            this.pdDesconto.MaxLength = 15;
            this.pdDesconto.Name = "pdDesconto";
            this.pdDesconto.Size = new System.Drawing.Size(77, 18);
            this.pdDesconto.TabIndex = 253;
            this.pdDesconto.Tag = null;
            this.pdDesconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.pdDesconto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdDesconto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdDesconto.Validating += new System.ComponentModel.CancelEventHandler(this.pdDesconto_Validating);
            // 
            // pdPercDesconto
            // 
            this.pdPercDesconto.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.pdPercDesconto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdPercDesconto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdPercDesconto.Location = new System.Drawing.Point(1007, 3);
            this.pdPercDesconto.MaxLength = 15;
            this.pdPercDesconto.Name = "pdPercDesconto";
            this.pdPercDesconto.Size = new System.Drawing.Size(56, 18);
            this.pdPercDesconto.TabIndex = 228;
            this.pdPercDesconto.Tag = null;
            this.pdPercDesconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.pdPercDesconto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdPercDesconto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdPercDesconto.Validating += new System.ComponentModel.CancelEventHandler(this.pdPercDesconto_Validating);
            // 
            // painelOBS
            // 
            this.painelOBS.Controls.Add(this.pdOBS);
            this.painelOBS.Controls.Add(this.LblObs);
            this.painelOBS.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.painelOBS.Location = new System.Drawing.Point(0, 728);
            this.painelOBS.Name = "painelOBS";
            this.painelOBS.Size = new System.Drawing.Size(1491, 57);
            this.painelOBS.TabIndex = 281;
            // 
            // pdOBS
            // 
            this.pdOBS.AcceptsReturn = true;
            this.pdOBS.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pdOBS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdOBS.Location = new System.Drawing.Point(80, 2);
            this.pdOBS.MaxLength = 2000;
            this.pdOBS.Multiline = true;
            this.pdOBS.Name = "pdOBS";
            this.pdOBS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.pdOBS.Size = new System.Drawing.Size(1399, 53);
            this.pdOBS.TabIndex = 256;
            this.pdOBS.Tag = null;
            this.pdOBS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdOBS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblObs
            // 
            this.LblObs.AutoSize = true;
            this.LblObs.Location = new System.Drawing.Point(7, 4);
            this.LblObs.Name = "LblObs";
            this.LblObs.Size = new System.Drawing.Size(70, 13);
            this.LblObs.TabIndex = 255;
            this.LblObs.Text = "Observações";
            // 
            // painelCabecalho
            // 
            this.painelCabecalho.Controls.Add(this.btImportaXml);
            this.painelCabecalho.Controls.Add(this.pdChaveNfe);
            this.painelCabecalho.Controls.Add(this.label10);
            this.painelCabecalho.Controls.Add(this.gpProdutos);
            this.painelCabecalho.Controls.Add(this.gpFatura);
            this.painelCabecalho.Controls.Add(this.pdNumero);
            this.painelCabecalho.Controls.Add(this.pdDescSituacao);
            this.painelCabecalho.Controls.Add(this.Lblnota);
            this.painelCabecalho.Controls.Add(LblSituacao);
            this.painelCabecalho.Controls.Add(this.btConsultanota);
            this.painelCabecalho.Controls.Add(this.gpFornecedor);
            this.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelCabecalho.Location = new System.Drawing.Point(0, 37);
            this.painelCabecalho.Name = "painelCabecalho";
            this.painelCabecalho.Size = new System.Drawing.Size(1491, 363);
            this.painelCabecalho.TabIndex = 283;
            // 
            // btImportaXml
            // 
            this.btImportaXml.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btImportaXml.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btImportaXml.Location = new System.Drawing.Point(577, 26);
            this.btImportaXml.Name = "btImportaXml";
            this.btImportaXml.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btImportaXml.Size = new System.Drawing.Size(75, 21);
            this.btImportaXml.TabIndex = 280;
            this.btImportaXml.Text = "Importar";
            this.btImportaXml.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btImportaXml.UseVisualStyleBackColor = true;
           
            // 
            // pdChaveNfe
            // 
            this.pdChaveNfe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdChaveNfe.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdChaveNfe.Location = new System.Drawing.Point(389, 28);
            this.pdChaveNfe.MaxLength = 44;
            this.pdChaveNfe.Name = "pdChaveNfe";
            this.pdChaveNfe.Size = new System.Drawing.Size(182, 18);
            this.pdChaveNfe.TabIndex = 280;
            this.pdChaveNfe.Tag = null;
            this.pdChaveNfe.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdChaveNfe.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.ForeColor = System.Drawing.Color.Black;
            this.label10.Location = new System.Drawing.Point(267, 30);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(116, 13);
            this.label10.TabIndex = 281;
            this.label10.Text = "Chave NF-e modelo 55";
            // 
            // gpProdutos
            // 
            this.gpProdutos.Controls.Add(this.LblEstoque);
            this.gpProdutos.Controls.Add(this.pdEstoqueAtual);
            this.gpProdutos.Controls.Add(this.btConsultaProduto);
            this.gpProdutos.Controls.Add(this.pdDescProduto);
            this.gpProdutos.Controls.Add(this.pdValorItem);
            this.gpProdutos.Controls.Add(this.pdUnidade);
            this.gpProdutos.Controls.Add(this.label9);
            this.gpProdutos.Controls.Add(this.pdDescontoItem);
            this.gpProdutos.Controls.Add(this.btAddProduto);
            this.gpProdutos.Controls.Add(this.label4);
            this.gpProdutos.Controls.Add(this.pdPercIPI);
            this.gpProdutos.Controls.Add(this.label3);
            this.gpProdutos.Controls.Add(this.pdPercICMS);
            this.gpProdutos.Controls.Add(this.LblValorItem);
            this.gpProdutos.Controls.Add(this.label2);
            this.gpProdutos.Controls.Add(this.pdPrecoUnitario);
            this.gpProdutos.Controls.Add(this.LblQtde);
            this.gpProdutos.Controls.Add(this.pdQtde);
            this.gpProdutos.Controls.Add(this.LblUnidade);
            this.gpProdutos.Controls.Add(this.LblDescricao);
            this.gpProdutos.Controls.Add(this.pdProduto);
            this.gpProdutos.Controls.Add(this.LblClassifFiscal);
            this.gpProdutos.Location = new System.Drawing.Point(5, 299);
            this.gpProdutos.Name = "gpProdutos";
            this.gpProdutos.Size = new System.Drawing.Size(930, 59);
            this.gpProdutos.TabIndex = 231;
            this.gpProdutos.TabStop = false;
            this.gpProdutos.Text = "Produtos";
            // 
            // LblEstoque
            // 
            this.LblEstoque.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.LblEstoque.AutoSize = true;
            this.LblEstoque.Location = new System.Drawing.Point(543, 17);
            this.LblEstoque.Name = "LblEstoque";
            this.LblEstoque.Size = new System.Drawing.Size(46, 13);
            this.LblEstoque.TabIndex = 283;
            this.LblEstoque.Text = "Estoque";
            // 
            // pdEstoqueAtual
            // 
            this.pdEstoqueAtual.BackColor = System.Drawing.Color.WhiteSmoke;
            this.pdEstoqueAtual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdEstoqueAtual.Location = new System.Drawing.Point(537, 34);
            this.pdEstoqueAtual.Name = "pdEstoqueAtual";
            this.pdEstoqueAtual.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.pdEstoqueAtual.Size = new System.Drawing.Size(60, 18);
            this.pdEstoqueAtual.TabIndex = 282;
            // 
            // btConsultaProduto
            // 
            this.btConsultaProduto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btConsultaProduto.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btConsultaProduto.Image = global::My.Resources.Resources.zoom;
            this.btConsultaProduto.Location = new System.Drawing.Point(2, 32);
            this.btConsultaProduto.Name = "btConsultaProduto";
            this.btConsultaProduto.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btConsultaProduto.Size = new System.Drawing.Size(31, 21);
            this.btConsultaProduto.TabIndex = 215;
            this.btConsultaProduto.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btConsultaProduto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btConsultaProduto.UseVisualStyleBackColor = true;
            this.btConsultaProduto.Click += new System.EventHandler(this.btConsultaProduto_Click);
            // 
            // pdDescProduto
            // 
            this.pdDescProduto.AcceptsReturn = true;
            this.pdDescProduto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdDescProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdDescProduto.Location = new System.Drawing.Point(130, 34);
            this.pdDescProduto.MaxLength = 200;
            this.pdDescProduto.Name = "pdDescProduto";
            this.pdDescProduto.Size = new System.Drawing.Size(373, 18);
            this.pdDescProduto.TabIndex = 233;
            this.pdDescProduto.Tag = null;
            this.pdDescProduto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdDescProduto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // pdValorItem
            // 
            this.pdValorItem.BackColor = System.Drawing.Color.WhiteSmoke;
            this.pdValorItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdValorItem.Location = new System.Drawing.Point(710, 34);
            this.pdValorItem.Name = "pdValorItem";
            this.pdValorItem.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.pdValorItem.Size = new System.Drawing.Size(58, 18);
            this.pdValorItem.TabIndex = 281;
            // 
            // pdUnidade
            // 
            this.pdUnidade.BackColor = System.Drawing.Color.WhiteSmoke;
            this.pdUnidade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdUnidade.Location = new System.Drawing.Point(506, 34);
            this.pdUnidade.Name = "pdUnidade";
            this.pdUnidade.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.pdUnidade.Size = new System.Drawing.Size(30, 18);
            this.pdUnidade.TabIndex = 280;
            // 
            // label9
            // 
            this.label9.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(771, 17);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(43, 13);
            this.label9.TabIndex = 249;
            this.label9.Text = "% Desc";
            // 
            // pdDescontoItem
            // 
            this.pdDescontoItem.AcceptsReturn = true;
            this.pdDescontoItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdDescontoItem.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdDescontoItem.Location = new System.Drawing.Point(770, 34);
            this.pdDescontoItem.MaxLength = 15;
            this.pdDescontoItem.Name = "pdDescontoItem";
            this.pdDescontoItem.Size = new System.Drawing.Size(53, 18);
            this.pdDescontoItem.TabIndex = 240;
            this.pdDescontoItem.Tag = null;
            this.pdDescontoItem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.pdDescontoItem.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdDescontoItem.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdDescontoItem.Validating += new System.ComponentModel.CancelEventHandler(this.pdDescontoItem_Validating);
            // 
            // btAddProduto
            // 
            this.btAddProduto.Image = global::My.Resources.Resources.add_small;
            this.btAddProduto.Location = new System.Drawing.Point(903, 31);
            this.btAddProduto.Name = "btAddProduto";
            this.btAddProduto.Size = new System.Drawing.Size(23, 23);
            this.btAddProduto.TabIndex = 243;
            this.btAddProduto.UseVisualStyleBackColor = true;
            this.btAddProduto.Click += new System.EventHandler(this.btAddProduto_Click);
            // 
            // label4
            // 
            this.label4.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(875, 17);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(31, 13);
            this.label4.TabIndex = 246;
            this.label4.Text = "% IPI";
            // 
            // pdPercIPI
            // 
            this.pdPercIPI.AcceptsReturn = true;
            this.pdPercIPI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdPercIPI.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdPercIPI.Location = new System.Drawing.Point(872, 34);
            this.pdPercIPI.MaxLength = 15;
            this.pdPercIPI.Name = "pdPercIPI";
            this.pdPercIPI.Size = new System.Drawing.Size(30, 18);
            this.pdPercIPI.TabIndex = 242;
            this.pdPercIPI.Tag = null;
            this.pdPercIPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.pdPercIPI.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdPercIPI.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label3
            // 
            this.label3.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(828, 17);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(44, 13);
            this.label3.TabIndex = 244;
            this.label3.Text = "% ICMS";
            // 
            // pdPercICMS
            // 
            this.pdPercICMS.AcceptsReturn = true;
            this.pdPercICMS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdPercICMS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdPercICMS.Location = new System.Drawing.Point(826, 34);
            this.pdPercICMS.MaxLength = 15;
            this.pdPercICMS.Name = "pdPercICMS";
            this.pdPercICMS.Size = new System.Drawing.Size(43, 18);
            this.pdPercICMS.TabIndex = 241;
            this.pdPercICMS.Tag = null;
            this.pdPercICMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.pdPercICMS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdPercICMS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblValorItem
            // 
            this.LblValorItem.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.LblValorItem.AutoSize = true;
            this.LblValorItem.Location = new System.Drawing.Point(716, 17);
            this.LblValorItem.Name = "LblValorItem";
            this.LblValorItem.Size = new System.Drawing.Size(53, 13);
            this.LblValorItem.TabIndex = 242;
            this.LblValorItem.Text = "Valor item";
            // 
            // label2
            // 
            this.label2.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(653, 17);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(60, 13);
            this.label2.TabIndex = 240;
            this.label2.Text = "Preço Unit.";
            // 
            // pdPrecoUnitario
            // 
            this.pdPrecoUnitario.AcceptsReturn = true;
            this.pdPrecoUnitario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdPrecoUnitario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdPrecoUnitario.Location = new System.Drawing.Point(652, 34);
            this.pdPrecoUnitario.MaxLength = 15;
            this.pdPrecoUnitario.Name = "pdPrecoUnitario";
            this.pdPrecoUnitario.Size = new System.Drawing.Size(57, 18);
            this.pdPrecoUnitario.TabIndex = 239;
            this.pdPrecoUnitario.Tag = null;
            this.pdPrecoUnitario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.pdPrecoUnitario.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdPrecoUnitario.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdPrecoUnitario.Validating += new System.ComponentModel.CancelEventHandler(this.pdPrecoUnitario_Validating);
            // 
            // LblQtde
            // 
            this.LblQtde.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.LblQtde.AutoSize = true;
            this.LblQtde.Location = new System.Drawing.Point(606, 17);
            this.LblQtde.Name = "LblQtde";
            this.LblQtde.Size = new System.Drawing.Size(30, 13);
            this.LblQtde.TabIndex = 238;
            this.LblQtde.Text = "Qtde";
            // 
            // pdQtde
            // 
            this.pdQtde.AcceptsReturn = true;
            this.pdQtde.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdQtde.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdQtde.Location = new System.Drawing.Point(599, 34);
            this.pdQtde.MaxLength = 15;
            this.pdQtde.Name = "pdQtde";
            this.pdQtde.Size = new System.Drawing.Size(50, 18);
            this.pdQtde.TabIndex = 235;
            this.pdQtde.Tag = null;
            this.pdQtde.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.pdQtde.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdQtde.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdQtde.Validating += new System.ComponentModel.CancelEventHandler(this.pdQtde_Validating);
            // 
            // LblUnidade
            // 
            this.LblUnidade.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.LblUnidade.AutoSize = true;
            this.LblUnidade.Location = new System.Drawing.Point(509, 17);
            this.LblUnidade.Name = "LblUnidade";
            this.LblUnidade.Size = new System.Drawing.Size(23, 13);
            this.LblUnidade.TabIndex = 236;
            this.LblUnidade.Text = "UN";
            // 
            // LblDescricao
            // 
            this.LblDescricao.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.LblDescricao.AutoSize = true;
            this.LblDescricao.Location = new System.Drawing.Point(233, 17);
            this.LblDescricao.Name = "LblDescricao";
            this.LblDescricao.Size = new System.Drawing.Size(110, 13);
            this.LblDescricao.TabIndex = 235;
            this.LblDescricao.Text = "Descrição do Produto";
            // 
            // pdProduto
            // 
            this.pdProduto.AcceptsReturn = true;
            this.pdProduto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdProduto.Location = new System.Drawing.Point(35, 34);
            this.pdProduto.MaxLength = 20;
            this.pdProduto.Name = "pdProduto";
            this.pdProduto.Size = new System.Drawing.Size(93, 18);
            this.pdProduto.TabIndex = 232;
            this.pdProduto.Tag = null;
            this.pdProduto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdProduto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdProduto.Validating += new System.ComponentModel.CancelEventHandler(this.pdProduto_Validating);
            // 
            // LblClassifFiscal
            // 
            this.LblClassifFiscal.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.LblClassifFiscal.AutoSize = true;
            this.LblClassifFiscal.Location = new System.Drawing.Point(55, 18);
            this.LblClassifFiscal.Name = "LblClassifFiscal";
            this.LblClassifFiscal.Size = new System.Drawing.Size(40, 13);
            this.LblClassifFiscal.TabIndex = 233;
            this.LblClassifFiscal.Text = "Código";
            // 
            // gpFatura
            // 
            this.gpFatura.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.gpFatura.Controls.Add(this.LblFrete);
            this.gpFatura.Controls.Add(this.cbFrete);
            this.gpFatura.Controls.Add(this.pdVencto);
            this.gpFatura.Controls.Add(this.label12);
            this.gpFatura.Controls.Add(this.label11);
            this.gpFatura.Controls.Add(this.pdParcelas);
            this.gpFatura.Controls.Add(this.label1);
            this.gpFatura.Controls.Add(this.cbFormaPagto);
            this.gpFatura.Controls.Add(this.LblTransportador);
            this.gpFatura.Controls.Add(this.cbTransp);
            this.gpFatura.Location = new System.Drawing.Point(1116, 58);
            this.gpFatura.Name = "gpFatura";
            this.gpFatura.Size = new System.Drawing.Size(372, 194);
            this.gpFatura.TabIndex = 214;
            this.gpFatura.TabStop = false;
            this.gpFatura.Text = "Faturamento";
            // 
            // LblFrete
            // 
            this.LblFrete.AutoSize = true;
            this.LblFrete.Location = new System.Drawing.Point(279, 19);
            this.LblFrete.Name = "LblFrete";
            this.LblFrete.Size = new System.Drawing.Size(31, 13);
            this.LblFrete.TabIndex = 279;
            this.LblFrete.Text = "Frete";
            // 
            // cbFrete
            // 
            this.cbFrete.AddItemSeparator = ';';
            this.cbFrete.AutoSize = false;
            this.cbFrete.Caption = "";
            this.cbFrete.CaptionHeight = 14;
            this.cbFrete.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbFrete.ColumnCaptionHeight = 14;
            this.cbFrete.ColumnFooterHeight = 14;
            this.cbFrete.ContentHeight = 12;
            this.cbFrete.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbFrete.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbFrete.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbFrete.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbFrete.EditorHeight = 12;
            this.cbFrete.Images.Add(((System.Drawing.Image)(resources.GetObject("cbFrete.Images"))));
            this.cbFrete.ItemHeight = 15;
            this.cbFrete.Location = new System.Drawing.Point(260, 34);
            this.cbFrete.MatchEntryTimeout = ((long)(2000));
            this.cbFrete.MaxDropDownItems = ((short)(5));
            this.cbFrete.MaxLength = 32767;
            this.cbFrete.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbFrete.Name = "cbFrete";
            this.cbFrete.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbFrete.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbFrete.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbFrete.Size = new System.Drawing.Size(72, 18);
            this.cbFrete.TabIndex = 8;
            this.cbFrete.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbFrete.PropBag = resources.GetString("cbFrete.PropBag");
            // 
            // pdVencto
            // 
            this.pdVencto.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.pdVencto.Location = new System.Drawing.Point(245, 70);
            this.pdVencto.Name = "pdVencto";
            this.pdVencto.Size = new System.Drawing.Size(96, 20);
            this.pdVencto.TabIndex = 6;
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.Location = new System.Drawing.Point(257, 55);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(81, 13);
            this.label12.TabIndex = 276;
            this.label12.Text = "Vencto 1ª parc.";
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.Location = new System.Drawing.Point(189, 56);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(48, 13);
            this.label11.TabIndex = 275;
            this.label11.Text = "Parcelas";
            // 
            // pdParcelas
            // 
            this.pdParcelas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdParcelas.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdParcelas.Location = new System.Drawing.Point(189, 72);
            this.pdParcelas.MaxLength = 15;
            this.pdParcelas.Name = "pdParcelas";
            this.pdParcelas.Size = new System.Drawing.Size(51, 18);
            this.pdParcelas.TabIndex = 5;
            this.pdParcelas.Tag = null;
            this.pdParcelas.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdParcelas.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.ForeColor = System.Drawing.Color.Red;
            this.label1.Location = new System.Drawing.Point(8, 57);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(107, 13);
            this.label1.TabIndex = 273;
            this.label1.Text = "Forma de pagamento";
            // 
            // cbFormaPagto
            // 
            this.cbFormaPagto.AddItemSeparator = ';';
            this.cbFormaPagto.AutoSize = false;
            this.cbFormaPagto.Caption = "";
            this.cbFormaPagto.CaptionHeight = 14;
            this.cbFormaPagto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbFormaPagto.ColumnCaptionHeight = 14;
            this.cbFormaPagto.ColumnFooterHeight = 14;
            this.cbFormaPagto.ContentHeight = 12;
            this.cbFormaPagto.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbFormaPagto.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbFormaPagto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbFormaPagto.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbFormaPagto.EditorHeight = 12;
            this.cbFormaPagto.Images.Add(((System.Drawing.Image)(resources.GetObject("cbFormaPagto.Images"))));
            this.cbFormaPagto.ItemHeight = 15;
            this.cbFormaPagto.Location = new System.Drawing.Point(8, 72);
            this.cbFormaPagto.MatchEntryTimeout = ((long)(2000));
            this.cbFormaPagto.MaxDropDownItems = ((short)(5));
            this.cbFormaPagto.MaxLength = 32767;
            this.cbFormaPagto.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbFormaPagto.Name = "cbFormaPagto";
            this.cbFormaPagto.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbFormaPagto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbFormaPagto.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbFormaPagto.Size = new System.Drawing.Size(177, 18);
            this.cbFormaPagto.TabIndex = 4;
            this.cbFormaPagto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbFormaPagto.PropBag = resources.GetString("cbFormaPagto.PropBag");
            // 
            // LblTransportador
            // 
            this.LblTransportador.AutoSize = true;
            this.LblTransportador.ForeColor = System.Drawing.Color.Black;
            this.LblTransportador.Location = new System.Drawing.Point(9, 19);
            this.LblTransportador.Name = "LblTransportador";
            this.LblTransportador.Size = new System.Drawing.Size(79, 13);
            this.LblTransportador.TabIndex = 269;
            this.LblTransportador.Text = "Transportadora";
            // 
            // cbTransp
            // 
            this.cbTransp.AddItemSeparator = ';';
            this.cbTransp.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbTransp.AutoSize = false;
            this.cbTransp.Caption = "";
            this.cbTransp.CaptionHeight = 14;
            this.cbTransp.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbTransp.ColumnCaptionHeight = 14;
            this.cbTransp.ColumnFooterHeight = 14;
            this.cbTransp.ContentHeight = 12;
            this.cbTransp.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbTransp.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbTransp.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbTransp.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbTransp.EditorHeight = 12;
            this.cbTransp.Images.Add(((System.Drawing.Image)(resources.GetObject("cbTransp.Images"))));
            this.cbTransp.ItemHeight = 15;
            this.cbTransp.Location = new System.Drawing.Point(6, 34);
            this.cbTransp.MatchEntryTimeout = ((long)(2000));
            this.cbTransp.MaxDropDownItems = ((short)(5));
            this.cbTransp.MaxLength = 32767;
            this.cbTransp.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbTransp.Name = "cbTransp";
            this.cbTransp.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbTransp.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbTransp.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbTransp.Size = new System.Drawing.Size(234, 18);
            this.cbTransp.TabIndex = 3;
            this.cbTransp.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbTransp.PropBag = resources.GetString("cbTransp.PropBag");
            // 
            // pdNumero
            // 
            this.pdNumero.AcceptsReturn = true;
            this.pdNumero.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdNumero.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdNumero.Font = new System.Drawing.Font("Arial Rounded MT Bold", 18F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.pdNumero.Location = new System.Drawing.Point(55, 16);
            this.pdNumero.MaxLength = 15;
            this.pdNumero.Name = "pdNumero";
            this.pdNumero.Size = new System.Drawing.Size(119, 33);
            this.pdNumero.TabIndex = 280;
            this.pdNumero.Tag = null;
            this.pdNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.pdNumero.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdNumero.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // pdDescSituacao
            // 
            this.pdDescSituacao.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.pdDescSituacao.BackColor = System.Drawing.Color.WhiteSmoke;
            this.pdDescSituacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdDescSituacao.Location = new System.Drawing.Point(1362, 35);
            this.pdDescSituacao.Name = "pdDescSituacao";
            this.pdDescSituacao.Size = new System.Drawing.Size(124, 18);
            this.pdDescSituacao.TabIndex = 278;
            // 
            // Lblnota
            // 
            this.Lblnota.AutoSize = true;
            this.Lblnota.Font = new System.Drawing.Font("Arial Rounded MT Bold", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Lblnota.Location = new System.Drawing.Point(9, 26);
            this.Lblnota.Name = "Lblnota";
            this.Lblnota.Size = new System.Drawing.Size(40, 14);
            this.Lblnota.TabIndex = 204;
            this.Lblnota.Text = "Aviso";
            // 
            // btConsultanota
            // 
            this.btConsultanota.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btConsultanota.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btConsultanota.Image = global::My.Resources.Resources.zoom;
            this.btConsultanota.Location = new System.Drawing.Point(177, 16);
            this.btConsultanota.Name = "btConsultanota";
            this.btConsultanota.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btConsultanota.Size = new System.Drawing.Size(84, 34);
            this.btConsultanota.TabIndex = 281;
            this.btConsultanota.Text = "Consultar";
            this.btConsultanota.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btConsultanota.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btConsultanota.UseVisualStyleBackColor = true;
            this.btConsultanota.Click += new System.EventHandler(this.button3_Click);
            // 
            // gpFornecedor
            // 
            this.gpFornecedor.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.gpFornecedor.Controls.Add(this.label26);
            this.gpFornecedor.Controls.Add(this.cbDataCusto);
            this.gpFornecedor.Controls.Add(label23);
            this.gpFornecedor.Controls.Add(this.pdIPIFrete);
            this.gpFornecedor.Controls.Add(label24);
            this.gpFornecedor.Controls.Add(this.pdICMSFrete);
            this.gpFornecedor.Controls.Add(label25);
            this.gpFornecedor.Controls.Add(this.pdValorFrete);
            this.gpFornecedor.Controls.Add(label22);
            this.gpFornecedor.Controls.Add(this.pdAcrescimo);
            this.gpFornecedor.Controls.Add(label21);
            this.gpFornecedor.Controls.Add(this.pdDescontoNota);
            this.gpFornecedor.Controls.Add(label20);
            this.gpFornecedor.Controls.Add(this.pdValorNota);
            this.gpFornecedor.Controls.Add(this.label19);
            this.gpFornecedor.Controls.Add(this.cbTipoNota);
            this.gpFornecedor.Controls.Add(this.pdSequencia);
            this.gpFornecedor.Controls.Add(this.pdCfop);
            this.gpFornecedor.Controls.Add(this.label18);
            this.gpFornecedor.Controls.Add(this.pdEstoque);
            this.gpFornecedor.Controls.Add(label17);
            this.gpFornecedor.Controls.Add(this.pdEntrada);
            this.gpFornecedor.Controls.Add(label16);
            this.gpFornecedor.Controls.Add(this.label15);
            this.gpFornecedor.Controls.Add(this.cbIPIFrete);
            this.gpFornecedor.Controls.Add(this.pdModelo);
            this.gpFornecedor.Controls.Add(this.label14);
            this.gpFornecedor.Controls.Add(this.pdSerie);
            this.gpFornecedor.Controls.Add(this.pdNotaFiscal);
            this.gpFornecedor.Controls.Add(this.label13);
            this.gpFornecedor.Controls.Add(this.pdCodigoFornecedor);
            this.gpFornecedor.Controls.Add(this.btConsultarFornecedor);
            this.gpFornecedor.Controls.Add(this.pdEmissao);
            this.gpFornecedor.Controls.Add(LblEmissao);
            this.gpFornecedor.Controls.Add(this.LblCodigoFornecedor);
            this.gpFornecedor.Controls.Add(this.LblNome);
            this.gpFornecedor.Controls.Add(this.pdNomeFornecedor);
            this.gpFornecedor.Controls.Add(this.pdCPFCNPJ);
            this.gpFornecedor.Controls.Add(this.LblCPFCnpj);
            this.gpFornecedor.Location = new System.Drawing.Point(3, 58);
            this.gpFornecedor.Name = "gpFornecedor";
            this.gpFornecedor.Size = new System.Drawing.Size(578, 235);
            this.gpFornecedor.TabIndex = 210;
            this.gpFornecedor.TabStop = false;
            this.gpFornecedor.Text = "Informações da Nota";
            // 
            // label26
            // 
            this.label26.AutoSize = true;
            this.label26.ForeColor = System.Drawing.Color.Black;
            this.label26.Location = new System.Drawing.Point(6, 83);
            this.label26.Name = "label26";
            this.label26.Size = new System.Drawing.Size(96, 13);
            this.label26.TabIndex = 304;
            this.label26.Text = "Data de Custo por:";
            // 
            // cbDataCusto
            // 
            this.cbDataCusto.AddItemSeparator = ';';
            this.cbDataCusto.AutoSize = false;
            this.cbDataCusto.Caption = "";
            this.cbDataCusto.CaptionHeight = 14;
            this.cbDataCusto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbDataCusto.ColumnCaptionHeight = 14;
            this.cbDataCusto.ColumnFooterHeight = 14;
            this.cbDataCusto.ContentHeight = 12;
            this.cbDataCusto.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbDataCusto.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbDataCusto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbDataCusto.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbDataCusto.EditorHeight = 12;
            this.cbDataCusto.Images.Add(((System.Drawing.Image)(resources.GetObject("cbDataCusto.Images"))));
            this.cbDataCusto.ItemHeight = 15;
            this.cbDataCusto.Location = new System.Drawing.Point(107, 80);
            this.cbDataCusto.MatchEntryTimeout = ((long)(2000));
            this.cbDataCusto.MaxDropDownItems = ((short)(5));
            this.cbDataCusto.MaxLength = 32767;
            this.cbDataCusto.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbDataCusto.Name = "cbDataCusto";
            this.cbDataCusto.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbDataCusto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbDataCusto.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbDataCusto.Size = new System.Drawing.Size(176, 18);
            this.cbDataCusto.TabIndex = 303;
            this.cbDataCusto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbDataCusto.PropBag = resources.GetString("cbDataCusto.PropBag");
            // 
            // pdIPIFrete
            // 
            this.pdIPIFrete.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdIPIFrete.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdIPIFrete.Location = new System.Drawing.Point(106, 208);
            this.pdIPIFrete.MaxLength = 14;
            this.pdIPIFrete.Name = "pdIPIFrete";
            this.pdIPIFrete.Size = new System.Drawing.Size(137, 18);
            this.pdIPIFrete.TabIndex = 301;
            this.pdIPIFrete.Tag = null;
            this.pdIPIFrete.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdIPIFrete.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // pdICMSFrete
            // 
            this.pdICMSFrete.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdICMSFrete.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdICMSFrete.Location = new System.Drawing.Point(327, 166);
            this.pdICMSFrete.MaxLength = 14;
            this.pdICMSFrete.Name = "pdICMSFrete";
            this.pdICMSFrete.Size = new System.Drawing.Size(137, 18);
            this.pdICMSFrete.TabIndex = 299;
            this.pdICMSFrete.Tag = null;
            this.pdICMSFrete.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdICMSFrete.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // pdValorFrete
            // 
            this.pdValorFrete.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdValorFrete.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdValorFrete.Location = new System.Drawing.Point(107, 166);
            this.pdValorFrete.MaxLength = 14;
            this.pdValorFrete.Name = "pdValorFrete";
            this.pdValorFrete.Size = new System.Drawing.Size(137, 18);
            this.pdValorFrete.TabIndex = 297;
            this.pdValorFrete.Tag = null;
            this.pdValorFrete.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdValorFrete.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // pdAcrescimo
            // 
            this.pdAcrescimo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdAcrescimo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdAcrescimo.Location = new System.Drawing.Point(327, 187);
            this.pdAcrescimo.MaxLength = 14;
            this.pdAcrescimo.Name = "pdAcrescimo";
            this.pdAcrescimo.Size = new System.Drawing.Size(137, 18);
            this.pdAcrescimo.TabIndex = 295;
            this.pdAcrescimo.Tag = null;
            this.pdAcrescimo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdAcrescimo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // pdDescontoNota
            // 
            this.pdDescontoNota.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdDescontoNota.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdDescontoNota.Location = new System.Drawing.Point(327, 145);
            this.pdDescontoNota.MaxLength = 14;
            this.pdDescontoNota.Name = "pdDescontoNota";
            this.pdDescontoNota.Size = new System.Drawing.Size(137, 18);
            this.pdDescontoNota.TabIndex = 293;
            this.pdDescontoNota.Tag = null;
            this.pdDescontoNota.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdDescontoNota.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // pdValorNota
            // 
            this.pdValorNota.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdValorNota.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdValorNota.Location = new System.Drawing.Point(107, 145);
            this.pdValorNota.MaxLength = 14;
            this.pdValorNota.Name = "pdValorNota";
            this.pdValorNota.Size = new System.Drawing.Size(137, 18);
            this.pdValorNota.TabIndex = 291;
            this.pdValorNota.Tag = null;
            this.pdValorNota.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdValorNota.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label19
            // 
            this.label19.AutoSize = true;
            this.label19.ForeColor = System.Drawing.Color.Red;
            this.label19.Location = new System.Drawing.Point(329, 83);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(69, 13);
            this.label19.TabIndex = 290;
            this.label19.Text = "Tipo de Nota";
            // 
            // cbTipoNota
            // 
            this.cbTipoNota.AddItemSeparator = ';';
            this.cbTipoNota.AutoSize = false;
            this.cbTipoNota.Caption = "";
            this.cbTipoNota.CaptionHeight = 14;
            this.cbTipoNota.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbTipoNota.ColumnCaptionHeight = 14;
            this.cbTipoNota.ColumnFooterHeight = 14;
            this.cbTipoNota.ContentHeight = 12;
            this.cbTipoNota.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbTipoNota.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbTipoNota.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbTipoNota.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbTipoNota.EditorHeight = 12;
            this.cbTipoNota.Images.Add(((System.Drawing.Image)(resources.GetObject("cbTipoNota.Images"))));
            this.cbTipoNota.ItemHeight = 15;
            this.cbTipoNota.Location = new System.Drawing.Point(404, 80);
            this.cbTipoNota.MatchEntryTimeout = ((long)(2000));
            this.cbTipoNota.MaxDropDownItems = ((short)(5));
            this.cbTipoNota.MaxLength = 32767;
            this.cbTipoNota.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbTipoNota.Name = "cbTipoNota";
            this.cbTipoNota.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbTipoNota.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbTipoNota.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbTipoNota.Size = new System.Drawing.Size(164, 18);
            this.cbTipoNota.TabIndex = 289;
            this.cbTipoNota.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbTipoNota.PropBag = resources.GetString("cbTipoNota.PropBag");
            // 
            // pdSequencia
            // 
            this.pdSequencia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdSequencia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdSequencia.Location = new System.Drawing.Point(248, 124);
            this.pdSequencia.MaxLength = 14;
            this.pdSequencia.Name = "pdSequencia";
            this.pdSequencia.Size = new System.Drawing.Size(37, 18);
            this.pdSequencia.TabIndex = 288;
            this.pdSequencia.Tag = null;
            this.pdSequencia.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdSequencia.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // pdCfop
            // 
            this.pdCfop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdCfop.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdCfop.Location = new System.Drawing.Point(107, 124);
            this.pdCfop.MaxLength = 14;
            this.pdCfop.Name = "pdCfop";
            this.pdCfop.Size = new System.Drawing.Size(137, 18);
            this.pdCfop.TabIndex = 286;
            this.pdCfop.Tag = null;
            this.pdCfop.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdCfop.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label18
            // 
            this.label18.AutoSize = true;
            this.label18.ForeColor = System.Drawing.Color.Red;
            this.label18.Location = new System.Drawing.Point(11, 126);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(97, 13);
            this.label18.TabIndex = 287;
            this.label18.Text = "CFOP / Sequência";
            // 
            // pdEstoque
            // 
            this.pdEstoque.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.pdEstoque.Location = new System.Drawing.Point(444, 123);
            this.pdEstoque.Name = "pdEstoque";
            this.pdEstoque.Size = new System.Drawing.Size(124, 20);
            this.pdEstoque.TabIndex = 285;
            // 
            // pdEntrada
            // 
            this.pdEntrada.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.pdEntrada.Location = new System.Drawing.Point(444, 101);
            this.pdEntrada.Name = "pdEntrada";
            this.pdEntrada.Size = new System.Drawing.Size(124, 20);
            this.pdEntrada.TabIndex = 283;
            // 
            // label15
            // 
            this.label15.AutoSize = true;
            this.label15.ForeColor = System.Drawing.Color.Black;
            this.label15.Location = new System.Drawing.Point(27, 189);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(76, 13);
            this.label15.TabIndex = 281;
            this.label15.Text = "IPI sobre Frete";
            // 
            // cbIPIFrete
            // 
            this.cbIPIFrete.AddItemSeparator = ';';
            this.cbIPIFrete.AutoSize = false;
            this.cbIPIFrete.Caption = "";
            this.cbIPIFrete.CaptionHeight = 14;
            this.cbIPIFrete.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbIPIFrete.ColumnCaptionHeight = 14;
            this.cbIPIFrete.ColumnFooterHeight = 14;
            this.cbIPIFrete.ContentHeight = 12;
            this.cbIPIFrete.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbIPIFrete.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbIPIFrete.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbIPIFrete.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbIPIFrete.EditorHeight = 12;
            this.cbIPIFrete.Images.Add(((System.Drawing.Image)(resources.GetObject("cbIPIFrete.Images"))));
            this.cbIPIFrete.ItemHeight = 15;
            this.cbIPIFrete.Location = new System.Drawing.Point(106, 187);
            this.cbIPIFrete.MatchEntryTimeout = ((long)(2000));
            this.cbIPIFrete.MaxDropDownItems = ((short)(5));
            this.cbIPIFrete.MaxLength = 32767;
            this.cbIPIFrete.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbIPIFrete.Name = "cbIPIFrete";
            this.cbIPIFrete.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbIPIFrete.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbIPIFrete.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbIPIFrete.Size = new System.Drawing.Size(65, 18);
            this.cbIPIFrete.TabIndex = 280;
            this.cbIPIFrete.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbIPIFrete.PropBag = resources.GetString("cbIPIFrete.PropBag");
            // 
            // pdModelo
            // 
            this.pdModelo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdModelo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdModelo.Location = new System.Drawing.Point(404, 59);
            this.pdModelo.MaxLength = 14;
            this.pdModelo.Name = "pdModelo";
            this.pdModelo.Size = new System.Drawing.Size(60, 18);
            this.pdModelo.TabIndex = 228;
            this.pdModelo.Tag = null;
            this.pdModelo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdModelo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label14
            // 
            this.label14.AutoSize = true;
            this.label14.ForeColor = System.Drawing.Color.Black;
            this.label14.Location = new System.Drawing.Point(357, 61);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(42, 13);
            this.label14.TabIndex = 227;
            this.label14.Text = "Modelo";
            // 
            // pdSerie
            // 
            this.pdSerie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdSerie.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdSerie.Location = new System.Drawing.Point(246, 59);
            this.pdSerie.MaxLength = 14;
            this.pdSerie.Name = "pdSerie";
            this.pdSerie.Size = new System.Drawing.Size(37, 18);
            this.pdSerie.TabIndex = 226;
            this.pdSerie.Tag = null;
            this.pdSerie.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdSerie.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // pdNotaFiscal
            // 
            this.pdNotaFiscal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdNotaFiscal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdNotaFiscal.Location = new System.Drawing.Point(107, 59);
            this.pdNotaFiscal.MaxLength = 14;
            this.pdNotaFiscal.Name = "pdNotaFiscal";
            this.pdNotaFiscal.Size = new System.Drawing.Size(137, 18);
            this.pdNotaFiscal.TabIndex = 224;
            this.pdNotaFiscal.Tag = null;
            this.pdNotaFiscal.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdNotaFiscal.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label13
            // 
            this.label13.AutoSize = true;
            this.label13.ForeColor = System.Drawing.Color.Red;
            this.label13.Location = new System.Drawing.Point(9, 61);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(95, 13);
            this.label13.TabIndex = 225;
            this.label13.Text = "Nota Fiscal / Série";
            // 
            // pdCodigoFornecedor
            // 
            this.pdCodigoFornecedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdCodigoFornecedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdCodigoFornecedor.Location = new System.Drawing.Point(404, 18);
            this.pdCodigoFornecedor.MaxLength = 14;
            this.pdCodigoFornecedor.Name = "pdCodigoFornecedor";
            this.pdCodigoFornecedor.Size = new System.Drawing.Size(60, 18);
            this.pdCodigoFornecedor.TabIndex = 223;
            this.pdCodigoFornecedor.Tag = null;
            this.pdCodigoFornecedor.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdCodigoFornecedor.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // btConsultarFornecedor
            // 
            this.btConsultarFornecedor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btConsultarFornecedor.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btConsultarFornecedor.Image = global::My.Resources.Resources.zoom;
            this.btConsultarFornecedor.Location = new System.Drawing.Point(246, 15);
            this.btConsultarFornecedor.Name = "btConsultarFornecedor";
            this.btConsultarFornecedor.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btConsultarFornecedor.Size = new System.Drawing.Size(31, 21);
            this.btConsultarFornecedor.TabIndex = 201;
            this.btConsultarFornecedor.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btConsultarFornecedor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btConsultarFornecedor.UseVisualStyleBackColor = true;
            this.btConsultarFornecedor.Click += new System.EventHandler(this.btConsultarfornecedor_Click);
            // 
            // pdEmissao
            // 
            this.pdEmissao.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.pdEmissao.Location = new System.Drawing.Point(108, 101);
            this.pdEmissao.Name = "pdEmissao";
            this.pdEmissao.Size = new System.Drawing.Size(124, 20);
            this.pdEmissao.TabIndex = 264;
            // 
            // LblEmissao
            // 
            LblEmissao.AutoSize = true;
            LblEmissao.ForeColor = System.Drawing.Color.Red;
            LblEmissao.Location = new System.Drawing.Point(30, 105);
            LblEmissao.Name = "LblEmissao";
            LblEmissao.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            LblEmissao.Size = new System.Drawing.Size(72, 13);
            LblEmissao.TabIndex = 208;
            LblEmissao.Text = "Data Emissão";
            LblEmissao.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // LblCodigoFornecedor
            // 
            this.LblCodigoFornecedor.AutoSize = true;
            this.LblCodigoFornecedor.ForeColor = System.Drawing.Color.Red;
            this.LblCodigoFornecedor.Location = new System.Drawing.Point(302, 19);
            this.LblCodigoFornecedor.Name = "LblCodigoFornecedor";
            this.LblCodigoFornecedor.Size = new System.Drawing.Size(97, 13);
            this.LblCodigoFornecedor.TabIndex = 222;
            this.LblCodigoFornecedor.Text = "Código Fornecedor";
            // 
            // LblNome
            // 
            this.LblNome.AutoSize = true;
            this.LblNome.ForeColor = System.Drawing.Color.Black;
            this.LblNome.Location = new System.Drawing.Point(66, 39);
            this.LblNome.Name = "LblNome";
            this.LblNome.Size = new System.Drawing.Size(35, 13);
            this.LblNome.TabIndex = 207;
            this.LblNome.Text = "Nome";
            // 
            // pdNomeFornecedor
            // 
            this.pdNomeFornecedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdNomeFornecedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdNomeFornecedor.Location = new System.Drawing.Point(107, 38);
            this.pdNomeFornecedor.MaxLength = 200;
            this.pdNomeFornecedor.Name = "pdNomeFornecedor";
            this.pdNomeFornecedor.Size = new System.Drawing.Size(357, 18);
            this.pdNomeFornecedor.TabIndex = 204;
            this.pdNomeFornecedor.Tag = null;
            this.pdNomeFornecedor.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdNomeFornecedor.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // pdCPFCNPJ
            // 
            this.pdCPFCNPJ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pdCPFCNPJ.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.pdCPFCNPJ.Location = new System.Drawing.Point(107, 17);
            this.pdCPFCNPJ.MaxLength = 14;
            this.pdCPFCNPJ.Name = "pdCPFCNPJ";
            this.pdCPFCNPJ.Size = new System.Drawing.Size(137, 18);
            this.pdCPFCNPJ.TabIndex = 202;
            this.pdCPFCNPJ.Tag = null;
            this.pdCPFCNPJ.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdCPFCNPJ.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdCPFCNPJ.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.pdCPFCNPJ_KeyPress);
            this.pdCPFCNPJ.Validating += new System.ComponentModel.CancelEventHandler(this.pdCPFCNPJ_Validating);
            // 
            // LblCPFCnpj
            // 
            this.LblCPFCnpj.AutoSize = true;
            this.LblCPFCnpj.ForeColor = System.Drawing.Color.Black;
            this.LblCPFCnpj.Location = new System.Drawing.Point(44, 19);
            this.LblCPFCnpj.Name = "LblCPFCnpj";
            this.LblCPFCnpj.Size = new System.Drawing.Size(59, 13);
            this.LblCPFCnpj.TabIndex = 205;
            this.LblCPFCnpj.Text = "CPF/CNPJ";
            // 
            // btImprimir
            // 
            this.btImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btImprimir.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btImprimir.Image = global::My.Resources.Resources.printer;
            this.btImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btImprimir.Location = new System.Drawing.Point(548, 3);
            this.btImprimir.Name = "btImprimir";
            this.btImprimir.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btImprimir.Size = new System.Drawing.Size(104, 28);
            this.btImprimir.TabIndex = 252;
            this.btImprimir.Text = "Imprimir";
            this.btImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btImprimir.UseVisualStyleBackColor = true;
            this.btImprimir.Click += new System.EventHandler(this.btImprimir_Click);
            // 
            // btCancelar
            // 
            this.btCancelar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btCancelar.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btCancelar.Image = global::My.Resources.Resources.gem_remove;
            this.btCancelar.Location = new System.Drawing.Point(330, 3);
            this.btCancelar.Name = "btCancelar";
            this.btCancelar.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btCancelar.Size = new System.Drawing.Size(104, 28);
            this.btCancelar.TabIndex = 251;
            this.btCancelar.Text = "Cancelar";
            this.btCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btCancelar.UseVisualStyleBackColor = true;
            this.btCancelar.Click += new System.EventHandler(this.btCancelar_Click);
            // 
            // btNovonota
            // 
            this.btNovonota.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btNovonota.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btNovonota.Image = global::My.Resources.Resources.add;
            this.btNovonota.Location = new System.Drawing.Point(3, 3);
            this.btNovonota.Name = "btNovonota";
            this.btNovonota.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btNovonota.Size = new System.Drawing.Size(104, 28);
            this.btNovonota.TabIndex = 250;
            this.btNovonota.Text = "Nova Nota";
            this.btNovonota.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btNovonota.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btNovonota.UseVisualStyleBackColor = true;
            this.btNovonota.Click += new System.EventHandler(this.btNovonota_Click);
            // 
            // btGravar
            // 
            this.btGravar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btGravar.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btGravar.Image = global::My.Resources.Resources.gem_okay;
            this.btGravar.Location = new System.Drawing.Point(112, 3);
            this.btGravar.Name = "btGravar";
            this.btGravar.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btGravar.Size = new System.Drawing.Size(104, 28);
            this.btGravar.TabIndex = 248;
            this.btGravar.Text = "Gravar";
            this.btGravar.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btGravar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btGravar.UseVisualStyleBackColor = true;
            this.btGravar.Click += new System.EventHandler(this.btGravar_Click);
            // 
            // c1PainelAplicacao
            // 
            this.c1PainelAplicacao.Dock = System.Windows.Forms.DockStyle.Top;
            this.c1PainelAplicacao.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.c1PainelAplicacao.Location = new System.Drawing.Point(0, 0);
            this.c1PainelAplicacao.Name = "c1PainelAplicacao";
            this.c1PainelAplicacao.Size = new System.Drawing.Size(1491, 37);
            this.c1PainelAplicacao.TabIndex = 249;
            this.c1PainelAplicacao.VisualStyle = C1.Win.C1InputPanel.VisualStyle.System;
            // 
            // FormEntradaNota
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1491, 785);
            this.Controls.Add(this.painelnota);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.Name = "FormEntradaNota";
            this.Text = "Cadastro de nota de entrada";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.MaximumSizeChanged += new System.EventHandler(this.FormEntradaNota_MaximumSizeChanged);
            this.Load += new System.EventHandler(this.FormEntradaNota_Load);
            this.Shown += new System.EventHandler(this.FormEntradaNota_Shown);
            this.SizeChanged += new System.EventHandler(this.FormEntradaNota_SizeChanged);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.FormEntradaNota_KeyDown);
            this.painelnota.ResumeLayout(false);
            this.painelItens.ResumeLayout(false);
            this.gpItens.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pdDesconto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdPercDesconto)).EndInit();
            this.painelOBS.ResumeLayout(false);
            this.painelOBS.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pdOBS)).EndInit();
            this.painelCabecalho.ResumeLayout(false);
            this.painelCabecalho.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pdChaveNfe)).EndInit();
            this.gpProdutos.ResumeLayout(false);
            this.gpProdutos.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pdDescProduto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdDescontoItem)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdPercIPI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdPercICMS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdPrecoUnitario)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdQtde)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdProduto)).EndInit();
            this.gpFatura.ResumeLayout(false);
            this.gpFatura.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbFrete)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdParcelas)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFormaPagto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTransp)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdNumero)).EndInit();
            this.gpFornecedor.ResumeLayout(false);
            this.gpFornecedor.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbDataCusto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdIPIFrete)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdICMSFrete)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdValorFrete)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdAcrescimo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdDescontoNota)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdValorNota)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTipoNota)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdSequencia)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdCfop)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbIPIFrete)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdModelo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdSerie)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdNotaFiscal)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdCodigoFornecedor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdNomeFornecedor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pdCPFCNPJ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1PainelAplicacao)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion
        // Fim da procedure que desenha a tela

    }
}
