Partial Class FormRelatPedidoArvore
    Inherits System.Windows.Forms.Form

#Region "Código gerado pelo Windows Form Designer"

    '''<summary> 
    '''Método necessário para suporte ao Designer - não modifique  
    '''o conteúdo deste método com o editor de código. 
    '''</summary> 
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRelatPedidoArvore))
        Me.painelParametros = New System.Windows.Forms.Panel
        Me.LblGrupoEmpresa = New System.Windows.Forms.Label
        Me.LblUFCliente = New System.Windows.Forms.Label
        Me.cbGrupoEmpresas = New System.Windows.Forms.ComboBox
        Me.cbUFCliente = New System.Windows.Forms.ComboBox
        Me.LblCliente = New System.Windows.Forms.Label
        Me.cbCliente = New System.Windows.Forms.ComboBox
        Me.LblCidade = New System.Windows.Forms.Label
        Me.cbCidade = New System.Windows.Forms.ComboBox
        Me.LblFiltroSituacao = New System.Windows.Forms.Label
        Me.cbSituacao = New System.Windows.Forms.ComboBox
        Me.LblTipoPedido = New System.Windows.Forms.Label
        Me.cbTipoPedido = New System.Windows.Forms.ComboBox
        Me.cbRepres = New System.Windows.Forms.ComboBox
        Me.LblFornecedor = New System.Windows.Forms.Label
        Me.bt_retirarCores = New System.Windows.Forms.Button
        Me.label1 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.cbFilial = New System.Windows.Forms.ComboBox
        Me.data_final = New System.Windows.Forms.DateTimePicker
        Me.data_inicial = New System.Windows.Forms.DateTimePicker
        Me.bt_expandir = New System.Windows.Forms.Button
        Me.bt_contrair = New System.Windows.Forms.Button
        Me.BtImprimir_1 = New System.Windows.Forms.Button
        Me.BtExportarExcel_1 = New System.Windows.Forms.Button
        Me.BtGerarConsulta_1 = New System.Windows.Forms.Button
        Me.painelGrade = New System.Windows.Forms.Panel
        Me.DialogoBox = New System.Windows.Forms.SaveFileDialog
        Me.colorDialog1 = New System.Windows.Forms.ColorDialog
        Me.c1DockingTab1 = New C1.Win.C1Command.C1DockingTab
        Me.GuiaPedidos = New C1.Win.C1Command.C1DockingTabPage
        Me.GuiaProdutos = New C1.Win.C1Command.C1DockingTabPage
        Me.painelGradeProdutos = New C1.Win.C1InputPanel.C1InputPanel
        Me.GuiaCurvaProdutos = New C1.Win.C1Command.C1DockingTabPage
        Me.painelGradeCurvaProdutos = New C1.Win.C1InputPanel.C1InputPanel
        Me.GuiaCurvaABCCliente = New C1.Win.C1Command.C1DockingTabPage
        Me.painelGradeCurvaClientes = New C1.Win.C1InputPanel.C1InputPanel
        Me.GuiaAnaliseFamilia = New C1.Win.C1Command.C1DockingTabPage
        Me.painelGradeFamilia = New C1.Win.C1InputPanel.C1InputPanel
        Me.GuiaPedidosEmissao = New C1.Win.C1Command.C1DockingTabPage
        Me.painelGradeEmissao = New System.Windows.Forms.Panel
        Me.GuiaPedidosCliente = New C1.Win.C1Command.C1DockingTabPage
        Me.painelGradeCliente = New System.Windows.Forms.Panel
        Me.GuiaPedidosSituacao = New C1.Win.C1Command.C1DockingTabPage
        Me.painelGradeSituacao = New System.Windows.Forms.Panel
        Me.GuiaPedidosCidade = New C1.Win.C1Command.C1DockingTabPage
        Me.painelGradeCidade = New System.Windows.Forms.Panel
        Me.GuiaPedidosEstado = New C1.Win.C1Command.C1DockingTabPage
        Me.painelGradeEstado = New System.Windows.Forms.Panel
        Me.DicaRelatorio = New System.Windows.Forms.ToolTip(Me.components)
        Me.cbConveniada = New System.Windows.Forms.ComboBox
        Me.label4 = New System.Windows.Forms.Label
        Me.painelParametros.SuspendLayout()
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1DockingTab1.SuspendLayout()
        Me.GuiaPedidos.SuspendLayout()
        Me.GuiaProdutos.SuspendLayout()
        CType(Me.painelGradeProdutos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaCurvaProdutos.SuspendLayout()
        CType(Me.painelGradeCurvaProdutos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaCurvaABCCliente.SuspendLayout()
        CType(Me.painelGradeCurvaClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaAnaliseFamilia.SuspendLayout()
        CType(Me.painelGradeFamilia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaPedidosEmissao.SuspendLayout()
        Me.GuiaPedidosCliente.SuspendLayout()
        Me.GuiaPedidosSituacao.SuspendLayout()
        Me.GuiaPedidosCidade.SuspendLayout()
        Me.GuiaPedidosEstado.SuspendLayout()
        Me.SuspendLayout()
        '
        'painelParametros
        '
        Me.painelParametros.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.painelParametros.BackColor = System.Drawing.Color.White
        Me.painelParametros.Controls.Add(Me.label4)
        Me.painelParametros.Controls.Add(Me.cbConveniada)
        Me.painelParametros.Controls.Add(Me.LblGrupoEmpresa)
        Me.painelParametros.Controls.Add(Me.LblUFCliente)
        Me.painelParametros.Controls.Add(Me.cbGrupoEmpresas)
        Me.painelParametros.Controls.Add(Me.cbUFCliente)
        Me.painelParametros.Controls.Add(Me.LblCliente)
        Me.painelParametros.Controls.Add(Me.cbCliente)
        Me.painelParametros.Controls.Add(Me.LblCidade)
        Me.painelParametros.Controls.Add(Me.cbCidade)
        Me.painelParametros.Controls.Add(Me.LblFiltroSituacao)
        Me.painelParametros.Controls.Add(Me.cbSituacao)
        Me.painelParametros.Controls.Add(Me.LblTipoPedido)
        Me.painelParametros.Controls.Add(Me.cbTipoPedido)
        Me.painelParametros.Controls.Add(Me.cbRepres)
        Me.painelParametros.Controls.Add(Me.LblFornecedor)
        Me.painelParametros.Controls.Add(Me.bt_retirarCores)
        Me.painelParametros.Controls.Add(Me.label1)
        Me.painelParametros.Controls.Add(Me.label2)
        Me.painelParametros.Controls.Add(Me.label3)
        Me.painelParametros.Controls.Add(Me.cbFilial)
        Me.painelParametros.Controls.Add(Me.data_final)
        Me.painelParametros.Controls.Add(Me.data_inicial)
        Me.painelParametros.Controls.Add(Me.bt_expandir)
        Me.painelParametros.Controls.Add(Me.bt_contrair)
        Me.painelParametros.Controls.Add(Me.BtImprimir_1)
        Me.painelParametros.Controls.Add(Me.BtExportarExcel_1)
        Me.painelParametros.Controls.Add(Me.BtGerarConsulta_1)
        Me.painelParametros.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelParametros.Location = New System.Drawing.Point(0, 0)
        Me.painelParametros.Name = "painelParametros"
        Me.painelParametros.Size = New System.Drawing.Size(1499, 102)
        Me.painelParametros.TabIndex = 21
        '
        'LblGrupoEmpresa
        '
        Me.LblGrupoEmpresa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblGrupoEmpresa.AutoSize = True
        Me.LblGrupoEmpresa.BackColor = System.Drawing.Color.White
        Me.LblGrupoEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrupoEmpresa.Location = New System.Drawing.Point(1118, 9)
        Me.LblGrupoEmpresa.Name = "LblGrupoEmpresa"
        Me.LblGrupoEmpresa.Size = New System.Drawing.Size(116, 13)
        Me.LblGrupoEmpresa.TabIndex = 52
        Me.LblGrupoEmpresa.Text = "Grupo de empresas"
        '
        'LblUFCliente
        '
        Me.LblUFCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblUFCliente.AutoSize = True
        Me.LblUFCliente.BackColor = System.Drawing.Color.White
        Me.LblUFCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUFCliente.Location = New System.Drawing.Point(49, 79)
        Me.LblUFCliente.Name = "LblUFCliente"
        Me.LblUFCliente.Size = New System.Drawing.Size(66, 13)
        Me.LblUFCliente.TabIndex = 46
        Me.LblUFCliente.Text = "UF Cliente"
        '
        'cbGrupoEmpresas
        '
        Me.cbGrupoEmpresas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbGrupoEmpresas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGrupoEmpresas.FormattingEnabled = True
        Me.cbGrupoEmpresas.Location = New System.Drawing.Point(1240, 5)
        Me.cbGrupoEmpresas.Name = "cbGrupoEmpresas"
        Me.cbGrupoEmpresas.Size = New System.Drawing.Size(253, 21)
        Me.cbGrupoEmpresas.TabIndex = 51
        '
        'cbUFCliente
        '
        Me.cbUFCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUFCliente.FormattingEnabled = True
        Me.cbUFCliente.Location = New System.Drawing.Point(119, 75)
        Me.cbUFCliente.Name = "cbUFCliente"
        Me.cbUFCliente.Size = New System.Drawing.Size(450, 21)
        Me.cbUFCliente.TabIndex = 45
        Me.DicaRelatorio.SetToolTip(Me.cbUFCliente, "Filtro da UF (Estado) do cliente")
        '
        'LblCliente
        '
        Me.LblCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCliente.AutoSize = True
        Me.LblCliente.BackColor = System.Drawing.Color.White
        Me.LblCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCliente.Location = New System.Drawing.Point(573, 31)
        Me.LblCliente.Name = "LblCliente"
        Me.LblCliente.Size = New System.Drawing.Size(46, 13)
        Me.LblCliente.TabIndex = 44
        Me.LblCliente.Text = "Cliente"
        '
        'cbCliente
        '
        Me.cbCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCliente.FormattingEnabled = True
        Me.cbCliente.Location = New System.Drawing.Point(625, 28)
        Me.cbCliente.Name = "cbCliente"
        Me.cbCliente.Size = New System.Drawing.Size(868, 21)
        Me.cbCliente.TabIndex = 43
        '
        'LblCidade
        '
        Me.LblCidade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCidade.AutoSize = True
        Me.LblCidade.BackColor = System.Drawing.Color.White
        Me.LblCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCidade.Location = New System.Drawing.Point(308, 56)
        Me.LblCidade.Name = "LblCidade"
        Me.LblCidade.Size = New System.Drawing.Size(46, 13)
        Me.LblCidade.TabIndex = 42
        Me.LblCidade.Text = "Cidade"
        '
        'cbCidade
        '
        Me.cbCidade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCidade.FormattingEnabled = True
        Me.cbCidade.Location = New System.Drawing.Point(357, 52)
        Me.cbCidade.Name = "cbCidade"
        Me.cbCidade.Size = New System.Drawing.Size(754, 21)
        Me.cbCidade.TabIndex = 41
        Me.DicaRelatorio.SetToolTip(Me.cbCidade, "Filtro da cidade do cliente")
        '
        'LblFiltroSituacao
        '
        Me.LblFiltroSituacao.AutoSize = True
        Me.LblFiltroSituacao.BackColor = System.Drawing.Color.White
        Me.LblFiltroSituacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFiltroSituacao.Location = New System.Drawing.Point(17, 55)
        Me.LblFiltroSituacao.Name = "LblFiltroSituacao"
        Me.LblFiltroSituacao.Size = New System.Drawing.Size(99, 13)
        Me.LblFiltroSituacao.TabIndex = 40
        Me.LblFiltroSituacao.Text = "Situação pedido"
        '
        'cbSituacao
        '
        Me.cbSituacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSituacao.FormattingEnabled = True
        Me.cbSituacao.Location = New System.Drawing.Point(119, 52)
        Me.cbSituacao.Name = "cbSituacao"
        Me.cbSituacao.Size = New System.Drawing.Size(185, 21)
        Me.cbSituacao.TabIndex = 39
        '
        'LblTipoPedido
        '
        Me.LblTipoPedido.AutoSize = True
        Me.LblTipoPedido.BackColor = System.Drawing.Color.White
        Me.LblTipoPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTipoPedido.Location = New System.Drawing.Point(41, 9)
        Me.LblTipoPedido.Name = "LblTipoPedido"
        Me.LblTipoPedido.Size = New System.Drawing.Size(74, 13)
        Me.LblTipoPedido.TabIndex = 38
        Me.LblTipoPedido.Text = "Tipo pedido"
        '
        'cbTipoPedido
        '
        Me.cbTipoPedido.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoPedido.FormattingEnabled = True
        Me.cbTipoPedido.Location = New System.Drawing.Point(119, 5)
        Me.cbTipoPedido.Name = "cbTipoPedido"
        Me.cbTipoPedido.Size = New System.Drawing.Size(196, 21)
        Me.cbTipoPedido.TabIndex = 37
        '
        'cbRepres
        '
        Me.cbRepres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRepres.FormattingEnabled = True
        Me.cbRepres.Location = New System.Drawing.Point(119, 28)
        Me.cbRepres.Name = "cbRepres"
        Me.cbRepres.Size = New System.Drawing.Size(450, 21)
        Me.cbRepres.TabIndex = 36
        '
        'LblFornecedor
        '
        Me.LblFornecedor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblFornecedor.AutoSize = True
        Me.LblFornecedor.BackColor = System.Drawing.Color.White
        Me.LblFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFornecedor.Location = New System.Drawing.Point(25, 31)
        Me.LblFornecedor.Name = "LblFornecedor"
        Me.LblFornecedor.Size = New System.Drawing.Size(90, 13)
        Me.LblFornecedor.TabIndex = 35
        Me.LblFornecedor.Text = "Representante"
        '
        'bt_retirarCores
        '
        Me.bt_retirarCores.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_retirarCores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_retirarCores.Location = New System.Drawing.Point(1352, 69)
        Me.bt_retirarCores.Name = "bt_retirarCores"
        Me.bt_retirarCores.Size = New System.Drawing.Size(53, 29)
        Me.bt_retirarCores.TabIndex = 33
        Me.bt_retirarCores.Text = "Cores"
        Me.bt_retirarCores.UseVisualStyleBackColor = True
        AddHandler Me.bt_retirarCores.Click, New System.EventHandler(AddressOf bt_retirarCores_Click)
        '
        'label1
        '
        Me.label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.White
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(319, 9)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(33, 13)
        Me.label1.TabIndex = 30
        Me.label1.Text = "Filial"
        '
        'label2
        '
        Me.label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label2.AutoSize = True
        Me.label2.BackColor = System.Drawing.Color.White
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(1369, 51)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(14, 13)
        Me.label2.TabIndex = 29
        Me.label2.Text = "à"
        '
        'label3
        '
        Me.label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label3.AutoSize = True
        Me.label3.BackColor = System.Drawing.Color.White
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.Location = New System.Drawing.Point(1133, 52)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(119, 13)
        Me.label3.TabIndex = 28
        Me.label3.Text = "Período de emissão"
        '
        'cbFilial
        '
        Me.cbFilial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.FormattingEnabled = True
        Me.cbFilial.Location = New System.Drawing.Point(357, 5)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(754, 21)
        Me.cbFilial.TabIndex = 25
        '
        'data_final
        '
        Me.data_final.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.data_final.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.data_final.Location = New System.Drawing.Point(1390, 49)
        Me.data_final.Name = "data_final"
        Me.data_final.Size = New System.Drawing.Size(104, 20)
        Me.data_final.TabIndex = 27
        '
        'data_inicial
        '
        Me.data_inicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.data_inicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.data_inicial.Location = New System.Drawing.Point(1258, 49)
        Me.data_inicial.Name = "data_inicial"
        Me.data_inicial.Size = New System.Drawing.Size(104, 20)
        Me.data_inicial.TabIndex = 26
        '
        'bt_expandir
        '
        Me.bt_expandir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_expandir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_expandir.Location = New System.Drawing.Point(1286, 69)
        Me.bt_expandir.Name = "bt_expandir"
        Me.bt_expandir.Size = New System.Drawing.Size(64, 29)
        Me.bt_expandir.TabIndex = 24
        Me.bt_expandir.Text = "Expandir"
        Me.bt_expandir.UseVisualStyleBackColor = True
        AddHandler Me.bt_expandir.Click, New System.EventHandler(AddressOf bt_expandir_Click)
        '
        'bt_contrair
        '
        Me.bt_contrair.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_contrair.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_contrair.Location = New System.Drawing.Point(1220, 69)
        Me.bt_contrair.Name = "bt_contrair"
        Me.bt_contrair.Size = New System.Drawing.Size(64, 29)
        Me.bt_contrair.TabIndex = 23
        Me.bt_contrair.Text = "Contrair"
        Me.bt_contrair.UseVisualStyleBackColor = True
        AddHandler Me.bt_contrair.Click, New System.EventHandler(AddressOf bt_contrair_Click)
        '
        'BtImprimir_1
        '
        Me.BtImprimir_1.AllowDrop = True
        Me.BtImprimir_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtImprimir_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtImprimir_1.Image = CType(resources.GetObject("BtImprimir_1.Image"), System.Drawing.Image)
        Me.BtImprimir_1.Location = New System.Drawing.Point(1451, 69)
        Me.BtImprimir_1.Name = "BtImprimir_1"
        Me.BtImprimir_1.Size = New System.Drawing.Size(44, 29)
        Me.BtImprimir_1.TabIndex = 22
        Me.BtImprimir_1.UseVisualStyleBackColor = True
        AddHandler Me.BtImprimir_1.Click, New System.EventHandler(AddressOf BtImprimir_1_Click)
        '
        'BtExportarExcel_1
        '
        Me.BtExportarExcel_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtExportarExcel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtExportarExcel_1.Image = CType(resources.GetObject("BtExportarExcel_1.Image"), System.Drawing.Image)
        Me.BtExportarExcel_1.Location = New System.Drawing.Point(1406, 69)
        Me.BtExportarExcel_1.Name = "BtExportarExcel_1"
        Me.BtExportarExcel_1.Size = New System.Drawing.Size(44, 29)
        Me.BtExportarExcel_1.TabIndex = 17
        Me.DicaRelatorio.SetToolTip(Me.BtExportarExcel_1, "Exportar a planilha selecionada para o excel")
        Me.BtExportarExcel_1.UseVisualStyleBackColor = True
        AddHandler Me.BtExportarExcel_1.Click, New System.EventHandler(AddressOf BtExportarExcel_1_Click)
        '
        'BtGerarConsulta_1
        '
        Me.BtGerarConsulta_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtGerarConsulta_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtGerarConsulta_1.Location = New System.Drawing.Point(1117, 69)
        Me.BtGerarConsulta_1.Name = "BtGerarConsulta_1"
        Me.BtGerarConsulta_1.Size = New System.Drawing.Size(100, 29)
        Me.BtGerarConsulta_1.TabIndex = 16
        Me.BtGerarConsulta_1.Text = "Gerar Consulta"
        Me.BtGerarConsulta_1.UseVisualStyleBackColor = True
        AddHandler Me.BtGerarConsulta_1.Click, New System.EventHandler(AddressOf BtGerarConsulta_1_Click)
        '
        'painelGrade
        '
        Me.painelGrade.BackColor = System.Drawing.Color.White
        Me.painelGrade.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGrade.Location = New System.Drawing.Point(0, 0)
        Me.painelGrade.Name = "painelGrade"
        Me.painelGrade.Size = New System.Drawing.Size(1497, 422)
        Me.painelGrade.TabIndex = 22
        '
        'c1DockingTab1
        '
        Me.c1DockingTab1.Controls.Add(Me.GuiaPedidos)
        Me.c1DockingTab1.Controls.Add(Me.GuiaProdutos)
        Me.c1DockingTab1.Controls.Add(Me.GuiaCurvaProdutos)
        Me.c1DockingTab1.Controls.Add(Me.GuiaCurvaABCCliente)
        Me.c1DockingTab1.Controls.Add(Me.GuiaAnaliseFamilia)
        Me.c1DockingTab1.Controls.Add(Me.GuiaPedidosEmissao)
        Me.c1DockingTab1.Controls.Add(Me.GuiaPedidosCliente)
        Me.c1DockingTab1.Controls.Add(Me.GuiaPedidosSituacao)
        Me.c1DockingTab1.Controls.Add(Me.GuiaPedidosCidade)
        Me.c1DockingTab1.Controls.Add(Me.GuiaPedidosEstado)
        Me.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1DockingTab1.Indent = 0
        Me.c1DockingTab1.Location = New System.Drawing.Point(0, 102)
        Me.c1DockingTab1.MultiLine = True
        Me.c1DockingTab1.Name = "c1DockingTab1"
        Me.c1DockingTab1.Size = New System.Drawing.Size(1499, 447)
        Me.c1DockingTab1.TabIndex = 23
        Me.c1DockingTab1.TabsSpacing = 5
        Me.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'GuiaPedidos
        '
        Me.GuiaPedidos.Controls.Add(Me.painelGrade)
        Me.GuiaPedidos.Location = New System.Drawing.Point(1, 24)
        Me.GuiaPedidos.Name = "GuiaPedidos"
        Me.GuiaPedidos.Size = New System.Drawing.Size(1497, 422)
        Me.GuiaPedidos.TabIndex = 22
        Me.GuiaPedidos.Text = "Análise dos pedidos"
        '
        'GuiaProdutos
        '
        Me.GuiaProdutos.Controls.Add(Me.painelGradeProdutos)
        Me.GuiaProdutos.Location = New System.Drawing.Point(1, 24)
        Me.GuiaProdutos.Name = "GuiaProdutos"
        Me.GuiaProdutos.Size = New System.Drawing.Size(1497, 422)
        Me.GuiaProdutos.TabIndex = 23
        Me.GuiaProdutos.Text = "Análise dos produtos"
        '
        'painelGradeProdutos
        '
        Me.painelGradeProdutos.BackColor = System.Drawing.Color.White
        Me.painelGradeProdutos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGradeProdutos.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelGradeProdutos.Location = New System.Drawing.Point(0, 0)
        Me.painelGradeProdutos.Name = "painelGradeProdutos"
        Me.painelGradeProdutos.Size = New System.Drawing.Size(1497, 422)
        Me.painelGradeProdutos.TabIndex = 28
        '
        'GuiaCurvaProdutos
        '
        Me.GuiaCurvaProdutos.Controls.Add(Me.painelGradeCurvaProdutos)
        Me.GuiaCurvaProdutos.Location = New System.Drawing.Point(1, 24)
        Me.GuiaCurvaProdutos.Name = "GuiaCurvaProdutos"
        Me.GuiaCurvaProdutos.Size = New System.Drawing.Size(1497, 422)
        Me.GuiaCurvaProdutos.TabIndex = 24
        Me.GuiaCurvaProdutos.Text = "Curva ABC Produtos"
        '
        'painelGradeCurvaProdutos
        '
        Me.painelGradeCurvaProdutos.BackColor = System.Drawing.Color.White
        Me.painelGradeCurvaProdutos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGradeCurvaProdutos.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelGradeCurvaProdutos.Location = New System.Drawing.Point(0, 0)
        Me.painelGradeCurvaProdutos.Name = "painelGradeCurvaProdutos"
        Me.painelGradeCurvaProdutos.Size = New System.Drawing.Size(1497, 422)
        Me.painelGradeCurvaProdutos.TabIndex = 29
        '
        'GuiaCurvaABCCliente
        '
        Me.GuiaCurvaABCCliente.Controls.Add(Me.painelGradeCurvaClientes)
        Me.GuiaCurvaABCCliente.Location = New System.Drawing.Point(1, 24)
        Me.GuiaCurvaABCCliente.Name = "GuiaCurvaABCCliente"
        Me.GuiaCurvaABCCliente.Size = New System.Drawing.Size(1497, 422)
        Me.GuiaCurvaABCCliente.TabIndex = 31
        Me.GuiaCurvaABCCliente.Text = "Curva ABC Clientes"
        '
        'painelGradeCurvaClientes
        '
        Me.painelGradeCurvaClientes.BackColor = System.Drawing.Color.White
        Me.painelGradeCurvaClientes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGradeCurvaClientes.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelGradeCurvaClientes.Location = New System.Drawing.Point(0, 0)
        Me.painelGradeCurvaClientes.Name = "painelGradeCurvaClientes"
        Me.painelGradeCurvaClientes.Size = New System.Drawing.Size(1497, 422)
        Me.painelGradeCurvaClientes.TabIndex = 30
        '
        'GuiaAnaliseFamilia
        '
        Me.GuiaAnaliseFamilia.Controls.Add(Me.painelGradeFamilia)
        Me.GuiaAnaliseFamilia.Location = New System.Drawing.Point(1, 24)
        Me.GuiaAnaliseFamilia.Name = "GuiaAnaliseFamilia"
        Me.GuiaAnaliseFamilia.Size = New System.Drawing.Size(1497, 422)
        Me.GuiaAnaliseFamilia.TabIndex = 25
        Me.GuiaAnaliseFamilia.Text = "Análise da Família de produtos"
        '
        'painelGradeFamilia
        '
        Me.painelGradeFamilia.BackColor = System.Drawing.Color.White
        Me.painelGradeFamilia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGradeFamilia.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelGradeFamilia.Location = New System.Drawing.Point(0, 0)
        Me.painelGradeFamilia.Name = "painelGradeFamilia"
        Me.painelGradeFamilia.Size = New System.Drawing.Size(1497, 422)
        Me.painelGradeFamilia.TabIndex = 30
        '
        'GuiaPedidosEmissao
        '
        Me.GuiaPedidosEmissao.Controls.Add(Me.painelGradeEmissao)
        Me.GuiaPedidosEmissao.Location = New System.Drawing.Point(1, 24)
        Me.GuiaPedidosEmissao.Name = "GuiaPedidosEmissao"
        Me.GuiaPedidosEmissao.Size = New System.Drawing.Size(1497, 422)
        Me.GuiaPedidosEmissao.TabIndex = 26
        Me.GuiaPedidosEmissao.Text = "Por emissão"
        '
        'painelGradeEmissao
        '
        Me.painelGradeEmissao.BackColor = System.Drawing.Color.White
        Me.painelGradeEmissao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGradeEmissao.Location = New System.Drawing.Point(0, 0)
        Me.painelGradeEmissao.Name = "painelGradeEmissao"
        Me.painelGradeEmissao.Size = New System.Drawing.Size(1497, 422)
        Me.painelGradeEmissao.TabIndex = 23
        '
        'GuiaPedidosCliente
        '
        Me.GuiaPedidosCliente.Controls.Add(Me.painelGradeCliente)
        Me.GuiaPedidosCliente.Location = New System.Drawing.Point(1, 24)
        Me.GuiaPedidosCliente.Name = "GuiaPedidosCliente"
        Me.GuiaPedidosCliente.Size = New System.Drawing.Size(1497, 422)
        Me.GuiaPedidosCliente.TabIndex = 27
        Me.GuiaPedidosCliente.Text = "Por cliente"
        '
        'painelGradeCliente
        '
        Me.painelGradeCliente.BackColor = System.Drawing.Color.White
        Me.painelGradeCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGradeCliente.Location = New System.Drawing.Point(0, 0)
        Me.painelGradeCliente.Name = "painelGradeCliente"
        Me.painelGradeCliente.Size = New System.Drawing.Size(1497, 422)
        Me.painelGradeCliente.TabIndex = 24
        '
        'GuiaPedidosSituacao
        '
        Me.GuiaPedidosSituacao.Controls.Add(Me.painelGradeSituacao)
        Me.GuiaPedidosSituacao.Location = New System.Drawing.Point(1, 24)
        Me.GuiaPedidosSituacao.Name = "GuiaPedidosSituacao"
        Me.GuiaPedidosSituacao.Size = New System.Drawing.Size(1497, 422)
        Me.GuiaPedidosSituacao.TabIndex = 30
        Me.GuiaPedidosSituacao.Text = "Por Situação"
        '
        'painelGradeSituacao
        '
        Me.painelGradeSituacao.BackColor = System.Drawing.Color.White
        Me.painelGradeSituacao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGradeSituacao.Location = New System.Drawing.Point(0, 0)
        Me.painelGradeSituacao.Name = "painelGradeSituacao"
        Me.painelGradeSituacao.Size = New System.Drawing.Size(1497, 422)
        Me.painelGradeSituacao.TabIndex = 25
        '
        'GuiaPedidosCidade
        '
        Me.GuiaPedidosCidade.Controls.Add(Me.painelGradeCidade)
        Me.GuiaPedidosCidade.Location = New System.Drawing.Point(1, 24)
        Me.GuiaPedidosCidade.Name = "GuiaPedidosCidade"
        Me.GuiaPedidosCidade.Size = New System.Drawing.Size(1497, 422)
        Me.GuiaPedidosCidade.TabIndex = 28
        Me.GuiaPedidosCidade.Text = "Por cidade"
        '
        'painelGradeCidade
        '
        Me.painelGradeCidade.BackColor = System.Drawing.Color.White
        Me.painelGradeCidade.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGradeCidade.Location = New System.Drawing.Point(0, 0)
        Me.painelGradeCidade.Name = "painelGradeCidade"
        Me.painelGradeCidade.Size = New System.Drawing.Size(1497, 422)
        Me.painelGradeCidade.TabIndex = 24
        '
        'GuiaPedidosEstado
        '
        Me.GuiaPedidosEstado.Controls.Add(Me.painelGradeEstado)
        Me.GuiaPedidosEstado.Location = New System.Drawing.Point(1, 24)
        Me.GuiaPedidosEstado.Name = "GuiaPedidosEstado"
        Me.GuiaPedidosEstado.Size = New System.Drawing.Size(1497, 422)
        Me.GuiaPedidosEstado.TabIndex = 29
        Me.GuiaPedidosEstado.Text = "Por UF (Estado)"
        '
        'painelGradeEstado
        '
        Me.painelGradeEstado.BackColor = System.Drawing.Color.White
        Me.painelGradeEstado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGradeEstado.Location = New System.Drawing.Point(0, 0)
        Me.painelGradeEstado.Name = "painelGradeEstado"
        Me.painelGradeEstado.Size = New System.Drawing.Size(1497, 422)
        Me.painelGradeEstado.TabIndex = 24
        '
        'DicaRelatorio
        '
        Me.DicaRelatorio.IsBalloon = True
        Me.DicaRelatorio.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.DicaRelatorio.ToolTipTitle = "Dica"
        '
        'cbConveniada
        '
        Me.cbConveniada.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbConveniada.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbConveniada.FormattingEnabled = True
        Me.cbConveniada.Location = New System.Drawing.Point(655, 76)
        Me.cbConveniada.Name = "cbConveniada"
        Me.cbConveniada.Size = New System.Drawing.Size(456, 21)
        Me.cbConveniada.TabIndex = 53
        '
        'label4
        '
        Me.label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label4.AutoSize = True
        Me.label4.BackColor = System.Drawing.Color.White
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.Location = New System.Drawing.Point(575, 79)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(74, 13)
        Me.label4.TabIndex = 54
        Me.label4.Text = "Conveniada"
        '
        'FormRelatPedidoArvore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1499, 549)
        Me.Controls.Add(Me.c1DockingTab1)
        Me.Controls.Add(Me.painelParametros)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormRelatPedidoArvore"
        AddHandler Me.Load, New System.EventHandler(AddressOf FormRelatPedidoArvore_Load)
        Me.Text = "Relatório de pedidos"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.painelParametros.ResumeLayout(False)
        Me.painelParametros.PerformLayout()
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1DockingTab1.ResumeLayout(False)
        Me.GuiaPedidos.ResumeLayout(False)
        Me.GuiaProdutos.ResumeLayout(False)
        CType(Me.painelGradeProdutos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaCurvaProdutos.ResumeLayout(False)
        CType(Me.painelGradeCurvaProdutos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaCurvaABCCliente.ResumeLayout(False)
        CType(Me.painelGradeCurvaClientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaAnaliseFamilia.ResumeLayout(False)
        CType(Me.painelGradeFamilia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaPedidosEmissao.ResumeLayout(False)
        Me.GuiaPedidosCliente.ResumeLayout(False)
        Me.GuiaPedidosSituacao.ResumeLayout(False)
        Me.GuiaPedidosCidade.ResumeLayout(False)
        Me.GuiaPedidosEstado.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
