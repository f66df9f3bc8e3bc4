<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRelatorioGerencial_1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRelatorioGerencial_1))
        Me.painelParametros = New System.Windows.Forms.Panel
        Me.BtExportarExcel_1 = New System.Windows.Forms.Button
        Me.cbFilial = New C1.Win.C1List.C1Combo
        Me.LblFilial = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.data_final = New System.Windows.Forms.DateTimePicker
        Me.data_inicial = New System.Windows.Forms.DateTimePicker
        Me.BtImprimir_1 = New System.Windows.Forms.Button
        Me.BtGerarConsulta_1 = New System.Windows.Forms.Button
        Me.TxtCodigoRepres = New C1.Win.C1Input.C1TextBox
        Me.LblRepresentante = New System.Windows.Forms.Label
        Me.cbRepresentante = New C1.Win.C1List.C1Combo
        Me.TxtCodigoCliente = New C1.Win.C1Input.C1TextBox
        Me.LblCliente = New System.Windows.Forms.Label
        Me.cbCliente = New C1.Win.C1List.C1Combo
        Me.TxtCodigoFornecedor = New C1.Win.C1Input.C1TextBox
        Me.LblFornecedor = New System.Windows.Forms.Label
        Me.cbFornecedor = New C1.Win.C1List.C1Combo
        Me.painelPlanilha = New System.Windows.Forms.Panel
        Me.Nav_coml_ambientes = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtGravarAmbiente = New C1.Win.C1InputPanel.InputButton
        Me.BtGrefreshAmbiente = New C1.Win.C1InputPanel.InputButton
        Me.Nav_enge_grau_dificuldade = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtGravarGrauDificuldade = New C1.Win.C1InputPanel.InputButton
        Me.BtRefreshGrauDificuldade = New C1.Win.C1InputPanel.InputButton
        Me.GuiasRelatorio = New C1.Win.C1Command.C1DockingTab
        Me.GuiasGerencialFinanceiro = New C1.Win.C1Command.C1DockingTabPage
        Me.painelParametroFinanceiro = New System.Windows.Forms.Panel
        Me.GuiaValorEstoqueVenda = New C1.Win.C1Command.C1DockingTabPage
        Me.painelAvaliaEstoque = New System.Windows.Forms.Panel
        Me.painelParametroEstoqueVenda = New System.Windows.Forms.Panel
        Me.cbFamiliaVenda = New C1.Win.C1List.C1Combo
        Me.LblFamiliaEstoqueVenda = New System.Windows.Forms.Label
        Me.DialogoBox = New System.Windows.Forms.SaveFileDialog
        Me.painelGeral = New System.Windows.Forms.Panel
        Me.painelParametros.SuspendLayout()
        CType(Me.cbFilial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCodigoRepres, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbRepresentante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCodigoCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCodigoFornecedor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFornecedor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GuiasRelatorio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiasRelatorio.SuspendLayout()
        Me.GuiasGerencialFinanceiro.SuspendLayout()
        Me.painelParametroFinanceiro.SuspendLayout()
        Me.GuiaValorEstoqueVenda.SuspendLayout()
        Me.painelParametroEstoqueVenda.SuspendLayout()
        CType(Me.cbFamiliaVenda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelGeral.SuspendLayout()
        Me.SuspendLayout()
        '
        'painelParametros
        '
        Me.painelParametros.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.painelParametros.BackColor = System.Drawing.Color.White
        Me.painelParametros.Controls.Add(Me.BtExportarExcel_1)
        Me.painelParametros.Controls.Add(Me.cbFilial)
        Me.painelParametros.Controls.Add(Me.LblFilial)
        Me.painelParametros.Controls.Add(Me.label2)
        Me.painelParametros.Controls.Add(Me.label3)
        Me.painelParametros.Controls.Add(Me.data_final)
        Me.painelParametros.Controls.Add(Me.data_inicial)
        Me.painelParametros.Controls.Add(Me.BtImprimir_1)
        Me.painelParametros.Controls.Add(Me.BtGerarConsulta_1)
        Me.painelParametros.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelParametros.Location = New System.Drawing.Point(0, 0)
        Me.painelParametros.Name = "painelParametros"
        Me.painelParametros.Size = New System.Drawing.Size(829, 38)
        Me.painelParametros.TabIndex = 21
        '
        'BtExportarExcel_1
        '
        Me.BtExportarExcel_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtExportarExcel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtExportarExcel_1.Image = CType(resources.GetObject("BtExportarExcel_1.Image"), System.Drawing.Image)
        Me.BtExportarExcel_1.Location = New System.Drawing.Point(702, 4)
        Me.BtExportarExcel_1.Name = "BtExportarExcel_1"
        Me.BtExportarExcel_1.Size = New System.Drawing.Size(44, 29)
        Me.BtExportarExcel_1.TabIndex = 156
        Me.BtExportarExcel_1.UseVisualStyleBackColor = True
        AddHandler Me.BtExportarExcel_1.Click, AddressOf Me.BtExportarExcel_1_Click
        '
        'cbFilial
        '
        Me.cbFilial.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbFilial.AutoCompletion = True
        Me.cbFilial.AutoDropDown = True
        Me.cbFilial.AutoSelect = True
        Me.cbFilial.AutoSize = False
        Me.cbFilial.Caption = ""
        Me.cbFilial.CaptionHeight = 14
        Me.cbFilial.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbFilial.ColumnCaptionHeight = 14
        Me.cbFilial.ColumnFooterHeight = 14
        Me.cbFilial.ContentHeight = 12
        Me.cbFilial.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbFilial.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbFilial.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbFilial.EditorHeight = 12
        Me.cbFilial.Images.Add(CType(resources.GetObject("cbFilial.Images"), System.Drawing.Image))
        Me.cbFilial.ItemHeight = 15
        Me.cbFilial.Location = New System.Drawing.Point(38, 10)
        Me.cbFilial.MatchEntryTimeout = CType(2000, Long)
        Me.cbFilial.MaxDropDownItems = CType(5, Short)
        Me.cbFilial.MaxLength = 32767
        Me.cbFilial.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbFilial.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbFilial.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbFilial.Size = New System.Drawing.Size(268, 18)
        Me.cbFilial.TabIndex = 0
        Me.cbFilial.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbFilial.PropBag = resources.GetString("cbFilial.PropBag")
        '
        'LblFilial
        '
        Me.LblFilial.AutoSize = True
        Me.LblFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFilial.Location = New System.Drawing.Point(7, 13)
        Me.LblFilial.Name = "LblFilial"
        Me.LblFilial.Size = New System.Drawing.Size(27, 13)
        Me.LblFilial.TabIndex = 155
        Me.LblFilial.Text = "Filial"
        '
        'label2
        '
        Me.label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label2.AutoSize = True
        Me.label2.BackColor = System.Drawing.Color.White
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(475, 12)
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
        Me.label3.Location = New System.Drawing.Point(314, 12)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(52, 13)
        Me.label3.TabIndex = 28
        Me.label3.Text = "Período"
        '
        'data_final
        '
        Me.data_final.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.data_final.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.data_final.Location = New System.Drawing.Point(491, 9)
        Me.data_final.Name = "data_final"
        Me.data_final.Size = New System.Drawing.Size(104, 20)
        Me.data_final.TabIndex = 0
        '
        'data_inicial
        '
        Me.data_inicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.data_inicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.data_inicial.Location = New System.Drawing.Point(367, 9)
        Me.data_inicial.Name = "data_inicial"
        Me.data_inicial.Size = New System.Drawing.Size(104, 20)
        Me.data_inicial.TabIndex = 0
        '
        'BtImprimir_1
        '
        Me.BtImprimir_1.AllowDrop = True
        Me.BtImprimir_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtImprimir_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtImprimir_1.Image = CType(resources.GetObject("BtImprimir_1.Image"), System.Drawing.Image)
        Me.BtImprimir_1.Location = New System.Drawing.Point(749, 4)
        Me.BtImprimir_1.Name = "BtImprimir_1"
        Me.BtImprimir_1.Size = New System.Drawing.Size(44, 29)
        Me.BtImprimir_1.TabIndex = 22
        Me.BtImprimir_1.UseVisualStyleBackColor = True
        AddHandler Me.BtImprimir_1.Click, AddressOf Me.BtImprimir_1_Click
        '
        'BtGerarConsulta_1
        '
        Me.BtGerarConsulta_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtGerarConsulta_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtGerarConsulta_1.Location = New System.Drawing.Point(599, 4)
        Me.BtGerarConsulta_1.Name = "BtGerarConsulta_1"
        Me.BtGerarConsulta_1.Size = New System.Drawing.Size(100, 29)
        Me.BtGerarConsulta_1.TabIndex = 7
        Me.BtGerarConsulta_1.Text = "Gerar Consulta"
        Me.BtGerarConsulta_1.UseVisualStyleBackColor = True
        AddHandler Me.BtGerarConsulta_1.Click, AddressOf Me.BtGerarConsulta_1_Click
        '
        'TxtCodigoRepres
        '
        Me.TxtCodigoRepres.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCodigoRepres.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCodigoRepres.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCodigoRepres.Location = New System.Drawing.Point(84, 48)
        Me.TxtCodigoRepres.MaxLength = 10
        Me.TxtCodigoRepres.Name = "TxtCodigoRepres"
        Me.TxtCodigoRepres.Size = New System.Drawing.Size(64, 18)
        Me.TxtCodigoRepres.TabIndex = 5
        Me.TxtCodigoRepres.Tag = Nothing
        Me.TxtCodigoRepres.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCodigoRepres.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCodigoRepres.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.TxtCodigoRepres.Validating, AddressOf Me.TxtCodigoRepres_Validating
        '
        'LblRepresentante
        '
        Me.LblRepresentante.AutoSize = True
        Me.LblRepresentante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRepresentante.Location = New System.Drawing.Point(8, 50)
        Me.LblRepresentante.Name = "LblRepresentante"
        Me.LblRepresentante.Size = New System.Drawing.Size(77, 13)
        Me.LblRepresentante.TabIndex = 162
        Me.LblRepresentante.Text = "Representante"
        '
        'cbRepresentante
        '
        Me.cbRepresentante.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbRepresentante.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbRepresentante.AutoCompletion = True
        Me.cbRepresentante.AutoDropDown = True
        Me.cbRepresentante.AutoSelect = True
        Me.cbRepresentante.AutoSize = False
        Me.cbRepresentante.Caption = ""
        Me.cbRepresentante.CaptionHeight = 14
        Me.cbRepresentante.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbRepresentante.ColumnCaptionHeight = 14
        Me.cbRepresentante.ColumnFooterHeight = 14
        Me.cbRepresentante.ContentHeight = 12
        Me.cbRepresentante.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbRepresentante.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbRepresentante.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRepresentante.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbRepresentante.EditorHeight = 12
        Me.cbRepresentante.Images.Add(CType(resources.GetObject("cbRepresentante.Images"), System.Drawing.Image))
        Me.cbRepresentante.ItemHeight = 15
        Me.cbRepresentante.Location = New System.Drawing.Point(151, 48)
        Me.cbRepresentante.MatchEntryTimeout = CType(2000, Long)
        Me.cbRepresentante.MaxDropDownItems = CType(5, Short)
        Me.cbRepresentante.MaxLength = 32767
        Me.cbRepresentante.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbRepresentante.Name = "cbRepresentante"
        Me.cbRepresentante.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbRepresentante.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbRepresentante.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbRepresentante.Size = New System.Drawing.Size(397, 18)
        Me.cbRepresentante.TabIndex = 6
        Me.cbRepresentante.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        AddHandler Me.cbRepresentante.BeforeOpen, AddressOf Me.cbRepresentante_BeforeOpen
        Me.cbRepresentante.PropBag = resources.GetString("cbRepresentante.PropBag")
        '
        'TxtCodigoCliente
        '
        Me.TxtCodigoCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCodigoCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCodigoCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCodigoCliente.Location = New System.Drawing.Point(84, 27)
        Me.TxtCodigoCliente.MaxLength = 10
        Me.TxtCodigoCliente.Name = "TxtCodigoCliente"
        Me.TxtCodigoCliente.Size = New System.Drawing.Size(64, 18)
        Me.TxtCodigoCliente.TabIndex = 3
        Me.TxtCodigoCliente.Tag = Nothing
        Me.TxtCodigoCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCodigoCliente.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCodigoCliente.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.TxtCodigoCliente.Validating, AddressOf Me.TxtCodigoCliente_Validating
        '
        'LblCliente
        '
        Me.LblCliente.AutoSize = True
        Me.LblCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCliente.Location = New System.Drawing.Point(41, 29)
        Me.LblCliente.Name = "LblCliente"
        Me.LblCliente.Size = New System.Drawing.Size(39, 13)
        Me.LblCliente.TabIndex = 159
        Me.LblCliente.Text = "Cliente"
        '
        'cbCliente
        '
        Me.cbCliente.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCliente.AutoCompletion = True
        Me.cbCliente.AutoDropDown = True
        Me.cbCliente.AutoSelect = True
        Me.cbCliente.AutoSize = False
        Me.cbCliente.Caption = ""
        Me.cbCliente.CaptionHeight = 14
        Me.cbCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbCliente.ColumnCaptionHeight = 14
        Me.cbCliente.ColumnFooterHeight = 14
        Me.cbCliente.ContentHeight = 12
        Me.cbCliente.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbCliente.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbCliente.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCliente.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCliente.EditorHeight = 12
        Me.cbCliente.Images.Add(CType(resources.GetObject("cbCliente.Images"), System.Drawing.Image))
        Me.cbCliente.ItemHeight = 15
        Me.cbCliente.Location = New System.Drawing.Point(151, 27)
        Me.cbCliente.MatchEntryTimeout = CType(2000, Long)
        Me.cbCliente.MaxDropDownItems = CType(5, Short)
        Me.cbCliente.MaxLength = 32767
        Me.cbCliente.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbCliente.Name = "cbCliente"
        Me.cbCliente.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbCliente.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbCliente.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbCliente.Size = New System.Drawing.Size(397, 18)
        Me.cbCliente.TabIndex = 4
        Me.cbCliente.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        AddHandler Me.cbCliente.BeforeOpen, AddressOf Me.cbCliente_BeforeOpen
        Me.cbCliente.PropBag = resources.GetString("cbCliente.PropBag")
        '
        'TxtCodigoFornecedor
        '
        Me.TxtCodigoFornecedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCodigoFornecedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCodigoFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCodigoFornecedor.Location = New System.Drawing.Point(84, 7)
        Me.TxtCodigoFornecedor.MaxLength = 10
        Me.TxtCodigoFornecedor.Name = "TxtCodigoFornecedor"
        Me.TxtCodigoFornecedor.Size = New System.Drawing.Size(64, 18)
        Me.TxtCodigoFornecedor.TabIndex = 1
        Me.TxtCodigoFornecedor.Tag = Nothing
        Me.TxtCodigoFornecedor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCodigoFornecedor.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCodigoFornecedor.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.TxtCodigoFornecedor.Validating, AddressOf Me.TxtCodigoFornecedor_Validating
        '
        'LblFornecedor
        '
        Me.LblFornecedor.AutoSize = True
        Me.LblFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFornecedor.Location = New System.Drawing.Point(19, 9)
        Me.LblFornecedor.Name = "LblFornecedor"
        Me.LblFornecedor.Size = New System.Drawing.Size(61, 13)
        Me.LblFornecedor.TabIndex = 152
        Me.LblFornecedor.Text = "Fornecedor"
        '
        'cbFornecedor
        '
        Me.cbFornecedor.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbFornecedor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFornecedor.AutoCompletion = True
        Me.cbFornecedor.AutoDropDown = True
        Me.cbFornecedor.AutoSelect = True
        Me.cbFornecedor.AutoSize = False
        Me.cbFornecedor.Caption = ""
        Me.cbFornecedor.CaptionHeight = 14
        Me.cbFornecedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbFornecedor.ColumnCaptionHeight = 14
        Me.cbFornecedor.ColumnFooterHeight = 14
        Me.cbFornecedor.ContentHeight = 12
        Me.cbFornecedor.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbFornecedor.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbFornecedor.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFornecedor.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbFornecedor.EditorHeight = 12
        Me.cbFornecedor.Images.Add(CType(resources.GetObject("cbFornecedor.Images"), System.Drawing.Image))
        Me.cbFornecedor.ItemHeight = 15
        Me.cbFornecedor.Location = New System.Drawing.Point(151, 7)
        Me.cbFornecedor.MatchEntryTimeout = CType(2000, Long)
        Me.cbFornecedor.MaxDropDownItems = CType(5, Short)
        Me.cbFornecedor.MaxLength = 32767
        Me.cbFornecedor.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbFornecedor.Name = "cbFornecedor"
        Me.cbFornecedor.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbFornecedor.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbFornecedor.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbFornecedor.Size = New System.Drawing.Size(397, 18)
        Me.cbFornecedor.TabIndex = 2
        Me.cbFornecedor.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        AddHandler Me.cbFornecedor.BeforeOpen, AddressOf Me.cbFornecedor_BeforeOpen
        Me.cbFornecedor.PropBag = resources.GetString("cbFornecedor.PropBag")
        '
        'painelPlanilha
        '
        Me.painelPlanilha.BackColor = System.Drawing.Color.White
        Me.painelPlanilha.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelPlanilha.Location = New System.Drawing.Point(0, 73)
        Me.painelPlanilha.Name = "painelPlanilha"
        Me.painelPlanilha.Size = New System.Drawing.Size(827, 579)
        Me.painelPlanilha.TabIndex = 23
        '
        'Nav_coml_ambientes
        '
        Me.Nav_coml_ambientes.AddNewImage = CType(resources.GetObject("Nav_coml_ambientes.AddNewImage"), System.Drawing.Image)
        Me.Nav_coml_ambientes.AddNewToolTip = "Novo"
        Me.Nav_coml_ambientes.ApplyImage = CType(resources.GetObject("Nav_coml_ambientes.ApplyImage"), System.Drawing.Image)
        Me.Nav_coml_ambientes.ApplyToolTip = "Aplicar alterações"
        Me.Nav_coml_ambientes.Break = C1.Win.C1InputPanel.BreakType.None
        Me.Nav_coml_ambientes.CancelImage = CType(resources.GetObject("Nav_coml_ambientes.CancelImage"), System.Drawing.Image)
        Me.Nav_coml_ambientes.CancelToolTip = "Cancelar alterações"
        Me.Nav_coml_ambientes.CountLabelFormat = "de {0}"
        Me.Nav_coml_ambientes.DeleteImage = CType(resources.GetObject("Nav_coml_ambientes.DeleteImage"), System.Drawing.Image)
        Me.Nav_coml_ambientes.DeleteToolTip = "Excluir"
        Me.Nav_coml_ambientes.Height = 35
        Me.Nav_coml_ambientes.MoveFirstImage = CType(resources.GetObject("Nav_coml_ambientes.MoveFirstImage"), System.Drawing.Image)
        Me.Nav_coml_ambientes.MoveFirstToolTip = "Primeiro"
        Me.Nav_coml_ambientes.MoveLastImage = CType(resources.GetObject("Nav_coml_ambientes.MoveLastImage"), System.Drawing.Image)
        Me.Nav_coml_ambientes.MoveLastToolTip = "Último"
        Me.Nav_coml_ambientes.MoveNextImage = CType(resources.GetObject("Nav_coml_ambientes.MoveNextImage"), System.Drawing.Image)
        Me.Nav_coml_ambientes.MoveNextToolTip = "Próximo"
        Me.Nav_coml_ambientes.MovePreviousImage = CType(resources.GetObject("Nav_coml_ambientes.MovePreviousImage"), System.Drawing.Image)
        Me.Nav_coml_ambientes.MovePreviousToolTip = "Anterior"
        Me.Nav_coml_ambientes.Name = "Nav_coml_ambientes"
        Me.Nav_coml_ambientes.NavigatorItems = CType((C1.Win.C1InputPanel.InputNavigatorItems.MovePrevious Or ((((((C1.Win.C1InputPanel.InputNavigatorItems.Delete Or C1.Win.C1InputPanel.InputNavigatorItems.MoveNext) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.AddNew) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.Apply) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.Cancel) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.MoveFirst) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.MoveLast)), C1.Win.C1InputPanel.InputNavigatorItems)
        Me.Nav_coml_ambientes.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarAmbiente
        '
        Me.BtGravarAmbiente.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarAmbiente.Image = CType(resources.GetObject("BtGravarAmbiente.Image"), System.Drawing.Image)
        Me.BtGravarAmbiente.Name = "BtGravarAmbiente"
        Me.BtGravarAmbiente.Text = "Gravar"
        '
        'BtGrefreshAmbiente
        '
        Me.BtGrefreshAmbiente.Image = CType(resources.GetObject("BtGrefreshAmbiente.Image"), System.Drawing.Image)
        Me.BtGrefreshAmbiente.Name = "BtGrefreshAmbiente"
        Me.BtGrefreshAmbiente.Text = "Refresh"
        '
        'Nav_enge_grau_dificuldade
        '
        Me.Nav_enge_grau_dificuldade.AddNewImage = CType(resources.GetObject("Nav_enge_grau_dificuldade.AddNewImage"), System.Drawing.Image)
        Me.Nav_enge_grau_dificuldade.AddNewToolTip = "Novo"
        Me.Nav_enge_grau_dificuldade.ApplyImage = CType(resources.GetObject("Nav_enge_grau_dificuldade.ApplyImage"), System.Drawing.Image)
        Me.Nav_enge_grau_dificuldade.ApplyToolTip = "Aplicar alterações"
        Me.Nav_enge_grau_dificuldade.Break = C1.Win.C1InputPanel.BreakType.None
        Me.Nav_enge_grau_dificuldade.CancelImage = CType(resources.GetObject("Nav_enge_grau_dificuldade.CancelImage"), System.Drawing.Image)
        Me.Nav_enge_grau_dificuldade.CancelToolTip = "Cancelar alterações"
        Me.Nav_enge_grau_dificuldade.CountLabelFormat = "de {0}"
        Me.Nav_enge_grau_dificuldade.DeleteImage = CType(resources.GetObject("Nav_enge_grau_dificuldade.DeleteImage"), System.Drawing.Image)
        Me.Nav_enge_grau_dificuldade.DeleteToolTip = "Excluir"
        Me.Nav_enge_grau_dificuldade.Height = 35
        Me.Nav_enge_grau_dificuldade.MoveFirstImage = CType(resources.GetObject("Nav_enge_grau_dificuldade.MoveFirstImage"), System.Drawing.Image)
        Me.Nav_enge_grau_dificuldade.MoveFirstToolTip = "Primeiro"
        Me.Nav_enge_grau_dificuldade.MoveLastImage = CType(resources.GetObject("Nav_enge_grau_dificuldade.MoveLastImage"), System.Drawing.Image)
        Me.Nav_enge_grau_dificuldade.MoveLastToolTip = "Último"
        Me.Nav_enge_grau_dificuldade.MoveNextImage = CType(resources.GetObject("Nav_enge_grau_dificuldade.MoveNextImage"), System.Drawing.Image)
        Me.Nav_enge_grau_dificuldade.MoveNextToolTip = "Próximo"
        Me.Nav_enge_grau_dificuldade.MovePreviousImage = CType(resources.GetObject("Nav_enge_grau_dificuldade.MovePreviousImage"), System.Drawing.Image)
        Me.Nav_enge_grau_dificuldade.MovePreviousToolTip = "Anterior"
        Me.Nav_enge_grau_dificuldade.Name = "Nav_enge_grau_dificuldade"
        Me.Nav_enge_grau_dificuldade.NavigatorItems = CType((C1.Win.C1InputPanel.InputNavigatorItems.MovePrevious Or ((((((C1.Win.C1InputPanel.InputNavigatorItems.Delete Or C1.Win.C1InputPanel.InputNavigatorItems.MoveNext) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.AddNew) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.Apply) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.Cancel) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.MoveFirst) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.MoveLast)), C1.Win.C1InputPanel.InputNavigatorItems)
        Me.Nav_enge_grau_dificuldade.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarGrauDificuldade
        '
        Me.BtGravarGrauDificuldade.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarGrauDificuldade.Image = CType(resources.GetObject("BtGravarGrauDificuldade.Image"), System.Drawing.Image)
        Me.BtGravarGrauDificuldade.Name = "BtGravarGrauDificuldade"
        Me.BtGravarGrauDificuldade.Text = "Gravar"
        '
        'BtRefreshGrauDificuldade
        '
        Me.BtRefreshGrauDificuldade.Image = CType(resources.GetObject("BtRefreshGrauDificuldade.Image"), System.Drawing.Image)
        Me.BtRefreshGrauDificuldade.Name = "BtRefreshGrauDificuldade"
        Me.BtRefreshGrauDificuldade.Text = "Refresh"
        '
        'GuiasRelatorio
        '
        Me.GuiasRelatorio.Controls.Add(Me.GuiasGerencialFinanceiro)
        Me.GuiasRelatorio.Controls.Add(Me.GuiaValorEstoqueVenda)
        Me.GuiasRelatorio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GuiasRelatorio.Location = New System.Drawing.Point(0, 38)
        Me.GuiasRelatorio.Name = "GuiasRelatorio"
        Me.GuiasRelatorio.Size = New System.Drawing.Size(829, 677)
        Me.GuiasRelatorio.TabIndex = 0
        Me.GuiasRelatorio.TabsSpacing = 5
        Me.GuiasRelatorio.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.GuiasRelatorio.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.GuiasRelatorio.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'GuiasGerencialFinanceiro
        '
        Me.GuiasGerencialFinanceiro.CaptionText = "Controle financeiro"
        Me.GuiasGerencialFinanceiro.Controls.Add(Me.painelPlanilha)
        Me.GuiasGerencialFinanceiro.Controls.Add(Me.painelParametroFinanceiro)
        Me.GuiasGerencialFinanceiro.Location = New System.Drawing.Point(1, 24)
        Me.GuiasGerencialFinanceiro.Name = "GuiasGerencialFinanceiro"
        Me.GuiasGerencialFinanceiro.Size = New System.Drawing.Size(827, 652)
        Me.GuiasGerencialFinanceiro.TabIndex = 0
        Me.GuiasGerencialFinanceiro.Text = "Controle Financeiro"
        '
        'painelParametroFinanceiro
        '
        Me.painelParametroFinanceiro.BackColor = System.Drawing.Color.White
        Me.painelParametroFinanceiro.Controls.Add(Me.TxtCodigoRepres)
        Me.painelParametroFinanceiro.Controls.Add(Me.cbRepresentante)
        Me.painelParametroFinanceiro.Controls.Add(Me.LblRepresentante)
        Me.painelParametroFinanceiro.Controls.Add(Me.cbFornecedor)
        Me.painelParametroFinanceiro.Controls.Add(Me.LblFornecedor)
        Me.painelParametroFinanceiro.Controls.Add(Me.TxtCodigoCliente)
        Me.painelParametroFinanceiro.Controls.Add(Me.TxtCodigoFornecedor)
        Me.painelParametroFinanceiro.Controls.Add(Me.LblCliente)
        Me.painelParametroFinanceiro.Controls.Add(Me.cbCliente)
        Me.painelParametroFinanceiro.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelParametroFinanceiro.Location = New System.Drawing.Point(0, 0)
        Me.painelParametroFinanceiro.Name = "painelParametroFinanceiro"
        Me.painelParametroFinanceiro.Size = New System.Drawing.Size(827, 73)
        Me.painelParametroFinanceiro.TabIndex = 24
        '
        'GuiaValorEstoqueVenda
        '
        Me.GuiaValorEstoqueVenda.Controls.Add(Me.painelAvaliaEstoque)
        Me.GuiaValorEstoqueVenda.Controls.Add(Me.painelParametroEstoqueVenda)
        Me.GuiaValorEstoqueVenda.Location = New System.Drawing.Point(1, 24)
        Me.GuiaValorEstoqueVenda.Name = "GuiaValorEstoqueVenda"
        Me.GuiaValorEstoqueVenda.Size = New System.Drawing.Size(827, 652)
        Me.GuiaValorEstoqueVenda.TabIndex = 1
        Me.GuiaValorEstoqueVenda.Text = "Avaliação do estoque venda"
        '
        'painelAvaliaEstoque
        '
        Me.painelAvaliaEstoque.AllowDrop = True
        Me.painelAvaliaEstoque.BackColor = System.Drawing.Color.White
        Me.painelAvaliaEstoque.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelAvaliaEstoque.Location = New System.Drawing.Point(0, 34)
        Me.painelAvaliaEstoque.Name = "painelAvaliaEstoque"
        Me.painelAvaliaEstoque.Size = New System.Drawing.Size(827, 618)
        Me.painelAvaliaEstoque.TabIndex = 24
        '
        'painelParametroEstoqueVenda
        '
        Me.painelParametroEstoqueVenda.BackColor = System.Drawing.Color.White
        Me.painelParametroEstoqueVenda.Controls.Add(Me.cbFamiliaVenda)
        Me.painelParametroEstoqueVenda.Controls.Add(Me.LblFamiliaEstoqueVenda)
        Me.painelParametroEstoqueVenda.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelParametroEstoqueVenda.Location = New System.Drawing.Point(0, 0)
        Me.painelParametroEstoqueVenda.Name = "painelParametroEstoqueVenda"
        Me.painelParametroEstoqueVenda.Size = New System.Drawing.Size(827, 34)
        Me.painelParametroEstoqueVenda.TabIndex = 0
        '
        'cbFamiliaVenda
        '
        Me.cbFamiliaVenda.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbFamiliaVenda.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFamiliaVenda.AutoCompletion = True
        Me.cbFamiliaVenda.AutoDropDown = True
        Me.cbFamiliaVenda.AutoSelect = True
        Me.cbFamiliaVenda.AutoSize = False
        Me.cbFamiliaVenda.Caption = ""
        Me.cbFamiliaVenda.CaptionHeight = 14
        Me.cbFamiliaVenda.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbFamiliaVenda.ColumnCaptionHeight = 14
        Me.cbFamiliaVenda.ColumnFooterHeight = 14
        Me.cbFamiliaVenda.ContentHeight = 12
        Me.cbFamiliaVenda.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbFamiliaVenda.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbFamiliaVenda.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFamiliaVenda.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbFamiliaVenda.EditorHeight = 12
        Me.cbFamiliaVenda.Images.Add(CType(resources.GetObject("cbFamiliaVenda.Images"), System.Drawing.Image))
        Me.cbFamiliaVenda.ItemHeight = 15
        Me.cbFamiliaVenda.Location = New System.Drawing.Point(113, 7)
        Me.cbFamiliaVenda.MatchEntryTimeout = CType(2000, Long)
        Me.cbFamiliaVenda.MaxDropDownItems = CType(5, Short)
        Me.cbFamiliaVenda.MaxLength = 32767
        Me.cbFamiliaVenda.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbFamiliaVenda.Name = "cbFamiliaVenda"
        Me.cbFamiliaVenda.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbFamiliaVenda.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbFamiliaVenda.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbFamiliaVenda.Size = New System.Drawing.Size(397, 18)
        Me.cbFamiliaVenda.TabIndex = 164
        Me.cbFamiliaVenda.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        AddHandler Me.cbFamiliaVenda.BeforeOpen, AddressOf Me.cbFamiliaVenda_BeforeOpen
        Me.cbFamiliaVenda.PropBag = resources.GetString("cbFamiliaVenda.PropBag")
        '
        'LblFamiliaEstoqueVenda
        '
        Me.LblFamiliaEstoqueVenda.AutoSize = True
        Me.LblFamiliaEstoqueVenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFamiliaEstoqueVenda.Location = New System.Drawing.Point(68, 10)
        Me.LblFamiliaEstoqueVenda.Name = "LblFamiliaEstoqueVenda"
        Me.LblFamiliaEstoqueVenda.Size = New System.Drawing.Size(41, 13)
        Me.LblFamiliaEstoqueVenda.TabIndex = 165
        Me.LblFamiliaEstoqueVenda.Text = "Família"
        '
        'painelGeral
        '
        Me.painelGeral.BackColor = System.Drawing.Color.White
        Me.painelGeral.Controls.Add(Me.GuiasRelatorio)
        Me.painelGeral.Controls.Add(Me.painelParametros)
        Me.painelGeral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGeral.Location = New System.Drawing.Point(0, 0)
        Me.painelGeral.Name = "painelGeral"
        Me.painelGeral.Size = New System.Drawing.Size(829, 715)
        Me.painelGeral.TabIndex = 22
        '
        'FormRelatorioGerencial_1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(829, 715)
        Me.Controls.Add(Me.painelGeral)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FormRelatorioGerencial_1"
        Me.Text = "Relatório Gerencial"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.FormRelatorioGerencial_1_Load
        AddHandler Me.KeyDown, AddressOf Me.FormRelatorioGerencial_1_KeyDown
        Me.painelParametros.ResumeLayout(False)
        Me.painelParametros.PerformLayout()
        CType(Me.cbFilial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCodigoRepres, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbRepresentante, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCodigoCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCodigoFornecedor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFornecedor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GuiasRelatorio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiasRelatorio.ResumeLayout(False)
        Me.GuiasGerencialFinanceiro.ResumeLayout(False)
        Me.painelParametroFinanceiro.ResumeLayout(False)
        Me.painelParametroFinanceiro.PerformLayout()
        Me.GuiaValorEstoqueVenda.ResumeLayout(False)
        Me.painelParametroEstoqueVenda.ResumeLayout(False)
        Me.painelParametroEstoqueVenda.PerformLayout()
        CType(Me.cbFamiliaVenda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelGeral.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private painelParametros As System.Windows.Forms.Panel
    Private label2 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Private data_final As System.Windows.Forms.DateTimePicker
    Private data_inicial As System.Windows.Forms.DateTimePicker
    Private BtImprimir_1 As System.Windows.Forms.Button
    Private BtGerarConsulta_1 As System.Windows.Forms.Button
    Private TxtCodigoFornecedor As C1.Win.C1Input.C1TextBox
    Private LblFornecedor As System.Windows.Forms.Label
    Private cbFornecedor As C1.Win.C1List.C1Combo
    Private TxtCodigoRepres As C1.Win.C1Input.C1TextBox
    Private LblRepresentante As System.Windows.Forms.Label
    Private cbRepresentante As C1.Win.C1List.C1Combo
    Private TxtCodigoCliente As C1.Win.C1Input.C1TextBox
    Private LblCliente As System.Windows.Forms.Label
    Private cbCliente As C1.Win.C1List.C1Combo
    Private cbFilial As C1.Win.C1List.C1Combo
    Private LblFilial As System.Windows.Forms.Label
    Private painelPlanilha As System.Windows.Forms.Panel
    Private Nav_coml_ambientes As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarAmbiente As C1.Win.C1InputPanel.InputButton
    Private BtGrefreshAmbiente As C1.Win.C1InputPanel.InputButton
    Private Nav_enge_grau_dificuldade As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarGrauDificuldade As C1.Win.C1InputPanel.InputButton
    Private BtRefreshGrauDificuldade As C1.Win.C1InputPanel.InputButton
    Private GuiasRelatorio As C1.Win.C1Command.C1DockingTab
    Private GuiasGerencialFinanceiro As C1.Win.C1Command.C1DockingTabPage
    Private painelParametroFinanceiro As System.Windows.Forms.Panel
    Private BtExportarExcel_1 As System.Windows.Forms.Button
    Private DialogoBox As System.Windows.Forms.SaveFileDialog
    Private GuiaValorEstoqueVenda As C1.Win.C1Command.C1DockingTabPage
    Private painelParametroEstoqueVenda As System.Windows.Forms.Panel
    Private cbFamiliaVenda As C1.Win.C1List.C1Combo
    Private LblFamiliaEstoqueVenda As System.Windows.Forms.Label
    Private painelAvaliaEstoque As System.Windows.Forms.Panel
    Private painelGeral As System.Windows.Forms.Panel
End Class
