using System.ComponentModel;
using System.Drawing;
using System;
using System.Windows.Forms;

namespace Belvebex
{
    partial class FormPedidoVarejo
    {
        private string _parametroFaturar = "";
        private string _ipLibera = "";

        /// <summary>
        /// The controls the code uses, laid as FormPedidoLoja's designer lays the same controls; the
        /// item grid goes into painelGrid (InicializaFlex).
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.painelPedido = new System.Windows.Forms.Panel();
            this.btCupom = new System.Windows.Forms.Button();
            this.btBoleto = new System.Windows.Forms.Button();
            this.bt_reabrir = new System.Windows.Forms.Button();
            this.btFinalizar = new System.Windows.Forms.Button();
            this.painelItens = new System.Windows.Forms.Panel();
            this.gpItens = new System.Windows.Forms.GroupBox();
            this.painelGrid = new System.Windows.Forms.Panel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.TxtQtdeItens = new System.Windows.Forms.Label();
            this.tbPontos = new C1.Win.C1Input.C1TextBox();
            this.pdValorComDesconto = new System.Windows.Forms.Label();
            this.pdTotal = new System.Windows.Forms.Label();
            this.pdDesconto = new C1.Win.C1Input.C1TextBox();
            this.pdPercDesconto = new C1.Win.C1Input.C1TextBox();
            this.painelOBS = new System.Windows.Forms.Panel();
            this.pdOBS = new C1.Win.C1Input.C1TextBox();
            this.LblObs = new System.Windows.Forms.Label();
            this.painelCabecalho = new System.Windows.Forms.Panel();
            this.btLimpaCod = new System.Windows.Forms.Button();
            this.pdCupom = new System.Windows.Forms.Label();
            this.gpProdutos = new System.Windows.Forms.GroupBox();
            this.label16 = new System.Windows.Forms.Label();
            this.label14 = new System.Windows.Forms.Label();
            this.button2 = new System.Windows.Forms.Button();
            this.button1 = new System.Windows.Forms.Button();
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
            this.label3 = new System.Windows.Forms.Label();
            this.LblValorItem = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.pdPrecoUnitario = new C1.Win.C1Input.C1TextBox();
            this.LblQtde = new System.Windows.Forms.Label();
            this.pdQtde = new C1.Win.C1Input.C1TextBox();
            this.LblUnidade = new System.Windows.Forms.Label();
            this.pdProduto = new C1.Win.C1Input.C1TextBox();
            this.LblClassifFiscal = new System.Windows.Forms.Label();
            this.gpCliente = new System.Windows.Forms.GroupBox();
            this.btClientePadrao = new System.Windows.Forms.Button();
            this.label17 = new System.Windows.Forms.Label();
            this.btnICli = new System.Windows.Forms.Button();
            this.btnLCli = new System.Windows.Forms.Button();
            this.pdComplemento = new C1.Win.C1Input.C1TextBox();
            this.label13 = new System.Windows.Forms.Label();
            this.TxtPedidoGravar = new System.Windows.Forms.Label();
            this.btConsultarCliente = new System.Windows.Forms.Button();
            this.pdCodigoCliente = new System.Windows.Forms.Label();
            this.pdDDDFone = new C1.Win.C1Input.C1TextBox();
            this.pdFone = new C1.Win.C1Input.C1TextBox();
            this.LblTelefone = new System.Windows.Forms.Label();
            this.LblInscEstadual = new System.Windows.Forms.Label();
            this.pdEndereco = new C1.Win.C1Input.C1TextBox();
            this.pdInscEstadual = new C1.Win.C1Input.C1TextBox();
            this.LblEmail = new System.Windows.Forms.Label();
            this.LblEndereco = new System.Windows.Forms.Label();
            this.pdNumeroEndereco = new C1.Win.C1Input.C1TextBox();
            this.pdEmail = new C1.Win.C1Input.C1TextBox();
            this.LblNumero = new System.Windows.Forms.Label();
            this.pdBairro = new C1.Win.C1Input.C1TextBox();
            this.LblBairro = new System.Windows.Forms.Label();
            this.CbCidade = new C1.Win.C1List.C1Combo();
            this.LblCidade = new System.Windows.Forms.Label();
            this.pdCEP = new C1.Win.C1Input.C1TextBox();
            this.LblCep = new System.Windows.Forms.Label();
            this.LblNome = new System.Windows.Forms.Label();
            this.pdNomeCliente = new C1.Win.C1Input.C1TextBox();
            this.pdCPFCNPJ = new C1.Win.C1Input.C1TextBox();
            this.LblCPFCnpj = new System.Windows.Forms.Label();
            this.gpFatura = new System.Windows.Forms.GroupBox();
            this.btRepres = new System.Windows.Forms.Button();
            this.label15 = new System.Windows.Forms.Label();
            this.pdPrazos = new C1.Win.C1Input.C1TextBox();
            this.label10 = new System.Windows.Forms.Label();
            this.cbTabelaPreco = new C1.Win.C1List.C1Combo();
            this.pdVencto = new System.Windows.Forms.DateTimePicker();
            this.label12 = new System.Windows.Forms.Label();
            this.label11 = new System.Windows.Forms.Label();
            this.pdParcelas = new C1.Win.C1Input.C1TextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.cbFormaPagto = new C1.Win.C1List.C1Combo();
            this.LblRepresentante = new System.Windows.Forms.Label();
            this.cbRepres = new C1.Win.C1List.C1Combo();
            this.cbFaturar = new C1.Win.C1List.C1Combo();
            this.LblFaturar = new System.Windows.Forms.Label();
            this.LblTabelaPreco = new System.Windows.Forms.Label();
            this.pdNumero = new C1.Win.C1Input.C1TextBox();
            this.pdDescSituacao = new System.Windows.Forms.Label();
            this.LblPedido = new System.Windows.Forms.Label();
            this.pdEmissao = new System.Windows.Forms.DateTimePicker();
            this.gpTipoPedido = new System.Windows.Forms.GroupBox();
            this.RBFidelidade = new System.Windows.Forms.RadioButton();
            this.RBOrcamento = new System.Windows.Forms.RadioButton();
            this.RBBonificado = new System.Windows.Forms.RadioButton();
            this.RBVenda = new System.Windows.Forms.RadioButton();
            this.btConsultaPedido = new System.Windows.Forms.Button();
            this.btImprimir = new System.Windows.Forms.Button();
            this.btCancelar = new System.Windows.Forms.Button();
            this.btNovoPedido = new System.Windows.Forms.Button();
            this.btGravar = new System.Windows.Forms.Button();
            this.c1PainelAplicacao = new C1.Win.C1InputPanel.C1InputPanel();
            Label LblEmissao = new Label();
            Label label5 = new Label();
            Label label6 = new Label();
            Label label7 = new Label();
            Label label8 = new Label();
            Label LblSituacao = new Label();
            Label LblQtdeItens = new Label();
            Label label20 = new Label();
            Label label26 = new Label();
            this.CorrOBS = new C1.Win.C1Input.C1TextBox();
            this.FiguraProduto = new C1.Win.C1Input.C1PictureBox();
            this.btImprAuxiliar = new System.Windows.Forms.Button();
            this.lbMesa = new System.Windows.Forms.Label();
            this.btUltimasCompras = new System.Windows.Forms.Button();
            this.pdObsProduto = new C1.Win.C1Input.C1TextBox();
            this.btClearObs = new DevExpress.XtraEditors.SimpleButton();
            this.btAddObs = new DevExpress.XtraEditors.SimpleButton();
            this.cbObs = new System.Windows.Forms.ComboBox();
            this.lblAdicionais = new System.Windows.Forms.Label();
            this.painelPedido.SuspendLayout();
            this.painelItens.SuspendLayout();
            this.gpItens.SuspendLayout();
            this.panel1.SuspendLayout();
            ((ISupportInitialize)(this.tbPontos)).BeginInit();
            ((ISupportInitialize)(this.pdDesconto)).BeginInit();
            ((ISupportInitialize)(this.pdPercDesconto)).BeginInit();
            this.painelOBS.SuspendLayout();
            ((ISupportInitialize)(this.pdOBS)).BeginInit();
            this.painelCabecalho.SuspendLayout();
            this.gpProdutos.SuspendLayout();
            ((ISupportInitialize)(this.pdDescProduto)).BeginInit();
            ((ISupportInitialize)(this.pdDescontoItem)).BeginInit();
            ((ISupportInitialize)(this.pdPrecoUnitario)).BeginInit();
            ((ISupportInitialize)(this.pdQtde)).BeginInit();
            ((ISupportInitialize)(this.pdProduto)).BeginInit();
            this.gpCliente.SuspendLayout();
            ((ISupportInitialize)(this.pdComplemento)).BeginInit();
            ((ISupportInitialize)(this.pdDDDFone)).BeginInit();
            ((ISupportInitialize)(this.pdFone)).BeginInit();
            ((ISupportInitialize)(this.pdEndereco)).BeginInit();
            ((ISupportInitialize)(this.pdInscEstadual)).BeginInit();
            ((ISupportInitialize)(this.pdNumeroEndereco)).BeginInit();
            ((ISupportInitialize)(this.pdEmail)).BeginInit();
            ((ISupportInitialize)(this.pdBairro)).BeginInit();
            ((ISupportInitialize)(this.CbCidade)).BeginInit();
            ((ISupportInitialize)(this.pdCEP)).BeginInit();
            ((ISupportInitialize)(this.pdNomeCliente)).BeginInit();
            ((ISupportInitialize)(this.pdCPFCNPJ)).BeginInit();
            this.gpFatura.SuspendLayout();
            ((ISupportInitialize)(this.pdPrazos)).BeginInit();
            ((ISupportInitialize)(this.cbTabelaPreco)).BeginInit();
            ((ISupportInitialize)(this.pdParcelas)).BeginInit();
            ((ISupportInitialize)(this.cbFormaPagto)).BeginInit();
            ((ISupportInitialize)(this.cbRepres)).BeginInit();
            ((ISupportInitialize)(this.cbFaturar)).BeginInit();
            ((ISupportInitialize)(this.pdNumero)).BeginInit();
            this.gpTipoPedido.SuspendLayout();
            ((ISupportInitialize)(this.c1PainelAplicacao)).BeginInit();
            this.SuspendLayout();
            LblEmissao.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            LblEmissao.AutoSize = true;
            LblEmissao.Location = new Point(1204, 16);
            LblEmissao.Name = "LblEmissao";
            LblEmissao.RightToLeft = RightToLeft.Yes;
            LblEmissao.Size = new Size(46, 13);
            LblEmissao.TabIndex = 208;
            LblEmissao.Text = "Emissão";
            LblEmissao.TextAlign = ContentAlignment.MiddleRight;
            label5.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            label5.AutoSize = true;
            label5.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            label5.Location = new Point(493, 9);
            label5.Name = "label5";
            label5.RightToLeft = RightToLeft.Yes;
            label5.Size = new Size(33, 12);
            label5.TabIndex = 225;
            label5.Text = "Total";
            label5.TextAlign = ContentAlignment.MiddleRight;
            label6.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            label6.AutoSize = true;
            label6.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            label6.Location = new Point(817, 9);
            label6.Name = "label6";
            label6.RightToLeft = RightToLeft.Yes;
            label6.Size = new Size(58, 12);
            label6.TabIndex = 227;
            label6.Text = "Desconto";
            label6.TextAlign = ContentAlignment.MiddleRight;
            label7.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            label7.AutoSize = true;
            label7.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            label7.Location = new Point(1040, 9);
            label7.Name = "label7";
            label7.RightToLeft = RightToLeft.Yes;
            label7.Size = new Size(93, 12);
            label7.TabIndex = 229;
            label7.Text = "Valor do pedido";
            label7.TextAlign = ContentAlignment.MiddleRight;
            label8.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            label8.AutoSize = true;
            label8.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            label8.Location = new Point(872, 9);
            label8.Name = "label8";
            label8.RightToLeft = RightToLeft.Yes;
            label8.Size = new Size(22, 12);
            label8.TabIndex = 231;
            label8.Text = "(%)";
            label8.TextAlign = ContentAlignment.MiddleRight;
            LblSituacao.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            LblSituacao.AutoSize = true;
            LblSituacao.Location = new Point(820, 18);
            LblSituacao.Name = "LblSituacao";
            LblSituacao.RightToLeft = RightToLeft.Yes;
            LblSituacao.Size = new Size(49, 13);
            LblSituacao.TabIndex = 257;
            LblSituacao.Text = "Situação";
            LblSituacao.TextAlign = ContentAlignment.MiddleRight;
            LblQtdeItens.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            LblQtdeItens.AutoSize = true;
            LblQtdeItens.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            LblQtdeItens.Location = new Point(1229, 9);
            LblQtdeItens.Name = "LblQtdeItens";
            LblQtdeItens.RightToLeft = RightToLeft.Yes;
            LblQtdeItens.Size = new Size(62, 12);
            LblQtdeItens.TabIndex = 282;
            LblQtdeItens.Text = "Qtde itens";
            LblQtdeItens.TextAlign = ContentAlignment.MiddleRight;
            label20.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            label20.AutoSize = true;
            label20.Location = new Point(827, 42);
            label20.Name = "label20";
            label20.RightToLeft = RightToLeft.Yes;
            label20.Size = new Size(40, 13);
            label20.TabIndex = 282;
            label20.Text = "Cupom";
            label20.TextAlign = ContentAlignment.MiddleRight;
            label26.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            label26.AutoSize = true;
            label26.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            label26.Location = new Point(348, 9);
            label26.Name = "label26";
            label26.RightToLeft = RightToLeft.Yes;
            label26.Size = new Size(43, 12);
            label26.TabIndex = 301;
            label26.Text = "Pontos";
            label26.TextAlign = ContentAlignment.MiddleRight;
            this.painelPedido.BackColor = Color.White;
            this.painelPedido.Controls.Add(this.btImprAuxiliar);
            this.painelPedido.Controls.Add(this.btCupom);
            this.painelPedido.Controls.Add(this.btBoleto);
            this.painelPedido.Controls.Add(this.bt_reabrir);
            this.painelPedido.Controls.Add(this.btFinalizar);
            this.painelPedido.Controls.Add(this.painelItens);
            this.painelPedido.Controls.Add(this.painelOBS);
            this.painelPedido.Controls.Add(this.painelCabecalho);
            this.painelPedido.Controls.Add(this.btImprimir);
            this.painelPedido.Controls.Add(this.btCancelar);
            this.painelPedido.Controls.Add(this.btNovoPedido);
            this.painelPedido.Controls.Add(this.btGravar);
            this.painelPedido.Controls.Add(this.c1PainelAplicacao);
            this.painelPedido.Dock = DockStyle.Fill;
            this.painelPedido.Location = new Point(0, 0);
            this.painelPedido.Name = "painelPedido";
            this.painelPedido.Size = new Size(1382, 768);
            this.painelPedido.TabIndex = 0;
            this.btCupom.BackgroundImageLayout = ImageLayout.Stretch;
            this.btCupom.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btCupom.Image = global::My.Resources.Resources.printer1;
            this.btCupom.ImageAlign = ContentAlignment.MiddleLeft;
            this.btCupom.Location = new Point(768, 37);
            this.btCupom.Name = "btCupom";
            this.btCupom.Click += new System.EventHandler(this.btCupom_Click);
            this.btCupom.RightToLeft = RightToLeft.Yes;
            this.btCupom.Size = new Size(125, 28);
            this.btCupom.TabIndex = 288;
            this.btCupom.Text = "Reenviar Cupom";
            this.btCupom.TextAlign = ContentAlignment.MiddleRight;
            this.btCupom.UseVisualStyleBackColor = true;
            this.btBoleto.BackgroundImageLayout = ImageLayout.Stretch;
            this.btBoleto.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btBoleto.Image = global::My.Resources.Resources.printer;
            this.btBoleto.ImageAlign = ContentAlignment.MiddleLeft;
            this.btBoleto.Location = new Point(548, 37);
            this.btBoleto.Name = "btBoleto";
            this.btBoleto.Click += new System.EventHandler(this.btBoleto_Click);
            this.btBoleto.RightToLeft = RightToLeft.Yes;
            this.btBoleto.Size = new Size(104, 28);
            this.btBoleto.TabIndex = 286;
            this.btBoleto.Text = "Boleto";
            this.btBoleto.TextAlign = ContentAlignment.MiddleRight;
            this.btBoleto.UseVisualStyleBackColor = true;
            this.bt_reabrir.BackgroundImageLayout = ImageLayout.Stretch;
            this.bt_reabrir.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.bt_reabrir.Location = new Point(439, 3);
            this.bt_reabrir.Name = "bt_reabrir";
            this.bt_reabrir.Click += new System.EventHandler(this.bt_reabrir_Click);
            this.bt_reabrir.RightToLeft = RightToLeft.Yes;
            this.bt_reabrir.Size = new Size(104, 62);
            this.bt_reabrir.TabIndex = 285;
            this.bt_reabrir.Text = "Reabrir";
            this.bt_reabrir.TextAlign = ContentAlignment.BottomCenter;
            this.bt_reabrir.UseVisualStyleBackColor = true;
            this.btFinalizar.BackgroundImageLayout = ImageLayout.Stretch;
            this.btFinalizar.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btFinalizar.Image = global::My.Resources.Resources.lock_large_locked;
            this.btFinalizar.Location = new Point(221, 3);
            this.btFinalizar.Name = "btFinalizar";
            this.btFinalizar.Click += new System.EventHandler(this.btFinalizar_Click);
            this.btFinalizar.RightToLeft = RightToLeft.Yes;
            this.btFinalizar.Size = new Size(104, 62);
            this.btFinalizar.TabIndex = 284;
            this.btFinalizar.Text = "Finalizar";
            this.btFinalizar.TextAlign = ContentAlignment.BottomCenter;
            this.btFinalizar.UseVisualStyleBackColor = true;
            this.painelItens.Controls.Add(this.gpItens);
            this.painelItens.Dock = DockStyle.Fill;
            this.painelItens.Location = new Point(0, 412);
            this.painelItens.Name = "painelItens";
            this.painelItens.Size = new Size(1382, 299);
            this.painelItens.TabIndex = 282;
            this.gpItens.Controls.Add(this.painelGrid);
            this.gpItens.Controls.Add(this.panel1);
            this.gpItens.Dock = DockStyle.Fill;
            this.gpItens.Location = new Point(0, 0);
            this.gpItens.Name = "gpItens";
            this.gpItens.Size = new Size(1382, 299);
            this.gpItens.TabIndex = 233;
            this.gpItens.TabStop = false;
            this.gpItens.Text = "Itens do pedido";
            this.painelGrid.Dock = DockStyle.Fill;
            this.painelGrid.Location = new Point(3, 16);
            this.painelGrid.Name = "painelGrid";
            this.painelGrid.Size = new Size(1376, 250);
            this.painelGrid.TabIndex = 2;
            this.panel1.Controls.Add(label26);
            this.panel1.Controls.Add(this.TxtQtdeItens);
            this.panel1.Controls.Add(this.tbPontos);
            this.panel1.Controls.Add(LblQtdeItens);
            this.panel1.Controls.Add(this.pdValorComDesconto);
            this.panel1.Controls.Add(this.pdTotal);
            this.panel1.Controls.Add(this.pdDesconto);
            this.panel1.Controls.Add(label8);
            this.panel1.Controls.Add(label7);
            this.panel1.Controls.Add(this.pdPercDesconto);
            this.panel1.Controls.Add(label6);
            this.panel1.Controls.Add(label5);
            this.panel1.Dock = DockStyle.Bottom;
            this.panel1.Location = new Point(3, 266);
            this.panel1.Name = "panel1";
            this.panel1.Size = new Size(1376, 30);
            this.panel1.TabIndex = 1;
            this.TxtQtdeItens.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.TxtQtdeItens.BackColor = Color.WhiteSmoke;
            this.TxtQtdeItens.BorderStyle = BorderStyle.FixedSingle;
            this.TxtQtdeItens.Location = new Point(1296, 6);
            this.TxtQtdeItens.Name = "TxtQtdeItens";
            this.TxtQtdeItens.Size = new Size(70, 18);
            this.TxtQtdeItens.TabIndex = 283;
            this.TxtQtdeItens.TextAlign = ContentAlignment.MiddleRight;
            this.tbPontos.AcceptsReturn = true;
            this.tbPontos.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.tbPontos.BorderStyle = BorderStyle.FixedSingle;
            this.tbPontos.CharacterCasing = CharacterCasing.Upper;
            this.tbPontos.Location = new Point(397, 7);
            this.tbPontos.MaxLength = 30;
            this.tbPontos.Name = "tbPontos";
            this.tbPontos.Size = new Size(88, 18);
            this.tbPontos.TabIndex = 300;
            this.tbPontos.Tag = null;
            this.tbPontos.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.tbPontos.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdValorComDesconto.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdValorComDesconto.BackColor = Color.WhiteSmoke;
            this.pdValorComDesconto.BorderStyle = BorderStyle.FixedSingle;
            this.pdValorComDesconto.Location = new Point(1137, 6);
            this.pdValorComDesconto.Name = "pdValorComDesconto";
            this.pdValorComDesconto.Size = new Size(88, 18);
            this.pdValorComDesconto.TabIndex = 281;
            this.pdValorComDesconto.TextAlign = ContentAlignment.MiddleRight;
            this.pdTotal.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdTotal.BackColor = Color.WhiteSmoke;
            this.pdTotal.BorderStyle = BorderStyle.FixedSingle;
            this.pdTotal.Location = new Point(530, 6);
            this.pdTotal.Name = "pdTotal";
            this.pdTotal.Size = new Size(88, 18);
            this.pdTotal.TabIndex = 280;
            this.pdTotal.TextAlign = ContentAlignment.MiddleRight;
            this.pdDesconto.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdDesconto.BorderStyle = BorderStyle.FixedSingle;
            this.pdDesconto.CharacterCasing = CharacterCasing.Upper;
            this.pdDesconto.Location = new Point(957, 7);
            this.pdDesconto.MaxLength = 15;
            this.pdDesconto.Name = "pdDesconto";
            this.pdDesconto.Validating += new System.ComponentModel.CancelEventHandler(this.pdDesconto_Validating);
            this.pdDesconto.Leave += new System.EventHandler(this.pdDesconto_Leave);
            this.pdDesconto.Size = new Size(77, 18);
            this.pdDesconto.TabIndex = 253;
            this.pdDesconto.Tag = null;
            this.pdDesconto.TextAlign = HorizontalAlignment.Right;
            this.pdDesconto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdDesconto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdPercDesconto.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdPercDesconto.BorderStyle = BorderStyle.FixedSingle;
            this.pdPercDesconto.CharacterCasing = CharacterCasing.Upper;
            this.pdPercDesconto.Location = new Point(898, 7);
            this.pdPercDesconto.MaxLength = 15;
            this.pdPercDesconto.Name = "pdPercDesconto";
            this.pdPercDesconto.Validating += new System.ComponentModel.CancelEventHandler(this.pdPercDesconto_Validating);
            this.pdPercDesconto.Leave += new System.EventHandler(this.pdPercDesconto_Leave);
            this.pdPercDesconto.Size = new Size(56, 18);
            this.pdPercDesconto.TabIndex = 228;
            this.pdPercDesconto.Tag = null;
            this.pdPercDesconto.TextAlign = HorizontalAlignment.Right;
            this.pdPercDesconto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdPercDesconto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.painelOBS.Controls.Add(this.pdOBS);
            this.painelOBS.Controls.Add(this.LblObs);
            this.painelOBS.Dock = DockStyle.Bottom;
            this.painelOBS.Location = new Point(0, 711);
            this.painelOBS.Name = "painelOBS";
            this.painelOBS.Size = new Size(1382, 57);
            this.painelOBS.TabIndex = 281;
            this.pdOBS.AcceptsReturn = true;
            this.pdOBS.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left;
            this.pdOBS.BorderStyle = BorderStyle.FixedSingle;
            this.pdOBS.Location = new Point(80, 2);
            this.pdOBS.MaxLength = 2000;
            this.pdOBS.Multiline = true;
            this.pdOBS.Name = "pdOBS";
            this.pdOBS.ScrollBars = ScrollBars.Vertical;
            this.pdOBS.Size = new Size(322, 53);
            this.pdOBS.TabIndex = 256;
            this.pdOBS.Tag = null;
            this.pdOBS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdOBS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.LblObs.AutoSize = true;
            this.LblObs.Location = new Point(7, 4);
            this.LblObs.Name = "LblObs";
            this.LblObs.Size = new Size(70, 26);
            this.LblObs.TabIndex = 255;
            this.LblObs.Text = "Observações\r\nPedido";
            this.painelCabecalho.Controls.Add(this.btLimpaCod);
            this.painelCabecalho.Controls.Add(this.pdCupom);
            this.painelCabecalho.Controls.Add(label20);
            this.painelCabecalho.Controls.Add(this.gpProdutos);
            this.painelCabecalho.Controls.Add(this.gpCliente);
            this.painelCabecalho.Controls.Add(this.gpFatura);
            this.painelCabecalho.Controls.Add(this.pdNumero);
            this.painelCabecalho.Controls.Add(this.pdDescSituacao);
            this.painelCabecalho.Controls.Add(this.LblPedido);
            this.painelCabecalho.Controls.Add(this.pdEmissao);
            this.painelCabecalho.Controls.Add(LblEmissao);
            this.painelCabecalho.Controls.Add(LblSituacao);
            this.painelCabecalho.Controls.Add(this.gpTipoPedido);
            this.painelCabecalho.Controls.Add(this.btConsultaPedido);
            this.painelCabecalho.Dock = DockStyle.Top;
            this.painelCabecalho.Location = new Point(0, 71);
            this.painelCabecalho.Name = "painelCabecalho";
            this.painelCabecalho.Size = new Size(1382, 341);
            this.painelCabecalho.TabIndex = 283;
            this.btLimpaCod.BackgroundImage = global::My.Resources.Resources._112_RefreshArrow_Blue_16x16_72;
            this.btLimpaCod.BackgroundImageLayout = ImageLayout.Center;
            this.btLimpaCod.Location = new Point(267, 29);
            this.btLimpaCod.Name = "btLimpaCod";
            this.btLimpaCod.Click += new System.EventHandler(this.btLimpaCod_Click);
            this.btLimpaCod.Size = new Size(23, 21);
            this.btLimpaCod.TabIndex = 298;
            this.btLimpaCod.UseVisualStyleBackColor = true;
            this.pdCupom.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdCupom.BackColor = Color.WhiteSmoke;
            this.pdCupom.BorderStyle = BorderStyle.FixedSingle;
            this.pdCupom.Location = new Point(873, 39);
            this.pdCupom.Name = "pdCupom";
            this.pdCupom.Size = new Size(124, 18);
            this.pdCupom.TabIndex = 283;
            this.gpProdutos.Controls.Add(this.label14);
            this.gpProdutos.Controls.Add(this.button2);
            this.gpProdutos.Controls.Add(this.button1);
            this.gpProdutos.Controls.Add(this.LblEstoque);
            this.gpProdutos.Controls.Add(this.pdEstoqueAtual);
            this.gpProdutos.Controls.Add(this.btConsultaProduto);
            this.gpProdutos.Controls.Add(this.pdDescProduto);
            this.gpProdutos.Controls.Add(this.pdValorItem);
            this.gpProdutos.Controls.Add(this.pdUnidade);
            this.gpProdutos.Controls.Add(this.label9);
            this.gpProdutos.Controls.Add(this.pdDescontoItem);
            this.gpProdutos.Controls.Add(this.btAddProduto);
            this.gpProdutos.Controls.Add(this.LblValorItem);
            this.gpProdutos.Controls.Add(this.label2);
            this.gpProdutos.Controls.Add(this.pdPrecoUnitario);
            this.gpProdutos.Controls.Add(this.LblQtde);
            this.gpProdutos.Controls.Add(this.pdQtde);
            this.gpProdutos.Controls.Add(this.LblUnidade);
            this.gpProdutos.Controls.Add(this.pdProduto);
            this.gpProdutos.Controls.Add(this.LblClassifFiscal);
            this.gpProdutos.Location = new Point(4, 276);
            this.gpProdutos.Name = "gpProdutos";
            this.gpProdutos.Size = new Size(1135, 59);
            this.gpProdutos.TabIndex = 231;
            this.gpProdutos.TabStop = false;
            this.gpProdutos.Text = "Produtos";
            this.label14.AutoSize = true;
            this.label14.Location = new Point(20, 17);
            this.label14.Name = "label14";
            this.label14.Size = new Size(50, 13);
            this.label14.TabIndex = 286;
            this.label14.Text = "Pesquisa";
            this.button2.Location = new Point(27, 32);
            this.button2.Name = "button2";
            this.button2.Click += new System.EventHandler(this.button2_Click);
            this.button2.Size = new Size(23, 21);
            this.button2.TabIndex = 285;
            this.button2.Text = "=";
            this.button2.UseVisualStyleBackColor = true;
            this.button1.Location = new Point(2, 32);
            this.button1.Name = "button1";
            this.button1.Click += new System.EventHandler(this.button1_Click);
            this.button1.Size = new Size(23, 21);
            this.button1.TabIndex = 284;
            this.button1.Text = "%";
            this.button1.UseVisualStyleBackColor = true;
            this.LblEstoque.Anchor = AnchorStyles.None;
            this.LblEstoque.AutoSize = true;
            this.LblEstoque.Location = new Point(590, 17);
            this.LblEstoque.Name = "LblEstoque";
            this.LblEstoque.Size = new Size(46, 13);
            this.LblEstoque.TabIndex = 283;
            this.LblEstoque.Text = "Estoque";
            this.pdEstoqueAtual.BackColor = Color.WhiteSmoke;
            this.pdEstoqueAtual.BorderStyle = BorderStyle.FixedSingle;
            this.pdEstoqueAtual.Location = new Point(584, 34);
            this.pdEstoqueAtual.Name = "pdEstoqueAtual";
            this.pdEstoqueAtual.RightToLeft = RightToLeft.Yes;
            this.pdEstoqueAtual.Size = new Size(60, 18);
            this.pdEstoqueAtual.TabIndex = 282;
            this.btConsultaProduto.BackgroundImageLayout = ImageLayout.Stretch;
            this.btConsultaProduto.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btConsultaProduto.Image = global::My.Resources.Resources.zoom;
            this.btConsultaProduto.Location = new Point(51, 32);
            this.btConsultaProduto.Name = "btConsultaProduto";
            this.btConsultaProduto.Click += new System.EventHandler(this.btConsultaProduto_Click);
            this.btConsultaProduto.RightToLeft = RightToLeft.Yes;
            this.btConsultaProduto.Size = new Size(31, 21);
            this.btConsultaProduto.TabIndex = 215;
            this.btConsultaProduto.TextAlign = ContentAlignment.MiddleRight;
            this.btConsultaProduto.TextImageRelation = TextImageRelation.ImageBeforeText;
            this.btConsultaProduto.UseVisualStyleBackColor = true;
            this.pdDescProduto.AcceptsReturn = true;
            this.pdDescProduto.BorderStyle = BorderStyle.FixedSingle;
            this.pdDescProduto.CharacterCasing = CharacterCasing.Upper;
            this.pdDescProduto.Location = new Point(216, 34);
            this.pdDescProduto.MaxLength = 200;
            this.pdDescProduto.Name = "pdDescProduto";
            this.pdDescProduto.Size = new Size(334, 18);
            this.pdDescProduto.TabIndex = 233;
            this.pdDescProduto.Tag = null;
            this.pdDescProduto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdDescProduto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdValorItem.BackColor = Color.WhiteSmoke;
            this.pdValorItem.BorderStyle = BorderStyle.FixedSingle;
            this.pdValorItem.Location = new Point(757, 34);
            this.pdValorItem.Name = "pdValorItem";
            this.pdValorItem.RightToLeft = RightToLeft.Yes;
            this.pdValorItem.Size = new Size(58, 18);
            this.pdValorItem.TabIndex = 281;
            this.pdUnidade.BackColor = Color.WhiteSmoke;
            this.pdUnidade.BorderStyle = BorderStyle.FixedSingle;
            this.pdUnidade.Location = new Point(552, 34);
            this.pdUnidade.Name = "pdUnidade";
            this.pdUnidade.RightToLeft = RightToLeft.Yes;
            this.pdUnidade.Size = new Size(30, 18);
            this.pdUnidade.TabIndex = 280;
            this.label9.Anchor = AnchorStyles.None;
            this.label9.AutoSize = true;
            this.label9.Location = new Point(815, 17);
            this.label9.Name = "label9";
            this.label9.Size = new Size(43, 13);
            this.label9.TabIndex = 249;
            this.label9.Text = "% Desc";
            this.pdDescontoItem.AcceptsReturn = true;
            this.pdDescontoItem.BorderStyle = BorderStyle.FixedSingle;
            this.pdDescontoItem.CharacterCasing = CharacterCasing.Upper;
            this.pdDescontoItem.Location = new Point(817, 34);
            this.pdDescontoItem.MaxLength = 15;
            this.pdDescontoItem.Name = "pdDescontoItem";
            this.pdDescontoItem.Validating += new System.ComponentModel.CancelEventHandler(this.pdDescontoItem_Validating);
            this.pdDescontoItem.Size = new Size(53, 18);
            this.pdDescontoItem.TabIndex = 240;
            this.pdDescontoItem.Tag = null;
            this.pdDescontoItem.TextAlign = HorizontalAlignment.Right;
            this.pdDescontoItem.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdDescontoItem.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.btAddProduto.Image = global::My.Resources.Resources.add_small;
            this.btAddProduto.Location = new Point(1091, 31);
            this.btAddProduto.Name = "btAddProduto";
            this.btAddProduto.Click += new System.EventHandler(this.btAddProduto_Click);
            this.btAddProduto.Size = new Size(34, 23);
            this.btAddProduto.TabIndex = 245;
            this.btAddProduto.UseVisualStyleBackColor = true;
            this.LblValorItem.Anchor = AnchorStyles.None;
            this.LblValorItem.AutoSize = true;
            this.LblValorItem.Location = new Point(760, 17);
            this.LblValorItem.Name = "LblValorItem";
            this.LblValorItem.Size = new Size(53, 13);
            this.LblValorItem.TabIndex = 242;
            this.LblValorItem.Text = "Valor item";
            this.label2.Anchor = AnchorStyles.None;
            this.label2.AutoSize = true;
            this.label2.Location = new Point(697, 17);
            this.label2.Name = "label2";
            this.label2.Size = new Size(60, 13);
            this.label2.TabIndex = 240;
            this.label2.Text = "Preço Unit.";
            this.pdPrecoUnitario.AcceptsReturn = true;
            this.pdPrecoUnitario.BorderStyle = BorderStyle.FixedSingle;
            this.pdPrecoUnitario.CharacterCasing = CharacterCasing.Upper;
            this.pdPrecoUnitario.Location = new Point(698, 34);
            this.pdPrecoUnitario.MaxLength = 15;
            this.pdPrecoUnitario.Name = "pdPrecoUnitario";
            this.pdPrecoUnitario.Validating += new System.ComponentModel.CancelEventHandler(this.pdPrecoUnitario_Validating);
            this.pdPrecoUnitario.Size = new Size(57, 18);
            this.pdPrecoUnitario.TabIndex = 239;
            this.pdPrecoUnitario.Tag = null;
            this.pdPrecoUnitario.TextAlign = HorizontalAlignment.Right;
            this.pdPrecoUnitario.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdPrecoUnitario.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.LblQtde.Anchor = AnchorStyles.None;
            this.LblQtde.AutoSize = true;
            this.LblQtde.Location = new Point(655, 17);
            this.LblQtde.Name = "LblQtde";
            this.LblQtde.Size = new Size(30, 13);
            this.LblQtde.TabIndex = 238;
            this.LblQtde.Text = "Qtde";
            this.pdQtde.AcceptsReturn = true;
            this.pdQtde.BorderStyle = BorderStyle.FixedSingle;
            this.pdQtde.CharacterCasing = CharacterCasing.Upper;
            this.pdQtde.Location = new Point(646, 34);
            this.pdQtde.MaxLength = 15;
            this.pdQtde.Name = "pdQtde";
            this.pdQtde.Validating += new System.ComponentModel.CancelEventHandler(this.pdQtde_Validating);
            this.pdQtde.Size = new Size(50, 18);
            this.pdQtde.TabIndex = 235;
            this.pdQtde.Tag = null;
            this.pdQtde.TextAlign = HorizontalAlignment.Right;
            this.pdQtde.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdQtde.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.LblUnidade.Anchor = AnchorStyles.None;
            this.LblUnidade.AutoSize = true;
            this.LblUnidade.Location = new Point(556, 17);
            this.LblUnidade.Name = "LblUnidade";
            this.LblUnidade.Size = new Size(23, 13);
            this.LblUnidade.TabIndex = 236;
            this.LblUnidade.Text = "UN";
            this.pdProduto.AcceptsReturn = true;
            this.pdProduto.BorderStyle = BorderStyle.FixedSingle;
            this.pdProduto.CharacterCasing = CharacterCasing.Upper;
            this.pdProduto.Location = new Point(84, 34);
            this.pdProduto.MaxLength = 20;
            this.pdProduto.Name = "pdProduto";
            this.pdProduto.Validating += new System.ComponentModel.CancelEventHandler(this.pdProduto_Validating);
            this.pdProduto.KeyDown += new KeyEventHandler(this.pdProduto_KeyDown);
            this.pdProduto.Size = new Size(129, 18);
            this.pdProduto.TabIndex = 232;
            this.pdProduto.Tag = null;
            this.pdProduto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdProduto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.LblClassifFiscal.Anchor = AnchorStyles.None;
            this.LblClassifFiscal.AutoSize = true;
            this.LblClassifFiscal.Location = new Point(127, 17);
            this.LblClassifFiscal.Name = "LblClassifFiscal";
            this.LblClassifFiscal.Size = new Size(44, 13);
            this.LblClassifFiscal.TabIndex = 233;
            this.LblClassifFiscal.Text = "Produto";
            this.gpCliente.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.gpCliente.Controls.Add(this.btClientePadrao);
            this.gpCliente.Controls.Add(this.btnICli);
            this.gpCliente.Controls.Add(this.btnLCli);
            this.gpCliente.Controls.Add(this.pdComplemento);
            this.gpCliente.Controls.Add(this.label13);
            this.gpCliente.Controls.Add(this.TxtPedidoGravar);
            this.gpCliente.Controls.Add(this.label4);
            this.gpCliente.Controls.Add(this.btConsultarCliente);
            this.gpCliente.Controls.Add(this.pdCodigoCliente);
            this.gpCliente.Controls.Add(this.label3);
            this.gpCliente.Controls.Add(this.pdDDDFone);
            this.gpCliente.Controls.Add(this.pdFone);
            this.gpCliente.Controls.Add(this.LblTelefone);
            this.gpCliente.Controls.Add(this.LblInscEstadual);
            this.gpCliente.Controls.Add(this.pdEndereco);
            this.gpCliente.Controls.Add(this.pdInscEstadual);
            this.gpCliente.Controls.Add(this.LblEmail);
            this.gpCliente.Controls.Add(this.LblEndereco);
            this.gpCliente.Controls.Add(this.pdNumeroEndereco);
            this.gpCliente.Controls.Add(this.pdEmail);
            this.gpCliente.Controls.Add(this.LblNumero);
            this.gpCliente.Controls.Add(this.pdBairro);
            this.gpCliente.Controls.Add(this.LblBairro);
            this.gpCliente.Controls.Add(this.CbCidade);
            this.gpCliente.Controls.Add(this.LblCidade);
            this.gpCliente.Controls.Add(this.pdCEP);
            this.gpCliente.Controls.Add(this.LblCep);
            this.gpCliente.Controls.Add(this.LblNome);
            this.gpCliente.Controls.Add(this.pdNomeCliente);
            this.gpCliente.Controls.Add(this.pdCPFCNPJ);
            this.gpCliente.Controls.Add(this.LblCPFCnpj);
            this.gpCliente.Location = new Point(3, 56);
            this.gpCliente.Name = "gpCliente";
            this.gpCliente.Size = new Size(994, 212);
            this.gpCliente.TabIndex = 210;
            this.gpCliente.TabStop = false;
            this.gpCliente.Text = "Informações do cliente";
            this.btClientePadrao.Location = new Point(327, 14);
            this.btClientePadrao.Name = "btClientePadrao";
            this.btClientePadrao.Click += new System.EventHandler(this.btClientePadrao_Click);
            this.btClientePadrao.Size = new Size(104, 21);
            this.btClientePadrao.TabIndex = 290;
            this.btClientePadrao.Text = "Cliente Padrão";
            this.btClientePadrao.UseVisualStyleBackColor = true;
            this.btnICli.Location = new Point(270, 14);
            this.btnICli.Name = "btnICli";
            this.btnICli.Click += new System.EventHandler(this.btnICli_Click);
            this.btnICli.Size = new Size(23, 21);
            this.btnICli.TabIndex = 287;
            this.btnICli.Text = "=";
            this.btnICli.UseVisualStyleBackColor = true;
            this.btnLCli.Location = new Point(246, 14);
            this.btnLCli.Name = "btnLCli";
            this.btnLCli.Click += new System.EventHandler(this.btnLCli_Click);
            this.btnLCli.Size = new Size(23, 21);
            this.btnLCli.TabIndex = 286;
            this.btnLCli.Text = "%";
            this.btnLCli.UseVisualStyleBackColor = true;
            this.pdComplemento.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.pdComplemento.BorderStyle = BorderStyle.FixedSingle;
            this.pdComplemento.CharacterCasing = CharacterCasing.Upper;
            this.pdComplemento.Location = new Point(532, 79);
            this.pdComplemento.MaxLength = 100;
            this.pdComplemento.Name = "pdComplemento";
            this.pdComplemento.Size = new Size(450, 18);
            this.pdComplemento.TabIndex = 284;
            this.pdComplemento.Tag = null;
            this.pdComplemento.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdComplemento.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.label13.AutoSize = true;
            this.label13.ForeColor = Color.Red;
            this.label13.Location = new Point(455, 80);
            this.label13.Name = "label13";
            this.label13.Size = new Size(71, 13);
            this.label13.TabIndex = 285;
            this.label13.Text = "Complemento";
            this.TxtPedidoGravar.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.TxtPedidoGravar.BackColor = Color.WhiteSmoke;
            this.TxtPedidoGravar.BorderStyle = BorderStyle.FixedSingle;
            this.TxtPedidoGravar.Location = new Point(742, 144);
            this.TxtPedidoGravar.Name = "TxtPedidoGravar";
            this.TxtPedidoGravar.RightToLeft = RightToLeft.Yes;
            this.TxtPedidoGravar.Size = new Size(102, 18);
            this.TxtPedidoGravar.TabIndex = 283;
            this.label4.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.label4.AutoSize = true;
            this.label4.ForeColor = Color.Black;
            this.label4.Location = new Point(704, 147);
            this.label4.Name = "label4";
            this.label4.Size = new Size(40, 13);
            this.label4.TabIndex = 282;
            this.label4.Text = "Pedido";
            this.btConsultarCliente.BackgroundImageLayout = ImageLayout.Stretch;
            this.btConsultarCliente.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btConsultarCliente.Image = global::My.Resources.Resources.zoom;
            this.btConsultarCliente.Location = new Point(213, 14);
            this.btConsultarCliente.Name = "btConsultarCliente";
            this.btConsultarCliente.Click += new System.EventHandler(this.btConsultarCliente_Click);
            this.btConsultarCliente.RightToLeft = RightToLeft.Yes;
            this.btConsultarCliente.Size = new Size(31, 21);
            this.btConsultarCliente.TabIndex = 201;
            this.btConsultarCliente.TextAlign = ContentAlignment.MiddleRight;
            this.btConsultarCliente.TextImageRelation = TextImageRelation.ImageBeforeText;
            this.btConsultarCliente.UseVisualStyleBackColor = true;
            this.pdCodigoCliente.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdCodigoCliente.BackColor = Color.WhiteSmoke;
            this.pdCodigoCliente.BorderStyle = BorderStyle.FixedSingle;
            this.pdCodigoCliente.Location = new Point(925, 144);
            this.pdCodigoCliente.Name = "pdCodigoCliente";
            this.pdCodigoCliente.RightToLeft = RightToLeft.Yes;
            this.pdCodigoCliente.Size = new Size(57, 18);
            this.pdCodigoCliente.TabIndex = 279;
            this.label3.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.label3.AutoSize = true;
            this.label3.ForeColor = Color.Black;
            this.label3.Location = new Point(848, 146);
            this.label3.Name = "label3";
            this.label3.Size = new Size(74, 13);
            this.label3.TabIndex = 222;
            this.label3.Text = "Código cliente";
            this.pdDDDFone.BorderStyle = BorderStyle.FixedSingle;
            this.pdDDDFone.CharacterCasing = CharacterCasing.Upper;
            this.pdDDDFone.Location = new Point(74, 142);
            this.pdDDDFone.MaxLength = 4;
            this.pdDDDFone.Name = "pdDDDFone";
            this.pdDDDFone.Size = new Size(29, 18);
            this.pdDDDFone.TabIndex = 211;
            this.pdDDDFone.Tag = null;
            this.pdDDDFone.TextAlign = HorizontalAlignment.Right;
            this.pdDDDFone.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdDDDFone.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdFone.AcceptsReturn = true;
            this.pdFone.BorderStyle = BorderStyle.FixedSingle;
            this.pdFone.CharacterCasing = CharacterCasing.Upper;
            this.pdFone.Location = new Point(105, 142);
            this.pdFone.MaxLength = 15;
            this.pdFone.Name = "pdFone";
            this.pdFone.Size = new Size(91, 18);
            this.pdFone.TabIndex = 212;
            this.pdFone.Tag = null;
            this.pdFone.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdFone.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.LblTelefone.AutoSize = true;
            this.LblTelefone.ForeColor = Color.Red;
            this.LblTelefone.Location = new Point(22, 144);
            this.LblTelefone.Name = "LblTelefone";
            this.LblTelefone.Size = new Size(49, 13);
            this.LblTelefone.TabIndex = 220;
            this.LblTelefone.Text = "Telefone";
            this.LblInscEstadual.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.LblInscEstadual.AutoSize = true;
            this.LblInscEstadual.ForeColor = Color.Red;
            this.LblInscEstadual.Location = new Point(800, 17);
            this.LblInscEstadual.Name = "LblInscEstadual";
            this.LblInscEstadual.Size = new Size(74, 13);
            this.LblInscEstadual.TabIndex = 214;
            this.LblInscEstadual.Text = "Insc. Estadual";
            this.pdEndereco.AcceptsReturn = true;
            this.pdEndereco.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.pdEndereco.BorderStyle = BorderStyle.FixedSingle;
            this.pdEndereco.CharacterCasing = CharacterCasing.Upper;
            this.pdEndereco.Location = new Point(74, 58);
            this.pdEndereco.MaxLength = 50;
            this.pdEndereco.Name = "pdEndereco";
            this.pdEndereco.Size = new Size(907, 18);
            this.pdEndereco.TabIndex = 205;
            this.pdEndereco.Tag = null;
            this.pdEndereco.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdEndereco.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdInscEstadual.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdInscEstadual.BorderStyle = BorderStyle.FixedSingle;
            this.pdInscEstadual.CharacterCasing = CharacterCasing.Upper;
            this.pdInscEstadual.Location = new Point(877, 15);
            this.pdInscEstadual.MaxLength = 20;
            this.pdInscEstadual.Name = "pdInscEstadual";
            this.pdInscEstadual.Size = new Size(105, 18);
            this.pdInscEstadual.TabIndex = 203;
            this.pdInscEstadual.Tag = null;
            this.pdInscEstadual.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdInscEstadual.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.LblEmail.AutoSize = true;
            this.LblEmail.Location = new Point(36, 123);
            this.LblEmail.Name = "LblEmail";
            this.LblEmail.Size = new Size(35, 13);
            this.LblEmail.TabIndex = 215;
            this.LblEmail.Text = "E-mail";
            this.LblEndereco.AutoSize = true;
            this.LblEndereco.ForeColor = Color.Red;
            this.LblEndereco.Location = new Point(18, 60);
            this.LblEndereco.Name = "LblEndereco";
            this.LblEndereco.Size = new Size(53, 13);
            this.LblEndereco.TabIndex = 213;
            this.LblEndereco.Text = "Endereço";
            this.pdNumeroEndereco.BorderStyle = BorderStyle.FixedSingle;
            this.pdNumeroEndereco.CharacterCasing = CharacterCasing.Upper;
            this.pdNumeroEndereco.Location = new Point(74, 79);
            this.pdNumeroEndereco.MaxLength = 6;
            this.pdNumeroEndereco.Name = "pdNumeroEndereco";
            this.pdNumeroEndereco.KeyPress += new KeyPressEventHandler(this.pdNumeroEndereco_KeyPress);
            this.pdNumeroEndereco.RightToLeft = RightToLeft.Yes;
            this.pdNumeroEndereco.Size = new Size(60, 18);
            this.pdNumeroEndereco.TabIndex = 206;
            this.pdNumeroEndereco.Tag = null;
            this.pdNumeroEndereco.TextAlign = HorizontalAlignment.Right;
            this.pdNumeroEndereco.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdNumeroEndereco.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdEmail.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.pdEmail.BorderStyle = BorderStyle.FixedSingle;
            this.pdEmail.Location = new Point(74, 121);
            this.pdEmail.MaxLength = 200;
            this.pdEmail.Name = "pdEmail";
            this.pdEmail.NullText = "\"\"";
            this.pdEmail.NumericInputKeys = ((C1.Win.C1Input.NumericInputKeyFlags)(255));
            this.pdEmail.Size = new Size(908, 18);
            this.pdEmail.TabIndex = 210;
            this.pdEmail.Tag = null;
            this.pdEmail.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdEmail.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.LblNumero.AutoSize = true;
            this.LblNumero.ForeColor = Color.Red;
            this.LblNumero.Location = new Point(28, 80);
            this.LblNumero.Name = "LblNumero";
            this.LblNumero.Size = new Size(44, 13);
            this.LblNumero.TabIndex = 214;
            this.LblNumero.Text = "Número";
            this.pdBairro.BorderStyle = BorderStyle.FixedSingle;
            this.pdBairro.CharacterCasing = CharacterCasing.Upper;
            this.pdBairro.Location = new Point(180, 79);
            this.pdBairro.MaxLength = 50;
            this.pdBairro.Name = "pdBairro";
            this.pdBairro.Size = new Size(271, 18);
            this.pdBairro.TabIndex = 207;
            this.pdBairro.Tag = null;
            this.pdBairro.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdBairro.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.LblBairro.AutoSize = true;
            this.LblBairro.ForeColor = Color.Red;
            this.LblBairro.Location = new Point(143, 80);
            this.LblBairro.Name = "LblBairro";
            this.LblBairro.Size = new Size(34, 13);
            this.LblBairro.TabIndex = 215;
            this.LblBairro.Text = "Bairro";
            this.CbCidade.AddItemSeparator = ';';
            this.CbCidade.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.CbCidade.AutoSize = false;
            this.CbCidade.Caption = "";
            this.CbCidade.CaptionHeight = 14;
            this.CbCidade.CharacterCasing = CharacterCasing.Normal;
            this.CbCidade.ColumnCaptionHeight = 14;
            this.CbCidade.ColumnFooterHeight = 14;
            this.CbCidade.ContentHeight = 12;
            this.CbCidade.DeadAreaBackColor = Color.Empty;
            this.CbCidade.EditorBackColor = SystemColors.Window;
            this.CbCidade.EditorFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.CbCidade.EditorForeColor = SystemColors.WindowText;
            this.CbCidade.EditorHeight = 12;
            this.CbCidade.ItemHeight = 15;
            this.CbCidade.Location = new Point(74, 100);
            this.CbCidade.MatchEntryTimeout = ((long)(2000));
            this.CbCidade.MaxDropDownItems = ((short)(5));
            this.CbCidade.MaxLength = 32767;
            this.CbCidade.MouseCursor = Cursors.Default;
            this.CbCidade.Name = "CbCidade";
            this.CbCidade.RowDivider.Color = Color.DarkGray;
            this.CbCidade.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.CbCidade.RowSubDividerColor = Color.DarkGray;
            this.CbCidade.Size = new Size(794, 18);
            this.CbCidade.TabIndex = 208;
            this.CbCidade.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.LblCidade.AutoSize = true;
            this.LblCidade.ForeColor = Color.Red;
            this.LblCidade.Location = new Point(31, 102);
            this.LblCidade.Name = "LblCidade";
            this.LblCidade.Size = new Size(40, 13);
            this.LblCidade.TabIndex = 217;
            this.LblCidade.Text = "Cidade";
            this.pdCEP.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdCEP.BorderStyle = BorderStyle.FixedSingle;
            this.pdCEP.CharacterCasing = CharacterCasing.Upper;
            this.pdCEP.Location = new Point(905, 100);
            this.pdCEP.MaxLength = 9;
            this.pdCEP.Name = "pdCEP";
            this.pdCEP.Size = new Size(77, 18);
            this.pdCEP.TabIndex = 209;
            this.pdCEP.Tag = null;
            this.pdCEP.TextAlign = HorizontalAlignment.Right;
            this.pdCEP.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdCEP.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.LblCep.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.LblCep.AutoSize = true;
            this.LblCep.ForeColor = Color.Red;
            this.LblCep.Location = new Point(875, 103);
            this.LblCep.Name = "LblCep";
            this.LblCep.Size = new Size(26, 13);
            this.LblCep.TabIndex = 216;
            this.LblCep.Text = "Cep";
            this.LblNome.AutoSize = true;
            this.LblNome.ForeColor = Color.Red;
            this.LblNome.Location = new Point(35, 39);
            this.LblNome.Name = "LblNome";
            this.LblNome.Size = new Size(35, 13);
            this.LblNome.TabIndex = 207;
            this.LblNome.Text = "Nome";
            this.pdNomeCliente.BorderStyle = BorderStyle.FixedSingle;
            this.pdNomeCliente.CharacterCasing = CharacterCasing.Upper;
            this.pdNomeCliente.Location = new Point(74, 37);
            this.pdNomeCliente.MaxLength = 200;
            this.pdNomeCliente.Name = "pdNomeCliente";
            this.pdNomeCliente.Size = new Size(452, 18);
            this.pdNomeCliente.TabIndex = 204;
            this.pdNomeCliente.Tag = null;
            this.pdNomeCliente.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdNomeCliente.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdCPFCNPJ.BorderStyle = BorderStyle.FixedSingle;
            this.pdCPFCNPJ.CharacterCasing = CharacterCasing.Upper;
            this.pdCPFCNPJ.Location = new Point(74, 16);
            this.pdCPFCNPJ.MaxLength = 14;
            this.pdCPFCNPJ.Name = "pdCPFCNPJ";
            this.pdCPFCNPJ.Validating += new System.ComponentModel.CancelEventHandler(this.pdCPFCNPJ_Validating);
            this.pdCPFCNPJ.KeyPress += new KeyPressEventHandler(this.pdCPFCNPJ_KeyPress);
            this.pdCPFCNPJ.Size = new Size(137, 18);
            this.pdCPFCNPJ.TabIndex = 202;
            this.pdCPFCNPJ.Tag = null;
            this.pdCPFCNPJ.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdCPFCNPJ.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.LblCPFCnpj.AutoSize = true;
            this.LblCPFCnpj.ForeColor = Color.Red;
            this.LblCPFCnpj.Location = new Point(11, 18);
            this.LblCPFCnpj.Name = "LblCPFCnpj";
            this.LblCPFCnpj.Size = new Size(59, 13);
            this.LblCPFCnpj.TabIndex = 205;
            this.LblCPFCnpj.Text = "CPF/CNPJ";
            this.gpFatura.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.gpFatura.Controls.Add(this.btRepres);
            this.gpFatura.Controls.Add(this.label15);
            this.gpFatura.Controls.Add(this.pdPrazos);
            this.gpFatura.Controls.Add(this.cbTabelaPreco);
            this.gpFatura.Controls.Add(this.pdVencto);
            this.gpFatura.Controls.Add(this.label12);
            this.gpFatura.Controls.Add(this.label11);
            this.gpFatura.Controls.Add(this.pdParcelas);
            this.gpFatura.Controls.Add(this.label1);
            this.gpFatura.Controls.Add(this.cbFormaPagto);
            this.gpFatura.Controls.Add(this.LblRepresentante);
            this.gpFatura.Controls.Add(this.cbRepres);
            this.gpFatura.Controls.Add(this.cbFaturar);
            this.gpFatura.Controls.Add(this.LblFaturar);
            this.gpFatura.Controls.Add(this.LblTabelaPreco);
            this.gpFatura.Location = new Point(1004, 56);
            this.gpFatura.Name = "gpFatura";
            this.gpFatura.Size = new Size(376, 212);
            this.gpFatura.TabIndex = 214;
            this.gpFatura.TabStop = false;
            this.gpFatura.Text = "Faturamento";
            this.btRepres.BackgroundImageLayout = ImageLayout.Stretch;
            this.btRepres.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btRepres.Image = global::My.Resources.Resources.zoom;
            this.btRepres.Location = new Point(164, 13);
            this.btRepres.Name = "btRepres";
            this.btRepres.Click += new System.EventHandler(this.btRepres_Click);
            this.btRepres.RightToLeft = RightToLeft.Yes;
            this.btRepres.Size = new Size(31, 21);
            this.btRepres.TabIndex = 291;
            this.btRepres.TextAlign = ContentAlignment.MiddleRight;
            this.btRepres.TextImageRelation = TextImageRelation.ImageBeforeText;
            this.btRepres.UseVisualStyleBackColor = true;
            this.label15.AutoSize = true;
            this.label15.Location = new Point(11, 127);
            this.label15.Name = "label15";
            this.label15.Size = new Size(39, 13);
            this.label15.TabIndex = 287;
            this.label15.Text = "Prazos";
            this.pdPrazos.AcceptsReturn = true;
            this.pdPrazos.BorderStyle = BorderStyle.FixedSingle;
            this.pdPrazos.CharacterCasing = CharacterCasing.Upper;
            this.pdPrazos.Location = new Point(10, 142);
            this.pdPrazos.MaxLength = 200;
            this.pdPrazos.Name = "pdPrazos";
            this.pdPrazos.Size = new Size(185, 18);
            this.pdPrazos.TabIndex = 286;
            this.pdPrazos.Tag = null;
            this.pdPrazos.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdPrazos.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.cbTabelaPreco.AddItemSeparator = ';';
            this.cbTabelaPreco.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.cbTabelaPreco.AutoSize = false;
            this.cbTabelaPreco.Caption = "";
            this.cbTabelaPreco.CaptionHeight = 14;
            this.cbTabelaPreco.CharacterCasing = CharacterCasing.Normal;
            this.cbTabelaPreco.ColumnCaptionHeight = 14;
            this.cbTabelaPreco.ColumnFooterHeight = 14;
            this.cbTabelaPreco.ContentHeight = 12;
            this.cbTabelaPreco.DeadAreaBackColor = Color.Empty;
            this.cbTabelaPreco.EditorBackColor = SystemColors.Window;
            this.cbTabelaPreco.EditorFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.cbTabelaPreco.EditorForeColor = SystemColors.WindowText;
            this.cbTabelaPreco.EditorHeight = 12;
            this.cbTabelaPreco.ItemHeight = 15;
            this.cbTabelaPreco.Location = new Point(90, 165);
            this.cbTabelaPreco.MatchEntryTimeout = ((long)(2000));
            this.cbTabelaPreco.MaxDropDownItems = ((short)(5));
            this.cbTabelaPreco.MaxLength = 32767;
            this.cbTabelaPreco.MouseCursor = Cursors.Default;
            this.cbTabelaPreco.Name = "cbTabelaPreco";
            this.cbTabelaPreco.Validated += new System.EventHandler(this.cbTabelaPreco_Validated);
            this.cbTabelaPreco.RowDivider.Color = Color.DarkGray;
            this.cbTabelaPreco.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbTabelaPreco.RowSubDividerColor = Color.DarkGray;
            this.cbTabelaPreco.Size = new Size(106, 18);
            this.cbTabelaPreco.TabIndex = 10;
            this.cbTabelaPreco.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.pdVencto.Format = DateTimePickerFormat.Short;
            this.pdVencto.Location = new Point(256, 104);
            this.pdVencto.Name = "pdVencto";
            this.pdVencto.Size = new Size(96, 20);
            this.pdVencto.TabIndex = 6;
            this.label12.AutoSize = true;
            this.label12.Location = new Point(254, 90);
            this.label12.Name = "label12";
            this.label12.Size = new Size(81, 13);
            this.label12.TabIndex = 276;
            this.label12.Text = "Vencto 1ª parc.";
            this.label11.AutoSize = true;
            this.label11.Location = new Point(196, 90);
            this.label11.Name = "label11";
            this.label11.Size = new Size(48, 13);
            this.label11.TabIndex = 275;
            this.label11.Text = "Parcelas";
            this.pdParcelas.BorderStyle = BorderStyle.FixedSingle;
            this.pdParcelas.CharacterCasing = CharacterCasing.Upper;
            this.pdParcelas.Location = new Point(200, 106);
            this.pdParcelas.MaxLength = 15;
            this.pdParcelas.Name = "pdParcelas";
            this.pdParcelas.Size = new Size(51, 18);
            this.pdParcelas.TabIndex = 5;
            this.pdParcelas.Tag = null;
            this.pdParcelas.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdParcelas.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.label1.AutoSize = true;
            this.label1.ForeColor = Color.Red;
            this.label1.Location = new Point(10, 91);
            this.label1.Name = "label1";
            this.label1.Size = new Size(107, 13);
            this.label1.TabIndex = 273;
            this.label1.Text = "Forma de pagamento";
            this.cbFormaPagto.AddItemSeparator = ';';
            this.cbFormaPagto.AutoSize = false;
            this.cbFormaPagto.Caption = "";
            this.cbFormaPagto.CaptionHeight = 14;
            this.cbFormaPagto.CharacterCasing = CharacterCasing.Normal;
            this.cbFormaPagto.ColumnCaptionHeight = 14;
            this.cbFormaPagto.ColumnFooterHeight = 14;
            this.cbFormaPagto.ContentHeight = 12;
            this.cbFormaPagto.DeadAreaBackColor = Color.Empty;
            this.cbFormaPagto.EditorBackColor = SystemColors.Window;
            this.cbFormaPagto.EditorFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.cbFormaPagto.EditorForeColor = SystemColors.WindowText;
            this.cbFormaPagto.EditorHeight = 12;
            this.cbFormaPagto.ItemHeight = 15;
            this.cbFormaPagto.Location = new Point(10, 106);
            this.cbFormaPagto.MatchEntryTimeout = ((long)(2000));
            this.cbFormaPagto.MaxDropDownItems = ((short)(5));
            this.cbFormaPagto.MaxLength = 32767;
            this.cbFormaPagto.MouseCursor = Cursors.Default;
            this.cbFormaPagto.Name = "cbFormaPagto";
            this.cbFormaPagto.RowDivider.Color = Color.DarkGray;
            this.cbFormaPagto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbFormaPagto.RowSubDividerColor = Color.DarkGray;
            this.cbFormaPagto.Size = new Size(185, 18);
            this.cbFormaPagto.TabIndex = 4;
            this.cbFormaPagto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.LblRepresentante.AutoSize = true;
            this.LblRepresentante.ForeColor = Color.Red;
            this.LblRepresentante.Location = new Point(7, 19);
            this.LblRepresentante.Name = "LblRepresentante";
            this.LblRepresentante.Size = new Size(128, 13);
            this.LblRepresentante.TabIndex = 266;
            this.LblRepresentante.Text = "Vendedor/Representante";
            this.cbRepres.AddItemSeparator = ';';
            this.cbRepres.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.cbRepres.AutoSize = false;
            this.cbRepres.Caption = "";
            this.cbRepres.CaptionHeight = 14;
            this.cbRepres.CharacterCasing = CharacterCasing.Normal;
            this.cbRepres.ColumnCaptionHeight = 14;
            this.cbRepres.ColumnFooterHeight = 14;
            this.cbRepres.ContentHeight = 12;
            this.cbRepres.DeadAreaBackColor = Color.Empty;
            this.cbRepres.EditorBackColor = SystemColors.Window;
            this.cbRepres.EditorFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.cbRepres.EditorForeColor = SystemColors.WindowText;
            this.cbRepres.EditorHeight = 12;
            this.cbRepres.ItemHeight = 15;
            this.cbRepres.Location = new Point(10, 35);
            this.cbRepres.MatchEntryTimeout = ((long)(2000));
            this.cbRepres.MaxDropDownItems = ((short)(5));
            this.cbRepres.MaxLength = 32767;
            this.cbRepres.MouseCursor = Cursors.Default;
            this.cbRepres.Name = "cbRepres";
            this.cbRepres.RowDivider.Color = Color.DarkGray;
            this.cbRepres.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbRepres.RowSubDividerColor = Color.DarkGray;
            this.cbRepres.Size = new Size(185, 18);
            this.cbRepres.TabIndex = 1;
            this.cbRepres.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbFaturar.AddItemSeparator = ';';
            this.cbFaturar.AutoSize = false;
            this.cbFaturar.Caption = "";
            this.cbFaturar.CaptionHeight = 14;
            this.cbFaturar.CharacterCasing = CharacterCasing.Normal;
            this.cbFaturar.ColumnCaptionHeight = 14;
            this.cbFaturar.ColumnFooterHeight = 14;
            this.cbFaturar.ContentHeight = 12;
            this.cbFaturar.DeadAreaBackColor = Color.Empty;
            this.cbFaturar.EditorBackColor = SystemColors.Window;
            this.cbFaturar.EditorFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.cbFaturar.EditorForeColor = SystemColors.WindowText;
            this.cbFaturar.EditorHeight = 12;
            this.cbFaturar.ExtendRightColumn = true;
            this.cbFaturar.ItemHeight = 15;
            this.cbFaturar.Location = new Point(199, 142);
            this.cbFaturar.MatchEntryTimeout = ((long)(2000));
            this.cbFaturar.MaxDropDownItems = ((short)(5));
            this.cbFaturar.MaxLength = 32767;
            this.cbFaturar.MouseCursor = Cursors.Default;
            this.cbFaturar.Name = "cbFaturar";
            this.cbFaturar.RowDivider.Color = Color.DarkGray;
            this.cbFaturar.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbFaturar.RowSubDividerColor = Color.DarkGray;
            this.cbFaturar.Size = new Size(166, 18);
            this.cbFaturar.TabIndex = 9;
            this.cbFaturar.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.LblFaturar.AutoSize = true;
            this.LblFaturar.Location = new Point(198, 127);
            this.LblFaturar.Name = "LblFaturar";
            this.LblFaturar.Size = new Size(127, 13);
            this.LblFaturar.TabIndex = 264;
            this.LblFaturar.Text = "Nota NFe / Cupom Fiscal";
            this.LblTabelaPreco.AutoSize = true;
            this.LblTabelaPreco.ForeColor = Color.Black;
            this.LblTabelaPreco.Location = new Point(5, 167);
            this.LblTabelaPreco.Name = "LblTabelaPreco";
            this.LblTabelaPreco.Size = new Size(85, 13);
            this.LblTabelaPreco.TabIndex = 284;
            this.LblTabelaPreco.Text = "Tabela de preço";
            this.pdNumero.AcceptsReturn = true;
            this.pdNumero.BorderStyle = BorderStyle.FixedSingle;
            this.pdNumero.CharacterCasing = CharacterCasing.Upper;
            this.pdNumero.Font = new Font("Arial Rounded MT Bold", 18F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.pdNumero.Location = new Point(55, 16);
            this.pdNumero.MaxLength = 15;
            this.pdNumero.Name = "pdNumero";
            this.pdNumero.Size = new Size(119, 33);
            this.pdNumero.TabIndex = 280;
            this.pdNumero.Tag = null;
            this.pdNumero.TextAlign = HorizontalAlignment.Right;
            this.pdNumero.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdNumero.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdDescSituacao.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdDescSituacao.BackColor = Color.WhiteSmoke;
            this.pdDescSituacao.BorderStyle = BorderStyle.FixedSingle;
            this.pdDescSituacao.Location = new Point(873, 15);
            this.pdDescSituacao.Name = "pdDescSituacao";
            this.pdDescSituacao.Size = new Size(124, 18);
            this.pdDescSituacao.TabIndex = 278;
            this.LblPedido.AutoSize = true;
            this.LblPedido.Font = new Font("Arial Rounded MT Bold", 9F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.LblPedido.Location = new Point(1, 25);
            this.LblPedido.Name = "LblPedido";
            this.LblPedido.Size = new Size(48, 14);
            this.LblPedido.TabIndex = 204;
            this.LblPedido.Text = "Pedido";
            this.pdEmissao.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdEmissao.Format = DateTimePickerFormat.Short;
            this.pdEmissao.Location = new Point(1254, 12);
            this.pdEmissao.Name = "pdEmissao";
            this.pdEmissao.Size = new Size(124, 20);
            this.pdEmissao.TabIndex = 264;
            this.gpTipoPedido.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.gpTipoPedido.Controls.Add(this.RBFidelidade);
            this.gpTipoPedido.Controls.Add(this.RBOrcamento);
            this.gpTipoPedido.Controls.Add(this.RBBonificado);
            this.gpTipoPedido.Controls.Add(this.RBVenda);
            this.gpTipoPedido.Location = new Point(327, 11);
            this.gpTipoPedido.Name = "gpTipoPedido";
            this.gpTipoPedido.Size = new Size(486, 42);
            this.gpTipoPedido.TabIndex = 209;
            this.gpTipoPedido.TabStop = false;
            this.gpTipoPedido.Text = "Tipo de pedido";
            this.RBFidelidade.AutoSize = true;
            this.RBFidelidade.Location = new Point(306, 18);
            this.RBFidelidade.Name = "RBFidelidade";
            this.RBFidelidade.Size = new Size(109, 17);
            this.RBFidelidade.TabIndex = 4;
            this.RBFidelidade.TabStop = true;
            this.RBFidelidade.Text = "Pontos Fidelidade";
            this.RBFidelidade.UseVisualStyleBackColor = true;
            this.RBOrcamento.AutoSize = true;
            this.RBOrcamento.Location = new Point(229, 18);
            this.RBOrcamento.Name = "RBOrcamento";
            this.RBOrcamento.CheckedChanged += new System.EventHandler(this.RBVenda_CheckedChanged);
            this.RBOrcamento.Size = new Size(77, 17);
            this.RBOrcamento.TabIndex = 3;
            this.RBOrcamento.TabStop = true;
            this.RBOrcamento.Text = "Orçamento";
            this.RBOrcamento.UseVisualStyleBackColor = true;
            this.RBBonificado.AutoSize = true;
            this.RBBonificado.Location = new Point(67, 18);
            this.RBBonificado.Name = "RBBonificado";
            this.RBBonificado.Size = new Size(75, 17);
            this.RBBonificado.TabIndex = 1;
            this.RBBonificado.TabStop = true;
            this.RBBonificado.Text = "Bonificado";
            this.RBBonificado.UseVisualStyleBackColor = true;
            this.RBVenda.AutoSize = true;
            this.RBVenda.Location = new Point(10, 18);
            this.RBVenda.Name = "RBVenda";
            this.RBVenda.CheckedChanged += new System.EventHandler(this.RBVenda_CheckedChanged);
            this.RBVenda.Size = new Size(56, 17);
            this.RBVenda.TabIndex = 0;
            this.RBVenda.TabStop = true;
            this.RBVenda.Text = "Venda";
            this.RBVenda.UseVisualStyleBackColor = true;
            this.btConsultaPedido.BackgroundImageLayout = ImageLayout.Stretch;
            this.btConsultaPedido.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btConsultaPedido.Image = global::My.Resources.Resources.zoom;
            this.btConsultaPedido.Location = new Point(177, 16);
            this.btConsultaPedido.Name = "btConsultaPedido";
            this.btConsultaPedido.Click += new System.EventHandler(this.button3_Click);
            this.btConsultaPedido.RightToLeft = RightToLeft.Yes;
            this.btConsultaPedido.Size = new Size(84, 34);
            this.btConsultaPedido.TabIndex = 281;
            this.btConsultaPedido.Text = "Consultar";
            this.btConsultaPedido.TextAlign = ContentAlignment.MiddleRight;
            this.btConsultaPedido.TextImageRelation = TextImageRelation.ImageBeforeText;
            this.btConsultaPedido.UseVisualStyleBackColor = true;
            this.btImprimir.BackgroundImageLayout = ImageLayout.Stretch;
            this.btImprimir.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btImprimir.Image = global::My.Resources.Resources.printer;
            this.btImprimir.ImageAlign = ContentAlignment.MiddleLeft;
            this.btImprimir.Location = new Point(548, 3);
            this.btImprimir.Name = "btImprimir";
            this.btImprimir.Click += new System.EventHandler(this.btImprimir_Click);
            this.btImprimir.RightToLeft = RightToLeft.Yes;
            this.btImprimir.Size = new Size(104, 28);
            this.btImprimir.TabIndex = 252;
            this.btImprimir.Text = "Imprimir";
            this.btImprimir.TextAlign = ContentAlignment.MiddleRight;
            this.btImprimir.UseVisualStyleBackColor = true;
            this.btCancelar.BackgroundImageLayout = ImageLayout.Stretch;
            this.btCancelar.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btCancelar.Image = global::My.Resources.Resources.gem_remove;
            this.btCancelar.Location = new Point(330, 3);
            this.btCancelar.Name = "btCancelar";
            this.btCancelar.Click += new System.EventHandler(this.btCancelar_Click);
            this.btCancelar.RightToLeft = RightToLeft.Yes;
            this.btCancelar.Size = new Size(104, 62);
            this.btCancelar.TabIndex = 251;
            this.btCancelar.Text = "Cancelar";
            this.btCancelar.TextAlign = ContentAlignment.BottomCenter;
            this.btCancelar.UseVisualStyleBackColor = true;
            this.btNovoPedido.BackgroundImageLayout = ImageLayout.Stretch;
            this.btNovoPedido.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btNovoPedido.Image = global::My.Resources.Resources.@add;
            this.btNovoPedido.Location = new Point(3, 3);
            this.btNovoPedido.Name = "btNovoPedido";
            this.btNovoPedido.Click += new System.EventHandler(this.btNovoPedido_Click);
            this.btNovoPedido.RightToLeft = RightToLeft.Yes;
            this.btNovoPedido.Size = new Size(104, 62);
            this.btNovoPedido.TabIndex = 250;
            this.btNovoPedido.Text = "Novo Pedido";
            this.btNovoPedido.TextAlign = ContentAlignment.BottomCenter;
            this.btNovoPedido.UseVisualStyleBackColor = true;
            this.btGravar.BackgroundImageLayout = ImageLayout.Stretch;
            this.btGravar.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btGravar.Image = global::My.Resources.Resources.gem_okay;
            this.btGravar.Location = new Point(112, 3);
            this.btGravar.Name = "btGravar";
            this.btGravar.Click += new System.EventHandler(this.btGravar_Click);
            this.btGravar.RightToLeft = RightToLeft.Yes;
            this.btGravar.Size = new Size(104, 62);
            this.btGravar.TabIndex = 248;
            this.btGravar.Text = "Gravar";
            this.btGravar.TextAlign = ContentAlignment.BottomCenter;
            this.btGravar.UseVisualStyleBackColor = true;
            this.c1PainelAplicacao.Dock = DockStyle.Top;
            this.c1PainelAplicacao.Font = new Font("Tahoma", 8.25F);
            this.c1PainelAplicacao.Location = new Point(0, 0);
            this.c1PainelAplicacao.Name = "c1PainelAplicacao";
            this.c1PainelAplicacao.Size = new Size(1382, 71);
            this.c1PainelAplicacao.TabIndex = 249;
            this.c1PainelAplicacao.VisualStyle = C1.Win.C1InputPanel.VisualStyle.System;
            this.painelCabecalho.Size = new Size(1382, 392);
            this.gpProdutos.Size = new Size(1374, 110);
            this.label10.AutoSize = true;
            this.label10.Location = new Point(1000, 16);
            this.label10.Name = "label10";
            this.label10.Text = "Mesa";
            this.lbMesa.BorderStyle = BorderStyle.Fixed3D;
            this.lbMesa.Location = new Point(1074, 12);
            this.lbMesa.Name = "lbMesa";
            this.lbMesa.Size = new Size(124, 20);
            this.lbMesa.Text = "";
            this.painelCabecalho.Controls.Add(this.label10);
            this.painelCabecalho.Controls.Add(this.lbMesa);
            this.btUltimasCompras.Location = new Point(435, 14);
            this.btUltimasCompras.Name = "btUltimasCompras";
            this.btUltimasCompras.Click += new System.EventHandler(this.btUltimasCompras_Click);
            this.btUltimasCompras.Size = new Size(110, 21);
            this.btUltimasCompras.Text = "Últimas Compras";
            this.gpCliente.Controls.Add(this.btUltimasCompras);
            this.btImprAuxiliar.Location = new Point(768, 3);
            this.btImprAuxiliar.Name = "btImprAuxiliar";
            this.btImprAuxiliar.Click += new System.EventHandler(this.btImprAuxiliar_Click);
            this.btImprAuxiliar.Size = new Size(125, 28);
            this.btImprAuxiliar.Text = "Impressão Auxiliar";
            this.label16.AutoSize = true;
            this.label16.Location = new Point(20, 64);
            this.label16.Name = "label16";
            this.label16.Text = "Observação";
            this.pdObsProduto.Location = new Point(84, 61);
            this.pdObsProduto.Name = "pdObsProduto";
            this.pdObsProduto.Size = new Size(466, 18);
            this.cbObs.Location = new Point(556, 60);
            this.cbObs.Name = "cbObs";
            this.cbObs.Size = new Size(200, 21);
            this.btAddObs.Location = new Point(760, 59);
            this.btAddObs.Name = "btAddObs";
            this.btAddObs.Click += new System.EventHandler(this.btAddObs_Click);
            this.btAddObs.Size = new Size(75, 23);
            this.btAddObs.Text = "Adicionar";
            this.btClearObs.Location = new Point(838, 59);
            this.btClearObs.Name = "btClearObs";
            this.btClearObs.Click += new System.EventHandler(this.btClearObs_Click);
            this.btClearObs.Size = new Size(75, 23);
            this.btClearObs.Text = "Limpar";
            this.label17.AutoSize = true;
            this.label17.Location = new Point(925, 64);
            this.label17.Name = "label17";
            this.label17.Text = "Adicionais";
            this.lblAdicionais.Location = new Point(990, 64);
            this.lblAdicionais.Name = "lblAdicionais";
            this.lblAdicionais.Size = new Size(60, 13);
            this.lblAdicionais.Text = "___";
            this.FiguraProduto.Location = new Point(1140, 12);
            this.FiguraProduto.Name = "FiguraProduto";
            this.FiguraProduto.Size = new Size(120, 92);
            this.gpProdutos.Controls.Add(this.label16);
            this.gpProdutos.Controls.Add(this.pdObsProduto);
            this.gpProdutos.Controls.Add(this.cbObs);
            this.gpProdutos.Controls.Add(this.btAddObs);
            this.gpProdutos.Controls.Add(this.btClearObs);
            this.gpProdutos.Controls.Add(this.label17);
            this.gpProdutos.Controls.Add(this.lblAdicionais);
            this.gpProdutos.Controls.Add(this.FiguraProduto);
            Label LblCorrOBS = new Label();
            LblCorrOBS.Location = new Point(404, 4);
            LblCorrOBS.Name = "LblCorrOBS";
            LblCorrOBS.Size = new Size(70, 26);
            LblCorrOBS.Text = "Obs. Correntista";
            this.CorrOBS.Location = new Point(477, 2);
            this.CorrOBS.Multiline = true;
            this.CorrOBS.Name = "CorrOBS";
            this.CorrOBS.Size = new Size(333, 53);
            this.painelOBS.Controls.Add(LblCorrOBS);
            this.painelOBS.Controls.Add(this.CorrOBS);
            this.pdCupom.Size = new Size(124, 17);
            this.RBVenda.Checked = true;
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(1382, 768);
            this.Controls.Add(this.painelPedido);
            this.KeyPreview = true;
            this.WindowState = FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FormPedidoVarejo_Load);
            this.KeyDown += new KeyEventHandler(this.FormPedidoVarejo_KeyDown);
            this.Shown += new System.EventHandler(this.FormPedidoVarejo_Shown);
            this.SizeChanged += new System.EventHandler(this.FormPedidoVarejo_SizeChanged);
            this.MaximumSizeChanged += new System.EventHandler(this.FormPedidoVarejo_MaximumSizeChanged);
            this.painelPedido.ResumeLayout(false);
            this.painelItens.ResumeLayout(false);
            this.gpItens.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            ((ISupportInitialize)(this.tbPontos)).EndInit();
            ((ISupportInitialize)(this.pdDesconto)).EndInit();
            ((ISupportInitialize)(this.pdPercDesconto)).EndInit();
            this.painelOBS.ResumeLayout(false);
            this.painelOBS.PerformLayout();
            ((ISupportInitialize)(this.pdOBS)).EndInit();
            this.painelCabecalho.ResumeLayout(false);
            this.painelCabecalho.PerformLayout();
            this.gpProdutos.ResumeLayout(false);
            this.gpProdutos.PerformLayout();
            ((ISupportInitialize)(this.pdDescProduto)).EndInit();
            ((ISupportInitialize)(this.pdDescontoItem)).EndInit();
            ((ISupportInitialize)(this.pdPrecoUnitario)).EndInit();
            ((ISupportInitialize)(this.pdQtde)).EndInit();
            ((ISupportInitialize)(this.pdProduto)).EndInit();
            this.gpCliente.ResumeLayout(false);
            this.gpCliente.PerformLayout();
            ((ISupportInitialize)(this.pdComplemento)).EndInit();
            ((ISupportInitialize)(this.pdDDDFone)).EndInit();
            ((ISupportInitialize)(this.pdFone)).EndInit();
            ((ISupportInitialize)(this.pdEndereco)).EndInit();
            ((ISupportInitialize)(this.pdInscEstadual)).EndInit();
            ((ISupportInitialize)(this.pdNumeroEndereco)).EndInit();
            ((ISupportInitialize)(this.pdEmail)).EndInit();
            ((ISupportInitialize)(this.pdBairro)).EndInit();
            ((ISupportInitialize)(this.CbCidade)).EndInit();
            ((ISupportInitialize)(this.pdCEP)).EndInit();
            ((ISupportInitialize)(this.pdNomeCliente)).EndInit();
            ((ISupportInitialize)(this.pdCPFCNPJ)).EndInit();
            this.gpFatura.ResumeLayout(false);
            this.gpFatura.PerformLayout();
            ((ISupportInitialize)(this.pdPrazos)).EndInit();
            ((ISupportInitialize)(this.cbTabelaPreco)).EndInit();
            ((ISupportInitialize)(this.pdParcelas)).EndInit();
            ((ISupportInitialize)(this.cbFormaPagto)).EndInit();
            ((ISupportInitialize)(this.cbRepres)).EndInit();
            ((ISupportInitialize)(this.cbFaturar)).EndInit();
            ((ISupportInitialize)(this.pdNumero)).EndInit();
            this.gpTipoPedido.ResumeLayout(false);
            this.gpTipoPedido.PerformLayout();
            ((ISupportInitialize)(this.c1PainelAplicacao)).EndInit();
            this.ResumeLayout(false);
        }

        private void FormPedidoVarejo_Load(object sender, EventArgs e)
        {
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;

            String verifica_finaliza = "S", _ValidaPedVenda = "S", verifica_cancela = "S", _sql = "";


            // BUSCA EMPRESA E FILIAL 

            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            String nomeEmp = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);

            Text = Text + " - " + nomeEmp + " - Versão: " + Application.ProductVersion.Trim();



            // VERIFICA SE PODE FINALIZAR UM PEDIDO 

            try
            {
                _sql = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario + ", 65, 'S') from dual";
                verifica_finaliza = Classe.DBRetornaValor(_sql);
            }
            catch
            {
                verifica_finaliza = "S";
            }

            if (verifica_finaliza == "N")
            {
                btFinalizar.Enabled = false;
                bt_reabrir.Enabled = false;
            }


            // VERIFICA SE PODE REABRIR UM PEDIDO 

            try
            {
                _sql = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario + ", 126, 'S') from dual";
                _ValidaPedVenda = Classe.DBRetornaValor(_sql);
            }
            catch
            {
                _ValidaPedVenda = "S";
            }

            if (_ValidaPedVenda == "N")
            {
                bt_reabrir.Enabled = false;
            }

            // VERIFICA SE PODE CANCELAR UM PEDIDO 

            try
            {
                _sql = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario + ", 127, 'S') from dual";
                verifica_cancela = Classe.DBRetornaValor(_sql);
            }
            catch
            {
                verifica_cancela = "S";
            }
            if (verifica_cancela == "N")
            {
                btCancelar.Enabled = false;
            }


            _sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 920,'N')) from dual ";
            _mostraLote = Classe.DBRetornaValor(_sql);
            _mostraLote = "N";


            _sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 322," + _filial + ")) from dual ";
            _filialTabelaPreco = Convert.ToInt32(Classe.DBRetornaValor(_sql));



            _sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 345," + _filial + ")) from dual ";
            _filialEstoque = Convert.ToInt32(Classe.DBRetornaValor(_sql));


          _sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 1033, 'N')) from dual ";
          permite_desconto_total =  Classe.DBRetornaValor(_sql);
          
           


            _sql = "select b.codigo,  b.nome from fisc_obs_nota b  union all  select -1 codigo, '' nome from dual  order by 2";

            Belvebex.Default.PreencherCbo(cbObs, "codigo", "nome", _sql);
            cbObs.SelectedValue=-1;

            fg.Cols.Count = 27;
            fg.Rows.Count = 1;

            // VisualStyle
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue;

            descricaoPrograma = Belvebex.Default.DescricaoPrograma;
            ProgramaExecutar = Belvebex.Default.PathPrograma;
 

            fg[0, 1] = "Produto";
            fg[0, 2] = "Descrição";
            fg[0, 3] = "UN";
            fg[0, 4] = "Qtde";
            fg[0, 5] = "Preço unit.";
            fg[0, 6] = "Valor item";
            fg[0, 7] = "% desc.";
            fg[0, 8] = "% ICMS";
            fg[0, 9] = "% IPI";
            fg[0, 10] = "Excluir";
            fg[0, 11] = "Seq";
            fg[0, 12] = "Valor custo";
            fg[0, 13] = "ControleItem";
            fg[0, 14] = "Valor origem";
            fg[0, 15] = "Qtde anterior";
            fg[0, 16] = "valor tabela";
            fg[0, 17] = "Lote";
            fg[0, 18] = "Validade";
            fg[0, 19] = "Fabricação";
            fg[0, 20] = "Ordem Compra";
            fg[0, 21] = "Item Ordem Compra";
            fg[0, 24] = "Pontos";
            fg[0, 25] = "Pontos Kit";
            fg[0, 26] = "Obs";


            // DEFINE PROPRIEDADE NAS COLUNAS DO GRID 

            fg.Cols[1].Width = 60;
            fg.Cols[2].Width = 220;
            fg.Cols[3].Width = 25;
            fg.Cols[4].Width = 50;
            fg.Cols[5].Width = 75;
            fg.Cols[6].Width = 75;
            fg.Cols[7].Width = 60;
            fg.Cols[8].Width = 60;
            fg.Cols[9].Width = 40;
            fg.Cols[10].Width = 50;
            fg.Cols[17].Width = 70;
            fg.Cols[18].Width = 70;
            fg.Cols[20].Width = 90;
            fg.Cols[21].Width = 110;
            fg.Cols[24].Width = 90;
            fg.Cols[25].Width = 90;
            fg.Cols[26].Width = 110;


            fg.Cols[0].Visible = false;
            fg.Cols[11].Visible = false;
            fg.Cols[12].Visible = false;
            fg.Cols[13].Visible = false;
            fg.Cols[14].Visible = false;
            fg.Cols[15].Visible = false;
            fg.Cols[16].Visible = false;
            fg.Cols[19].Visible = false;
            fg.Cols[22].Visible = false;
            fg.Cols[23].Visible = false;
           


            fg.Cols[1].AllowEditing = false; 
            fg.Cols[2].AllowEditing = true;
            fg.Cols[3].AllowEditing = false;
            fg.Cols[4].AllowEditing = true;
            fg.Cols[11].AllowEditing = false;
            fg.Cols[12].AllowEditing = false;
            fg.Cols[13].AllowEditing = false;
            fg.Cols[6].AllowEditing = false;
            fg.Cols[7].AllowEditing = true;
            fg.Cols[8].AllowEditing = false;
            fg.Cols[9].AllowEditing = false;
            fg.Cols[17].AllowEditing = false;
            fg.Cols[18].AllowEditing = false;
            fg.Cols[26].AllowEditing = false;

            fg.Cols[17].AllowEditing = true;
            fg.Cols[18].AllowEditing = true;




            if (_mostraLote == "N")
            {
                fg.Cols[17].Visible = false;
                fg.Cols[18].Visible = false;
                fg.Cols[19].Visible = false;
            }

            fg.Cols[10].ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter;

            fg.Dock = DockStyle.Fill;

            // VisualStyle

            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue;

            // Formatação mascara

            fg.Cols[5].Format = "###,###,##0.00000";
            fg.Cols[6].Format = "###,###,##0.00";
            fg.Cols[7].Format = "###,###,##0.00";
            fg.Cols[8].Format = "###,###,##0.00";
            fg.Cols[9].Format = "###,###,##0.00";

            Desabilita();

            _sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 1134, 'S')) from dual ";
            filtra_representante = Classe.DBRetornaValor(_sql);

            if (filtra_representante == "N")
                ComboBelvebex.ComboRepresentante(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbRepres, false);
            else
                ComboBelvebex.ComboRepresentantePedidos(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial, cbRepres, false);

            _sql = "select F_SIST_VALOR_PARAMETRO(" + _empresa + ", " + _filial + ", 355) from dual ";
            _representantePrincipal = Classe.DBRetornaValor(_sql);
            cbRepres.SelectedValue = _representantePrincipal;


            // Verifica se o comando do caixa é pedido 

            if (BelvebexConecta.Default.mesa.ToString() != "")
            {
                lbMesa.Text = BelvebexConecta.Default.mesa.ToString();

                btFinalizar.Enabled = false;
                bt_reabrir.Enabled = false;
                btConsultaPedido.Enabled = false;
                btImprAuxiliar.Enabled = false;
            }

            ComboBelvebex.ComboFaturar(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbFaturar);

            _sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 930,'S')) from dual ";
            _parametroFaturar = Classe.DBRetornaValor(_sql);
            if (_parametroFaturar == "S")

                _parametroFaturar = "1";
            else if (_parametroFaturar == "C")
                _parametroFaturar = "C";

            else
                _parametroFaturar = "3";

            cbFaturar.SelectedValue = _parametroFaturar;


            // EMISAO CUPOM NFC-E 

            // VERIFICA SE A VENDA EH CUPOM FISCAL E EMITE O MESMO 

            String _ipOrigem = Classe.EnderecoIP();

            _sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 959,'1.1.1.1')) from dual ";
            _ipLibera = Classe.DBRetornaValor(_sql);

            if ((_filialPedido < 500) && (cbFaturar.SelectedValue.ToString() == "C") && (_ipOrigem == _ipLibera))
            {

                String txtCaminho = "-s" + Convert.ToChar(34) + BelvebexConecta.Default.Sessao + Convert.ToChar(34) + " -p" + ProgramaExecutar + " -e" + _empresa + " -f" + _filialPedido + " -u" + BelvebexConecta.Default.CodigoUsuario + " -c" + TxtPedidoGravar.Text;

                try
                {
                    String PEdN = Application.StartupPath + @"\";
                    System.Diagnostics.Process.Start(PEdN + "webcupom.exe", " " + txtCaminho);
                }
                catch
                {
                    MessageBox.Show("O programa Webcupom.exe não foi encontrado no sistema operacional");
                }
            }

            // Carrega Cidade 

            ComboBelvebex.ComboCidade(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, CbCidade);

            _sql = "select to_char(cidade) from sist_empresa " +
                      " where empresa = " + _empresa + " and filial = " + _filial;
            cidadeEmpresa = Classe.DBRetornaValor(_sql);

            int cidade_padrao = CbCidade.FindString("(" + cidadeEmpresa + ")");
            CbCidade.SelectedIndex = cidade_padrao;
            CbCidade.SelectedValue = cidadeEmpresa;

            ComboBelvebex.ComboComlCondicoesPagto(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbFormaPagto, false);

            try
            {
                cbFormaPagto.SelectedValue = 5;
            }
            catch
            {
                cbFormaPagto.SelectedValue = 1;
            }

            ComboBelvebex.ComboTabelaPreco(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial, cbTabelaPreco);

            cbTabelaPreco.SelectedValue = 0;

            fg.Click += new EventHandler(this.fg_Click);
            fg.AfterEdit += new C1.Win.C1FlexGrid.RowColEventHandler(this.fg_AfterEdit);
            fg.BeforeEdit += new C1.Win.C1FlexGrid.RowColEventHandler(this.fg_BeforeEdit);


            // Carrega Combo do Pedido 

            AlimentaComboConsultaPedido();
            c1TDBGridConsultaPedido = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelCabecalho.Controls.Add(c1TDBGridConsultaPedido);
            c1TDBGridConsultaPedido.Width = 900;
            c1TDBGridConsultaPedido.DataSource = ds.Tables["sist_combo_pedido"];

            Cols = c1TDBGridConsultaPedido.Splits[0].DisplayColumns;

            Cols[0].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[1].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Right;

            Cols[0].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[1].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Right;

            Cols[0].Width = 70;
            Cols[1].Width = 70;
            Cols[2].Width = 400;
            Cols[3].Width = 100;
            Cols[4].Width = 100;
            Cols[5].Width = 90;
            Cols[6].Width = 250;
            Cols[7].Width = 70;

            // INCLUSAO ANALISE 

            c1TDBGridConsultaPedido.Columns["pedido"].Caption = "Pedido";
            c1TDBGridConsultaPedido.Columns["emissao"].Caption = "Emissão";
            c1TDBGridConsultaPedido.Columns["nome_cliente"].Caption = "Nome do cliente";
            c1TDBGridConsultaPedido.Columns["tipo_venda"].Caption = "Tipo venda";
            c1TDBGridConsultaPedido.Columns["situacao_pedido"].Caption = "Situação";
            c1TDBGridConsultaPedido.Columns["valor"].Caption = "Valor";
            c1TDBGridConsultaPedido.Columns["nome_repres"].Caption = "Representante";
            c1TDBGridConsultaPedido.Columns["filial"].Caption = "Filial";

            c1TDBGridConsultaPedido.MouseDoubleClick += new System.Windows.Forms.MouseEventHandler(this.c1TDBGridConsultaPedido_MouseDoubleClick);
            c1TDBGridConsultaPedido.LostFocus += new System.EventHandler(this.c1TDBGridConsultaPedido_LostFocus);
            c1TDBGridConsultaPedido.AllowFilter = true;
            c1TDBGridConsultaPedido.FilterBar = true;
            c1TDBGridConsultaPedido.AllowDelete = false;
            c1TDBGridConsultaPedido.AllowAddNew = false;
            c1TDBGridConsultaPedido.AllowUpdate = false;


            // Carrega Combo do Produto

            AlimentaComboConsultaProduto();

            String _pishowExpress = "";
            _sql = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario + ", 44, 'N') from dual";
            _pishowExpress = Classe.DBRetornaValor(_sql);

            c1TDBGridConsultaProduto = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelPedido.Controls.Add(c1TDBGridConsultaProduto);

            c1TDBGridConsultaProduto.Width = 900;
            c1TDBGridConsultaProduto.DataSource = ds.Tables["sist_combo_produto"];

            Cols = c1TDBGridConsultaProduto.Splits[0].DisplayColumns;

            Cols[0].Width = 400;
            Cols[1].Width = 90;
            Cols[2].Width = 50;
            Cols[3].Width = 90;
            Cols[4].Width = 90;
            Cols[5].Width = 90;
            
            // INCLUSAO ANALISE 

            c1TDBGridConsultaProduto.Columns["nome"].Caption = "Descrição produto";
            c1TDBGridConsultaProduto.Columns["codigo"].Caption = "Código";
            c1TDBGridConsultaProduto.Columns["unidade"].Caption = "UN";
            c1TDBGridConsultaProduto.Columns["qtde"].Caption = "Qtde Estoque";
            c1TDBGridConsultaProduto.Columns["preco_venda"].Caption = "Preço venda";
            c1TDBGridConsultaProduto.Columns["preco_custo"].Caption = "Preço custo";

            if (_mostraLote == "S")
            {
                
                Cols[6].Width = 90;
                Cols[7].Width = 100;
                Cols[8].Width = 70;
                Cols[9].Width = 70;
                
                c1TDBGridConsultaProduto.Columns["qtde_lote"].Caption = "Qtde do lote";
                c1TDBGridConsultaProduto.Columns["lote"].Caption = "Lote";
                c1TDBGridConsultaProduto.Columns["fabricacao"].Caption = "Fabricação";
                c1TDBGridConsultaProduto.Columns["validade"].Caption = "Validade";
            }
            if (_pishowExpress == "N")
            {

                Cols[5].Visible = false;
            }


            c1TDBGridConsultaProduto.MouseDoubleClick += new System.Windows.Forms.MouseEventHandler(this.c1TDBGridConsultaProduto_MouseDoubleClick);
            c1TDBGridConsultaProduto.LostFocus += new System.EventHandler(this.c1TDBGridConsultaProduto_LostFocus);
            c1TDBGridConsultaProduto.KeyDown += new System.Windows.Forms.KeyEventHandler(this.c1TDBGridConsultaProduto_Enter);
            c1TDBGridConsultaProduto.FilterBar = true;
            c1TDBGridConsultaProduto.AllowFilter = true;
            c1TDBGridConsultaProduto.AllowDelete = false;
            c1TDBGridConsultaProduto.AllowAddNew = false;
            c1TDBGridConsultaProduto.AllowUpdate = false;

            // Carrega Combo do Cliente 

            c1TDBGridConsultaCliente = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelCabecalho.Controls.Add(c1TDBGridConsultaCliente);

            c1TDBGridConsultaCliente.Width = 900;
            c1TDBGridConsultaCliente.DataSource = ds.Tables["sist_combo_cliente"];
            Cols = c1TDBGridConsultaCliente.Splits[0].DisplayColumns;

             Cols = c1TDBGridConsultaCliente.Splits[0].DisplayColumns;

            Cols[0].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[0].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[1].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[1].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[2].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[2].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[3].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[3].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[6].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[6].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;

            Cols[0].Width = 250;
            Cols[1].Width = 100;
            Cols[2].Width = 70;
            Cols[3].Width = 90;
            Cols[4].Width = 90;
            Cols[5].Width = 90;
            Cols[6].Width = 240;
            Cols[7].Width = 100;

            // INCLUSAO ANALISE 

            c1TDBGridConsultaCliente.Columns["nome"].Caption = "Cliente";
            c1TDBGridConsultaCliente.Columns["cpf_cnpj"].Caption = "CPF/CNPJ";
            c1TDBGridConsultaCliente.Columns["codigo"].Caption = "Código";
            c1TDBGridConsultaCliente.Columns["pedidos"].Caption = "Total Pedidos";
            c1TDBGridConsultaCliente.Columns["valor_faturado"].Caption = "Total faturado";
            c1TDBGridConsultaCliente.Columns["ultima_compra"].Caption = "Última compra";
            c1TDBGridConsultaCliente.Columns["razao"].Caption = "Razão Social";
            c1TDBGridConsultaCliente.Columns["fone"].Caption = "Telefone";


            c1TDBGridConsultaCliente.MouseDoubleClick += new System.Windows.Forms.MouseEventHandler(this.c1TDBGridConsultaCliente_MouseDoubleClick);
            c1TDBGridConsultaCliente.LostFocus += new System.EventHandler(this.c1TDBGridConsultaCliente_LostFocus);
            c1TDBGridConsultaCliente.AllowFilter = true;
            c1TDBGridConsultaCliente.FilterBar = true;
            c1TDBGridConsultaCliente.AllowDelete = false;
            c1TDBGridConsultaCliente.AllowAddNew = false;
            c1TDBGridConsultaCliente.AllowUpdate = false;

            c1TDBGridConsultaCliente.Visible = false;


            c1TDBGridConsultaPedido.Visible = false;


            // Botão de Emissão do Boleto apenas em alguns clientes 

            String _visualizaBoleto = "";

            _visualizaBoleto = Classe.DBRetornaValor("Select f_sist_valor_parametrodef(" + _empresa + "," + _filial + ",916, 'N') from dual");

            if (_visualizaBoleto == "S")
            {
                btBoleto.Visible = false;
            }

            this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue;

            if (BelvebexConecta.Default.pedido != "")
            {

                pdNumero.Text = BelvebexConecta.Default.pedido;
                btNovoPedido.Enabled = false;
                ConsultouCliente = true;
                DialogResult result1 = DialogResult.No;

                if (inserirClicado == true)
                {
                    result1 = MessageBox.Show("O pedido não foi gravado. Deseja gravar ? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);

                    if (result1 == DialogResult.Yes)
                    {
                        this.btGravar_Click(null, null);
                    }

                }
                if (pdNumero.Text.Length == 0)
                {

                    this.LimpaDados();

                    c1TDBGridConsultaPedido.BringToFront();
                    c1TDBGridConsultaPedido.Show();
                }
                else
                {


                    LimpaDados();

                    _filialPedido = _filial;


                    ConsultaPedido();
                    ConsultaPedidoItens();

                    btConsultaPedido.Focus();
                }
            }


        }


    }
}
