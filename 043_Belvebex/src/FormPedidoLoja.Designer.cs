using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Belvebex
{
    public partial class FormPedidoLoja : Form
    {
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(FormPedidoLoja));
            this.painelPedido = new Panel();
            this.btRelPedidos = new Button();
            this.btOrdemCarga = new Button();
            this.btProducao = new Button();
            this.btEnviaEmail = new Button();
            this.btImpDuplicatas = new Button();
            this.btFaturamento = new Button();
            this.btDanfe = new Button();
            this.btEtiqueta = new Button();
            this.btCopiaPedido = new Button();
            this.btCupom = new Button();
            this.btBoleto = new Button();
            this.bt_reabrir = new Button();
            this.btFinalizar = new Button();
            this.painelItens = new Panel();
            this.gpItens = new GroupBox();
            this.painelGrid = new Panel();
            this.panel1 = new Panel();
            this.pdDespesas = new C1.Win.C1Input.C1TextBox();
            this.tbPontosKit = new C1.Win.C1Input.C1TextBox();
            this.TxtQtdeItens = new Label();
            this.tbPontos = new C1.Win.C1Input.C1TextBox();
            this.pdValorComDesconto = new Label();
            this.pdTotal = new Label();
            this.pdDesconto = new C1.Win.C1Input.C1TextBox();
            this.pdPercDesconto = new C1.Win.C1Input.C1TextBox();
            this.painelOBS = new Panel();
            this.tbPedidoWeb = new C1.Win.C1Input.C1TextBox();
            this.pdObsNota = new C1.Win.C1Input.C1TextBox();
            this.tbQtdeEspecie = new C1.Win.C1Input.C1TextBox();
            this.label24 = new Label();
            this.pdOBS = new C1.Win.C1Input.C1TextBox();
            this.tbEspecie = new C1.Win.C1Input.C1TextBox();
            this.LblObs = new Label();
            this.tbPesoBruto = new C1.Win.C1Input.C1TextBox();
            this.tbPesoLiquido = new C1.Win.C1Input.C1TextBox();
            this.painelCabecalho = new Panel();
            this.pdEntrega = new DateTimePicker();
            this.btLimpaCod = new Button();
            this.pdValidade = new DateTimePicker();
            this.groupBox1 = new GroupBox();
            this.tbSOS = new C1.Win.C1Input.C1TextBox();
            this.LblControleCFOP = new Label();
            this.pdCupom = new Label();
            this.gpProdutos = new GroupBox();
            this.label18 = new Label();
            this.pdItemOC = new C1.Win.C1Input.C1TextBox();
            this.label16 = new Label();
            this.pdOrdemCompra = new C1.Win.C1Input.C1TextBox();
            this.label14 = new Label();
            this.button2 = new Button();
            this.button1 = new Button();
            this.LblEstoque = new Label();
            this.pdEstoqueAtual = new Label();
            this.btConsultaProduto = new Button();
            this.pdDescProduto = new C1.Win.C1Input.C1TextBox();
            this.pdValorItem = new Label();
            this.pdUnidade = new Label();
            this.label9 = new Label();
            this.pdDescontoItem = new C1.Win.C1Input.C1TextBox();
            this.btAddProduto = new Button();
            this.label4 = new Label();
            this.pdPercIPI = new C1.Win.C1Input.C1TextBox();
            this.label3 = new Label();
            this.pdPercICMS = new C1.Win.C1Input.C1TextBox();
            this.LblValorItem = new Label();
            this.label2 = new Label();
            this.pdPrecoUnitario = new C1.Win.C1Input.C1TextBox();
            this.LblQtde = new Label();
            this.pdQtde = new C1.Win.C1Input.C1TextBox();
            this.LblUnidade = new Label();
            this.LblDescricao = new Label();
            this.pdProduto = new C1.Win.C1Input.C1TextBox();
            this.LblClassifFiscal = new Label();
            this.gpCliente = new GroupBox();
            this.pdNomeFantasia = new C1.Win.C1Input.C1TextBox();
            this.txtnomefant = new Label();
            this.txtPedidoMinimo = new Label();
            this.label27 = new Label();
            this.btClientePadrao = new Button();
            this.txtLimiteDisponivel = new Label();
            this.label17 = new Label();
            this.btnICli = new Button();
            this.btnLCli = new Button();
            this.pdComplemento = new C1.Win.C1Input.C1TextBox();
            this.label13 = new Label();
            this.TxtPedidoGravar = new Label();
            this.LblPedidoGravar = new Label();
            this.btConsultarCliente = new Button();
            this.pdCodigoCliente = new Label();
            this.LblCodigoCliente = new Label();
            this.pdDDDFone = new C1.Win.C1Input.C1TextBox();
            this.pdFone = new C1.Win.C1Input.C1TextBox();
            this.LblTelefone = new Label();
            this.LblInscEstadual = new Label();
            this.pdEndereco = new C1.Win.C1Input.C1TextBox();
            this.pdInscEstadual = new C1.Win.C1Input.C1TextBox();
            this.LblEmail = new Label();
            this.LblEndereco = new Label();
            this.pdNumeroEndereco = new C1.Win.C1Input.C1TextBox();
            this.pdEmail = new C1.Win.C1Input.C1TextBox();
            this.LblNumero = new Label();
            this.pdBairro = new C1.Win.C1Input.C1TextBox();
            this.LblBairro = new Label();
            this.CbCidade = new C1.Win.C1List.C1Combo();
            this.LblCidade = new Label();
            this.pdCEP = new C1.Win.C1Input.C1TextBox();
            this.LblCep = new Label();
            this.LblNome = new Label();
            this.pdNomeCliente = new C1.Win.C1Input.C1TextBox();
            this.pdCPFCNPJ = new C1.Win.C1Input.C1TextBox();
            this.LblCPFCnpj = new Label();
            this.gpFatura = new GroupBox();
            this.txtvalorentrada = new Label();
            this.pdValorEntrada = new C1.Win.C1Input.C1TextBox();
            this.cbCodIssqn = new C1.Win.C1List.C1Combo();
            this.label28 = new Label();
            this.label25 = new Label();
            this.pdValorFrete = new C1.Win.C1Input.C1TextBox();
            this.btRepres = new Button();
            this.label15 = new Label();
            this.pdPrazos = new C1.Win.C1Input.C1TextBox();
            this.label10 = new Label();
            this.cbTabelaPreco = new C1.Win.C1List.C1Combo();
            this.LblVendedorExterno = new Label();
            this.cbVendedorExterno = new C1.Win.C1List.C1Combo();
            this.LblFrete = new Label();
            this.cbFrete = new C1.Win.C1List.C1Combo();
            this.pdVencto = new DateTimePicker();
            this.label12 = new Label();
            this.label11 = new Label();
            this.pdParcelas = new C1.Win.C1Input.C1TextBox();
            this.label1 = new Label();
            this.cbFormaPagto = new C1.Win.C1List.C1Combo();
            this.pdPlacaTransp = new C1.Win.C1Input.C1TextBox();
            this.LblTransportador = new Label();
            this.cbTransp = new C1.Win.C1List.C1Combo();
            this.LblRepresentante = new Label();
            this.cbRepres = new C1.Win.C1List.C1Combo();
            this.cbFaturar = new C1.Win.C1List.C1Combo();
            this.LblFaturar = new Label();
            this.LblTabelaPreco = new Label();
            this.pdNumero = new C1.Win.C1Input.C1TextBox();
            this.pdDescSituacao = new Label();
            this.LblPedido = new Label();
            this.pdEmissao = new DateTimePicker();
            this.gpTipoPedido = new GroupBox();
            this.RBServicos = new RadioButton();
            this.RBFidelidade = new RadioButton();
            this.RBOrcamento = new RadioButton();
            this.RBConsignado = new RadioButton();
            this.RBBonificado = new RadioButton();
            this.RBVenda = new RadioButton();
            this.btConsultaPedido = new Button();
            this.btImprimir = new Button();
            this.btCancelar = new Button();
            this.btNovoPedido = new Button();
            this.btGravar = new Button();
            this.c1PainelAplicacao = new C1.Win.C1InputPanel.C1InputPanel();
            Label LblEmissao = new Label();
            Label label5 = new Label();
            Label label6 = new Label();
            Label label7 = new Label();
            Label label8 = new Label();
            Label LblSituacao = new Label();
            Label LblQtdeItens = new Label();
            Label label20 = new Label();
            Label label21 = new Label();
            Label label22 = new Label();
            Label label23 = new Label();
            Label label19 = new Label();
            Label label26 = new Label();
            Label label29 = new Label();
            Label label30 = new Label();
            Label label31 = new Label();
            Label label32 = new Label();
            Label label33 = new Label();
            this.painelPedido.SuspendLayout();
            this.painelItens.SuspendLayout();
            this.gpItens.SuspendLayout();
            this.panel1.SuspendLayout();
            ((ISupportInitialize)(this.pdDespesas)).BeginInit();
            ((ISupportInitialize)(this.tbPontosKit)).BeginInit();
            ((ISupportInitialize)(this.tbPontos)).BeginInit();
            ((ISupportInitialize)(this.pdDesconto)).BeginInit();
            ((ISupportInitialize)(this.pdPercDesconto)).BeginInit();
            this.painelOBS.SuspendLayout();
            ((ISupportInitialize)(this.tbPedidoWeb)).BeginInit();
            ((ISupportInitialize)(this.pdObsNota)).BeginInit();
            ((ISupportInitialize)(this.tbQtdeEspecie)).BeginInit();
            ((ISupportInitialize)(this.pdOBS)).BeginInit();
            ((ISupportInitialize)(this.tbEspecie)).BeginInit();
            ((ISupportInitialize)(this.tbPesoBruto)).BeginInit();
            ((ISupportInitialize)(this.tbPesoLiquido)).BeginInit();
            this.painelCabecalho.SuspendLayout();
            this.groupBox1.SuspendLayout();
            ((ISupportInitialize)(this.tbSOS)).BeginInit();
            this.gpProdutos.SuspendLayout();
            ((ISupportInitialize)(this.pdItemOC)).BeginInit();
            ((ISupportInitialize)(this.pdOrdemCompra)).BeginInit();
            ((ISupportInitialize)(this.pdDescProduto)).BeginInit();
            ((ISupportInitialize)(this.pdDescontoItem)).BeginInit();
            ((ISupportInitialize)(this.pdPercIPI)).BeginInit();
            ((ISupportInitialize)(this.pdPercICMS)).BeginInit();
            ((ISupportInitialize)(this.pdPrecoUnitario)).BeginInit();
            ((ISupportInitialize)(this.pdQtde)).BeginInit();
            ((ISupportInitialize)(this.pdProduto)).BeginInit();
            this.gpCliente.SuspendLayout();
            ((ISupportInitialize)(this.pdNomeFantasia)).BeginInit();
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
            ((ISupportInitialize)(this.pdValorEntrada)).BeginInit();
            ((ISupportInitialize)(this.cbCodIssqn)).BeginInit();
            ((ISupportInitialize)(this.pdValorFrete)).BeginInit();
            ((ISupportInitialize)(this.pdPrazos)).BeginInit();
            ((ISupportInitialize)(this.cbTabelaPreco)).BeginInit();
            ((ISupportInitialize)(this.cbVendedorExterno)).BeginInit();
            ((ISupportInitialize)(this.cbFrete)).BeginInit();
            ((ISupportInitialize)(this.pdParcelas)).BeginInit();
            ((ISupportInitialize)(this.cbFormaPagto)).BeginInit();
            ((ISupportInitialize)(this.pdPlacaTransp)).BeginInit();
            ((ISupportInitialize)(this.cbTransp)).BeginInit();
            ((ISupportInitialize)(this.cbRepres)).BeginInit();
            ((ISupportInitialize)(this.cbFaturar)).BeginInit();
            ((ISupportInitialize)(this.pdNumero)).BeginInit();
            this.gpTipoPedido.SuspendLayout();
            ((ISupportInitialize)(this.c1PainelAplicacao)).BeginInit();
            this.SuspendLayout();
            // 
            // LblEmissao
            // 
            LblEmissao.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            LblEmissao.AutoSize = true;
            LblEmissao.Location = new Point(1204, 16);
            LblEmissao.Name = "LblEmissao";
            LblEmissao.RightToLeft = RightToLeft.Yes;
            LblEmissao.Size = new Size(46, 13);
            LblEmissao.TabIndex = 208;
            LblEmissao.Text = "Emissão";
            LblEmissao.TextAlign = ContentAlignment.MiddleRight;
            // 
            // label5
            // 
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
            // 
            // label6
            // 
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
            // 
            // label7
            // 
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
            // 
            // label8
            // 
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
            // 
            // LblSituacao
            // 
            LblSituacao.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            LblSituacao.AutoSize = true;
            LblSituacao.Location = new Point(820, 18);
            LblSituacao.Name = "LblSituacao";
            LblSituacao.RightToLeft = RightToLeft.Yes;
            LblSituacao.Size = new Size(49, 13);
            LblSituacao.TabIndex = 257;
            LblSituacao.Text = "Situação";
            LblSituacao.TextAlign = ContentAlignment.MiddleRight;
            // 
            // LblQtdeItens
            // 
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
            // 
            // label20
            // 
            label20.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            label20.AutoSize = true;
            label20.Location = new Point(827, 42);
            label20.Name = "label20";
            label20.RightToLeft = RightToLeft.Yes;
            label20.Size = new Size(40, 13);
            label20.TabIndex = 282;
            label20.Text = "Cupom";
            label20.TextAlign = ContentAlignment.MiddleRight;
            // 
            // label21
            // 
            label21.AutoSize = true;
            label21.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            label21.Location = new Point(828, 29);
            label21.Name = "label21";
            label21.RightToLeft = RightToLeft.Yes;
            label21.Size = new Size(76, 12);
            label21.TabIndex = 295;
            label21.Text = "Peso Liquido";
            label21.TextAlign = ContentAlignment.MiddleRight;
            // 
            // label22
            // 
            label22.AutoSize = true;
            label22.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            label22.Location = new Point(1034, 7);
            label22.Name = "label22";
            label22.RightToLeft = RightToLeft.Yes;
            label22.Size = new Size(49, 12);
            label22.TabIndex = 297;
            label22.Text = "Espécie";
            label22.TextAlign = ContentAlignment.MiddleRight;
            // 
            // label23
            // 
            label23.AutoSize = true;
            label23.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            label23.Location = new Point(1004, 29);
            label23.Name = "label23";
            label23.RightToLeft = RightToLeft.Yes;
            label23.Size = new Size(79, 12);
            label23.TabIndex = 299;
            label23.Text = "Qtde Espécie";
            label23.TextAlign = ContentAlignment.MiddleRight;
            // 
            // label19
            // 
            label19.AutoSize = true;
            label19.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            label19.Location = new Point(838, 7);
            label19.Name = "label19";
            label19.RightToLeft = RightToLeft.Yes;
            label19.Size = new Size(66, 12);
            label19.TabIndex = 293;
            label19.Text = "Peso Bruto";
            label19.TextAlign = ContentAlignment.MiddleRight;
            // 
            // label26
            // 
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
            // 
            // label29
            // 
            label29.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            label29.AutoSize = true;
            label29.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            label29.Location = new Point(187, 9);
            label29.Name = "label29";
            label29.RightToLeft = RightToLeft.Yes;
            label29.Size = new Size(61, 12);
            label29.TabIndex = 303;
            label29.Text = "Pontos Kit";
            label29.TextAlign = ContentAlignment.MiddleRight;
            // 
            // label30
            // 
            label30.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            label30.AutoSize = true;
            label30.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            label30.Location = new Point(624, 9);
            label30.Name = "label30";
            label30.RightToLeft = RightToLeft.Yes;
            label30.Size = new Size(102, 12);
            label30.TabIndex = 305;
            label30.Text = "Acrésc/Despesas";
            label30.TextAlign = ContentAlignment.MiddleRight;
            // 
            // label31
            // 
            label31.AutoSize = true;
            label31.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            label31.Location = new Point(1185, 7);
            label31.Name = "label31";
            label31.RightToLeft = RightToLeft.Yes;
            label31.Size = new Size(70, 12);
            label31.TabIndex = 301;
            label31.Text = "Pedido Web";
            label31.TextAlign = ContentAlignment.MiddleRight;
            // 
            // label32
            // 
            label32.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            label32.AutoSize = true;
            label32.Location = new Point(1000, 16);
            label32.Name = "label32";
            label32.RightToLeft = RightToLeft.Yes;
            label32.Size = new Size(68, 13);
            label32.TabIndex = 285;
            label32.Text = "Validade Orç";
            label32.TextAlign = ContentAlignment.MiddleRight;
            // 
            // label33
            // 
            label33.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            label33.AutoSize = true;
            label33.Location = new Point(1180, 40);
            label33.Name = "label33";
            label33.RightToLeft = RightToLeft.Yes;
            label33.Size = new Size(69, 13);
            label33.TabIndex = 300;
            label33.Text = "Prev Entrega";
            label33.TextAlign = ContentAlignment.MiddleRight;
            // 
            // painelPedido
            // 
            this.painelPedido.BackColor = Color.White;
            this.painelPedido.Controls.Add(this.btRelPedidos);
            this.painelPedido.Controls.Add(this.btOrdemCarga);
            this.painelPedido.Controls.Add(this.btProducao);
            this.painelPedido.Controls.Add(this.btEnviaEmail);
            this.painelPedido.Controls.Add(this.btImpDuplicatas);
            this.painelPedido.Controls.Add(this.btFaturamento);
            this.painelPedido.Controls.Add(this.btDanfe);
            this.painelPedido.Controls.Add(this.btEtiqueta);
            this.painelPedido.Controls.Add(this.btCopiaPedido);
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
            // 
            // btRelPedidos
            // 
            this.btRelPedidos.BackgroundImageLayout = ImageLayout.Stretch;
            this.btRelPedidos.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btRelPedidos.Image = global::My.Resources.Resources.printer;
            this.btRelPedidos.ImageAlign = ContentAlignment.MiddleLeft;
            this.btRelPedidos.Location = new Point(1161, 37);
            this.btRelPedidos.Name = "btRelPedidos";
            this.btRelPedidos.RightToLeft = RightToLeft.Yes;
            this.btRelPedidos.Size = new Size(125, 28);
            this.btRelPedidos.TabIndex = 297;
            this.btRelPedidos.Text = "Relatório Pedidos";
            this.btRelPedidos.TextAlign = ContentAlignment.MiddleRight;
            this.btRelPedidos.UseVisualStyleBackColor = true;
            this.btRelPedidos.Click += new System.EventHandler(this.btRelPedidos_Click);
            // 
            // btOrdemCarga
            // 
            this.btOrdemCarga.BackgroundImageLayout = ImageLayout.Stretch;
            this.btOrdemCarga.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btOrdemCarga.Image = global::My.Resources.Resources.caminhao_de_transporte2;
            this.btOrdemCarga.ImageAlign = ContentAlignment.MiddleLeft;
            this.btOrdemCarga.Location = new Point(1161, 3);
            this.btOrdemCarga.Name = "btOrdemCarga";
            this.btOrdemCarga.RightToLeft = RightToLeft.Yes;
            this.btOrdemCarga.Size = new Size(125, 28);
            this.btOrdemCarga.TabIndex = 296;
            this.btOrdemCarga.Text = "Ordem de Carga";
            this.btOrdemCarga.TextAlign = ContentAlignment.MiddleRight;
            this.btOrdemCarga.UseVisualStyleBackColor = true;
            this.btOrdemCarga.Click += new System.EventHandler(this.btOrdemCarga_Click);
            // 
            // btProducao
            // 
            this.btProducao.BackgroundImageLayout = ImageLayout.Stretch;
            this.btProducao.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btProducao.Image = global::My.Resources.Resources.producao__1_;
            this.btProducao.ImageAlign = ContentAlignment.MiddleLeft;
            this.btProducao.Location = new Point(1030, 37);
            this.btProducao.Name = "btProducao";
            this.btProducao.RightToLeft = RightToLeft.Yes;
            this.btProducao.Size = new Size(125, 28);
            this.btProducao.TabIndex = 295;
            this.btProducao.Text = "Produção";
            this.btProducao.TextAlign = ContentAlignment.MiddleRight;
            this.btProducao.UseVisualStyleBackColor = true;
            this.btProducao.Click += new System.EventHandler(this.btProducao_Click);
            // 
            // btEnviaEmail
            // 
            this.btEnviaEmail.BackgroundImageLayout = ImageLayout.Stretch;
            this.btEnviaEmail.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btEnviaEmail.Image = ((Image)(resources.GetObject("btEnviaEmail.Image")));
            this.btEnviaEmail.ImageAlign = ContentAlignment.MiddleLeft;
            this.btEnviaEmail.Location = new Point(1030, 3);
            this.btEnviaEmail.Name = "btEnviaEmail";
            this.btEnviaEmail.RightToLeft = RightToLeft.Yes;
            this.btEnviaEmail.Size = new Size(125, 28);
            this.btEnviaEmail.TabIndex = 294;
            this.btEnviaEmail.Text = "Enviar Email";
            this.btEnviaEmail.TextAlign = ContentAlignment.MiddleRight;
            this.btEnviaEmail.UseVisualStyleBackColor = true;
            this.btEnviaEmail.Click += new System.EventHandler(this.btEnviaEmail_Click);
            // 
            // btImpDuplicatas
            // 
            this.btImpDuplicatas.BackgroundImageLayout = ImageLayout.Stretch;
            this.btImpDuplicatas.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btImpDuplicatas.Image = global::My.Resources.Resources.printer1;
            this.btImpDuplicatas.ImageAlign = ContentAlignment.MiddleLeft;
            this.btImpDuplicatas.Location = new Point(899, 37);
            this.btImpDuplicatas.Name = "btImpDuplicatas";
            this.btImpDuplicatas.RightToLeft = RightToLeft.Yes;
            this.btImpDuplicatas.Size = new Size(125, 28);
            this.btImpDuplicatas.TabIndex = 293;
            this.btImpDuplicatas.Text = "Duplicatas";
            this.btImpDuplicatas.TextAlign = ContentAlignment.MiddleRight;
            this.btImpDuplicatas.UseVisualStyleBackColor = true;
            this.btImpDuplicatas.Click += new System.EventHandler(this.btImpDuplicatas_Click);
            // 
            // btFaturamento
            // 
            this.btFaturamento.BackgroundImageLayout = ImageLayout.Stretch;
            this.btFaturamento.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btFaturamento.Image = global::My.Resources.Resources.update;
            this.btFaturamento.ImageAlign = ContentAlignment.MiddleLeft;
            this.btFaturamento.Location = new Point(768, 3);
            this.btFaturamento.Name = "btFaturamento";
            this.btFaturamento.RightToLeft = RightToLeft.Yes;
            this.btFaturamento.Size = new Size(125, 28);
            this.btFaturamento.TabIndex = 292;
            this.btFaturamento.Text = "Faturamento";
            this.btFaturamento.TextAlign = ContentAlignment.MiddleRight;
            this.btFaturamento.UseVisualStyleBackColor = true;
            this.btFaturamento.Click += new System.EventHandler(this.btFaturamento_Click);
            // 
            // btDanfe
            // 
            this.btDanfe.BackgroundImageLayout = ImageLayout.Stretch;
            this.btDanfe.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btDanfe.Image = global::My.Resources.Resources.printer;
            this.btDanfe.ImageAlign = ContentAlignment.MiddleLeft;
            this.btDanfe.Location = new Point(658, 37);
            this.btDanfe.Name = "btDanfe";
            this.btDanfe.RightToLeft = RightToLeft.Yes;
            this.btDanfe.Size = new Size(104, 28);
            this.btDanfe.TabIndex = 291;
            this.btDanfe.Text = "Danfe";
            this.btDanfe.TextAlign = ContentAlignment.MiddleRight;
            this.btDanfe.UseVisualStyleBackColor = true;
            this.btDanfe.Click += new System.EventHandler(this.btDanfe_Click);
            // 
            // btEtiqueta
            // 
            this.btEtiqueta.BackgroundImageLayout = ImageLayout.Stretch;
            this.btEtiqueta.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btEtiqueta.Image = global::My.Resources.Resources.printer;
            this.btEtiqueta.ImageAlign = ContentAlignment.MiddleLeft;
            this.btEtiqueta.Location = new Point(658, 3);
            this.btEtiqueta.Name = "btEtiqueta";
            this.btEtiqueta.RightToLeft = RightToLeft.Yes;
            this.btEtiqueta.Size = new Size(104, 28);
            this.btEtiqueta.TabIndex = 290;
            this.btEtiqueta.Text = "Etiqueta";
            this.btEtiqueta.TextAlign = ContentAlignment.MiddleRight;
            this.btEtiqueta.UseVisualStyleBackColor = true;
            this.btEtiqueta.Click += new System.EventHandler(this.btEtiqueta_Click);
            // 
            // btCopiaPedido
            // 
            this.btCopiaPedido.BackgroundImageLayout = ImageLayout.Stretch;
            this.btCopiaPedido.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btCopiaPedido.Image = global::My.Resources.Resources.Move2;
            this.btCopiaPedido.ImageAlign = ContentAlignment.MiddleLeft;
            this.btCopiaPedido.Location = new Point(899, 3);
            this.btCopiaPedido.Name = "btCopiaPedido";
            this.btCopiaPedido.RightToLeft = RightToLeft.Yes;
            this.btCopiaPedido.Size = new Size(125, 28);
            this.btCopiaPedido.TabIndex = 289;
            this.btCopiaPedido.Text = "Copiar Pedido";
            this.btCopiaPedido.TextAlign = ContentAlignment.MiddleRight;
            this.btCopiaPedido.UseVisualStyleBackColor = true;
            this.btCopiaPedido.Click += new System.EventHandler(this.btCopiaPedido_Click);
            // 
            // btCupom
            // 
            this.btCupom.BackgroundImageLayout = ImageLayout.Stretch;
            this.btCupom.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btCupom.Image = global::My.Resources.Resources.printer1;
            this.btCupom.ImageAlign = ContentAlignment.MiddleLeft;
            this.btCupom.Location = new Point(768, 37);
            this.btCupom.Name = "btCupom";
            this.btCupom.RightToLeft = RightToLeft.Yes;
            this.btCupom.Size = new Size(125, 28);
            this.btCupom.TabIndex = 288;
            this.btCupom.Text = "Reenviar Cupom";
            this.btCupom.TextAlign = ContentAlignment.MiddleRight;
            this.btCupom.UseVisualStyleBackColor = true;
            this.btCupom.Click += new System.EventHandler(this.btCupom_Click);
            // 
            // btBoleto
            // 
            this.btBoleto.BackgroundImageLayout = ImageLayout.Stretch;
            this.btBoleto.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btBoleto.Image = global::My.Resources.Resources.printer;
            this.btBoleto.ImageAlign = ContentAlignment.MiddleLeft;
            this.btBoleto.Location = new Point(548, 37);
            this.btBoleto.Name = "btBoleto";
            this.btBoleto.RightToLeft = RightToLeft.Yes;
            this.btBoleto.Size = new Size(104, 28);
            this.btBoleto.TabIndex = 286;
            this.btBoleto.Text = "Boleto";
            this.btBoleto.TextAlign = ContentAlignment.MiddleRight;
            this.btBoleto.UseVisualStyleBackColor = true;
            this.btBoleto.Click += new System.EventHandler(this.btBoleto_Click);
            // 
            // bt_reabrir
            // 
            this.bt_reabrir.BackgroundImageLayout = ImageLayout.Stretch;
            this.bt_reabrir.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.bt_reabrir.Image = ((Image)(resources.GetObject("bt_reabrir.Image")));
            this.bt_reabrir.Location = new Point(439, 3);
            this.bt_reabrir.Name = "bt_reabrir";
            this.bt_reabrir.RightToLeft = RightToLeft.Yes;
            this.bt_reabrir.Size = new Size(104, 62);
            this.bt_reabrir.TabIndex = 285;
            this.bt_reabrir.Text = "Reabrir";
            this.bt_reabrir.TextAlign = ContentAlignment.BottomCenter;
            this.bt_reabrir.UseVisualStyleBackColor = true;
            this.bt_reabrir.Click += new System.EventHandler(this.bt_reabrir_Click);
            // 
            // btFinalizar
            // 
            this.btFinalizar.BackgroundImageLayout = ImageLayout.Stretch;
            this.btFinalizar.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btFinalizar.Image = global::My.Resources.Resources.lock_large_locked;
            this.btFinalizar.Location = new Point(221, 3);
            this.btFinalizar.Name = "btFinalizar";
            this.btFinalizar.RightToLeft = RightToLeft.Yes;
            this.btFinalizar.Size = new Size(104, 62);
            this.btFinalizar.TabIndex = 284;
            this.btFinalizar.Text = "Finalizar";
            this.btFinalizar.TextAlign = ContentAlignment.BottomCenter;
            this.btFinalizar.UseVisualStyleBackColor = true;
            this.btFinalizar.Click += new System.EventHandler(this.btFinalizar_Click);
            // 
            // painelItens
            // 
            this.painelItens.Controls.Add(this.gpItens);
            this.painelItens.Dock = DockStyle.Fill;
            this.painelItens.Location = new Point(0, 412);
            this.painelItens.Name = "painelItens";
            this.painelItens.Size = new Size(1382, 299);
            this.painelItens.TabIndex = 282;
            // 
            // gpItens
            // 
            this.gpItens.Controls.Add(this.painelGrid);
            this.gpItens.Controls.Add(this.panel1);
            this.gpItens.Dock = DockStyle.Fill;
            this.gpItens.Location = new Point(0, 0);
            this.gpItens.Name = "gpItens";
            this.gpItens.Size = new Size(1382, 299);
            this.gpItens.TabIndex = 233;
            this.gpItens.TabStop = false;
            this.gpItens.Text = "Itens do pedido";
            // 
            // painelGrid
            // 
            this.painelGrid.Dock = DockStyle.Fill;
            this.painelGrid.Location = new Point(3, 16);
            this.painelGrid.Name = "painelGrid";
            this.painelGrid.Size = new Size(1376, 250);
            this.painelGrid.TabIndex = 2;
            // 
            // panel1
            // 
            this.panel1.Controls.Add(label30);
            this.panel1.Controls.Add(this.pdDespesas);
            this.panel1.Controls.Add(label29);
            this.panel1.Controls.Add(this.tbPontosKit);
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
            // 
            // pdDespesas
            // 
            this.pdDespesas.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdDespesas.BorderStyle = BorderStyle.FixedSingle;
            this.pdDespesas.CharacterCasing = CharacterCasing.Upper;
            this.pdDespesas.Location = new Point(730, 7);
            this.pdDespesas.MaxLength = 15;
            this.pdDespesas.Name = "pdDespesas";
            this.pdDespesas.Size = new Size(77, 18);
            this.pdDespesas.TabIndex = 304;
            this.pdDespesas.Tag = null;
            this.pdDespesas.TextAlign = HorizontalAlignment.Right;
            this.pdDespesas.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdDespesas.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // tbPontosKit
            // 
            this.tbPontosKit.AcceptsReturn = true;
            this.tbPontosKit.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.tbPontosKit.BorderStyle = BorderStyle.FixedSingle;
            this.tbPontosKit.CharacterCasing = CharacterCasing.Upper;
            this.tbPontosKit.Location = new Point(254, 7);
            this.tbPontosKit.MaxLength = 30;
            this.tbPontosKit.Name = "tbPontosKit";
            this.tbPontosKit.Size = new Size(88, 18);
            this.tbPontosKit.TabIndex = 302;
            this.tbPontosKit.Tag = null;
            this.tbPontosKit.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.tbPontosKit.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // TxtQtdeItens
            // 
            this.TxtQtdeItens.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.TxtQtdeItens.BackColor = Color.WhiteSmoke;
            this.TxtQtdeItens.BorderStyle = BorderStyle.FixedSingle;
            this.TxtQtdeItens.Location = new Point(1296, 6);
            this.TxtQtdeItens.Name = "TxtQtdeItens";
            this.TxtQtdeItens.Size = new Size(70, 18);
            this.TxtQtdeItens.TabIndex = 283;
            this.TxtQtdeItens.TextAlign = ContentAlignment.MiddleRight;
            // 
            // tbPontos
            // 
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
            // 
            // pdValorComDesconto
            // 
            this.pdValorComDesconto.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdValorComDesconto.BackColor = Color.WhiteSmoke;
            this.pdValorComDesconto.BorderStyle = BorderStyle.FixedSingle;
            this.pdValorComDesconto.Location = new Point(1137, 6);
            this.pdValorComDesconto.Name = "pdValorComDesconto";
            this.pdValorComDesconto.Size = new Size(88, 18);
            this.pdValorComDesconto.TabIndex = 281;
            this.pdValorComDesconto.TextAlign = ContentAlignment.MiddleRight;
            // 
            // pdTotal
            // 
            this.pdTotal.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdTotal.BackColor = Color.WhiteSmoke;
            this.pdTotal.BorderStyle = BorderStyle.FixedSingle;
            this.pdTotal.Location = new Point(530, 6);
            this.pdTotal.Name = "pdTotal";
            this.pdTotal.Size = new Size(88, 18);
            this.pdTotal.TabIndex = 280;
            this.pdTotal.TextAlign = ContentAlignment.MiddleRight;
            // 
            // pdDesconto
            // 
            this.pdDesconto.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdDesconto.BorderStyle = BorderStyle.FixedSingle;
            this.pdDesconto.CharacterCasing = CharacterCasing.Upper;
            this.pdDesconto.Location = new Point(957, 7);
            this.pdDesconto.MaxLength = 15;
            this.pdDesconto.Name = "pdDesconto";
            this.pdDesconto.Size = new Size(77, 18);
            this.pdDesconto.TabIndex = 253;
            this.pdDesconto.Tag = null;
            this.pdDesconto.TextAlign = HorizontalAlignment.Right;
            this.pdDesconto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdDesconto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdDesconto.Leave += new System.EventHandler(this.pdDesconto_Leave);
            this.pdDesconto.Validating += new CancelEventHandler(this.pdDesconto_Validating);
            // 
            // pdPercDesconto
            // 
            this.pdPercDesconto.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdPercDesconto.BorderStyle = BorderStyle.FixedSingle;
            this.pdPercDesconto.CharacterCasing = CharacterCasing.Upper;
            this.pdPercDesconto.Location = new Point(898, 7);
            this.pdPercDesconto.MaxLength = 15;
            this.pdPercDesconto.Name = "pdPercDesconto";
            this.pdPercDesconto.Size = new Size(56, 18);
            this.pdPercDesconto.TabIndex = 228;
            this.pdPercDesconto.Tag = null;
            this.pdPercDesconto.TextAlign = HorizontalAlignment.Right;
            this.pdPercDesconto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdPercDesconto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdPercDesconto.Leave += new System.EventHandler(this.pdPercDesconto_Leave);
            this.pdPercDesconto.Validating += new CancelEventHandler(this.pdPercDesconto_Validating);
            // 
            // painelOBS
            // 
            this.painelOBS.Controls.Add(label31);
            this.painelOBS.Controls.Add(this.tbPedidoWeb);
            this.painelOBS.Controls.Add(label23);
            this.painelOBS.Controls.Add(this.pdObsNota);
            this.painelOBS.Controls.Add(this.tbQtdeEspecie);
            this.painelOBS.Controls.Add(this.label24);
            this.painelOBS.Controls.Add(label22);
            this.painelOBS.Controls.Add(this.pdOBS);
            this.painelOBS.Controls.Add(this.tbEspecie);
            this.painelOBS.Controls.Add(this.LblObs);
            this.painelOBS.Controls.Add(label21);
            this.painelOBS.Controls.Add(this.tbPesoBruto);
            this.painelOBS.Controls.Add(this.tbPesoLiquido);
            this.painelOBS.Controls.Add(label19);
            this.painelOBS.Dock = DockStyle.Bottom;
            this.painelOBS.Location = new Point(0, 711);
            this.painelOBS.Name = "painelOBS";
            this.painelOBS.Size = new Size(1382, 57);
            this.painelOBS.TabIndex = 281;
            // 
            // tbPedidoWeb
            // 
            this.tbPedidoWeb.AcceptsReturn = true;
            this.tbPedidoWeb.BorderStyle = BorderStyle.FixedSingle;
            this.tbPedidoWeb.CharacterCasing = CharacterCasing.Upper;
            this.tbPedidoWeb.Location = new Point(1261, 6);
            this.tbPedidoWeb.MaxLength = 30;
            this.tbPedidoWeb.Name = "tbPedidoWeb";
            this.tbPedidoWeb.Size = new Size(88, 18);
            this.tbPedidoWeb.TabIndex = 300;
            this.tbPedidoWeb.Tag = null;
            this.tbPedidoWeb.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.tbPedidoWeb.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // pdObsNota
            // 
            this.pdObsNota.AcceptsReturn = true;
            this.pdObsNota.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left;
            this.pdObsNota.BorderStyle = BorderStyle.FixedSingle;
            this.pdObsNota.Location = new Point(477, 2);
            this.pdObsNota.MaxLength = 2000;
            this.pdObsNota.Multiline = true;
            this.pdObsNota.Name = "pdObsNota";
            this.pdObsNota.ScrollBars = ScrollBars.Vertical;
            this.pdObsNota.Size = new Size(333, 53);
            this.pdObsNota.TabIndex = 258;
            this.pdObsNota.Tag = null;
            this.pdObsNota.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdObsNota.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // tbQtdeEspecie
            // 
            this.tbQtdeEspecie.AcceptsReturn = true;
            this.tbQtdeEspecie.BorderStyle = BorderStyle.FixedSingle;
            this.tbQtdeEspecie.CharacterCasing = CharacterCasing.Upper;
            this.tbQtdeEspecie.Location = new Point(1087, 28);
            this.tbQtdeEspecie.MaxLength = 30;
            this.tbQtdeEspecie.Name = "tbQtdeEspecie";
            this.tbQtdeEspecie.Size = new Size(88, 18);
            this.tbQtdeEspecie.TabIndex = 298;
            this.tbQtdeEspecie.Tag = null;
            this.tbQtdeEspecie.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.tbQtdeEspecie.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label24
            // 
            this.label24.AutoSize = true;
            this.label24.Location = new Point(408, 4);
            this.label24.Name = "label24";
            this.label24.Size = new Size(70, 26);
            this.label24.TabIndex = 257;
            this.label24.Text = "Observações\r\nNota Fiscal";
            // 
            // pdOBS
            // 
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
            // 
            // tbEspecie
            // 
            this.tbEspecie.AcceptsReturn = true;
            this.tbEspecie.BorderStyle = BorderStyle.FixedSingle;
            this.tbEspecie.CharacterCasing = CharacterCasing.Upper;
            this.tbEspecie.Location = new Point(1087, 6);
            this.tbEspecie.MaxLength = 30;
            this.tbEspecie.Name = "tbEspecie";
            this.tbEspecie.Size = new Size(88, 18);
            this.tbEspecie.TabIndex = 296;
            this.tbEspecie.Tag = null;
            this.tbEspecie.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.tbEspecie.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblObs
            // 
            this.LblObs.AutoSize = true;
            this.LblObs.Location = new Point(7, 4);
            this.LblObs.Name = "LblObs";
            this.LblObs.Size = new Size(70, 26);
            this.LblObs.TabIndex = 255;
            this.LblObs.Text = "Observações\r\nPedido";
            // 
            // tbPesoBruto
            // 
            this.tbPesoBruto.AcceptsReturn = true;
            this.tbPesoBruto.BorderStyle = BorderStyle.FixedSingle;
            this.tbPesoBruto.CharacterCasing = CharacterCasing.Upper;
            this.tbPesoBruto.Location = new Point(910, 6);
            this.tbPesoBruto.MaxLength = 15;
            this.tbPesoBruto.Name = "tbPesoBruto";
            this.tbPesoBruto.Size = new Size(88, 18);
            this.tbPesoBruto.TabIndex = 292;
            this.tbPesoBruto.Tag = null;
            this.tbPesoBruto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.tbPesoBruto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // tbPesoLiquido
            // 
            this.tbPesoLiquido.AcceptsReturn = true;
            this.tbPesoLiquido.BorderStyle = BorderStyle.FixedSingle;
            this.tbPesoLiquido.CharacterCasing = CharacterCasing.Upper;
            this.tbPesoLiquido.Location = new Point(910, 28);
            this.tbPesoLiquido.MaxLength = 15;
            this.tbPesoLiquido.Name = "tbPesoLiquido";
            this.tbPesoLiquido.Size = new Size(88, 18);
            this.tbPesoLiquido.TabIndex = 294;
            this.tbPesoLiquido.Tag = null;
            this.tbPesoLiquido.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.tbPesoLiquido.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // painelCabecalho
            // 
            this.painelCabecalho.Controls.Add(label33);
            this.painelCabecalho.Controls.Add(this.pdEntrega);
            this.painelCabecalho.Controls.Add(this.btLimpaCod);
            this.painelCabecalho.Controls.Add(this.pdValidade);
            this.painelCabecalho.Controls.Add(label32);
            this.painelCabecalho.Controls.Add(this.groupBox1);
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
            // 
            // pdEntrega
            // 
            this.pdEntrega.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdEntrega.Format = DateTimePickerFormat.Short;
            this.pdEntrega.Location = new Point(1254, 38);
            this.pdEntrega.Name = "pdEntrega";
            this.pdEntrega.Size = new Size(124, 20);
            this.pdEntrega.TabIndex = 299;
            // 
            // btLimpaCod
            // 
            this.btLimpaCod.BackgroundImage = global::My.Resources.Resources._112_RefreshArrow_Blue_16x16_72;
            this.btLimpaCod.BackgroundImageLayout = ImageLayout.Center;
            this.btLimpaCod.Location = new Point(267, 29);
            this.btLimpaCod.Name = "btLimpaCod";
            this.btLimpaCod.Size = new Size(23, 21);
            this.btLimpaCod.TabIndex = 298;
            this.btLimpaCod.UseVisualStyleBackColor = true;
            this.btLimpaCod.Click += new System.EventHandler(this.btLimpaCod_Click);
            // 
            // pdValidade
            // 
            this.pdValidade.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdValidade.Format = DateTimePickerFormat.Short;
            this.pdValidade.Location = new Point(1074, 12);
            this.pdValidade.Name = "pdValidade";
            this.pdValidade.Size = new Size(124, 20);
            this.pdValidade.TabIndex = 286;
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.tbSOS);
            this.groupBox1.Controls.Add(this.LblControleCFOP);
            this.groupBox1.Location = new Point(1148, 276);
            this.groupBox1.Margin = new Padding(2);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Padding = new Padding(2);
            this.groupBox1.Size = new Size(230, 59);
            this.groupBox1.TabIndex = 284;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Especificos";
            // 
            // tbSOS
            // 
            this.tbSOS.BorderStyle = BorderStyle.FixedSingle;
            this.tbSOS.CharacterCasing = CharacterCasing.Upper;
            this.tbSOS.Location = new Point(19, 32);
            this.tbSOS.MaxLength = 15;
            this.tbSOS.Name = "tbSOS";
            this.tbSOS.Size = new Size(51, 18);
            this.tbSOS.TabIndex = 292;
            this.tbSOS.Tag = null;
            this.tbSOS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.tbSOS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblControleCFOP
            // 
            this.LblControleCFOP.AutoSize = true;
            this.LblControleCFOP.ForeColor = Color.Black;
            this.LblControleCFOP.Location = new Point(122, 34);
            this.LblControleCFOP.Name = "LblControleCFOP";
            this.LblControleCFOP.Size = new Size(38, 13);
            this.LblControleCFOP.TabIndex = 280;
            this.LblControleCFOP.Text = "CFOP:";
            this.LblControleCFOP.Visible = false;
            // 
            // pdCupom
            // 
            this.pdCupom.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdCupom.BackColor = Color.WhiteSmoke;
            this.pdCupom.BorderStyle = BorderStyle.FixedSingle;
            this.pdCupom.Location = new Point(873, 39);
            this.pdCupom.Name = "pdCupom";
            this.pdCupom.Size = new Size(124, 18);
            this.pdCupom.TabIndex = 283;
            // 
            // gpProdutos
            // 
            this.gpProdutos.Controls.Add(this.label18);
            this.gpProdutos.Controls.Add(this.pdItemOC);
            this.gpProdutos.Controls.Add(this.label16);
            this.gpProdutos.Controls.Add(this.pdOrdemCompra);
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
            this.gpProdutos.Location = new Point(4, 276);
            this.gpProdutos.Name = "gpProdutos";
            this.gpProdutos.Size = new Size(1135, 59);
            this.gpProdutos.TabIndex = 231;
            this.gpProdutos.TabStop = false;
            this.gpProdutos.Text = "Produtos";
            // 
            // label18
            // 
            this.label18.Anchor = AnchorStyles.None;
            this.label18.AutoSize = true;
            this.label18.Location = new Point(1035, 17);
            this.label18.Name = "label18";
            this.label18.Size = new Size(45, 13);
            this.label18.TabIndex = 290;
            this.label18.Text = "Item OC";
            // 
            // pdItemOC
            // 
            this.pdItemOC.AcceptsReturn = true;
            this.pdItemOC.BorderStyle = BorderStyle.FixedSingle;
            this.pdItemOC.CharacterCasing = CharacterCasing.Upper;
            this.pdItemOC.Location = new Point(1030, 34);
            this.pdItemOC.MaxLength = 15;
            this.pdItemOC.Name = "pdItemOC";
            this.pdItemOC.Size = new Size(57, 18);
            this.pdItemOC.TabIndex = 244;
            this.pdItemOC.Tag = null;
            this.pdItemOC.TextAlign = HorizontalAlignment.Right;
            this.pdItemOC.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdItemOC.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label16
            // 
            this.label16.Anchor = AnchorStyles.None;
            this.label16.AutoSize = true;
            this.label16.Location = new Point(950, 17);
            this.label16.Name = "label16";
            this.label16.Size = new Size(77, 13);
            this.label16.TabIndex = 288;
            this.label16.Text = "Ordem Compra";
            // 
            // pdOrdemCompra
            // 
            this.pdOrdemCompra.AcceptsReturn = true;
            this.pdOrdemCompra.BorderStyle = BorderStyle.FixedSingle;
            this.pdOrdemCompra.CharacterCasing = CharacterCasing.Upper;
            this.pdOrdemCompra.Location = new Point(952, 34);
            this.pdOrdemCompra.MaxLength = 15;
            this.pdOrdemCompra.Name = "pdOrdemCompra";
            this.pdOrdemCompra.Size = new Size(75, 18);
            this.pdOrdemCompra.TabIndex = 243;
            this.pdOrdemCompra.Tag = null;
            this.pdOrdemCompra.TextAlign = HorizontalAlignment.Right;
            this.pdOrdemCompra.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdOrdemCompra.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label14
            // 
            this.label14.AutoSize = true;
            this.label14.Location = new Point(20, 17);
            this.label14.Name = "label14";
            this.label14.Size = new Size(50, 13);
            this.label14.TabIndex = 286;
            this.label14.Text = "Pesquisa";
            // 
            // button2
            // 
            this.button2.Location = new Point(27, 32);
            this.button2.Name = "button2";
            this.button2.Size = new Size(23, 21);
            this.button2.TabIndex = 285;
            this.button2.Text = "=";
            this.button2.UseVisualStyleBackColor = true;
            this.button2.Click += new System.EventHandler(this.button2_Click);
            // 
            // button1
            // 
            this.button1.Location = new Point(2, 32);
            this.button1.Name = "button1";
            this.button1.Size = new Size(23, 21);
            this.button1.TabIndex = 284;
            this.button1.Text = "%";
            this.button1.UseVisualStyleBackColor = true;
            this.button1.Click += new System.EventHandler(this.button1_Click);
            // 
            // LblEstoque
            // 
            this.LblEstoque.Anchor = AnchorStyles.None;
            this.LblEstoque.AutoSize = true;
            this.LblEstoque.Location = new Point(590, 17);
            this.LblEstoque.Name = "LblEstoque";
            this.LblEstoque.Size = new Size(46, 13);
            this.LblEstoque.TabIndex = 283;
            this.LblEstoque.Text = "Estoque";
            // 
            // pdEstoqueAtual
            // 
            this.pdEstoqueAtual.BackColor = Color.WhiteSmoke;
            this.pdEstoqueAtual.BorderStyle = BorderStyle.FixedSingle;
            this.pdEstoqueAtual.Location = new Point(584, 34);
            this.pdEstoqueAtual.Name = "pdEstoqueAtual";
            this.pdEstoqueAtual.RightToLeft = RightToLeft.Yes;
            this.pdEstoqueAtual.Size = new Size(60, 18);
            this.pdEstoqueAtual.TabIndex = 282;
            // 
            // btConsultaProduto
            // 
            this.btConsultaProduto.BackgroundImageLayout = ImageLayout.Stretch;
            this.btConsultaProduto.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btConsultaProduto.Image = global::My.Resources.Resources.zoom;
            this.btConsultaProduto.Location = new Point(51, 32);
            this.btConsultaProduto.Name = "btConsultaProduto";
            this.btConsultaProduto.RightToLeft = RightToLeft.Yes;
            this.btConsultaProduto.Size = new Size(31, 21);
            this.btConsultaProduto.TabIndex = 215;
            this.btConsultaProduto.TextAlign = ContentAlignment.MiddleRight;
            this.btConsultaProduto.TextImageRelation = TextImageRelation.ImageBeforeText;
            this.btConsultaProduto.UseVisualStyleBackColor = true;
            this.btConsultaProduto.Click += new System.EventHandler(this.btConsultaProduto_Click);
            // 
            // pdDescProduto
            // 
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
            // 
            // pdValorItem
            // 
            this.pdValorItem.BackColor = Color.WhiteSmoke;
            this.pdValorItem.BorderStyle = BorderStyle.FixedSingle;
            this.pdValorItem.Location = new Point(757, 34);
            this.pdValorItem.Name = "pdValorItem";
            this.pdValorItem.RightToLeft = RightToLeft.Yes;
            this.pdValorItem.Size = new Size(58, 18);
            this.pdValorItem.TabIndex = 281;
            // 
            // pdUnidade
            // 
            this.pdUnidade.BackColor = Color.WhiteSmoke;
            this.pdUnidade.BorderStyle = BorderStyle.FixedSingle;
            this.pdUnidade.Location = new Point(552, 34);
            this.pdUnidade.Name = "pdUnidade";
            this.pdUnidade.RightToLeft = RightToLeft.Yes;
            this.pdUnidade.Size = new Size(30, 18);
            this.pdUnidade.TabIndex = 280;
            // 
            // label9
            // 
            this.label9.Anchor = AnchorStyles.None;
            this.label9.AutoSize = true;
            this.label9.Location = new Point(815, 17);
            this.label9.Name = "label9";
            this.label9.Size = new Size(43, 13);
            this.label9.TabIndex = 249;
            this.label9.Text = "% Desc";
            // 
            // pdDescontoItem
            // 
            this.pdDescontoItem.AcceptsReturn = true;
            this.pdDescontoItem.BorderStyle = BorderStyle.FixedSingle;
            this.pdDescontoItem.CharacterCasing = CharacterCasing.Upper;
            this.pdDescontoItem.Location = new Point(817, 34);
            this.pdDescontoItem.MaxLength = 15;
            this.pdDescontoItem.Name = "pdDescontoItem";
            this.pdDescontoItem.Size = new Size(53, 18);
            this.pdDescontoItem.TabIndex = 240;
            this.pdDescontoItem.Tag = null;
            this.pdDescontoItem.TextAlign = HorizontalAlignment.Right;
            this.pdDescontoItem.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdDescontoItem.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdDescontoItem.Validating += new CancelEventHandler(this.pdDescontoItem_Validating);
            // 
            // btAddProduto
            // 
            this.btAddProduto.Image = global::My.Resources.Resources.add_small;
            this.btAddProduto.Location = new Point(1091, 31);
            this.btAddProduto.Name = "btAddProduto";
            this.btAddProduto.Size = new Size(34, 23);
            this.btAddProduto.TabIndex = 245;
            this.btAddProduto.UseVisualStyleBackColor = true;
            this.btAddProduto.Click += new System.EventHandler(this.btAddProduto_Click);
            // 
            // label4
            // 
            this.label4.Anchor = AnchorStyles.None;
            this.label4.AutoSize = true;
            this.label4.Location = new Point(919, 17);
            this.label4.Name = "label4";
            this.label4.Size = new Size(31, 13);
            this.label4.TabIndex = 246;
            this.label4.Text = "% IPI";
            // 
            // pdPercIPI
            // 
            this.pdPercIPI.AcceptsReturn = true;
            this.pdPercIPI.BorderStyle = BorderStyle.FixedSingle;
            this.pdPercIPI.CharacterCasing = CharacterCasing.Upper;
            this.pdPercIPI.Location = new Point(919, 34);
            this.pdPercIPI.MaxLength = 15;
            this.pdPercIPI.Name = "pdPercIPI";
            this.pdPercIPI.Size = new Size(30, 18);
            this.pdPercIPI.TabIndex = 242;
            this.pdPercIPI.Tag = null;
            this.pdPercIPI.TextAlign = HorizontalAlignment.Right;
            this.pdPercIPI.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdPercIPI.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // label3
            // 
            this.label3.Anchor = AnchorStyles.None;
            this.label3.AutoSize = true;
            this.label3.Location = new Point(872, 17);
            this.label3.Name = "label3";
            this.label3.Size = new Size(44, 13);
            this.label3.TabIndex = 244;
            this.label3.Text = "% ICMS";
            // 
            // pdPercICMS
            // 
            this.pdPercICMS.AcceptsReturn = true;
            this.pdPercICMS.BorderStyle = BorderStyle.FixedSingle;
            this.pdPercICMS.CharacterCasing = CharacterCasing.Upper;
            this.pdPercICMS.Location = new Point(873, 34);
            this.pdPercICMS.MaxLength = 15;
            this.pdPercICMS.Name = "pdPercICMS";
            this.pdPercICMS.Size = new Size(43, 18);
            this.pdPercICMS.TabIndex = 241;
            this.pdPercICMS.Tag = null;
            this.pdPercICMS.TextAlign = HorizontalAlignment.Right;
            this.pdPercICMS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdPercICMS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblValorItem
            // 
            this.LblValorItem.Anchor = AnchorStyles.None;
            this.LblValorItem.AutoSize = true;
            this.LblValorItem.Location = new Point(760, 17);
            this.LblValorItem.Name = "LblValorItem";
            this.LblValorItem.Size = new Size(53, 13);
            this.LblValorItem.TabIndex = 242;
            this.LblValorItem.Text = "Valor item";
            // 
            // label2
            // 
            this.label2.Anchor = AnchorStyles.None;
            this.label2.AutoSize = true;
            this.label2.Location = new Point(697, 17);
            this.label2.Name = "label2";
            this.label2.Size = new Size(60, 13);
            this.label2.TabIndex = 240;
            this.label2.Text = "Preço Unit.";
            // 
            // pdPrecoUnitario
            // 
            this.pdPrecoUnitario.AcceptsReturn = true;
            this.pdPrecoUnitario.BorderStyle = BorderStyle.FixedSingle;
            this.pdPrecoUnitario.CharacterCasing = CharacterCasing.Upper;
            this.pdPrecoUnitario.Location = new Point(698, 34);
            this.pdPrecoUnitario.MaxLength = 15;
            this.pdPrecoUnitario.Name = "pdPrecoUnitario";
            this.pdPrecoUnitario.Size = new Size(57, 18);
            this.pdPrecoUnitario.TabIndex = 239;
            this.pdPrecoUnitario.Tag = null;
            this.pdPrecoUnitario.TextAlign = HorizontalAlignment.Right;
            this.pdPrecoUnitario.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdPrecoUnitario.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdPrecoUnitario.Validating += new CancelEventHandler(this.pdPrecoUnitario_Validating);
            // 
            // LblQtde
            // 
            this.LblQtde.Anchor = AnchorStyles.None;
            this.LblQtde.AutoSize = true;
            this.LblQtde.Location = new Point(655, 17);
            this.LblQtde.Name = "LblQtde";
            this.LblQtde.Size = new Size(30, 13);
            this.LblQtde.TabIndex = 238;
            this.LblQtde.Text = "Qtde";
            // 
            // pdQtde
            // 
            this.pdQtde.AcceptsReturn = true;
            this.pdQtde.BorderStyle = BorderStyle.FixedSingle;
            this.pdQtde.CharacterCasing = CharacterCasing.Upper;
            this.pdQtde.Location = new Point(646, 34);
            this.pdQtde.MaxLength = 15;
            this.pdQtde.Name = "pdQtde";
            this.pdQtde.Size = new Size(50, 18);
            this.pdQtde.TabIndex = 235;
            this.pdQtde.Tag = null;
            this.pdQtde.TextAlign = HorizontalAlignment.Right;
            this.pdQtde.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdQtde.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdQtde.Validating += new CancelEventHandler(this.pdQtde_Validating);
            // 
            // LblUnidade
            // 
            this.LblUnidade.Anchor = AnchorStyles.None;
            this.LblUnidade.AutoSize = true;
            this.LblUnidade.Location = new Point(556, 17);
            this.LblUnidade.Name = "LblUnidade";
            this.LblUnidade.Size = new Size(23, 13);
            this.LblUnidade.TabIndex = 236;
            this.LblUnidade.Text = "UN";
            // 
            // LblDescricao
            // 
            this.LblDescricao.Anchor = AnchorStyles.None;
            this.LblDescricao.AutoSize = true;
            this.LblDescricao.Location = new Point(339, 17);
            this.LblDescricao.Name = "LblDescricao";
            this.LblDescricao.Size = new Size(110, 13);
            this.LblDescricao.TabIndex = 235;
            this.LblDescricao.Text = "Descrição do Produto";
            // 
            // pdProduto
            // 
            this.pdProduto.AcceptsReturn = true;
            this.pdProduto.BorderStyle = BorderStyle.FixedSingle;
            this.pdProduto.CharacterCasing = CharacterCasing.Upper;
            this.pdProduto.Location = new Point(84, 34);
            this.pdProduto.MaxLength = 20;
            this.pdProduto.Name = "pdProduto";
            this.pdProduto.Size = new Size(129, 18);
            this.pdProduto.TabIndex = 232;
            this.pdProduto.Tag = null;
            this.pdProduto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdProduto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdProduto.Validating += new CancelEventHandler(this.pdProduto_Validating);
            // 
            // LblClassifFiscal
            // 
            this.LblClassifFiscal.Anchor = AnchorStyles.None;
            this.LblClassifFiscal.AutoSize = true;
            this.LblClassifFiscal.Location = new Point(127, 17);
            this.LblClassifFiscal.Name = "LblClassifFiscal";
            this.LblClassifFiscal.Size = new Size(44, 13);
            this.LblClassifFiscal.TabIndex = 233;
            this.LblClassifFiscal.Text = "Produto";
            // 
            // gpCliente
            // 
            this.gpCliente.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.gpCliente.Controls.Add(this.pdNomeFantasia);
            this.gpCliente.Controls.Add(this.txtnomefant);
            this.gpCliente.Controls.Add(this.txtPedidoMinimo);
            this.gpCliente.Controls.Add(this.label27);
            this.gpCliente.Controls.Add(this.btClientePadrao);
            this.gpCliente.Controls.Add(this.txtLimiteDisponivel);
            this.gpCliente.Controls.Add(this.label17);
            this.gpCliente.Controls.Add(this.btnICli);
            this.gpCliente.Controls.Add(this.btnLCli);
            this.gpCliente.Controls.Add(this.pdComplemento);
            this.gpCliente.Controls.Add(this.label13);
            this.gpCliente.Controls.Add(this.TxtPedidoGravar);
            this.gpCliente.Controls.Add(this.LblPedidoGravar);
            this.gpCliente.Controls.Add(this.btConsultarCliente);
            this.gpCliente.Controls.Add(this.pdCodigoCliente);
            this.gpCliente.Controls.Add(this.LblCodigoCliente);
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
            // 
            // pdNomeFantasia
            // 
            this.pdNomeFantasia.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.pdNomeFantasia.BorderStyle = BorderStyle.FixedSingle;
            this.pdNomeFantasia.CharacterCasing = CharacterCasing.Upper;
            this.pdNomeFantasia.Location = new Point(616, 37);
            this.pdNomeFantasia.MaxLength = 200;
            this.pdNomeFantasia.Name = "pdNomeFantasia";
            this.pdNomeFantasia.Size = new Size(366, 18);
            this.pdNomeFantasia.TabIndex = 294;
            this.pdNomeFantasia.Tag = null;
            this.pdNomeFantasia.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdNomeFantasia.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // txtnomefant
            // 
            this.txtnomefant.AutoSize = true;
            this.txtnomefant.Location = new Point(532, 39);
            this.txtnomefant.Name = "txtnomefant";
            this.txtnomefant.Size = new Size(78, 13);
            this.txtnomefant.TabIndex = 293;
            this.txtnomefant.Text = "Nome Fantasia";
            // 
            // txtPedidoMinimo
            // 
            this.txtPedidoMinimo.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.txtPedidoMinimo.BackColor = Color.WhiteSmoke;
            this.txtPedidoMinimo.BorderStyle = BorderStyle.FixedSingle;
            this.txtPedidoMinimo.Location = new Point(385, 143);
            this.txtPedidoMinimo.Name = "txtPedidoMinimo";
            this.txtPedidoMinimo.RightToLeft = RightToLeft.Yes;
            this.txtPedidoMinimo.Size = new Size(83, 18);
            this.txtPedidoMinimo.TabIndex = 292;
            // 
            // label27
            // 
            this.label27.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.label27.AutoSize = true;
            this.label27.ForeColor = Color.Black;
            this.label27.Location = new Point(301, 145);
            this.label27.Name = "label27";
            this.label27.Size = new Size(78, 13);
            this.label27.TabIndex = 291;
            this.label27.Text = "Pedido Mínimo";
            // 
            // btClientePadrao
            // 
            this.btClientePadrao.Location = new Point(327, 14);
            this.btClientePadrao.Name = "btClientePadrao";
            this.btClientePadrao.Size = new Size(104, 21);
            this.btClientePadrao.TabIndex = 290;
            this.btClientePadrao.Text = "Cliente Padrão";
            this.btClientePadrao.UseVisualStyleBackColor = true;
            this.btClientePadrao.Click += new System.EventHandler(this.btClientePadrao_Click);
            // 
            // txtLimiteDisponivel
            // 
            this.txtLimiteDisponivel.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.txtLimiteDisponivel.BackColor = Color.WhiteSmoke;
            this.txtLimiteDisponivel.BorderStyle = BorderStyle.FixedSingle;
            this.txtLimiteDisponivel.Location = new Point(596, 144);
            this.txtLimiteDisponivel.Name = "txtLimiteDisponivel";
            this.txtLimiteDisponivel.RightToLeft = RightToLeft.Yes;
            this.txtLimiteDisponivel.Size = new Size(102, 18);
            this.txtLimiteDisponivel.TabIndex = 289;
            // 
            // label17
            // 
            this.label17.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.label17.AutoSize = true;
            this.label17.ForeColor = Color.Black;
            this.label17.Location = new Point(474, 146);
            this.label17.Name = "label17";
            this.label17.Size = new Size(122, 13);
            this.label17.TabIndex = 288;
            this.label17.Text = "Limite Crédito Disponivel";
            // 
            // btnICli
            // 
            this.btnICli.Location = new Point(270, 14);
            this.btnICli.Name = "btnICli";
            this.btnICli.Size = new Size(23, 21);
            this.btnICli.TabIndex = 287;
            this.btnICli.Text = "=";
            this.btnICli.UseVisualStyleBackColor = true;
            this.btnICli.Click += new System.EventHandler(this.btnICli_Click);
            // 
            // btnLCli
            // 
            this.btnLCli.Location = new Point(246, 14);
            this.btnLCli.Name = "btnLCli";
            this.btnLCli.Size = new Size(23, 21);
            this.btnLCli.TabIndex = 286;
            this.btnLCli.Text = "%";
            this.btnLCli.UseVisualStyleBackColor = true;
            this.btnLCli.Click += new System.EventHandler(this.btnLCli_Click);
            // 
            // pdComplemento
            // 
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
            // 
            // label13
            // 
            this.label13.AutoSize = true;
            this.label13.ForeColor = Color.Red;
            this.label13.Location = new Point(455, 80);
            this.label13.Name = "label13";
            this.label13.Size = new Size(71, 13);
            this.label13.TabIndex = 285;
            this.label13.Text = "Complemento";
            // 
            // TxtPedidoGravar
            // 
            this.TxtPedidoGravar.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.TxtPedidoGravar.BackColor = Color.WhiteSmoke;
            this.TxtPedidoGravar.BorderStyle = BorderStyle.FixedSingle;
            this.TxtPedidoGravar.Location = new Point(742, 144);
            this.TxtPedidoGravar.Name = "TxtPedidoGravar";
            this.TxtPedidoGravar.RightToLeft = RightToLeft.Yes;
            this.TxtPedidoGravar.Size = new Size(102, 18);
            this.TxtPedidoGravar.TabIndex = 283;
            // 
            // LblPedidoGravar
            // 
            this.LblPedidoGravar.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.LblPedidoGravar.AutoSize = true;
            this.LblPedidoGravar.ForeColor = Color.Black;
            this.LblPedidoGravar.Location = new Point(704, 147);
            this.LblPedidoGravar.Name = "LblPedidoGravar";
            this.LblPedidoGravar.Size = new Size(40, 13);
            this.LblPedidoGravar.TabIndex = 282;
            this.LblPedidoGravar.Text = "Pedido";
            // 
            // btConsultarCliente
            // 
            this.btConsultarCliente.BackgroundImageLayout = ImageLayout.Stretch;
            this.btConsultarCliente.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btConsultarCliente.Image = global::My.Resources.Resources.zoom;
            this.btConsultarCliente.Location = new Point(213, 14);
            this.btConsultarCliente.Name = "btConsultarCliente";
            this.btConsultarCliente.RightToLeft = RightToLeft.Yes;
            this.btConsultarCliente.Size = new Size(31, 21);
            this.btConsultarCliente.TabIndex = 201;
            this.btConsultarCliente.TextAlign = ContentAlignment.MiddleRight;
            this.btConsultarCliente.TextImageRelation = TextImageRelation.ImageBeforeText;
            this.btConsultarCliente.UseVisualStyleBackColor = true;
            this.btConsultarCliente.Click += new System.EventHandler(this.btConsultarCliente_Click);
            // 
            // pdCodigoCliente
            // 
            this.pdCodigoCliente.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdCodigoCliente.BackColor = Color.WhiteSmoke;
            this.pdCodigoCliente.BorderStyle = BorderStyle.FixedSingle;
            this.pdCodigoCliente.Location = new Point(925, 144);
            this.pdCodigoCliente.Name = "pdCodigoCliente";
            this.pdCodigoCliente.RightToLeft = RightToLeft.Yes;
            this.pdCodigoCliente.Size = new Size(57, 18);
            this.pdCodigoCliente.TabIndex = 279;
            // 
            // LblCodigoCliente
            // 
            this.LblCodigoCliente.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.LblCodigoCliente.AutoSize = true;
            this.LblCodigoCliente.ForeColor = Color.Black;
            this.LblCodigoCliente.Location = new Point(848, 146);
            this.LblCodigoCliente.Name = "LblCodigoCliente";
            this.LblCodigoCliente.Size = new Size(74, 13);
            this.LblCodigoCliente.TabIndex = 222;
            this.LblCodigoCliente.Text = "Código cliente";
            // 
            // pdDDDFone
            // 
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
            // 
            // pdFone
            // 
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
            // 
            // LblTelefone
            // 
            this.LblTelefone.AutoSize = true;
            this.LblTelefone.ForeColor = Color.Red;
            this.LblTelefone.Location = new Point(22, 144);
            this.LblTelefone.Name = "LblTelefone";
            this.LblTelefone.Size = new Size(49, 13);
            this.LblTelefone.TabIndex = 220;
            this.LblTelefone.Text = "Telefone";
            // 
            // LblInscEstadual
            // 
            this.LblInscEstadual.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.LblInscEstadual.AutoSize = true;
            this.LblInscEstadual.ForeColor = Color.Red;
            this.LblInscEstadual.Location = new Point(800, 17);
            this.LblInscEstadual.Name = "LblInscEstadual";
            this.LblInscEstadual.Size = new Size(74, 13);
            this.LblInscEstadual.TabIndex = 214;
            this.LblInscEstadual.Text = "Insc. Estadual";
            // 
            // pdEndereco
            // 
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
            // 
            // pdInscEstadual
            // 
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
            // 
            // LblEmail
            // 
            this.LblEmail.AutoSize = true;
            this.LblEmail.Location = new Point(36, 123);
            this.LblEmail.Name = "LblEmail";
            this.LblEmail.Size = new Size(35, 13);
            this.LblEmail.TabIndex = 215;
            this.LblEmail.Text = "E-mail";
            // 
            // LblEndereco
            // 
            this.LblEndereco.AutoSize = true;
            this.LblEndereco.ForeColor = Color.Red;
            this.LblEndereco.Location = new Point(18, 60);
            this.LblEndereco.Name = "LblEndereco";
            this.LblEndereco.Size = new Size(53, 13);
            this.LblEndereco.TabIndex = 213;
            this.LblEndereco.Text = "Endereço";
            // 
            // pdNumeroEndereco
            // 
            this.pdNumeroEndereco.BorderStyle = BorderStyle.FixedSingle;
            this.pdNumeroEndereco.CharacterCasing = CharacterCasing.Upper;
            this.pdNumeroEndereco.Location = new Point(74, 79);
            this.pdNumeroEndereco.MaxLength = 6;
            this.pdNumeroEndereco.Name = "pdNumeroEndereco";
            this.pdNumeroEndereco.RightToLeft = RightToLeft.Yes;
            this.pdNumeroEndereco.Size = new Size(60, 18);
            this.pdNumeroEndereco.TabIndex = 206;
            this.pdNumeroEndereco.Tag = null;
            this.pdNumeroEndereco.TextAlign = HorizontalAlignment.Right;
            this.pdNumeroEndereco.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdNumeroEndereco.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdNumeroEndereco.KeyPress += new KeyPressEventHandler(this.pdNumeroEndereco_KeyPress);
            // 
            // pdEmail
            // 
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
            // 
            // LblNumero
            // 
            this.LblNumero.AutoSize = true;
            this.LblNumero.ForeColor = Color.Red;
            this.LblNumero.Location = new Point(28, 80);
            this.LblNumero.Name = "LblNumero";
            this.LblNumero.Size = new Size(44, 13);
            this.LblNumero.TabIndex = 214;
            this.LblNumero.Text = "Número";
            // 
            // pdBairro
            // 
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
            // 
            // LblBairro
            // 
            this.LblBairro.AutoSize = true;
            this.LblBairro.ForeColor = Color.Red;
            this.LblBairro.Location = new Point(143, 80);
            this.LblBairro.Name = "LblBairro";
            this.LblBairro.Size = new Size(34, 13);
            this.LblBairro.TabIndex = 215;
            this.LblBairro.Text = "Bairro";
            // 
            // CbCidade
            // 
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
            this.CbCidade.Images.Add(((Image)(resources.GetObject("CbCidade.Images"))));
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
            this.CbCidade.PropBag = resources.GetString("CbCidade.PropBag");
            // 
            // LblCidade
            // 
            this.LblCidade.AutoSize = true;
            this.LblCidade.ForeColor = Color.Red;
            this.LblCidade.Location = new Point(31, 102);
            this.LblCidade.Name = "LblCidade";
            this.LblCidade.Size = new Size(40, 13);
            this.LblCidade.TabIndex = 217;
            this.LblCidade.Text = "Cidade";
            // 
            // pdCEP
            // 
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
            // 
            // LblCep
            // 
            this.LblCep.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.LblCep.AutoSize = true;
            this.LblCep.ForeColor = Color.Red;
            this.LblCep.Location = new Point(875, 103);
            this.LblCep.Name = "LblCep";
            this.LblCep.Size = new Size(26, 13);
            this.LblCep.TabIndex = 216;
            this.LblCep.Text = "Cep";
            // 
            // LblNome
            // 
            this.LblNome.AutoSize = true;
            this.LblNome.ForeColor = Color.Red;
            this.LblNome.Location = new Point(35, 39);
            this.LblNome.Name = "LblNome";
            this.LblNome.Size = new Size(35, 13);
            this.LblNome.TabIndex = 207;
            this.LblNome.Text = "Nome";
            // 
            // pdNomeCliente
            // 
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
            // 
            // pdCPFCNPJ
            // 
            this.pdCPFCNPJ.BorderStyle = BorderStyle.FixedSingle;
            this.pdCPFCNPJ.CharacterCasing = CharacterCasing.Upper;
            this.pdCPFCNPJ.Location = new Point(74, 16);
            this.pdCPFCNPJ.MaxLength = 14;
            this.pdCPFCNPJ.Name = "pdCPFCNPJ";
            this.pdCPFCNPJ.Size = new Size(137, 18);
            this.pdCPFCNPJ.TabIndex = 202;
            this.pdCPFCNPJ.Tag = null;
            this.pdCPFCNPJ.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdCPFCNPJ.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdCPFCNPJ.KeyPress += new KeyPressEventHandler(this.pdCPFCNPJ_KeyPress);
            this.pdCPFCNPJ.Validating += new CancelEventHandler(this.pdCPFCNPJ_Validating);
            // 
            // LblCPFCnpj
            // 
            this.LblCPFCnpj.AutoSize = true;
            this.LblCPFCnpj.ForeColor = Color.Red;
            this.LblCPFCnpj.Location = new Point(11, 18);
            this.LblCPFCnpj.Name = "LblCPFCnpj";
            this.LblCPFCnpj.Size = new Size(59, 13);
            this.LblCPFCnpj.TabIndex = 205;
            this.LblCPFCnpj.Text = "CPF/CNPJ";
            // 
            // gpFatura
            // 
            this.gpFatura.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.gpFatura.Controls.Add(this.txtvalorentrada);
            this.gpFatura.Controls.Add(this.pdValorEntrada);
            this.gpFatura.Controls.Add(this.cbCodIssqn);
            this.gpFatura.Controls.Add(this.label28);
            this.gpFatura.Controls.Add(this.label25);
            this.gpFatura.Controls.Add(this.pdValorFrete);
            this.gpFatura.Controls.Add(this.btRepres);
            this.gpFatura.Controls.Add(this.label15);
            this.gpFatura.Controls.Add(this.pdPrazos);
            this.gpFatura.Controls.Add(this.label10);
            this.gpFatura.Controls.Add(this.cbTabelaPreco);
            this.gpFatura.Controls.Add(this.LblVendedorExterno);
            this.gpFatura.Controls.Add(this.cbVendedorExterno);
            this.gpFatura.Controls.Add(this.LblFrete);
            this.gpFatura.Controls.Add(this.cbFrete);
            this.gpFatura.Controls.Add(this.pdVencto);
            this.gpFatura.Controls.Add(this.label12);
            this.gpFatura.Controls.Add(this.label11);
            this.gpFatura.Controls.Add(this.pdParcelas);
            this.gpFatura.Controls.Add(this.label1);
            this.gpFatura.Controls.Add(this.cbFormaPagto);
            this.gpFatura.Controls.Add(this.pdPlacaTransp);
            this.gpFatura.Controls.Add(this.LblTransportador);
            this.gpFatura.Controls.Add(this.cbTransp);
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
            // 
            // txtvalorentrada
            // 
            this.txtvalorentrada.AutoSize = true;
            this.txtvalorentrada.Location = new Point(198, 168);
            this.txtvalorentrada.Name = "txtvalorentrada";
            this.txtvalorentrada.Size = new Size(71, 13);
            this.txtvalorentrada.TabIndex = 297;
            this.txtvalorentrada.Text = "Valor Entrada";
            // 
            // pdValorEntrada
            // 
            this.pdValorEntrada.AcceptsReturn = true;
            this.pdValorEntrada.BorderStyle = BorderStyle.FixedSingle;
            this.pdValorEntrada.CharacterCasing = CharacterCasing.Upper;
            this.pdValorEntrada.Location = new Point(275, 166);
            this.pdValorEntrada.MaxLength = 200;
            this.pdValorEntrada.Name = "pdValorEntrada";
            this.pdValorEntrada.Size = new Size(91, 18);
            this.pdValorEntrada.TabIndex = 296;
            this.pdValorEntrada.Tag = null;
            this.pdValorEntrada.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdValorEntrada.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // cbCodIssqn
            // 
            this.cbCodIssqn.AddItemSeparator = ';';
            this.cbCodIssqn.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.cbCodIssqn.AutoSize = false;
            this.cbCodIssqn.Caption = "";
            this.cbCodIssqn.CaptionHeight = 14;
            this.cbCodIssqn.CharacterCasing = CharacterCasing.Normal;
            this.cbCodIssqn.ColumnCaptionHeight = 14;
            this.cbCodIssqn.ColumnFooterHeight = 14;
            this.cbCodIssqn.ContentHeight = 12;
            this.cbCodIssqn.DeadAreaBackColor = Color.Empty;
            this.cbCodIssqn.EditorBackColor = SystemColors.Window;
            this.cbCodIssqn.EditorFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.cbCodIssqn.EditorForeColor = SystemColors.WindowText;
            this.cbCodIssqn.EditorHeight = 12;
            this.cbCodIssqn.Images.Add(((Image)(resources.GetObject("cbCodIssqn.Images"))));
            this.cbCodIssqn.ItemHeight = 15;
            this.cbCodIssqn.Location = new Point(89, 188);
            this.cbCodIssqn.MatchEntryTimeout = ((long)(2000));
            this.cbCodIssqn.MaxDropDownItems = ((short)(5));
            this.cbCodIssqn.MaxLength = 32767;
            this.cbCodIssqn.MouseCursor = Cursors.Default;
            this.cbCodIssqn.Name = "cbCodIssqn";
            this.cbCodIssqn.RowDivider.Color = Color.DarkGray;
            this.cbCodIssqn.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbCodIssqn.RowSubDividerColor = Color.DarkGray;
            this.cbCodIssqn.Size = new Size(107, 18);
            this.cbCodIssqn.TabIndex = 294;
            this.cbCodIssqn.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbCodIssqn.PropBag = resources.GetString("cbCodIssqn.PropBag");
            // 
            // label28
            // 
            this.label28.AutoSize = true;
            this.label28.ForeColor = Color.Black;
            this.label28.Location = new Point(13, 190);
            this.label28.Name = "label28";
            this.label28.Size = new Size(76, 13);
            this.label28.TabIndex = 295;
            this.label28.Text = "Código ISSQN";
            // 
            // label25
            // 
            this.label25.AutoSize = true;
            this.label25.Location = new Point(211, 190);
            this.label25.Name = "label25";
            this.label25.Size = new Size(58, 13);
            this.label25.TabIndex = 293;
            this.label25.Text = "Valor Frete";
            // 
            // pdValorFrete
            // 
            this.pdValorFrete.AcceptsReturn = true;
            this.pdValorFrete.BorderStyle = BorderStyle.FixedSingle;
            this.pdValorFrete.CharacterCasing = CharacterCasing.Upper;
            this.pdValorFrete.Location = new Point(275, 188);
            this.pdValorFrete.MaxLength = 200;
            this.pdValorFrete.Name = "pdValorFrete";
            this.pdValorFrete.Size = new Size(91, 18);
            this.pdValorFrete.TabIndex = 292;
            this.pdValorFrete.Tag = null;
            this.pdValorFrete.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdValorFrete.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // btRepres
            // 
            this.btRepres.BackgroundImageLayout = ImageLayout.Stretch;
            this.btRepres.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btRepres.Image = global::My.Resources.Resources.zoom;
            this.btRepres.Location = new Point(164, 13);
            this.btRepres.Name = "btRepres";
            this.btRepres.RightToLeft = RightToLeft.Yes;
            this.btRepres.Size = new Size(31, 21);
            this.btRepres.TabIndex = 291;
            this.btRepres.TextAlign = ContentAlignment.MiddleRight;
            this.btRepres.TextImageRelation = TextImageRelation.ImageBeforeText;
            this.btRepres.UseVisualStyleBackColor = true;
            this.btRepres.Click += new System.EventHandler(this.btRepres_Click);
            // 
            // label15
            // 
            this.label15.AutoSize = true;
            this.label15.Location = new Point(11, 127);
            this.label15.Name = "label15";
            this.label15.Size = new Size(39, 13);
            this.label15.TabIndex = 287;
            this.label15.Text = "Prazos";
            // 
            // pdPrazos
            // 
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
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.Location = new Point(174, 54);
            this.label10.Name = "label10";
            this.label10.Size = new Size(73, 13);
            this.label10.TabIndex = 285;
            this.label10.Text = "Placa Transp.";
            // 
            // cbTabelaPreco
            // 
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
            this.cbTabelaPreco.Images.Add(((Image)(resources.GetObject("cbTabelaPreco.Images"))));
            this.cbTabelaPreco.ItemHeight = 15;
            this.cbTabelaPreco.Location = new Point(90, 165);
            this.cbTabelaPreco.MatchEntryTimeout = ((long)(2000));
            this.cbTabelaPreco.MaxDropDownItems = ((short)(5));
            this.cbTabelaPreco.MaxLength = 32767;
            this.cbTabelaPreco.MouseCursor = Cursors.Default;
            this.cbTabelaPreco.Name = "cbTabelaPreco";
            this.cbTabelaPreco.RowDivider.Color = Color.DarkGray;
            this.cbTabelaPreco.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbTabelaPreco.RowSubDividerColor = Color.DarkGray;
            this.cbTabelaPreco.Size = new Size(106, 18);
            this.cbTabelaPreco.TabIndex = 10;
            this.cbTabelaPreco.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbTabelaPreco.Validated += new System.EventHandler(this.cbTabelaPreco_Validated);
            this.cbTabelaPreco.PropBag = resources.GetString("cbTabelaPreco.PropBag");
            // 
            // LblVendedorExterno
            // 
            this.LblVendedorExterno.AutoSize = true;
            this.LblVendedorExterno.ForeColor = Color.Black;
            this.LblVendedorExterno.Location = new Point(201, 20);
            this.LblVendedorExterno.Name = "LblVendedorExterno";
            this.LblVendedorExterno.Size = new Size(139, 13);
            this.LblVendedorExterno.TabIndex = 281;
            this.LblVendedorExterno.Text = "Vendedor externo/indicador";
            // 
            // cbVendedorExterno
            // 
            this.cbVendedorExterno.AddItemSeparator = ';';
            this.cbVendedorExterno.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.cbVendedorExterno.AutoSize = false;
            this.cbVendedorExterno.Caption = "";
            this.cbVendedorExterno.CaptionHeight = 14;
            this.cbVendedorExterno.CharacterCasing = CharacterCasing.Normal;
            this.cbVendedorExterno.ColumnCaptionHeight = 14;
            this.cbVendedorExterno.ColumnFooterHeight = 14;
            this.cbVendedorExterno.ContentHeight = 12;
            this.cbVendedorExterno.DeadAreaBackColor = Color.Empty;
            this.cbVendedorExterno.EditorBackColor = SystemColors.Window;
            this.cbVendedorExterno.EditorFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.cbVendedorExterno.EditorForeColor = SystemColors.WindowText;
            this.cbVendedorExterno.EditorHeight = 12;
            this.cbVendedorExterno.Images.Add(((Image)(resources.GetObject("cbVendedorExterno.Images"))));
            this.cbVendedorExterno.ItemHeight = 15;
            this.cbVendedorExterno.Location = new Point(201, 35);
            this.cbVendedorExterno.MatchEntryTimeout = ((long)(2000));
            this.cbVendedorExterno.MaxDropDownItems = ((short)(5));
            this.cbVendedorExterno.MaxLength = 32767;
            this.cbVendedorExterno.MouseCursor = Cursors.Default;
            this.cbVendedorExterno.Name = "cbVendedorExterno";
            this.cbVendedorExterno.RowDivider.Color = Color.DarkGray;
            this.cbVendedorExterno.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbVendedorExterno.RowSubDividerColor = Color.DarkGray;
            this.cbVendedorExterno.Size = new Size(164, 18);
            this.cbVendedorExterno.TabIndex = 2;
            this.cbVendedorExterno.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbVendedorExterno.PropBag = resources.GetString("cbVendedorExterno.PropBag");
            // 
            // LblFrete
            // 
            this.LblFrete.AutoSize = true;
            this.LblFrete.Location = new Point(253, 54);
            this.LblFrete.Name = "LblFrete";
            this.LblFrete.Size = new Size(31, 13);
            this.LblFrete.TabIndex = 279;
            this.LblFrete.Text = "Frete";
            // 
            // cbFrete
            // 
            this.cbFrete.AddItemSeparator = ';';
            this.cbFrete.AutoSize = false;
            this.cbFrete.Caption = "";
            this.cbFrete.CaptionHeight = 14;
            this.cbFrete.CharacterCasing = CharacterCasing.Normal;
            this.cbFrete.ColumnCaptionHeight = 14;
            this.cbFrete.ColumnFooterHeight = 14;
            this.cbFrete.ContentHeight = 12;
            this.cbFrete.DeadAreaBackColor = Color.Empty;
            this.cbFrete.EditorBackColor = SystemColors.Window;
            this.cbFrete.EditorFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.cbFrete.EditorForeColor = SystemColors.WindowText;
            this.cbFrete.EditorHeight = 12;
            this.cbFrete.Images.Add(((Image)(resources.GetObject("cbFrete.Images"))));
            this.cbFrete.ItemHeight = 15;
            this.cbFrete.Location = new Point(257, 70);
            this.cbFrete.MatchEntryTimeout = ((long)(2000));
            this.cbFrete.MaxDropDownItems = ((short)(5));
            this.cbFrete.MaxLength = 32767;
            this.cbFrete.MouseCursor = Cursors.Default;
            this.cbFrete.Name = "cbFrete";
            this.cbFrete.RowDivider.Color = Color.DarkGray;
            this.cbFrete.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbFrete.RowSubDividerColor = Color.DarkGray;
            this.cbFrete.Size = new Size(108, 18);
            this.cbFrete.TabIndex = 8;
            this.cbFrete.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbFrete.PropBag = resources.GetString("cbFrete.PropBag");
            // 
            // pdVencto
            // 
            this.pdVencto.Format = DateTimePickerFormat.Short;
            this.pdVencto.Location = new Point(256, 104);
            this.pdVencto.Name = "pdVencto";
            this.pdVencto.Size = new Size(96, 20);
            this.pdVencto.TabIndex = 6;
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.Location = new Point(254, 90);
            this.label12.Name = "label12";
            this.label12.Size = new Size(81, 13);
            this.label12.TabIndex = 276;
            this.label12.Text = "Vencto 1ª parc.";
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.Location = new Point(196, 90);
            this.label11.Name = "label11";
            this.label11.Size = new Size(48, 13);
            this.label11.TabIndex = 275;
            this.label11.Text = "Parcelas";
            // 
            // pdParcelas
            // 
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
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.ForeColor = Color.Red;
            this.label1.Location = new Point(10, 91);
            this.label1.Name = "label1";
            this.label1.Size = new Size(107, 13);
            this.label1.TabIndex = 273;
            this.label1.Text = "Forma de pagamento";
            // 
            // cbFormaPagto
            // 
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
            this.cbFormaPagto.Images.Add(((Image)(resources.GetObject("cbFormaPagto.Images"))));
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
            this.cbFormaPagto.PropBag = resources.GetString("cbFormaPagto.PropBag");
            // 
            // pdPlacaTransp
            // 
            this.pdPlacaTransp.AcceptsReturn = true;
            this.pdPlacaTransp.BorderStyle = BorderStyle.FixedSingle;
            this.pdPlacaTransp.CharacterCasing = CharacterCasing.Upper;
            this.pdPlacaTransp.Location = new Point(177, 70);
            this.pdPlacaTransp.MaxLength = 15;
            this.pdPlacaTransp.Name = "pdPlacaTransp";
            this.pdPlacaTransp.Size = new Size(74, 18);
            this.pdPlacaTransp.TabIndex = 7;
            this.pdPlacaTransp.Tag = null;
            this.pdPlacaTransp.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.pdPlacaTransp.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblTransportador
            // 
            this.LblTransportador.AutoSize = true;
            this.LblTransportador.ForeColor = Color.Black;
            this.LblTransportador.Location = new Point(7, 54);
            this.LblTransportador.Name = "LblTransportador";
            this.LblTransportador.Size = new Size(79, 13);
            this.LblTransportador.TabIndex = 269;
            this.LblTransportador.Text = "Transportadora";
            // 
            // cbTransp
            // 
            this.cbTransp.AddItemSeparator = ';';
            this.cbTransp.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.cbTransp.AutoSize = false;
            this.cbTransp.Caption = "";
            this.cbTransp.CaptionHeight = 14;
            this.cbTransp.CharacterCasing = CharacterCasing.Normal;
            this.cbTransp.ColumnCaptionHeight = 14;
            this.cbTransp.ColumnFooterHeight = 14;
            this.cbTransp.ContentHeight = 12;
            this.cbTransp.DeadAreaBackColor = Color.Empty;
            this.cbTransp.EditorBackColor = SystemColors.Window;
            this.cbTransp.EditorFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.cbTransp.EditorForeColor = SystemColors.WindowText;
            this.cbTransp.EditorHeight = 12;
            this.cbTransp.Images.Add(((Image)(resources.GetObject("cbTransp.Images"))));
            this.cbTransp.ItemHeight = 15;
            this.cbTransp.Location = new Point(10, 70);
            this.cbTransp.MatchEntryTimeout = ((long)(2000));
            this.cbTransp.MaxDropDownItems = ((short)(5));
            this.cbTransp.MaxLength = 32767;
            this.cbTransp.MouseCursor = Cursors.Default;
            this.cbTransp.Name = "cbTransp";
            this.cbTransp.RowDivider.Color = Color.DarkGray;
            this.cbTransp.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbTransp.RowSubDividerColor = Color.DarkGray;
            this.cbTransp.Size = new Size(161, 18);
            this.cbTransp.TabIndex = 3;
            this.cbTransp.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbTransp.PropBag = resources.GetString("cbTransp.PropBag");
            // 
            // LblRepresentante
            // 
            this.LblRepresentante.AutoSize = true;
            this.LblRepresentante.ForeColor = Color.Red;
            this.LblRepresentante.Location = new Point(7, 19);
            this.LblRepresentante.Name = "LblRepresentante";
            this.LblRepresentante.Size = new Size(128, 13);
            this.LblRepresentante.TabIndex = 266;
            this.LblRepresentante.Text = "Vendedor/Representante";
            // 
            // cbRepres
            // 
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
            this.cbRepres.Images.Add(((Image)(resources.GetObject("cbRepres.Images"))));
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
            this.cbRepres.PropBag = resources.GetString("cbRepres.PropBag");
            // 
            // cbFaturar
            // 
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
            this.cbFaturar.Images.Add(((Image)(resources.GetObject("cbFaturar.Images"))));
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
            this.cbFaturar.PropBag = resources.GetString("cbFaturar.PropBag");
            // 
            // LblFaturar
            // 
            this.LblFaturar.AutoSize = true;
            this.LblFaturar.Location = new Point(198, 127);
            this.LblFaturar.Name = "LblFaturar";
            this.LblFaturar.Size = new Size(127, 13);
            this.LblFaturar.TabIndex = 264;
            this.LblFaturar.Text = "Nota NFe / Cupom Fiscal";
            // 
            // LblTabelaPreco
            // 
            this.LblTabelaPreco.AutoSize = true;
            this.LblTabelaPreco.ForeColor = Color.Black;
            this.LblTabelaPreco.Location = new Point(5, 167);
            this.LblTabelaPreco.Name = "LblTabelaPreco";
            this.LblTabelaPreco.Size = new Size(85, 13);
            this.LblTabelaPreco.TabIndex = 284;
            this.LblTabelaPreco.Text = "Tabela de preço";
            // 
            // pdNumero
            // 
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
            // 
            // pdDescSituacao
            // 
            this.pdDescSituacao.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdDescSituacao.BackColor = Color.WhiteSmoke;
            this.pdDescSituacao.BorderStyle = BorderStyle.FixedSingle;
            this.pdDescSituacao.Location = new Point(873, 15);
            this.pdDescSituacao.Name = "pdDescSituacao";
            this.pdDescSituacao.Size = new Size(124, 18);
            this.pdDescSituacao.TabIndex = 278;
            // 
            // LblPedido
            // 
            this.LblPedido.AutoSize = true;
            this.LblPedido.Font = new Font("Arial Rounded MT Bold", 9F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.LblPedido.Location = new Point(1, 25);
            this.LblPedido.Name = "LblPedido";
            this.LblPedido.Size = new Size(48, 14);
            this.LblPedido.TabIndex = 204;
            this.LblPedido.Text = "Pedido";
            // 
            // pdEmissao
            // 
            this.pdEmissao.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.pdEmissao.Format = DateTimePickerFormat.Short;
            this.pdEmissao.Location = new Point(1254, 12);
            this.pdEmissao.Name = "pdEmissao";
            this.pdEmissao.Size = new Size(124, 20);
            this.pdEmissao.TabIndex = 264;
            // 
            // gpTipoPedido
            // 
            this.gpTipoPedido.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.gpTipoPedido.Controls.Add(this.RBServicos);
            this.gpTipoPedido.Controls.Add(this.RBFidelidade);
            this.gpTipoPedido.Controls.Add(this.RBOrcamento);
            this.gpTipoPedido.Controls.Add(this.RBConsignado);
            this.gpTipoPedido.Controls.Add(this.RBBonificado);
            this.gpTipoPedido.Controls.Add(this.RBVenda);
            this.gpTipoPedido.Location = new Point(327, 11);
            this.gpTipoPedido.Name = "gpTipoPedido";
            this.gpTipoPedido.Size = new Size(486, 42);
            this.gpTipoPedido.TabIndex = 209;
            this.gpTipoPedido.TabStop = false;
            this.gpTipoPedido.Text = "Tipo de pedido";
            // 
            // RBServicos
            // 
            this.RBServicos.AutoSize = true;
            this.RBServicos.Location = new Point(415, 18);
            this.RBServicos.Name = "RBServicos";
            this.RBServicos.Size = new Size(66, 17);
            this.RBServicos.TabIndex = 5;
            this.RBServicos.TabStop = true;
            this.RBServicos.Text = "Serviços";
            this.RBServicos.UseVisualStyleBackColor = true;
            // 
            // RBFidelidade
            // 
            this.RBFidelidade.AutoSize = true;
            this.RBFidelidade.Location = new Point(306, 18);
            this.RBFidelidade.Name = "RBFidelidade";
            this.RBFidelidade.Size = new Size(109, 17);
            this.RBFidelidade.TabIndex = 4;
            this.RBFidelidade.TabStop = true;
            this.RBFidelidade.Text = "Pontos Fidelidade";
            this.RBFidelidade.UseVisualStyleBackColor = true;
            // 
            // RBOrcamento
            // 
            this.RBOrcamento.AutoSize = true;
            this.RBOrcamento.Location = new Point(229, 18);
            this.RBOrcamento.Name = "RBOrcamento";
            this.RBOrcamento.Size = new Size(77, 17);
            this.RBOrcamento.TabIndex = 3;
            this.RBOrcamento.TabStop = true;
            this.RBOrcamento.Text = "Orçamento";
            this.RBOrcamento.UseVisualStyleBackColor = true;
            this.RBOrcamento.CheckedChanged += new System.EventHandler(this.RBVenda_CheckedChanged);
            // 
            // RBConsignado
            // 
            this.RBConsignado.AutoSize = true;
            this.RBConsignado.Location = new Point(144, 18);
            this.RBConsignado.Name = "RBConsignado";
            this.RBConsignado.Size = new Size(81, 17);
            this.RBConsignado.TabIndex = 2;
            this.RBConsignado.TabStop = true;
            this.RBConsignado.Text = "Consignado";
            this.RBConsignado.UseVisualStyleBackColor = true;
            // 
            // RBBonificado
            // 
            this.RBBonificado.AutoSize = true;
            this.RBBonificado.Location = new Point(67, 18);
            this.RBBonificado.Name = "RBBonificado";
            this.RBBonificado.Size = new Size(75, 17);
            this.RBBonificado.TabIndex = 1;
            this.RBBonificado.TabStop = true;
            this.RBBonificado.Text = "Bonificado";
            this.RBBonificado.UseVisualStyleBackColor = true;
            // 
            // RBVenda
            // 
            this.RBVenda.AutoSize = true;
            this.RBVenda.Location = new Point(10, 18);
            this.RBVenda.Name = "RBVenda";
            this.RBVenda.Size = new Size(56, 17);
            this.RBVenda.TabIndex = 0;
            this.RBVenda.TabStop = true;
            this.RBVenda.Text = "Venda";
            this.RBVenda.UseVisualStyleBackColor = true;
            this.RBVenda.CheckedChanged += new System.EventHandler(this.RBVenda_CheckedChanged);
            // 
            // btConsultaPedido
            // 
            this.btConsultaPedido.BackgroundImageLayout = ImageLayout.Stretch;
            this.btConsultaPedido.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btConsultaPedido.Image = global::My.Resources.Resources.zoom;
            this.btConsultaPedido.Location = new Point(177, 16);
            this.btConsultaPedido.Name = "btConsultaPedido";
            this.btConsultaPedido.RightToLeft = RightToLeft.Yes;
            this.btConsultaPedido.Size = new Size(84, 34);
            this.btConsultaPedido.TabIndex = 281;
            this.btConsultaPedido.Text = "Consultar";
            this.btConsultaPedido.TextAlign = ContentAlignment.MiddleRight;
            this.btConsultaPedido.TextImageRelation = TextImageRelation.ImageBeforeText;
            this.btConsultaPedido.UseVisualStyleBackColor = true;
            this.btConsultaPedido.Click += new System.EventHandler(this.button3_Click);
            // 
            // btImprimir
            // 
            this.btImprimir.BackgroundImageLayout = ImageLayout.Stretch;
            this.btImprimir.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btImprimir.Image = global::My.Resources.Resources.printer;
            this.btImprimir.ImageAlign = ContentAlignment.MiddleLeft;
            this.btImprimir.Location = new Point(548, 3);
            this.btImprimir.Name = "btImprimir";
            this.btImprimir.RightToLeft = RightToLeft.Yes;
            this.btImprimir.Size = new Size(104, 28);
            this.btImprimir.TabIndex = 252;
            this.btImprimir.Text = "Imprimir";
            this.btImprimir.TextAlign = ContentAlignment.MiddleRight;
            this.btImprimir.UseVisualStyleBackColor = true;
            this.btImprimir.Click += new System.EventHandler(this.btImprimir_Click);
            // 
            // btCancelar
            // 
            this.btCancelar.BackgroundImageLayout = ImageLayout.Stretch;
            this.btCancelar.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btCancelar.Image = global::My.Resources.Resources.gem_remove;
            this.btCancelar.Location = new Point(330, 3);
            this.btCancelar.Name = "btCancelar";
            this.btCancelar.RightToLeft = RightToLeft.Yes;
            this.btCancelar.Size = new Size(104, 62);
            this.btCancelar.TabIndex = 251;
            this.btCancelar.Text = "Cancelar";
            this.btCancelar.TextAlign = ContentAlignment.BottomCenter;
            this.btCancelar.UseVisualStyleBackColor = true;
            this.btCancelar.Click += new System.EventHandler(this.btCancelar_Click);
            // 
            // btNovoPedido
            // 
            this.btNovoPedido.BackgroundImageLayout = ImageLayout.Stretch;
            this.btNovoPedido.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btNovoPedido.Image = global::My.Resources.Resources.@add;
            this.btNovoPedido.Location = new Point(3, 3);
            this.btNovoPedido.Name = "btNovoPedido";
            this.btNovoPedido.RightToLeft = RightToLeft.Yes;
            this.btNovoPedido.Size = new Size(104, 62);
            this.btNovoPedido.TabIndex = 250;
            this.btNovoPedido.Text = "Novo Pedido";
            this.btNovoPedido.TextAlign = ContentAlignment.BottomCenter;
            this.btNovoPedido.UseVisualStyleBackColor = true;
            this.btNovoPedido.Click += new System.EventHandler(this.btNovoPedido_Click);
            // 
            // btGravar
            // 
            this.btGravar.BackgroundImageLayout = ImageLayout.Stretch;
            this.btGravar.Font = new Font("Arial Rounded MT Bold", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.btGravar.Image = global::My.Resources.Resources.gem_okay;
            this.btGravar.Location = new Point(112, 3);
            this.btGravar.Name = "btGravar";
            this.btGravar.RightToLeft = RightToLeft.Yes;
            this.btGravar.Size = new Size(104, 62);
            this.btGravar.TabIndex = 248;
            this.btGravar.Text = "Gravar";
            this.btGravar.TextAlign = ContentAlignment.BottomCenter;
            this.btGravar.UseVisualStyleBackColor = true;
            this.btGravar.Click += new System.EventHandler(this.btGravar_Click);
            // 
            // c1PainelAplicacao
            // 
            this.c1PainelAplicacao.Dock = DockStyle.Top;
            this.c1PainelAplicacao.Font = new Font("Tahoma", 8.25F);
            this.c1PainelAplicacao.Location = new Point(0, 0);
            this.c1PainelAplicacao.Name = "c1PainelAplicacao";
            this.c1PainelAplicacao.Size = new Size(1382, 71);
            this.c1PainelAplicacao.TabIndex = 249;
            this.c1PainelAplicacao.VisualStyle = C1.Win.C1InputPanel.VisualStyle.System;
            // 
            // FormPedidoLoja
            // 
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(1382, 768);
            this.Controls.Add(this.painelPedido);
            this.Icon = ((Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.Name = "FormPedidoLoja";
            this.Text = "Cadastro de pedido";
            this.WindowState = FormWindowState.Maximized;
            this.MaximumSizeChanged += new System.EventHandler(this.FormPedidoLoja_MaximumSizeChanged);
            this.Load += new System.EventHandler(this.FormPedidoLoja_Load);
            this.Shown += new System.EventHandler(this.FormPedidoLoja_Shown);
            this.SizeChanged += new System.EventHandler(this.FormPedidoLoja_SizeChanged);
            this.KeyDown += new KeyEventHandler(this.FormPedidoLoja_KeyDown);
            this.painelPedido.ResumeLayout(false);
            this.painelItens.ResumeLayout(false);
            this.gpItens.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            ((ISupportInitialize)(this.pdDespesas)).EndInit();
            ((ISupportInitialize)(this.tbPontosKit)).EndInit();
            ((ISupportInitialize)(this.tbPontos)).EndInit();
            ((ISupportInitialize)(this.pdDesconto)).EndInit();
            ((ISupportInitialize)(this.pdPercDesconto)).EndInit();
            this.painelOBS.ResumeLayout(false);
            this.painelOBS.PerformLayout();
            ((ISupportInitialize)(this.tbPedidoWeb)).EndInit();
            ((ISupportInitialize)(this.pdObsNota)).EndInit();
            ((ISupportInitialize)(this.tbQtdeEspecie)).EndInit();
            ((ISupportInitialize)(this.pdOBS)).EndInit();
            ((ISupportInitialize)(this.tbEspecie)).EndInit();
            ((ISupportInitialize)(this.tbPesoBruto)).EndInit();
            ((ISupportInitialize)(this.tbPesoLiquido)).EndInit();
            this.painelCabecalho.ResumeLayout(false);
            this.painelCabecalho.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((ISupportInitialize)(this.tbSOS)).EndInit();
            this.gpProdutos.ResumeLayout(false);
            this.gpProdutos.PerformLayout();
            ((ISupportInitialize)(this.pdItemOC)).EndInit();
            ((ISupportInitialize)(this.pdOrdemCompra)).EndInit();
            ((ISupportInitialize)(this.pdDescProduto)).EndInit();
            ((ISupportInitialize)(this.pdDescontoItem)).EndInit();
            ((ISupportInitialize)(this.pdPercIPI)).EndInit();
            ((ISupportInitialize)(this.pdPercICMS)).EndInit();
            ((ISupportInitialize)(this.pdPrecoUnitario)).EndInit();
            ((ISupportInitialize)(this.pdQtde)).EndInit();
            ((ISupportInitialize)(this.pdProduto)).EndInit();
            this.gpCliente.ResumeLayout(false);
            this.gpCliente.PerformLayout();
            ((ISupportInitialize)(this.pdNomeFantasia)).EndInit();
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
            ((ISupportInitialize)(this.pdValorEntrada)).EndInit();
            ((ISupportInitialize)(this.cbCodIssqn)).EndInit();
            ((ISupportInitialize)(this.pdValorFrete)).EndInit();
            ((ISupportInitialize)(this.pdPrazos)).EndInit();
            ((ISupportInitialize)(this.cbTabelaPreco)).EndInit();
            ((ISupportInitialize)(this.cbVendedorExterno)).EndInit();
            ((ISupportInitialize)(this.cbFrete)).EndInit();
            ((ISupportInitialize)(this.pdParcelas)).EndInit();
            ((ISupportInitialize)(this.cbFormaPagto)).EndInit();
            ((ISupportInitialize)(this.pdPlacaTransp)).EndInit();
            ((ISupportInitialize)(this.cbTransp)).EndInit();
            ((ISupportInitialize)(this.cbRepres)).EndInit();
            ((ISupportInitialize)(this.cbFaturar)).EndInit();
            ((ISupportInitialize)(this.pdNumero)).EndInit();
            this.gpTipoPedido.ResumeLayout(false);
            this.gpTipoPedido.PerformLayout();
            ((ISupportInitialize)(this.c1PainelAplicacao)).EndInit();
            this.ResumeLayout(false);
        }

        #region nomes de controles

        private System.Windows.Forms.Panel painelPedido;
        private System.Windows.Forms.Button btRelPedidos;
        private System.Windows.Forms.Button btOrdemCarga;
        private System.Windows.Forms.Button btProducao;
        private System.Windows.Forms.Button btEnviaEmail;
        private System.Windows.Forms.Button btImpDuplicatas;
        private System.Windows.Forms.Button btFaturamento;
        private System.Windows.Forms.Button btDanfe;
        private System.Windows.Forms.Button btEtiqueta;
        private System.Windows.Forms.Button btCopiaPedido;
        private System.Windows.Forms.Button btCupom;
        private System.Windows.Forms.Button btBoleto;
        private System.Windows.Forms.Button bt_reabrir;
        private System.Windows.Forms.Button btFinalizar;
        private System.Windows.Forms.Panel painelItens;
        private System.Windows.Forms.GroupBox gpItens;
        private System.Windows.Forms.Panel painelGrid;
        private System.Windows.Forms.Panel panel1;
        private C1.Win.C1Input.C1TextBox pdDespesas;
        private C1.Win.C1Input.C1TextBox tbPontosKit;
        private System.Windows.Forms.Label TxtQtdeItens;
        private C1.Win.C1Input.C1TextBox tbPontos;
        private System.Windows.Forms.Label pdValorComDesconto;
        private System.Windows.Forms.Label pdTotal;
        private C1.Win.C1Input.C1TextBox pdDesconto;
        private C1.Win.C1Input.C1TextBox pdPercDesconto;
        private System.Windows.Forms.Panel painelOBS;
        private C1.Win.C1Input.C1TextBox tbPedidoWeb;
        private C1.Win.C1Input.C1TextBox pdObsNota;
        private C1.Win.C1Input.C1TextBox tbQtdeEspecie;
        private System.Windows.Forms.Label label24;
        private C1.Win.C1Input.C1TextBox pdOBS;
        private C1.Win.C1Input.C1TextBox tbEspecie;
        private System.Windows.Forms.Label LblObs;
        private C1.Win.C1Input.C1TextBox tbPesoBruto;
        private C1.Win.C1Input.C1TextBox tbPesoLiquido;
        private System.Windows.Forms.Panel painelCabecalho;
        private System.Windows.Forms.DateTimePicker pdEntrega;
        private System.Windows.Forms.Button btLimpaCod;
        private System.Windows.Forms.DateTimePicker pdValidade;
        private System.Windows.Forms.GroupBox groupBox1;
        private C1.Win.C1Input.C1TextBox tbSOS;
        private System.Windows.Forms.Label LblControleCFOP;
        private System.Windows.Forms.Label pdCupom;
        private System.Windows.Forms.GroupBox gpProdutos;
        private System.Windows.Forms.Label label18;
        private C1.Win.C1Input.C1TextBox pdItemOC;
        private System.Windows.Forms.Label label16;
        private C1.Win.C1Input.C1TextBox pdOrdemCompra;
        private System.Windows.Forms.Label label14;
        private System.Windows.Forms.Button button2;
        private System.Windows.Forms.Button button1;
        private System.Windows.Forms.Label LblEstoque;
        private System.Windows.Forms.Label pdEstoqueAtual;
        private System.Windows.Forms.Button btConsultaProduto;
        private C1.Win.C1Input.C1TextBox pdDescProduto;
        private System.Windows.Forms.Label pdValorItem;
        private System.Windows.Forms.Label pdUnidade;
        private System.Windows.Forms.Label label9;
        private C1.Win.C1Input.C1TextBox pdDescontoItem;
        private System.Windows.Forms.Button btAddProduto;
        private System.Windows.Forms.Label label4;
        private C1.Win.C1Input.C1TextBox pdPercIPI;
        private System.Windows.Forms.Label label3;
        private C1.Win.C1Input.C1TextBox pdPercICMS;
        private System.Windows.Forms.Label LblValorItem;
        private System.Windows.Forms.Label label2;
        private C1.Win.C1Input.C1TextBox pdPrecoUnitario;
        private System.Windows.Forms.Label LblQtde;
        private C1.Win.C1Input.C1TextBox pdQtde;
        private System.Windows.Forms.Label LblUnidade;
        private System.Windows.Forms.Label LblDescricao;
        private C1.Win.C1Input.C1TextBox pdProduto;
        private System.Windows.Forms.Label LblClassifFiscal;
        private System.Windows.Forms.GroupBox gpCliente;
        private C1.Win.C1Input.C1TextBox pdNomeFantasia;
        private System.Windows.Forms.Label txtnomefant;
        private System.Windows.Forms.Label txtPedidoMinimo;
        private System.Windows.Forms.Label label27;
        private System.Windows.Forms.Button btClientePadrao;
        private System.Windows.Forms.Label txtLimiteDisponivel;
        private System.Windows.Forms.Label label17;
        private System.Windows.Forms.Button btnICli;
        private System.Windows.Forms.Button btnLCli;
        private C1.Win.C1Input.C1TextBox pdComplemento;
        private System.Windows.Forms.Label label13;
        private System.Windows.Forms.Label TxtPedidoGravar;
        private System.Windows.Forms.Label LblPedidoGravar;
        private System.Windows.Forms.Button btConsultarCliente;
        private System.Windows.Forms.Label pdCodigoCliente;
        private System.Windows.Forms.Label LblCodigoCliente;
        private C1.Win.C1Input.C1TextBox pdDDDFone;
        private C1.Win.C1Input.C1TextBox pdFone;
        private System.Windows.Forms.Label LblTelefone;
        private System.Windows.Forms.Label LblInscEstadual;
        private C1.Win.C1Input.C1TextBox pdEndereco;
        private C1.Win.C1Input.C1TextBox pdInscEstadual;
        private System.Windows.Forms.Label LblEmail;
        private System.Windows.Forms.Label LblEndereco;
        private C1.Win.C1Input.C1TextBox pdNumeroEndereco;
        private C1.Win.C1Input.C1TextBox pdEmail;
        private System.Windows.Forms.Label LblNumero;
        private C1.Win.C1Input.C1TextBox pdBairro;
        private System.Windows.Forms.Label LblBairro;
        private C1.Win.C1List.C1Combo CbCidade;
        private System.Windows.Forms.Label LblCidade;
        private C1.Win.C1Input.C1TextBox pdCEP;
        private System.Windows.Forms.Label LblCep;
        private System.Windows.Forms.Label LblNome;
        private C1.Win.C1Input.C1TextBox pdNomeCliente;
        private C1.Win.C1Input.C1TextBox pdCPFCNPJ;
        private System.Windows.Forms.Label LblCPFCnpj;
        private System.Windows.Forms.GroupBox gpFatura;
        private System.Windows.Forms.Label txtvalorentrada;
        private C1.Win.C1Input.C1TextBox pdValorEntrada;
        private C1.Win.C1List.C1Combo cbCodIssqn;
        private System.Windows.Forms.Label label28;
        private System.Windows.Forms.Label label25;
        private C1.Win.C1Input.C1TextBox pdValorFrete;
        private System.Windows.Forms.Button btRepres;
        private System.Windows.Forms.Label label15;
        private C1.Win.C1Input.C1TextBox pdPrazos;
        private System.Windows.Forms.Label label10;
        private C1.Win.C1List.C1Combo cbTabelaPreco;
        private System.Windows.Forms.Label LblVendedorExterno;
        private C1.Win.C1List.C1Combo cbVendedorExterno;
        private System.Windows.Forms.Label LblFrete;
        private C1.Win.C1List.C1Combo cbFrete;
        private System.Windows.Forms.DateTimePicker pdVencto;
        private System.Windows.Forms.Label label12;
        private System.Windows.Forms.Label label11;
        private C1.Win.C1Input.C1TextBox pdParcelas;
        private System.Windows.Forms.Label label1;
        private C1.Win.C1List.C1Combo cbFormaPagto;
        private C1.Win.C1Input.C1TextBox pdPlacaTransp;
        private System.Windows.Forms.Label LblTransportador;
        private C1.Win.C1List.C1Combo cbTransp;
        private System.Windows.Forms.Label LblRepresentante;
        private C1.Win.C1List.C1Combo cbRepres;
        private C1.Win.C1List.C1Combo cbFaturar;
        private System.Windows.Forms.Label LblFaturar;
        private System.Windows.Forms.Label LblTabelaPreco;
        private C1.Win.C1Input.C1TextBox pdNumero;
        private System.Windows.Forms.Label pdDescSituacao;
        private System.Windows.Forms.Label LblPedido;
        private System.Windows.Forms.DateTimePicker pdEmissao;
        private System.Windows.Forms.GroupBox gpTipoPedido;
        private System.Windows.Forms.RadioButton RBServicos;
        private System.Windows.Forms.RadioButton RBFidelidade;
        private System.Windows.Forms.RadioButton RBOrcamento;
        private System.Windows.Forms.RadioButton RBConsignado;
        private System.Windows.Forms.RadioButton RBBonificado;
        private System.Windows.Forms.RadioButton RBVenda;
        private System.Windows.Forms.Button btConsultaPedido;
        private System.Windows.Forms.Button btImprimir;
        private System.Windows.Forms.Button btCancelar;
        private System.Windows.Forms.Button btNovoPedido;
        private System.Windows.Forms.Button btGravar;
        private C1.Win.C1InputPanel.C1InputPanel c1PainelAplicacao;
        #endregion
    }
}
