Partial Class FormPedidoLoja
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim LblEmissao As System.Windows.Forms.Label
        Dim label5 As System.Windows.Forms.Label
        Dim label6 As System.Windows.Forms.Label
        Dim label7 As System.Windows.Forms.Label
        Dim label8 As System.Windows.Forms.Label
        Dim LblSituacao As System.Windows.Forms.Label
        Dim LblPlaca As System.Windows.Forms.Label
        Dim LblQtdeItens As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPedidoLoja))
        Me.painelPedido = New System.Windows.Forms.Panel
        Me.btBoleto = New System.Windows.Forms.Button
        Me.bt_reabrir = New System.Windows.Forms.Button
        Me.btFinalizar = New System.Windows.Forms.Button
        Me.painelItens = New System.Windows.Forms.Panel
        Me.gpItens = New System.Windows.Forms.GroupBox
        Me.painelGrid = New System.Windows.Forms.Panel
        Me.panel1 = New System.Windows.Forms.Panel
        Me.TxtQtdeItens = New System.Windows.Forms.Label
        Me.pdValorComDesconto = New System.Windows.Forms.Label
        Me.pdTotal = New System.Windows.Forms.Label
        Me.pdDesconto = New C1.Win.C1Input.C1TextBox
        Me.pdPercDesconto = New C1.Win.C1Input.C1TextBox
        Me.painelOBS = New System.Windows.Forms.Panel
        Me.pdOBS = New C1.Win.C1Input.C1TextBox
        Me.LblObs = New System.Windows.Forms.Label
        Me.painelCabecalho = New System.Windows.Forms.Panel
        Me.gpProdutos = New System.Windows.Forms.GroupBox
        Me.LblEstoque = New System.Windows.Forms.Label
        Me.pdEstoqueAtual = New System.Windows.Forms.Label
        Me.btConsultaProduto = New System.Windows.Forms.Button
        Me.pdDescProduto = New C1.Win.C1Input.C1TextBox
        Me.pdValorItem = New System.Windows.Forms.Label
        Me.pdUnidade = New System.Windows.Forms.Label
        Me.label9 = New System.Windows.Forms.Label
        Me.pdDescontoItem = New C1.Win.C1Input.C1TextBox
        Me.btAddProduto = New System.Windows.Forms.Button
        Me.label4 = New System.Windows.Forms.Label
        Me.pdPercIPI = New C1.Win.C1Input.C1TextBox
        Me.label3 = New System.Windows.Forms.Label
        Me.pdPercICMS = New C1.Win.C1Input.C1TextBox
        Me.LblValorItem = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.pdPrecoUnitario = New C1.Win.C1Input.C1TextBox
        Me.LblQtde = New System.Windows.Forms.Label
        Me.pdQtde = New C1.Win.C1Input.C1TextBox
        Me.LblUnidade = New System.Windows.Forms.Label
        Me.LblDescricao = New System.Windows.Forms.Label
        Me.pdProduto = New C1.Win.C1Input.C1TextBox
        Me.LblClassifFiscal = New System.Windows.Forms.Label
        Me.gpCliente = New System.Windows.Forms.GroupBox
        Me.TxtPedidoGravar = New System.Windows.Forms.Label
        Me.LblPedidoGravar = New System.Windows.Forms.Label
        Me.btConsultarCliente = New System.Windows.Forms.Button
        Me.pdCodigoCliente = New System.Windows.Forms.Label
        Me.LblCodigoCliente = New System.Windows.Forms.Label
        Me.pdDDDFone = New C1.Win.C1Input.C1TextBox
        Me.pdFone = New C1.Win.C1Input.C1TextBox
        Me.LblTelefone = New System.Windows.Forms.Label
        Me.LblInscEstadual = New System.Windows.Forms.Label
        Me.pdEndereco = New C1.Win.C1Input.C1TextBox
        Me.pdInscEstadual = New C1.Win.C1Input.C1TextBox
        Me.LblEmail = New System.Windows.Forms.Label
        Me.LblEndereco = New System.Windows.Forms.Label
        Me.pdNumeroEndereco = New C1.Win.C1Input.C1TextBox
        Me.pdEmail = New C1.Win.C1Input.C1TextBox
        Me.LblNumero = New System.Windows.Forms.Label
        Me.pdBairro = New C1.Win.C1Input.C1TextBox
        Me.LblBairro = New System.Windows.Forms.Label
        Me.CbCidade = New C1.Win.C1List.C1Combo
        Me.LblCidade = New System.Windows.Forms.Label
        Me.pdCEP = New C1.Win.C1Input.C1TextBox
        Me.LblCep = New System.Windows.Forms.Label
        Me.LblNome = New System.Windows.Forms.Label
        Me.pdNomeCliente = New C1.Win.C1Input.C1TextBox
        Me.pdCPFCNPJ = New C1.Win.C1Input.C1TextBox
        Me.LblCPFCnpj = New System.Windows.Forms.Label
        Me.gpFatura = New System.Windows.Forms.GroupBox
        Me.cbTabelaPreco = New C1.Win.C1List.C1Combo
        Me.LblVendedorExterno = New System.Windows.Forms.Label
        Me.cbVendedorExterno = New C1.Win.C1List.C1Combo
        Me.LblControleCFOP = New System.Windows.Forms.Label
        Me.LblFrete = New System.Windows.Forms.Label
        Me.cbFrete = New C1.Win.C1List.C1Combo
        Me.pdVencto = New System.Windows.Forms.DateTimePicker
        Me.label12 = New System.Windows.Forms.Label
        Me.label11 = New System.Windows.Forms.Label
        Me.pdParcelas = New C1.Win.C1Input.C1TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.cbFormaPagto = New C1.Win.C1List.C1Combo
        Me.pdPlacaTransp = New C1.Win.C1Input.C1TextBox
        Me.LblTransportador = New System.Windows.Forms.Label
        Me.cbTransp = New C1.Win.C1List.C1Combo
        Me.LblRepresentante = New System.Windows.Forms.Label
        Me.cbRepres = New C1.Win.C1List.C1Combo
        Me.cbFaturar = New C1.Win.C1List.C1Combo
        Me.LblFaturar = New System.Windows.Forms.Label
        Me.LblTabelaPreco = New System.Windows.Forms.Label
        Me.pdNumero = New C1.Win.C1Input.C1TextBox
        Me.pdDescSituacao = New System.Windows.Forms.Label
        Me.LblPedido = New System.Windows.Forms.Label
        Me.pdEmissao = New System.Windows.Forms.DateTimePicker
        Me.gpTipoPedido = New System.Windows.Forms.GroupBox
        Me.RBFidelidade = New System.Windows.Forms.RadioButton
        Me.RBOrcamento = New System.Windows.Forms.RadioButton
        Me.RBConsignado = New System.Windows.Forms.RadioButton
        Me.RBBonificado = New System.Windows.Forms.RadioButton
        Me.RBVenda = New System.Windows.Forms.RadioButton
        Me.btConsultaPedido = New System.Windows.Forms.Button
        Me.btImprimir = New System.Windows.Forms.Button
        Me.btCancelar = New System.Windows.Forms.Button
        Me.btNovoPedido = New System.Windows.Forms.Button
        Me.btGravar = New System.Windows.Forms.Button
        Me.c1PainelAplicacao = New C1.Win.C1InputPanel.C1InputPanel
        LblEmissao = New System.Windows.Forms.Label
        label5 = New System.Windows.Forms.Label
        label6 = New System.Windows.Forms.Label
        label7 = New System.Windows.Forms.Label
        label8 = New System.Windows.Forms.Label
        LblSituacao = New System.Windows.Forms.Label
        LblPlaca = New System.Windows.Forms.Label
        LblQtdeItens = New System.Windows.Forms.Label
        Me.painelPedido.SuspendLayout()
        Me.painelItens.SuspendLayout()
        Me.gpItens.SuspendLayout()
        Me.panel1.SuspendLayout()
        CType(Me.pdDesconto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdPercDesconto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelOBS.SuspendLayout()
        CType(Me.pdOBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelCabecalho.SuspendLayout()
        Me.gpProdutos.SuspendLayout()
        CType(Me.pdDescProduto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdDescontoItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdPercIPI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdPercICMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdPrecoUnitario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdQtde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdProduto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpCliente.SuspendLayout()
        CType(Me.pdDDDFone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdFone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdEndereco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdInscEstadual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdNumeroEndereco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdBairro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbCidade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdCEP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdNomeCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdCPFCNPJ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpFatura.SuspendLayout()
        CType(Me.cbTabelaPreco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbVendedorExterno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFrete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdParcelas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFormaPagto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdPlacaTransp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbTransp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbRepres, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFaturar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdNumero, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpTipoPedido.SuspendLayout()
        CType(Me.c1PainelAplicacao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblEmissao
        '
        LblEmissao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LblEmissao.AutoSize = True
        LblEmissao.Location = New System.Drawing.Point(764, 16)
        LblEmissao.Name = "LblEmissao"
        LblEmissao.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        LblEmissao.Size = New System.Drawing.Size(46, 13)
        LblEmissao.TabIndex = 208
        LblEmissao.Text = "Emissão"
        LblEmissao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label5
        '
        label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        label5.AutoSize = True
        label5.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        label5.Location = New System.Drawing.Point(247, 6)
        label5.Name = "label5"
        label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        label5.Size = New System.Drawing.Size(33, 12)
        label5.TabIndex = 225
        label5.Text = "Total"
        label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label6
        '
        label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        label6.AutoSize = True
        label6.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        label6.Location = New System.Drawing.Point(374, 6)
        label6.Name = "label6"
        label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        label6.Size = New System.Drawing.Size(58, 12)
        label6.TabIndex = 227
        label6.Text = "Desconto"
        label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label7
        '
        label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        label7.AutoSize = True
        label7.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        label7.Location = New System.Drawing.Point(602, 6)
        label7.Name = "label7"
        label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        label7.Size = New System.Drawing.Size(93, 12)
        label7.TabIndex = 229
        label7.Text = "Valor do pedido"
        label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label8
        '
        label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        label8.AutoSize = True
        label8.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        label8.Location = New System.Drawing.Point(434, 6)
        label8.Name = "label8"
        label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        label8.Size = New System.Drawing.Size(22, 12)
        label8.TabIndex = 231
        label8.Text = "(%)"
        label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSituacao
        '
        LblSituacao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LblSituacao.AutoSize = True
        LblSituacao.Location = New System.Drawing.Point(762, 38)
        LblSituacao.Name = "LblSituacao"
        LblSituacao.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        LblSituacao.Size = New System.Drawing.Size(49, 13)
        LblSituacao.TabIndex = 257
        LblSituacao.Text = "Situação"
        LblSituacao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPlaca
        '
        LblPlaca.AutoSize = True
        LblPlaca.Location = New System.Drawing.Point(10, 126)
        LblPlaca.Name = "LblPlaca"
        LblPlaca.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        LblPlaca.Size = New System.Drawing.Size(114, 13)
        LblPlaca.TabIndex = 270
        LblPlaca.Text = "Placa do transportador"
        LblPlaca.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblQtdeItens
        '
        LblQtdeItens.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LblQtdeItens.AutoSize = True
        LblQtdeItens.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LblQtdeItens.Location = New System.Drawing.Point(791, 5)
        LblQtdeItens.Name = "LblQtdeItens"
        LblQtdeItens.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        LblQtdeItens.Size = New System.Drawing.Size(62, 12)
        LblQtdeItens.TabIndex = 282
        LblQtdeItens.Text = "Qtde itens"
        LblQtdeItens.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'painelPedido
        '
        Me.painelPedido.BackColor = System.Drawing.Color.White
        Me.painelPedido.Controls.Add(Me.btBoleto)
        Me.painelPedido.Controls.Add(Me.bt_reabrir)
        Me.painelPedido.Controls.Add(Me.btFinalizar)
        Me.painelPedido.Controls.Add(Me.painelItens)
        Me.painelPedido.Controls.Add(Me.painelOBS)
        Me.painelPedido.Controls.Add(Me.painelCabecalho)
        Me.painelPedido.Controls.Add(Me.btImprimir)
        Me.painelPedido.Controls.Add(Me.btCancelar)
        Me.painelPedido.Controls.Add(Me.btNovoPedido)
        Me.painelPedido.Controls.Add(Me.btGravar)
        Me.painelPedido.Controls.Add(Me.c1PainelAplicacao)
        Me.painelPedido.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelPedido.Location = New System.Drawing.Point(0, 0)
        Me.painelPedido.Name = "painelPedido"
        Me.painelPedido.Size = New System.Drawing.Size(944, 613)
        Me.painelPedido.TabIndex = 0
        '
        'btBoleto
        '
        Me.btBoleto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btBoleto.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btBoleto.Image = Global.Belvebex.My.Resources.Resources.printer
        Me.btBoleto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btBoleto.Location = New System.Drawing.Point(657, 3)
        Me.btBoleto.Name = "btBoleto"
        Me.btBoleto.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btBoleto.Size = New System.Drawing.Size(93, 28)
        Me.btBoleto.TabIndex = 286
        Me.btBoleto.Text = "Boleto"
        Me.btBoleto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btBoleto.UseVisualStyleBackColor = True
        AddHandler Me.btBoleto.Click, AddressOf Me.btBoleto_Click
        '
        'bt_reabrir
        '
        Me.bt_reabrir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.bt_reabrir.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_reabrir.Image = CType(resources.GetObject("bt_reabrir.Image"), System.Drawing.Image)
        Me.bt_reabrir.Location = New System.Drawing.Point(439, 3)
        Me.bt_reabrir.Name = "bt_reabrir"
        Me.bt_reabrir.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.bt_reabrir.Size = New System.Drawing.Size(104, 28)
        Me.bt_reabrir.TabIndex = 285
        Me.bt_reabrir.Text = "Reabrir"
        Me.bt_reabrir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_reabrir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_reabrir.UseVisualStyleBackColor = True
        AddHandler Me.bt_reabrir.Click, AddressOf Me.bt_reabrir_Click
        '
        'btFinalizar
        '
        Me.btFinalizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btFinalizar.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFinalizar.Image = Global.Belvebex.My.Resources.Resources.lock_large_locked
        Me.btFinalizar.Location = New System.Drawing.Point(221, 3)
        Me.btFinalizar.Name = "btFinalizar"
        Me.btFinalizar.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btFinalizar.Size = New System.Drawing.Size(104, 28)
        Me.btFinalizar.TabIndex = 284
        Me.btFinalizar.Text = "Finalizar"
        Me.btFinalizar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btFinalizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btFinalizar.UseVisualStyleBackColor = True
        AddHandler Me.btFinalizar.Click, AddressOf Me.btFinalizar_Click
        '
        'painelItens
        '
        Me.painelItens.Controls.Add(Me.gpItens)
        Me.painelItens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelItens.Location = New System.Drawing.Point(0, 352)
        Me.painelItens.Name = "painelItens"
        Me.painelItens.Size = New System.Drawing.Size(944, 204)
        Me.painelItens.TabIndex = 282
        '
        'gpItens
        '
        Me.gpItens.Controls.Add(Me.painelGrid)
        Me.gpItens.Controls.Add(Me.panel1)
        Me.gpItens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gpItens.Location = New System.Drawing.Point(0, 0)
        Me.gpItens.Name = "gpItens"
        Me.gpItens.Size = New System.Drawing.Size(944, 204)
        Me.gpItens.TabIndex = 233
        Me.gpItens.TabStop = False
        Me.gpItens.Text = "Itens do pedido"
        '
        'painelGrid
        '
        Me.painelGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGrid.Location = New System.Drawing.Point(3, 16)
        Me.painelGrid.Name = "painelGrid"
        Me.painelGrid.Size = New System.Drawing.Size(938, 161)
        Me.painelGrid.TabIndex = 2
        '
        'panel1
        '
        Me.panel1.Controls.Add(Me.TxtQtdeItens)
        Me.panel1.Controls.Add(LblQtdeItens)
        Me.panel1.Controls.Add(Me.pdValorComDesconto)
        Me.panel1.Controls.Add(Me.pdTotal)
        Me.panel1.Controls.Add(Me.pdDesconto)
        Me.panel1.Controls.Add(label8)
        Me.panel1.Controls.Add(label7)
        Me.panel1.Controls.Add(Me.pdPercDesconto)
        Me.panel1.Controls.Add(label6)
        Me.panel1.Controls.Add(label5)
        Me.panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panel1.Location = New System.Drawing.Point(3, 177)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(938, 24)
        Me.panel1.TabIndex = 1
        '
        'TxtQtdeItens
        '
        Me.TxtQtdeItens.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtQtdeItens.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtQtdeItens.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtQtdeItens.Location = New System.Drawing.Point(858, 2)
        Me.TxtQtdeItens.Name = "TxtQtdeItens"
        Me.TxtQtdeItens.Size = New System.Drawing.Size(70, 18)
        Me.TxtQtdeItens.TabIndex = 283
        Me.TxtQtdeItens.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pdValorComDesconto
        '
        Me.pdValorComDesconto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pdValorComDesconto.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pdValorComDesconto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdValorComDesconto.Location = New System.Drawing.Point(699, 3)
        Me.pdValorComDesconto.Name = "pdValorComDesconto"
        Me.pdValorComDesconto.Size = New System.Drawing.Size(88, 18)
        Me.pdValorComDesconto.TabIndex = 281
        Me.pdValorComDesconto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pdTotal
        '
        Me.pdTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pdTotal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pdTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdTotal.Location = New System.Drawing.Point(284, 3)
        Me.pdTotal.Name = "pdTotal"
        Me.pdTotal.Size = New System.Drawing.Size(88, 18)
        Me.pdTotal.TabIndex = 280
        Me.pdTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pdDesconto
        '
        Me.pdDesconto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pdDesconto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdDesconto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdDesconto.Location = New System.Drawing.Point(519, 3)
        Me.pdDesconto.MaxLength = 15
        Me.pdDesconto.Name = "pdDesconto"
        Me.pdDesconto.Size = New System.Drawing.Size(77, 18)
        Me.pdDesconto.TabIndex = 253
        Me.pdDesconto.Tag = Nothing
        Me.pdDesconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.pdDesconto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdDesconto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.pdDesconto.Validating, AddressOf Me.pdDesconto_Validating
        '
        'pdPercDesconto
        '
        Me.pdPercDesconto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pdPercDesconto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdPercDesconto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdPercDesconto.Location = New System.Drawing.Point(460, 3)
        Me.pdPercDesconto.MaxLength = 15
        Me.pdPercDesconto.Name = "pdPercDesconto"
        Me.pdPercDesconto.Size = New System.Drawing.Size(56, 18)
        Me.pdPercDesconto.TabIndex = 228
        Me.pdPercDesconto.Tag = Nothing
        Me.pdPercDesconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.pdPercDesconto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdPercDesconto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.pdPercDesconto.Validating, AddressOf Me.pdPercDesconto_Validating
        '
        'painelOBS
        '
        Me.painelOBS.Controls.Add(Me.pdOBS)
        Me.painelOBS.Controls.Add(Me.LblObs)
        Me.painelOBS.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.painelOBS.Location = New System.Drawing.Point(0, 556)
        Me.painelOBS.Name = "painelOBS"
        Me.painelOBS.Size = New System.Drawing.Size(944, 57)
        Me.painelOBS.TabIndex = 281
        '
        'pdOBS
        '
        Me.pdOBS.AcceptsReturn = True
        Me.pdOBS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pdOBS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdOBS.Location = New System.Drawing.Point(80, 2)
        Me.pdOBS.MaxLength = 2000
        Me.pdOBS.Multiline = True
        Me.pdOBS.Name = "pdOBS"
        Me.pdOBS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.pdOBS.Size = New System.Drawing.Size(852, 53)
        Me.pdOBS.TabIndex = 256
        Me.pdOBS.Tag = Nothing
        Me.pdOBS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdOBS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblObs
        '
        Me.LblObs.AutoSize = True
        Me.LblObs.Location = New System.Drawing.Point(7, 4)
        Me.LblObs.Name = "LblObs"
        Me.LblObs.Size = New System.Drawing.Size(70, 13)
        Me.LblObs.TabIndex = 255
        Me.LblObs.Text = "Observações"
        '
        'painelCabecalho
        '
        Me.painelCabecalho.Controls.Add(Me.gpProdutos)
        Me.painelCabecalho.Controls.Add(Me.gpCliente)
        Me.painelCabecalho.Controls.Add(Me.gpFatura)
        Me.painelCabecalho.Controls.Add(Me.pdNumero)
        Me.painelCabecalho.Controls.Add(Me.pdDescSituacao)
        Me.painelCabecalho.Controls.Add(Me.LblPedido)
        Me.painelCabecalho.Controls.Add(Me.pdEmissao)
        Me.painelCabecalho.Controls.Add(LblEmissao)
        Me.painelCabecalho.Controls.Add(LblSituacao)
        Me.painelCabecalho.Controls.Add(Me.gpTipoPedido)
        Me.painelCabecalho.Controls.Add(Me.btConsultaPedido)
        Me.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelCabecalho.Location = New System.Drawing.Point(0, 37)
        Me.painelCabecalho.Name = "painelCabecalho"
        Me.painelCabecalho.Size = New System.Drawing.Size(944, 315)
        Me.painelCabecalho.TabIndex = 283
        '
        'gpProdutos
        '
        Me.gpProdutos.Controls.Add(Me.LblEstoque)
        Me.gpProdutos.Controls.Add(Me.pdEstoqueAtual)
        Me.gpProdutos.Controls.Add(Me.btConsultaProduto)
        Me.gpProdutos.Controls.Add(Me.pdDescProduto)
        Me.gpProdutos.Controls.Add(Me.pdValorItem)
        Me.gpProdutos.Controls.Add(Me.pdUnidade)
        Me.gpProdutos.Controls.Add(Me.label9)
        Me.gpProdutos.Controls.Add(Me.pdDescontoItem)
        Me.gpProdutos.Controls.Add(Me.btAddProduto)
        Me.gpProdutos.Controls.Add(Me.label4)
        Me.gpProdutos.Controls.Add(Me.pdPercIPI)
        Me.gpProdutos.Controls.Add(Me.label3)
        Me.gpProdutos.Controls.Add(Me.pdPercICMS)
        Me.gpProdutos.Controls.Add(Me.LblValorItem)
        Me.gpProdutos.Controls.Add(Me.label2)
        Me.gpProdutos.Controls.Add(Me.pdPrecoUnitario)
        Me.gpProdutos.Controls.Add(Me.LblQtde)
        Me.gpProdutos.Controls.Add(Me.pdQtde)
        Me.gpProdutos.Controls.Add(Me.LblUnidade)
        Me.gpProdutos.Controls.Add(Me.LblDescricao)
        Me.gpProdutos.Controls.Add(Me.pdProduto)
        Me.gpProdutos.Controls.Add(Me.LblClassifFiscal)
        Me.gpProdutos.Location = New System.Drawing.Point(5, 251)
        Me.gpProdutos.Name = "gpProdutos"
        Me.gpProdutos.Size = New System.Drawing.Size(930, 59)
        Me.gpProdutos.TabIndex = 231
        Me.gpProdutos.TabStop = False
        Me.gpProdutos.Text = "Produtos"
        '
        'LblEstoque
        '
        Me.LblEstoque.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblEstoque.AutoSize = True
        Me.LblEstoque.Location = New System.Drawing.Point(543, 17)
        Me.LblEstoque.Name = "LblEstoque"
        Me.LblEstoque.Size = New System.Drawing.Size(46, 13)
        Me.LblEstoque.TabIndex = 283
        Me.LblEstoque.Text = "Estoque"
        '
        'pdEstoqueAtual
        '
        Me.pdEstoqueAtual.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pdEstoqueAtual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdEstoqueAtual.Location = New System.Drawing.Point(537, 34)
        Me.pdEstoqueAtual.Name = "pdEstoqueAtual"
        Me.pdEstoqueAtual.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.pdEstoqueAtual.Size = New System.Drawing.Size(60, 18)
        Me.pdEstoqueAtual.TabIndex = 282
        '
        'btConsultaProduto
        '
        Me.btConsultaProduto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btConsultaProduto.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btConsultaProduto.Image = Global.Belvebex.My.Resources.Resources.zoom
        Me.btConsultaProduto.Location = New System.Drawing.Point(2, 32)
        Me.btConsultaProduto.Name = "btConsultaProduto"
        Me.btConsultaProduto.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btConsultaProduto.Size = New System.Drawing.Size(31, 21)
        Me.btConsultaProduto.TabIndex = 215
        Me.btConsultaProduto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btConsultaProduto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btConsultaProduto.UseVisualStyleBackColor = True
        AddHandler Me.btConsultaProduto.Click, AddressOf Me.btConsultaProduto_Click
        '
        'pdDescProduto
        '
        Me.pdDescProduto.AcceptsReturn = True
        Me.pdDescProduto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdDescProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdDescProduto.Location = New System.Drawing.Point(130, 34)
        Me.pdDescProduto.MaxLength = 200
        Me.pdDescProduto.Name = "pdDescProduto"
        Me.pdDescProduto.Size = New System.Drawing.Size(373, 18)
        Me.pdDescProduto.TabIndex = 233
        Me.pdDescProduto.Tag = Nothing
        Me.pdDescProduto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdDescProduto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'pdValorItem
        '
        Me.pdValorItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pdValorItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdValorItem.Location = New System.Drawing.Point(710, 34)
        Me.pdValorItem.Name = "pdValorItem"
        Me.pdValorItem.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.pdValorItem.Size = New System.Drawing.Size(58, 18)
        Me.pdValorItem.TabIndex = 281
        '
        'pdUnidade
        '
        Me.pdUnidade.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pdUnidade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdUnidade.Location = New System.Drawing.Point(506, 34)
        Me.pdUnidade.Name = "pdUnidade"
        Me.pdUnidade.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.pdUnidade.Size = New System.Drawing.Size(30, 18)
        Me.pdUnidade.TabIndex = 280
        '
        'label9
        '
        Me.label9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.label9.AutoSize = True
        Me.label9.Location = New System.Drawing.Point(771, 17)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(43, 13)
        Me.label9.TabIndex = 249
        Me.label9.Text = "% Desc"
        '
        'pdDescontoItem
        '
        Me.pdDescontoItem.AcceptsReturn = True
        Me.pdDescontoItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdDescontoItem.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdDescontoItem.Location = New System.Drawing.Point(770, 34)
        Me.pdDescontoItem.MaxLength = 15
        Me.pdDescontoItem.Name = "pdDescontoItem"
        Me.pdDescontoItem.Size = New System.Drawing.Size(53, 18)
        Me.pdDescontoItem.TabIndex = 240
        Me.pdDescontoItem.Tag = Nothing
        Me.pdDescontoItem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.pdDescontoItem.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdDescontoItem.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.pdDescontoItem.Validating, AddressOf Me.pdDescontoItem_Validating
        '
        'btAddProduto
        '
        Me.btAddProduto.Image = Global.Belvebex.My.Resources.Resources.add_small
        Me.btAddProduto.Location = New System.Drawing.Point(903, 31)
        Me.btAddProduto.Name = "btAddProduto"
        Me.btAddProduto.Size = New System.Drawing.Size(23, 23)
        Me.btAddProduto.TabIndex = 243
        Me.btAddProduto.UseVisualStyleBackColor = True
        AddHandler Me.btAddProduto.Click, AddressOf Me.btAddProduto_Click
        '
        'label4
        '
        Me.label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(875, 17)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(31, 13)
        Me.label4.TabIndex = 246
        Me.label4.Text = "% IPI"
        '
        'pdPercIPI
        '
        Me.pdPercIPI.AcceptsReturn = True
        Me.pdPercIPI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdPercIPI.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdPercIPI.Location = New System.Drawing.Point(872, 34)
        Me.pdPercIPI.MaxLength = 15
        Me.pdPercIPI.Name = "pdPercIPI"
        Me.pdPercIPI.Size = New System.Drawing.Size(30, 18)
        Me.pdPercIPI.TabIndex = 242
        Me.pdPercIPI.Tag = Nothing
        Me.pdPercIPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.pdPercIPI.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdPercIPI.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'label3
        '
        Me.label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(828, 17)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(44, 13)
        Me.label3.TabIndex = 244
        Me.label3.Text = "% ICMS"
        '
        'pdPercICMS
        '
        Me.pdPercICMS.AcceptsReturn = True
        Me.pdPercICMS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdPercICMS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdPercICMS.Location = New System.Drawing.Point(826, 34)
        Me.pdPercICMS.MaxLength = 15
        Me.pdPercICMS.Name = "pdPercICMS"
        Me.pdPercICMS.Size = New System.Drawing.Size(43, 18)
        Me.pdPercICMS.TabIndex = 241
        Me.pdPercICMS.Tag = Nothing
        Me.pdPercICMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.pdPercICMS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdPercICMS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblValorItem
        '
        Me.LblValorItem.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblValorItem.AutoSize = True
        Me.LblValorItem.Location = New System.Drawing.Point(716, 17)
        Me.LblValorItem.Name = "LblValorItem"
        Me.LblValorItem.Size = New System.Drawing.Size(53, 13)
        Me.LblValorItem.TabIndex = 242
        Me.LblValorItem.Text = "Valor item"
        '
        'label2
        '
        Me.label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(653, 17)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(60, 13)
        Me.label2.TabIndex = 240
        Me.label2.Text = "Preço Unit."
        '
        'pdPrecoUnitario
        '
        Me.pdPrecoUnitario.AcceptsReturn = True
        Me.pdPrecoUnitario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdPrecoUnitario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdPrecoUnitario.Location = New System.Drawing.Point(652, 34)
        Me.pdPrecoUnitario.MaxLength = 15
        Me.pdPrecoUnitario.Name = "pdPrecoUnitario"
        Me.pdPrecoUnitario.Size = New System.Drawing.Size(57, 18)
        Me.pdPrecoUnitario.TabIndex = 239
        Me.pdPrecoUnitario.Tag = Nothing
        Me.pdPrecoUnitario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.pdPrecoUnitario.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdPrecoUnitario.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.pdPrecoUnitario.Validating, AddressOf Me.pdPrecoUnitario_Validating
        '
        'LblQtde
        '
        Me.LblQtde.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblQtde.AutoSize = True
        Me.LblQtde.Location = New System.Drawing.Point(606, 17)
        Me.LblQtde.Name = "LblQtde"
        Me.LblQtde.Size = New System.Drawing.Size(30, 13)
        Me.LblQtde.TabIndex = 238
        Me.LblQtde.Text = "Qtde"
        '
        'pdQtde
        '
        Me.pdQtde.AcceptsReturn = True
        Me.pdQtde.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdQtde.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdQtde.Location = New System.Drawing.Point(599, 34)
        Me.pdQtde.MaxLength = 15
        Me.pdQtde.Name = "pdQtde"
        Me.pdQtde.Size = New System.Drawing.Size(50, 18)
        Me.pdQtde.TabIndex = 235
        Me.pdQtde.Tag = Nothing
        Me.pdQtde.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.pdQtde.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdQtde.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.pdQtde.Validating, AddressOf Me.pdQtde_Validating
        '
        'LblUnidade
        '
        Me.LblUnidade.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblUnidade.AutoSize = True
        Me.LblUnidade.Location = New System.Drawing.Point(509, 17)
        Me.LblUnidade.Name = "LblUnidade"
        Me.LblUnidade.Size = New System.Drawing.Size(23, 13)
        Me.LblUnidade.TabIndex = 236
        Me.LblUnidade.Text = "UN"
        '
        'LblDescricao
        '
        Me.LblDescricao.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblDescricao.AutoSize = True
        Me.LblDescricao.Location = New System.Drawing.Point(233, 17)
        Me.LblDescricao.Name = "LblDescricao"
        Me.LblDescricao.Size = New System.Drawing.Size(110, 13)
        Me.LblDescricao.TabIndex = 235
        Me.LblDescricao.Text = "Descrição do Produto"
        '
        'pdProduto
        '
        Me.pdProduto.AcceptsReturn = True
        Me.pdProduto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdProduto.Location = New System.Drawing.Point(35, 34)
        Me.pdProduto.MaxLength = 20
        Me.pdProduto.Name = "pdProduto"
        Me.pdProduto.Size = New System.Drawing.Size(93, 18)
        Me.pdProduto.TabIndex = 232
        Me.pdProduto.Tag = Nothing
        Me.pdProduto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdProduto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.pdProduto.Validating, AddressOf Me.pdProduto_Validating
        '
        'LblClassifFiscal
        '
        Me.LblClassifFiscal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblClassifFiscal.AutoSize = True
        Me.LblClassifFiscal.Location = New System.Drawing.Point(102, 17)
        Me.LblClassifFiscal.Name = "LblClassifFiscal"
        Me.LblClassifFiscal.Size = New System.Drawing.Size(44, 13)
        Me.LblClassifFiscal.TabIndex = 233
        Me.LblClassifFiscal.Text = "Produto"
        '
        'gpCliente
        '
        Me.gpCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpCliente.Controls.Add(Me.TxtPedidoGravar)
        Me.gpCliente.Controls.Add(Me.LblPedidoGravar)
        Me.gpCliente.Controls.Add(Me.btConsultarCliente)
        Me.gpCliente.Controls.Add(Me.pdCodigoCliente)
        Me.gpCliente.Controls.Add(Me.LblCodigoCliente)
        Me.gpCliente.Controls.Add(Me.pdDDDFone)
        Me.gpCliente.Controls.Add(Me.pdFone)
        Me.gpCliente.Controls.Add(Me.LblTelefone)
        Me.gpCliente.Controls.Add(Me.LblInscEstadual)
        Me.gpCliente.Controls.Add(Me.pdEndereco)
        Me.gpCliente.Controls.Add(Me.pdInscEstadual)
        Me.gpCliente.Controls.Add(Me.LblEmail)
        Me.gpCliente.Controls.Add(Me.LblEndereco)
        Me.gpCliente.Controls.Add(Me.pdNumeroEndereco)
        Me.gpCliente.Controls.Add(Me.pdEmail)
        Me.gpCliente.Controls.Add(Me.LblNumero)
        Me.gpCliente.Controls.Add(Me.pdBairro)
        Me.gpCliente.Controls.Add(Me.LblBairro)
        Me.gpCliente.Controls.Add(Me.CbCidade)
        Me.gpCliente.Controls.Add(Me.LblCidade)
        Me.gpCliente.Controls.Add(Me.pdCEP)
        Me.gpCliente.Controls.Add(Me.LblCep)
        Me.gpCliente.Controls.Add(Me.LblNome)
        Me.gpCliente.Controls.Add(Me.pdNomeCliente)
        Me.gpCliente.Controls.Add(Me.pdCPFCNPJ)
        Me.gpCliente.Controls.Add(Me.LblCPFCnpj)
        Me.gpCliente.Location = New System.Drawing.Point(3, 58)
        Me.gpCliente.Name = "gpCliente"
        Me.gpCliente.Size = New System.Drawing.Size(559, 194)
        Me.gpCliente.TabIndex = 210
        Me.gpCliente.TabStop = False
        Me.gpCliente.Text = "Informações do cliente"
        '
        'TxtPedidoGravar
        '
        Me.TxtPedidoGravar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtPedidoGravar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtPedidoGravar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPedidoGravar.Location = New System.Drawing.Point(310, 142)
        Me.TxtPedidoGravar.Name = "TxtPedidoGravar"
        Me.TxtPedidoGravar.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtPedidoGravar.Size = New System.Drawing.Size(102, 18)
        Me.TxtPedidoGravar.TabIndex = 283
        '
        'LblPedidoGravar
        '
        Me.LblPedidoGravar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblPedidoGravar.AutoSize = True
        Me.LblPedidoGravar.ForeColor = System.Drawing.Color.Black
        Me.LblPedidoGravar.Location = New System.Drawing.Point(272, 145)
        Me.LblPedidoGravar.Name = "LblPedidoGravar"
        Me.LblPedidoGravar.Size = New System.Drawing.Size(40, 13)
        Me.LblPedidoGravar.TabIndex = 282
        Me.LblPedidoGravar.Text = "Pedido"
        '
        'btConsultarCliente
        '
        Me.btConsultarCliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btConsultarCliente.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btConsultarCliente.Image = Global.Belvebex.My.Resources.Resources.zoom
        Me.btConsultarCliente.Location = New System.Drawing.Point(213, 14)
        Me.btConsultarCliente.Name = "btConsultarCliente"
        Me.btConsultarCliente.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btConsultarCliente.Size = New System.Drawing.Size(31, 21)
        Me.btConsultarCliente.TabIndex = 201
        Me.btConsultarCliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btConsultarCliente.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btConsultarCliente.UseVisualStyleBackColor = True
        AddHandler Me.btConsultarCliente.Click, AddressOf Me.btConsultarCliente_Click
        '
        'pdCodigoCliente
        '
        Me.pdCodigoCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pdCodigoCliente.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pdCodigoCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdCodigoCliente.Location = New System.Drawing.Point(493, 142)
        Me.pdCodigoCliente.Name = "pdCodigoCliente"
        Me.pdCodigoCliente.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.pdCodigoCliente.Size = New System.Drawing.Size(60, 18)
        Me.pdCodigoCliente.TabIndex = 279
        '
        'LblCodigoCliente
        '
        Me.LblCodigoCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCodigoCliente.AutoSize = True
        Me.LblCodigoCliente.ForeColor = System.Drawing.Color.Black
        Me.LblCodigoCliente.Location = New System.Drawing.Point(416, 144)
        Me.LblCodigoCliente.Name = "LblCodigoCliente"
        Me.LblCodigoCliente.Size = New System.Drawing.Size(74, 13)
        Me.LblCodigoCliente.TabIndex = 222
        Me.LblCodigoCliente.Text = "Código cliente"
        '
        'pdDDDFone
        '
        Me.pdDDDFone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdDDDFone.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdDDDFone.Location = New System.Drawing.Point(74, 142)
        Me.pdDDDFone.MaxLength = 4
        Me.pdDDDFone.Name = "pdDDDFone"
        Me.pdDDDFone.Size = New System.Drawing.Size(29, 18)
        Me.pdDDDFone.TabIndex = 211
        Me.pdDDDFone.Tag = Nothing
        Me.pdDDDFone.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.pdDDDFone.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdDDDFone.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'pdFone
        '
        Me.pdFone.AcceptsReturn = True
        Me.pdFone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdFone.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdFone.Location = New System.Drawing.Point(105, 142)
        Me.pdFone.MaxLength = 15
        Me.pdFone.Name = "pdFone"
        Me.pdFone.Size = New System.Drawing.Size(91, 18)
        Me.pdFone.TabIndex = 212
        Me.pdFone.Tag = Nothing
        Me.pdFone.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdFone.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblTelefone
        '
        Me.LblTelefone.AutoSize = True
        Me.LblTelefone.ForeColor = System.Drawing.Color.Red
        Me.LblTelefone.Location = New System.Drawing.Point(22, 144)
        Me.LblTelefone.Name = "LblTelefone"
        Me.LblTelefone.Size = New System.Drawing.Size(49, 13)
        Me.LblTelefone.TabIndex = 220
        Me.LblTelefone.Text = "Telefone"
        '
        'LblInscEstadual
        '
        Me.LblInscEstadual.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblInscEstadual.AutoSize = True
        Me.LblInscEstadual.ForeColor = System.Drawing.Color.Red
        Me.LblInscEstadual.Location = New System.Drawing.Point(371, 18)
        Me.LblInscEstadual.Name = "LblInscEstadual"
        Me.LblInscEstadual.Size = New System.Drawing.Size(74, 13)
        Me.LblInscEstadual.TabIndex = 214
        Me.LblInscEstadual.Text = "Insc. Estadual"
        '
        'pdEndereco
        '
        Me.pdEndereco.AcceptsReturn = True
        Me.pdEndereco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pdEndereco.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdEndereco.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdEndereco.Location = New System.Drawing.Point(74, 58)
        Me.pdEndereco.MaxLength = 50
        Me.pdEndereco.Name = "pdEndereco"
        Me.pdEndereco.Size = New System.Drawing.Size(359, 18)
        Me.pdEndereco.TabIndex = 205
        Me.pdEndereco.Tag = Nothing
        Me.pdEndereco.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdEndereco.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'pdInscEstadual
        '
        Me.pdInscEstadual.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pdInscEstadual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdInscEstadual.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdInscEstadual.Location = New System.Drawing.Point(448, 16)
        Me.pdInscEstadual.MaxLength = 20
        Me.pdInscEstadual.Name = "pdInscEstadual"
        Me.pdInscEstadual.Size = New System.Drawing.Size(105, 18)
        Me.pdInscEstadual.TabIndex = 203
        Me.pdInscEstadual.Tag = Nothing
        Me.pdInscEstadual.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdInscEstadual.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblEmail
        '
        Me.LblEmail.AutoSize = True
        Me.LblEmail.Location = New System.Drawing.Point(36, 123)
        Me.LblEmail.Name = "LblEmail"
        Me.LblEmail.Size = New System.Drawing.Size(35, 13)
        Me.LblEmail.TabIndex = 215
        Me.LblEmail.Text = "E-mail"
        '
        'LblEndereco
        '
        Me.LblEndereco.AutoSize = True
        Me.LblEndereco.ForeColor = System.Drawing.Color.Red
        Me.LblEndereco.Location = New System.Drawing.Point(18, 60)
        Me.LblEndereco.Name = "LblEndereco"
        Me.LblEndereco.Size = New System.Drawing.Size(53, 13)
        Me.LblEndereco.TabIndex = 213
        Me.LblEndereco.Text = "Endereço"
        '
        'pdNumeroEndereco
        '
        Me.pdNumeroEndereco.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pdNumeroEndereco.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdNumeroEndereco.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdNumeroEndereco.Location = New System.Drawing.Point(493, 58)
        Me.pdNumeroEndereco.MaxLength = 6
        Me.pdNumeroEndereco.Name = "pdNumeroEndereco"
        Me.pdNumeroEndereco.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.pdNumeroEndereco.Size = New System.Drawing.Size(60, 18)
        Me.pdNumeroEndereco.TabIndex = 206
        Me.pdNumeroEndereco.Tag = Nothing
        Me.pdNumeroEndereco.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.pdNumeroEndereco.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdNumeroEndereco.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'pdEmail
        '
        Me.pdEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pdEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdEmail.Location = New System.Drawing.Point(74, 121)
        Me.pdEmail.MaxLength = 200
        Me.pdEmail.Name = "pdEmail"
        Me.pdEmail.NullText = """"""
        Me.pdEmail.NumericInputKeys = CType(255, C1.Win.C1Input.NumericInputKeyFlags)
        Me.pdEmail.Size = New System.Drawing.Size(479, 18)
        Me.pdEmail.TabIndex = 210
        Me.pdEmail.Tag = Nothing
        Me.pdEmail.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdEmail.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblNumero
        '
        Me.LblNumero.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblNumero.AutoSize = True
        Me.LblNumero.ForeColor = System.Drawing.Color.Red
        Me.LblNumero.Location = New System.Drawing.Point(446, 60)
        Me.LblNumero.Name = "LblNumero"
        Me.LblNumero.Size = New System.Drawing.Size(44, 13)
        Me.LblNumero.TabIndex = 214
        Me.LblNumero.Text = "Número"
        '
        'pdBairro
        '
        Me.pdBairro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pdBairro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdBairro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdBairro.Location = New System.Drawing.Point(74, 79)
        Me.pdBairro.MaxLength = 50
        Me.pdBairro.Name = "pdBairro"
        Me.pdBairro.Size = New System.Drawing.Size(359, 18)
        Me.pdBairro.TabIndex = 207
        Me.pdBairro.Tag = Nothing
        Me.pdBairro.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdBairro.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblBairro
        '
        Me.LblBairro.AutoSize = True
        Me.LblBairro.ForeColor = System.Drawing.Color.Red
        Me.LblBairro.Location = New System.Drawing.Point(37, 79)
        Me.LblBairro.Name = "LblBairro"
        Me.LblBairro.Size = New System.Drawing.Size(34, 13)
        Me.LblBairro.TabIndex = 215
        Me.LblBairro.Text = "Bairro"
        '
        'CbCidade
        '
        Me.CbCidade.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbCidade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbCidade.AutoSize = False
        Me.CbCidade.Caption = ""
        Me.CbCidade.CaptionHeight = 14
        Me.CbCidade.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbCidade.ColumnCaptionHeight = 14
        Me.CbCidade.ColumnFooterHeight = 14
        Me.CbCidade.ContentHeight = 12
        Me.CbCidade.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbCidade.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbCidade.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCidade.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCidade.EditorHeight = 12
        Me.CbCidade.Images.Add(CType(resources.GetObject("CbCidade.Images"), System.Drawing.Image))
        Me.CbCidade.ItemHeight = 15
        Me.CbCidade.Location = New System.Drawing.Point(74, 100)
        Me.CbCidade.MatchEntryTimeout = CType(2000, Long)
        Me.CbCidade.MaxDropDownItems = CType(5, Short)
        Me.CbCidade.MaxLength = 32767
        Me.CbCidade.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbCidade.Name = "CbCidade"
        Me.CbCidade.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbCidade.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbCidade.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbCidade.Size = New System.Drawing.Size(359, 18)
        Me.CbCidade.TabIndex = 208
        Me.CbCidade.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbCidade.PropBag = resources.GetString("CbCidade.PropBag")
        '
        'LblCidade
        '
        Me.LblCidade.AutoSize = True
        Me.LblCidade.ForeColor = System.Drawing.Color.Red
        Me.LblCidade.Location = New System.Drawing.Point(31, 100)
        Me.LblCidade.Name = "LblCidade"
        Me.LblCidade.Size = New System.Drawing.Size(40, 13)
        Me.LblCidade.TabIndex = 217
        Me.LblCidade.Text = "Cidade"
        '
        'pdCEP
        '
        Me.pdCEP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pdCEP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdCEP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdCEP.Location = New System.Drawing.Point(476, 100)
        Me.pdCEP.MaxLength = 9
        Me.pdCEP.Name = "pdCEP"
        Me.pdCEP.Size = New System.Drawing.Size(77, 18)
        Me.pdCEP.TabIndex = 209
        Me.pdCEP.Tag = Nothing
        Me.pdCEP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.pdCEP.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdCEP.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblCep
        '
        Me.LblCep.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCep.AutoSize = True
        Me.LblCep.ForeColor = System.Drawing.Color.Red
        Me.LblCep.Location = New System.Drawing.Point(446, 103)
        Me.LblCep.Name = "LblCep"
        Me.LblCep.Size = New System.Drawing.Size(26, 13)
        Me.LblCep.TabIndex = 216
        Me.LblCep.Text = "Cep"
        '
        'LblNome
        '
        Me.LblNome.AutoSize = True
        Me.LblNome.ForeColor = System.Drawing.Color.Red
        Me.LblNome.Location = New System.Drawing.Point(35, 39)
        Me.LblNome.Name = "LblNome"
        Me.LblNome.Size = New System.Drawing.Size(35, 13)
        Me.LblNome.TabIndex = 207
        Me.LblNome.Text = "Nome"
        '
        'pdNomeCliente
        '
        Me.pdNomeCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pdNomeCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdNomeCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdNomeCliente.Location = New System.Drawing.Point(74, 37)
        Me.pdNomeCliente.MaxLength = 200
        Me.pdNomeCliente.Name = "pdNomeCliente"
        Me.pdNomeCliente.Size = New System.Drawing.Size(479, 18)
        Me.pdNomeCliente.TabIndex = 204
        Me.pdNomeCliente.Tag = Nothing
        Me.pdNomeCliente.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdNomeCliente.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'pdCPFCNPJ
        '
        Me.pdCPFCNPJ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdCPFCNPJ.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdCPFCNPJ.Location = New System.Drawing.Point(74, 16)
        Me.pdCPFCNPJ.MaxLength = 14
        Me.pdCPFCNPJ.Name = "pdCPFCNPJ"
        Me.pdCPFCNPJ.Size = New System.Drawing.Size(137, 18)
        Me.pdCPFCNPJ.TabIndex = 202
        Me.pdCPFCNPJ.Tag = Nothing
        Me.pdCPFCNPJ.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdCPFCNPJ.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.pdCPFCNPJ.KeyPress, AddressOf Me.pdCPFCNPJ_KeyPress
        AddHandler Me.pdCPFCNPJ.Validating, AddressOf Me.pdCPFCNPJ_Validating
        '
        'LblCPFCnpj
        '
        Me.LblCPFCnpj.AutoSize = True
        Me.LblCPFCnpj.ForeColor = System.Drawing.Color.Red
        Me.LblCPFCnpj.Location = New System.Drawing.Point(11, 18)
        Me.LblCPFCnpj.Name = "LblCPFCnpj"
        Me.LblCPFCnpj.Size = New System.Drawing.Size(59, 13)
        Me.LblCPFCnpj.TabIndex = 205
        Me.LblCPFCnpj.Text = "CPF/CNPJ"
        '
        'gpFatura
        '
        Me.gpFatura.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpFatura.Controls.Add(Me.cbTabelaPreco)
        Me.gpFatura.Controls.Add(Me.LblVendedorExterno)
        Me.gpFatura.Controls.Add(Me.cbVendedorExterno)
        Me.gpFatura.Controls.Add(Me.LblControleCFOP)
        Me.gpFatura.Controls.Add(Me.LblFrete)
        Me.gpFatura.Controls.Add(Me.cbFrete)
        Me.gpFatura.Controls.Add(Me.pdVencto)
        Me.gpFatura.Controls.Add(Me.label12)
        Me.gpFatura.Controls.Add(Me.label11)
        Me.gpFatura.Controls.Add(Me.pdParcelas)
        Me.gpFatura.Controls.Add(Me.label1)
        Me.gpFatura.Controls.Add(Me.cbFormaPagto)
        Me.gpFatura.Controls.Add(Me.pdPlacaTransp)
        Me.gpFatura.Controls.Add(LblPlaca)
        Me.gpFatura.Controls.Add(Me.LblTransportador)
        Me.gpFatura.Controls.Add(Me.cbTransp)
        Me.gpFatura.Controls.Add(Me.LblRepresentante)
        Me.gpFatura.Controls.Add(Me.cbRepres)
        Me.gpFatura.Controls.Add(Me.cbFaturar)
        Me.gpFatura.Controls.Add(Me.LblFaturar)
        Me.gpFatura.Controls.Add(Me.LblTabelaPreco)
        Me.gpFatura.Location = New System.Drawing.Point(569, 58)
        Me.gpFatura.Name = "gpFatura"
        Me.gpFatura.Size = New System.Drawing.Size(372, 194)
        Me.gpFatura.TabIndex = 214
        Me.gpFatura.TabStop = False
        Me.gpFatura.Text = "Faturamento"
        '
        'cbTabelaPreco
        '
        Me.cbTabelaPreco.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbTabelaPreco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbTabelaPreco.AutoSize = False
        Me.cbTabelaPreco.Caption = ""
        Me.cbTabelaPreco.CaptionHeight = 14
        Me.cbTabelaPreco.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbTabelaPreco.ColumnCaptionHeight = 14
        Me.cbTabelaPreco.ColumnFooterHeight = 14
        Me.cbTabelaPreco.ContentHeight = 12
        Me.cbTabelaPreco.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbTabelaPreco.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbTabelaPreco.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTabelaPreco.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbTabelaPreco.EditorHeight = 12
        Me.cbTabelaPreco.Images.Add(CType(resources.GetObject("cbTabelaPreco.Images"), System.Drawing.Image))
        Me.cbTabelaPreco.ItemHeight = 15
        Me.cbTabelaPreco.Location = New System.Drawing.Point(89, 170)
        Me.cbTabelaPreco.MatchEntryTimeout = CType(2000, Long)
        Me.cbTabelaPreco.MaxDropDownItems = CType(5, Short)
        Me.cbTabelaPreco.MaxLength = 32767
        Me.cbTabelaPreco.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbTabelaPreco.Name = "cbTabelaPreco"
        Me.cbTabelaPreco.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbTabelaPreco.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbTabelaPreco.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbTabelaPreco.Size = New System.Drawing.Size(275, 18)
        Me.cbTabelaPreco.TabIndex = 10
        Me.cbTabelaPreco.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        AddHandler Me.cbTabelaPreco.Validated, AddressOf Me.cbTabelaPreco_Validated
        Me.cbTabelaPreco.PropBag = resources.GetString("cbTabelaPreco.PropBag")
        '
        'LblVendedorExterno
        '
        Me.LblVendedorExterno.AutoSize = True
        Me.LblVendedorExterno.ForeColor = System.Drawing.Color.Black
        Me.LblVendedorExterno.Location = New System.Drawing.Point(184, 18)
        Me.LblVendedorExterno.Name = "LblVendedorExterno"
        Me.LblVendedorExterno.Size = New System.Drawing.Size(139, 13)
        Me.LblVendedorExterno.TabIndex = 281
        Me.LblVendedorExterno.Text = "Vendedor externo/indicador"
        '
        'cbVendedorExterno
        '
        Me.cbVendedorExterno.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbVendedorExterno.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbVendedorExterno.AutoSize = False
        Me.cbVendedorExterno.Caption = ""
        Me.cbVendedorExterno.CaptionHeight = 14
        Me.cbVendedorExterno.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbVendedorExterno.ColumnCaptionHeight = 14
        Me.cbVendedorExterno.ColumnFooterHeight = 14
        Me.cbVendedorExterno.ContentHeight = 12
        Me.cbVendedorExterno.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbVendedorExterno.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbVendedorExterno.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbVendedorExterno.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbVendedorExterno.EditorHeight = 12
        Me.cbVendedorExterno.Images.Add(CType(resources.GetObject("cbVendedorExterno.Images"), System.Drawing.Image))
        Me.cbVendedorExterno.ItemHeight = 15
        Me.cbVendedorExterno.Location = New System.Drawing.Point(194, 35)
        Me.cbVendedorExterno.MatchEntryTimeout = CType(2000, Long)
        Me.cbVendedorExterno.MaxDropDownItems = CType(5, Short)
        Me.cbVendedorExterno.MaxLength = 32767
        Me.cbVendedorExterno.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbVendedorExterno.Name = "cbVendedorExterno"
        Me.cbVendedorExterno.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbVendedorExterno.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbVendedorExterno.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbVendedorExterno.Size = New System.Drawing.Size(171, 18)
        Me.cbVendedorExterno.TabIndex = 2
        Me.cbVendedorExterno.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbVendedorExterno.PropBag = resources.GetString("cbVendedorExterno.PropBag")
        '
        'LblControleCFOP
        '
        Me.LblControleCFOP.AutoSize = True
        Me.LblControleCFOP.ForeColor = System.Drawing.Color.Black
        Me.LblControleCFOP.Location = New System.Drawing.Point(281, 144)
        Me.LblControleCFOP.Name = "LblControleCFOP"
        Me.LblControleCFOP.Size = New System.Drawing.Size(38, 13)
        Me.LblControleCFOP.TabIndex = 280
        Me.LblControleCFOP.Text = "CFOP:"
        Me.LblControleCFOP.Visible = False
        '
        'LblFrete
        '
        Me.LblFrete.AutoSize = True
        Me.LblFrete.Location = New System.Drawing.Point(150, 126)
        Me.LblFrete.Name = "LblFrete"
        Me.LblFrete.Size = New System.Drawing.Size(31, 13)
        Me.LblFrete.TabIndex = 279
        Me.LblFrete.Text = "Frete"
        '
        'cbFrete
        '
        Me.cbFrete.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbFrete.AutoSize = False
        Me.cbFrete.Caption = ""
        Me.cbFrete.CaptionHeight = 14
        Me.cbFrete.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbFrete.ColumnCaptionHeight = 14
        Me.cbFrete.ColumnFooterHeight = 14
        Me.cbFrete.ContentHeight = 12
        Me.cbFrete.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbFrete.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbFrete.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFrete.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbFrete.EditorHeight = 12
        Me.cbFrete.Images.Add(CType(resources.GetObject("cbFrete.Images"), System.Drawing.Image))
        Me.cbFrete.ItemHeight = 15
        Me.cbFrete.Location = New System.Drawing.Point(130, 142)
        Me.cbFrete.MatchEntryTimeout = CType(2000, Long)
        Me.cbFrete.MaxDropDownItems = CType(5, Short)
        Me.cbFrete.MaxLength = 32767
        Me.cbFrete.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbFrete.Name = "cbFrete"
        Me.cbFrete.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbFrete.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbFrete.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbFrete.Size = New System.Drawing.Size(72, 18)
        Me.cbFrete.TabIndex = 8
        Me.cbFrete.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbFrete.PropBag = resources.GetString("cbFrete.PropBag")
        '
        'pdVencto
        '
        Me.pdVencto.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.pdVencto.Location = New System.Drawing.Point(247, 104)
        Me.pdVencto.Name = "pdVencto"
        Me.pdVencto.Size = New System.Drawing.Size(96, 20)
        Me.pdVencto.TabIndex = 6
        '
        'label12
        '
        Me.label12.AutoSize = True
        Me.label12.Location = New System.Drawing.Point(259, 89)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(81, 13)
        Me.label12.TabIndex = 276
        Me.label12.Text = "Vencto 1ª parc."
        '
        'label11
        '
        Me.label11.AutoSize = True
        Me.label11.Location = New System.Drawing.Point(191, 90)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(48, 13)
        Me.label11.TabIndex = 275
        Me.label11.Text = "Parcelas"
        '
        'pdParcelas
        '
        Me.pdParcelas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdParcelas.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdParcelas.Location = New System.Drawing.Point(191, 106)
        Me.pdParcelas.MaxLength = 15
        Me.pdParcelas.Name = "pdParcelas"
        Me.pdParcelas.Size = New System.Drawing.Size(51, 18)
        Me.pdParcelas.TabIndex = 5
        Me.pdParcelas.Tag = Nothing
        Me.pdParcelas.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdParcelas.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.ForeColor = System.Drawing.Color.Red
        Me.label1.Location = New System.Drawing.Point(10, 91)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(107, 13)
        Me.label1.TabIndex = 273
        Me.label1.Text = "Forma de pagamento"
        '
        'cbFormaPagto
        '
        Me.cbFormaPagto.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbFormaPagto.AutoSize = False
        Me.cbFormaPagto.Caption = ""
        Me.cbFormaPagto.CaptionHeight = 14
        Me.cbFormaPagto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbFormaPagto.ColumnCaptionHeight = 14
        Me.cbFormaPagto.ColumnFooterHeight = 14
        Me.cbFormaPagto.ContentHeight = 12
        Me.cbFormaPagto.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbFormaPagto.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbFormaPagto.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFormaPagto.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbFormaPagto.EditorHeight = 12
        Me.cbFormaPagto.Images.Add(CType(resources.GetObject("cbFormaPagto.Images"), System.Drawing.Image))
        Me.cbFormaPagto.ItemHeight = 15
        Me.cbFormaPagto.Location = New System.Drawing.Point(10, 106)
        Me.cbFormaPagto.MatchEntryTimeout = CType(2000, Long)
        Me.cbFormaPagto.MaxDropDownItems = CType(5, Short)
        Me.cbFormaPagto.MaxLength = 32767
        Me.cbFormaPagto.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbFormaPagto.Name = "cbFormaPagto"
        Me.cbFormaPagto.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbFormaPagto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbFormaPagto.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbFormaPagto.Size = New System.Drawing.Size(177, 18)
        Me.cbFormaPagto.TabIndex = 4
        Me.cbFormaPagto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbFormaPagto.PropBag = resources.GetString("cbFormaPagto.PropBag")
        '
        'pdPlacaTransp
        '
        Me.pdPlacaTransp.AcceptsReturn = True
        Me.pdPlacaTransp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdPlacaTransp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdPlacaTransp.Location = New System.Drawing.Point(10, 142)
        Me.pdPlacaTransp.MaxLength = 15
        Me.pdPlacaTransp.Name = "pdPlacaTransp"
        Me.pdPlacaTransp.Size = New System.Drawing.Size(62, 18)
        Me.pdPlacaTransp.TabIndex = 7
        Me.pdPlacaTransp.Tag = Nothing
        Me.pdPlacaTransp.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdPlacaTransp.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblTransportador
        '
        Me.LblTransportador.AutoSize = True
        Me.LblTransportador.ForeColor = System.Drawing.Color.Black
        Me.LblTransportador.Location = New System.Drawing.Point(13, 55)
        Me.LblTransportador.Name = "LblTransportador"
        Me.LblTransportador.Size = New System.Drawing.Size(79, 13)
        Me.LblTransportador.TabIndex = 269
        Me.LblTransportador.Text = "Transportadora"
        '
        'cbTransp
        '
        Me.cbTransp.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbTransp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbTransp.AutoSize = False
        Me.cbTransp.Caption = ""
        Me.cbTransp.CaptionHeight = 14
        Me.cbTransp.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbTransp.ColumnCaptionHeight = 14
        Me.cbTransp.ColumnFooterHeight = 14
        Me.cbTransp.ContentHeight = 12
        Me.cbTransp.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbTransp.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbTransp.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTransp.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbTransp.EditorHeight = 12
        Me.cbTransp.Images.Add(CType(resources.GetObject("cbTransp.Images"), System.Drawing.Image))
        Me.cbTransp.ItemHeight = 15
        Me.cbTransp.Location = New System.Drawing.Point(10, 70)
        Me.cbTransp.MatchEntryTimeout = CType(2000, Long)
        Me.cbTransp.MaxDropDownItems = CType(5, Short)
        Me.cbTransp.MaxLength = 32767
        Me.cbTransp.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbTransp.Name = "cbTransp"
        Me.cbTransp.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbTransp.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbTransp.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbTransp.Size = New System.Drawing.Size(354, 18)
        Me.cbTransp.TabIndex = 3
        Me.cbTransp.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbTransp.PropBag = resources.GetString("cbTransp.PropBag")
        '
        'LblRepresentante
        '
        Me.LblRepresentante.AutoSize = True
        Me.LblRepresentante.ForeColor = System.Drawing.Color.Red
        Me.LblRepresentante.Location = New System.Drawing.Point(11, 18)
        Me.LblRepresentante.Name = "LblRepresentante"
        Me.LblRepresentante.Size = New System.Drawing.Size(128, 13)
        Me.LblRepresentante.TabIndex = 266
        Me.LblRepresentante.Text = "Vendedor/Representante"
        '
        'cbRepres
        '
        Me.cbRepres.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbRepres.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbRepres.AutoSize = False
        Me.cbRepres.Caption = ""
        Me.cbRepres.CaptionHeight = 14
        Me.cbRepres.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbRepres.ColumnCaptionHeight = 14
        Me.cbRepres.ColumnFooterHeight = 14
        Me.cbRepres.ContentHeight = 12
        Me.cbRepres.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbRepres.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbRepres.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRepres.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbRepres.EditorHeight = 12
        Me.cbRepres.Images.Add(CType(resources.GetObject("cbRepres.Images"), System.Drawing.Image))
        Me.cbRepres.ItemHeight = 15
        Me.cbRepres.Location = New System.Drawing.Point(10, 35)
        Me.cbRepres.MatchEntryTimeout = CType(2000, Long)
        Me.cbRepres.MaxDropDownItems = CType(5, Short)
        Me.cbRepres.MaxLength = 32767
        Me.cbRepres.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbRepres.Name = "cbRepres"
        Me.cbRepres.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbRepres.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbRepres.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbRepres.Size = New System.Drawing.Size(182, 18)
        Me.cbRepres.TabIndex = 1
        Me.cbRepres.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbRepres.PropBag = resources.GetString("cbRepres.PropBag")
        '
        'cbFaturar
        '
        Me.cbFaturar.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbFaturar.AutoSize = False
        Me.cbFaturar.Caption = ""
        Me.cbFaturar.CaptionHeight = 14
        Me.cbFaturar.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbFaturar.ColumnCaptionHeight = 14
        Me.cbFaturar.ColumnFooterHeight = 14
        Me.cbFaturar.ContentHeight = 12
        Me.cbFaturar.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbFaturar.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbFaturar.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFaturar.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbFaturar.EditorHeight = 12
        Me.cbFaturar.Images.Add(CType(resources.GetObject("cbFaturar.Images"), System.Drawing.Image))
        Me.cbFaturar.ItemHeight = 15
        Me.cbFaturar.Location = New System.Drawing.Point(205, 142)
        Me.cbFaturar.MatchEntryTimeout = CType(2000, Long)
        Me.cbFaturar.MaxDropDownItems = CType(5, Short)
        Me.cbFaturar.MaxLength = 32767
        Me.cbFaturar.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbFaturar.Name = "cbFaturar"
        Me.cbFaturar.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbFaturar.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbFaturar.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbFaturar.Size = New System.Drawing.Size(72, 18)
        Me.cbFaturar.TabIndex = 9
        Me.cbFaturar.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbFaturar.PropBag = resources.GetString("cbFaturar.PropBag")
        '
        'LblFaturar
        '
        Me.LblFaturar.AutoSize = True
        Me.LblFaturar.Location = New System.Drawing.Point(227, 126)
        Me.LblFaturar.Name = "LblFaturar"
        Me.LblFaturar.Size = New System.Drawing.Size(27, 13)
        Me.LblFaturar.TabIndex = 264
        Me.LblFaturar.Text = "NFe"
        '
        'LblTabelaPreco
        '
        Me.LblTabelaPreco.AutoSize = True
        Me.LblTabelaPreco.ForeColor = System.Drawing.Color.Black
        Me.LblTabelaPreco.Location = New System.Drawing.Point(4, 172)
        Me.LblTabelaPreco.Name = "LblTabelaPreco"
        Me.LblTabelaPreco.Size = New System.Drawing.Size(85, 13)
        Me.LblTabelaPreco.TabIndex = 284
        Me.LblTabelaPreco.Text = "Tabela de preço"
        '
        'pdNumero
        '
        Me.pdNumero.AcceptsReturn = True
        Me.pdNumero.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdNumero.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdNumero.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pdNumero.Location = New System.Drawing.Point(55, 16)
        Me.pdNumero.MaxLength = 15
        Me.pdNumero.Name = "pdNumero"
        Me.pdNumero.Size = New System.Drawing.Size(119, 33)
        Me.pdNumero.TabIndex = 280
        Me.pdNumero.Tag = Nothing
        Me.pdNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.pdNumero.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdNumero.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'pdDescSituacao
        '
        Me.pdDescSituacao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pdDescSituacao.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pdDescSituacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdDescSituacao.Location = New System.Drawing.Point(815, 35)
        Me.pdDescSituacao.Name = "pdDescSituacao"
        Me.pdDescSituacao.Size = New System.Drawing.Size(124, 18)
        Me.pdDescSituacao.TabIndex = 278
        '
        'LblPedido
        '
        Me.LblPedido.AutoSize = True
        Me.LblPedido.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPedido.Location = New System.Drawing.Point(1, 25)
        Me.LblPedido.Name = "LblPedido"
        Me.LblPedido.Size = New System.Drawing.Size(48, 14)
        Me.LblPedido.TabIndex = 204
        Me.LblPedido.Text = "Pedido"
        '
        'pdEmissao
        '
        Me.pdEmissao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pdEmissao.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.pdEmissao.Location = New System.Drawing.Point(814, 12)
        Me.pdEmissao.Name = "pdEmissao"
        Me.pdEmissao.Size = New System.Drawing.Size(124, 20)
        Me.pdEmissao.TabIndex = 264
        '
        'gpTipoPedido
        '
        Me.gpTipoPedido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpTipoPedido.Controls.Add(Me.RBFidelidade)
        Me.gpTipoPedido.Controls.Add(Me.RBOrcamento)
        Me.gpTipoPedido.Controls.Add(Me.RBConsignado)
        Me.gpTipoPedido.Controls.Add(Me.RBBonificado)
        Me.gpTipoPedido.Controls.Add(Me.RBVenda)
        Me.gpTipoPedido.Location = New System.Drawing.Point(335, 8)
        Me.gpTipoPedido.Name = "gpTipoPedido"
        Me.gpTipoPedido.Size = New System.Drawing.Size(421, 42)
        Me.gpTipoPedido.TabIndex = 209
        Me.gpTipoPedido.TabStop = False
        Me.gpTipoPedido.Text = "Tipo de pedido"
        '
        'RBFidelidade
        '
        Me.RBFidelidade.AutoSize = True
        Me.RBFidelidade.Location = New System.Drawing.Point(306, 18)
        Me.RBFidelidade.Name = "RBFidelidade"
        Me.RBFidelidade.Size = New System.Drawing.Size(109, 17)
        Me.RBFidelidade.TabIndex = 4
        Me.RBFidelidade.TabStop = True
        Me.RBFidelidade.Text = "Pontos Fidelidade"
        Me.RBFidelidade.UseVisualStyleBackColor = True
        '
        'RBOrcamento
        '
        Me.RBOrcamento.AutoSize = True
        Me.RBOrcamento.Location = New System.Drawing.Point(229, 18)
        Me.RBOrcamento.Name = "RBOrcamento"
        Me.RBOrcamento.Size = New System.Drawing.Size(77, 17)
        Me.RBOrcamento.TabIndex = 3
        Me.RBOrcamento.TabStop = True
        Me.RBOrcamento.Text = "Orçamento"
        Me.RBOrcamento.UseVisualStyleBackColor = True
        '
        'RBConsignado
        '
        Me.RBConsignado.AutoSize = True
        Me.RBConsignado.Location = New System.Drawing.Point(144, 18)
        Me.RBConsignado.Name = "RBConsignado"
        Me.RBConsignado.Size = New System.Drawing.Size(81, 17)
        Me.RBConsignado.TabIndex = 2
        Me.RBConsignado.TabStop = True
        Me.RBConsignado.Text = "Consignado"
        Me.RBConsignado.UseVisualStyleBackColor = True
        '
        'RBBonificado
        '
        Me.RBBonificado.AutoSize = True
        Me.RBBonificado.Location = New System.Drawing.Point(67, 18)
        Me.RBBonificado.Name = "RBBonificado"
        Me.RBBonificado.Size = New System.Drawing.Size(75, 17)
        Me.RBBonificado.TabIndex = 1
        Me.RBBonificado.TabStop = True
        Me.RBBonificado.Text = "Bonificado"
        Me.RBBonificado.UseVisualStyleBackColor = True
        '
        'RBVenda
        '
        Me.RBVenda.AutoSize = True
        Me.RBVenda.Location = New System.Drawing.Point(10, 18)
        Me.RBVenda.Name = "RBVenda"
        Me.RBVenda.Size = New System.Drawing.Size(56, 17)
        Me.RBVenda.TabIndex = 0
        Me.RBVenda.TabStop = True
        Me.RBVenda.Text = "Venda"
        Me.RBVenda.UseVisualStyleBackColor = True
        '
        'btConsultaPedido
        '
        Me.btConsultaPedido.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btConsultaPedido.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btConsultaPedido.Image = Global.Belvebex.My.Resources.Resources.zoom
        Me.btConsultaPedido.Location = New System.Drawing.Point(177, 16)
        Me.btConsultaPedido.Name = "btConsultaPedido"
        Me.btConsultaPedido.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btConsultaPedido.Size = New System.Drawing.Size(84, 34)
        Me.btConsultaPedido.TabIndex = 281
        Me.btConsultaPedido.Text = "Consultar"
        Me.btConsultaPedido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btConsultaPedido.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btConsultaPedido.UseVisualStyleBackColor = True
        AddHandler Me.btConsultaPedido.Click, AddressOf Me.button3_Click
        '
        'btImprimir
        '
        Me.btImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btImprimir.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btImprimir.Image = Global.Belvebex.My.Resources.Resources.printer
        Me.btImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btImprimir.Location = New System.Drawing.Point(548, 3)
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btImprimir.Size = New System.Drawing.Size(104, 28)
        Me.btImprimir.TabIndex = 252
        Me.btImprimir.Text = "Imprimir"
        Me.btImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btImprimir.UseVisualStyleBackColor = True
        AddHandler Me.btImprimir.Click, AddressOf Me.btImprimir_Click
        '
        'btCancelar
        '
        Me.btCancelar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btCancelar.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCancelar.Image = Global.Belvebex.My.Resources.Resources.gem_remove
        Me.btCancelar.Location = New System.Drawing.Point(330, 3)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btCancelar.Size = New System.Drawing.Size(104, 28)
        Me.btCancelar.TabIndex = 251
        Me.btCancelar.Text = "Cancelar"
        Me.btCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btCancelar.UseVisualStyleBackColor = True
        AddHandler Me.btCancelar.Click, AddressOf Me.btCancelar_Click
        '
        'btNovoPedido
        '
        Me.btNovoPedido.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btNovoPedido.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNovoPedido.Image = Global.Belvebex.My.Resources.Resources.add
        Me.btNovoPedido.Location = New System.Drawing.Point(3, 3)
        Me.btNovoPedido.Name = "btNovoPedido"
        Me.btNovoPedido.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btNovoPedido.Size = New System.Drawing.Size(104, 28)
        Me.btNovoPedido.TabIndex = 250
        Me.btNovoPedido.Text = "Novo Pedido"
        Me.btNovoPedido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btNovoPedido.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btNovoPedido.UseVisualStyleBackColor = True
        AddHandler Me.btNovoPedido.Click, AddressOf Me.btNovoPedido_Click
        '
        'btGravar
        '
        Me.btGravar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btGravar.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btGravar.Image = Global.Belvebex.My.Resources.Resources.gem_okay
        Me.btGravar.Location = New System.Drawing.Point(112, 3)
        Me.btGravar.Name = "btGravar"
        Me.btGravar.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btGravar.Size = New System.Drawing.Size(104, 28)
        Me.btGravar.TabIndex = 248
        Me.btGravar.Text = "Gravar"
        Me.btGravar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btGravar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btGravar.UseVisualStyleBackColor = True
        AddHandler Me.btGravar.Click, AddressOf Me.btGravar_Click
        '
        'c1PainelAplicacao
        '
        Me.c1PainelAplicacao.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelAplicacao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelAplicacao.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelAplicacao.Name = "c1PainelAplicacao"
        Me.c1PainelAplicacao.Size = New System.Drawing.Size(944, 37)
        Me.c1PainelAplicacao.TabIndex = 249
        Me.c1PainelAplicacao.VisualStyle = C1.Win.C1InputPanel.VisualStyle.System
        '
        'FormPedidoLoja
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 613)
        Me.Controls.Add(Me.painelPedido)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FormPedidoLoja"
        Me.Text = "Cadastro de pedido"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.FormPedidoLoja_Load
        AddHandler Me.SizeChanged, AddressOf Me.FormPedidoLoja_SizeChanged
        AddHandler Me.Shown, AddressOf Me.FormPedidoLoja_Shown
        AddHandler Me.KeyDown, AddressOf Me.FormPedidoLoja_KeyDown
        AddHandler Me.MaximumSizeChanged, AddressOf Me.FormPedidoLoja_MaximumSizeChanged
        Me.painelPedido.ResumeLayout(False)
        Me.painelItens.ResumeLayout(False)
        Me.gpItens.ResumeLayout(False)
        Me.panel1.ResumeLayout(False)
        Me.panel1.PerformLayout()
        CType(Me.pdDesconto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdPercDesconto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelOBS.ResumeLayout(False)
        Me.painelOBS.PerformLayout()
        CType(Me.pdOBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelCabecalho.ResumeLayout(False)
        Me.painelCabecalho.PerformLayout()
        Me.gpProdutos.ResumeLayout(False)
        Me.gpProdutos.PerformLayout()
        CType(Me.pdDescProduto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdDescontoItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdPercIPI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdPercICMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdPrecoUnitario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdQtde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdProduto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpCliente.ResumeLayout(False)
        Me.gpCliente.PerformLayout()
        CType(Me.pdDDDFone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdFone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdEndereco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdInscEstadual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdNumeroEndereco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdBairro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbCidade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdCEP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdNomeCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdCPFCNPJ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpFatura.ResumeLayout(False)
        Me.gpFatura.PerformLayout()
        CType(Me.cbTabelaPreco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbVendedorExterno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFrete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdParcelas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFormaPagto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdPlacaTransp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbTransp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbRepres, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFaturar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdNumero, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpTipoPedido.ResumeLayout(False)
        Me.gpTipoPedido.PerformLayout()
        CType(Me.c1PainelAplicacao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
