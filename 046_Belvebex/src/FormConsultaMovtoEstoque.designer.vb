<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConsultaMovtoEstoque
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormConsultaMovtoEstoque))
        Me.painelCabecalho = New System.Windows.Forms.Panel
        Me.BtOutrasInformacoes = New C1.Win.C1Input.C1Button
        Me.LblDocumento = New System.Windows.Forms.Label
        Me.TxtDocumento = New C1.Win.C1Input.C1TextBox
        Me.cbTipoProduto = New C1.Win.C1List.C1Combo
        Me.LblTipoProduto = New System.Windows.Forms.Label
        Me.TxtCodigoProduto = New C1.Win.C1Input.C1TextBox
        Me.cbEstoque = New C1.Win.C1List.C1Combo
        Me.LblEstoque = New System.Windows.Forms.Label
        Me.LblPartedoNome = New System.Windows.Forms.Label
        Me.TxtParteNome = New C1.Win.C1Input.C1TextBox
        Me.BtConsultar = New C1.Win.C1Input.C1Button
        Me.cbProduto = New C1.Win.C1List.C1Combo
        Me.LblProduto = New System.Windows.Forms.Label
        Me.cbFamilia = New C1.Win.C1List.C1Combo
        Me.LblFamilia = New System.Windows.Forms.Label
        Me.cbGrupoProduto = New C1.Win.C1List.C1Combo
        Me.LblGrupo = New System.Windows.Forms.Label
        Me.cbFilial = New C1.Win.C1List.C1Combo
        Me.LblFilial = New System.Windows.Forms.Label
        Me.painelEstoque = New System.Windows.Forms.Panel
        Me.painelRodape = New System.Windows.Forms.Panel
        Me.panel1 = New System.Windows.Forms.Panel
        Me.grupoOutrasInformacoes = New System.Windows.Forms.GroupBox
        Me.LblLocalConsumo = New System.Windows.Forms.Label
        Me.TxtLocalConsumo = New C1.Win.C1Input.C1TextBox
        Me.LblFilialLote = New System.Windows.Forms.Label
        Me.TxtFilialLote = New C1.Win.C1Input.C1TextBox
        Me.LblLoteContabil = New System.Windows.Forms.Label
        Me.TxtLoteContabil = New C1.Win.C1Input.C1TextBox
        Me.LblContaCusto = New System.Windows.Forms.Label
        Me.TxtContaCusto = New C1.Win.C1Input.C1TextBox
        Me.LblPercIPI = New System.Windows.Forms.Label
        Me.TxtPercIPI = New C1.Win.C1Input.C1TextBox
        Me.LblPercICMS = New System.Windows.Forms.Label
        Me.TxtPercICMS = New C1.Win.C1Input.C1TextBox
        Me.LblRequisicao = New System.Windows.Forms.Label
        Me.TxtRequisicao = New C1.Win.C1Input.C1TextBox
        Me.LblAviso = New System.Windows.Forms.Label
        Me.TxtAviso = New C1.Win.C1Input.C1TextBox
        Me.LblNF = New System.Windows.Forms.Label
        Me.TxtNotaFiscal = New C1.Win.C1Input.C1TextBox
        Me.LblPedido = New System.Windows.Forms.Label
        Me.TxtPedido = New C1.Win.C1Input.C1TextBox
        Me.LblIpTerminal = New System.Windows.Forms.Label
        Me.TxtIPTerminal = New C1.Win.C1Input.C1TextBox
        Me.LblLogin = New System.Windows.Forms.Label
        Me.TxtLogin = New C1.Win.C1Input.C1TextBox
        Me.LblSeqEntradaSaida = New System.Windows.Forms.Label
        Me.TxtSeqEntradaSaida = New C1.Win.C1Input.C1TextBox
        Me.LblSeqMovto = New System.Windows.Forms.Label
        Me.TxtSeqMovto = New C1.Win.C1Input.C1TextBox
        Me.LblDataSistema = New System.Windows.Forms.Label
        Me.TxtDataSistema = New C1.Win.C1Input.C1TextBox
        Me.panel2 = New System.Windows.Forms.Panel
        Me.grupoLoteFabril = New System.Windows.Forms.GroupBox
        Me.LblDataFabricacao = New System.Windows.Forms.Label
        Me.TxtDataFabricacao = New C1.Win.C1Input.C1TextBox
        Me.LblValidade = New System.Windows.Forms.Label
        Me.TxtDataValidade = New C1.Win.C1Input.C1TextBox
        Me.LblLote = New System.Windows.Forms.Label
        Me.TxtLoteFabricacao = New C1.Win.C1Input.C1TextBox
        Me.LegendaSaida = New System.Windows.Forms.Panel
        Me.panel3 = New System.Windows.Forms.Panel
        Me.LblSaida = New System.Windows.Forms.Label
        Me.LblEntrada = New System.Windows.Forms.Label
        Me.LblOBS = New System.Windows.Forms.Label
        Me.TxtOBS = New C1.Win.C1Input.C1TextBox
        Me.DataFinal_1 = New System.Windows.Forms.DateTimePicker
        Me.label14 = New System.Windows.Forms.Label
        Me.label15 = New System.Windows.Forms.Label
        Me.DataInicial_1 = New System.Windows.Forms.DateTimePicker
        Me.BtImprimir_1 = New System.Windows.Forms.Button
        Me.BtExportarExcel_1 = New System.Windows.Forms.Button
        Me.DialogoBox = New System.Windows.Forms.SaveFileDialog
        Me.painelCabecalho.SuspendLayout()
        CType(Me.TxtDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbTipoProduto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCodigoProduto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbEstoque, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtParteNome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbProduto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFamilia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbGrupoProduto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFilial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelRodape.SuspendLayout()
        Me.panel1.SuspendLayout()
        Me.grupoOutrasInformacoes.SuspendLayout()
        CType(Me.TxtLocalConsumo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtFilialLote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtLoteContabil, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtContaCusto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPercIPI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPercICMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRequisicao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAviso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtNotaFiscal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPedido, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtIPTerminal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtSeqEntradaSaida, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtSeqMovto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDataSistema, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel2.SuspendLayout()
        Me.grupoLoteFabril.SuspendLayout()
        CType(Me.TxtDataFabricacao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDataValidade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtLoteFabricacao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtOBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'painelCabecalho
        '
        Me.painelCabecalho.BackColor = System.Drawing.Color.White
        Me.painelCabecalho.Controls.Add(Me.BtImprimir_1)
        Me.painelCabecalho.Controls.Add(Me.BtExportarExcel_1)
        Me.painelCabecalho.Controls.Add(Me.DataFinal_1)
        Me.painelCabecalho.Controls.Add(Me.label14)
        Me.painelCabecalho.Controls.Add(Me.label15)
        Me.painelCabecalho.Controls.Add(Me.DataInicial_1)
        Me.painelCabecalho.Controls.Add(Me.LblEntrada)
        Me.painelCabecalho.Controls.Add(Me.LblSaida)
        Me.painelCabecalho.Controls.Add(Me.panel3)
        Me.painelCabecalho.Controls.Add(Me.LegendaSaida)
        Me.painelCabecalho.Controls.Add(Me.BtOutrasInformacoes)
        Me.painelCabecalho.Controls.Add(Me.LblDocumento)
        Me.painelCabecalho.Controls.Add(Me.TxtDocumento)
        Me.painelCabecalho.Controls.Add(Me.cbTipoProduto)
        Me.painelCabecalho.Controls.Add(Me.LblTipoProduto)
        Me.painelCabecalho.Controls.Add(Me.TxtCodigoProduto)
        Me.painelCabecalho.Controls.Add(Me.cbEstoque)
        Me.painelCabecalho.Controls.Add(Me.LblEstoque)
        Me.painelCabecalho.Controls.Add(Me.LblPartedoNome)
        Me.painelCabecalho.Controls.Add(Me.TxtParteNome)
        Me.painelCabecalho.Controls.Add(Me.BtConsultar)
        Me.painelCabecalho.Controls.Add(Me.cbProduto)
        Me.painelCabecalho.Controls.Add(Me.LblProduto)
        Me.painelCabecalho.Controls.Add(Me.cbFamilia)
        Me.painelCabecalho.Controls.Add(Me.LblFamilia)
        Me.painelCabecalho.Controls.Add(Me.cbGrupoProduto)
        Me.painelCabecalho.Controls.Add(Me.LblGrupo)
        Me.painelCabecalho.Controls.Add(Me.cbFilial)
        Me.painelCabecalho.Controls.Add(Me.LblFilial)
        Me.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelCabecalho.Location = New System.Drawing.Point(0, 0)
        Me.painelCabecalho.Name = "painelCabecalho"
        Me.painelCabecalho.Size = New System.Drawing.Size(957, 95)
        Me.painelCabecalho.TabIndex = 1
        '
        'BtOutrasInformacoes
        '
        Me.BtOutrasInformacoes.Location = New System.Drawing.Point(843, 31)
        Me.BtOutrasInformacoes.Name = "BtOutrasInformacoes"
        Me.BtOutrasInformacoes.Size = New System.Drawing.Size(98, 30)
        Me.BtOutrasInformacoes.TabIndex = 173
        Me.BtOutrasInformacoes.Text = "Mostrar outras informações"
        Me.BtOutrasInformacoes.UseVisualStyleBackColor = True
        Me.BtOutrasInformacoes.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.BtOutrasInformacoes.Click, AddressOf Me.BtOutrasInformacoes_Click
        '
        'LblDocumento
        '
        Me.LblDocumento.AutoSize = True
        Me.LblDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDocumento.Location = New System.Drawing.Point(347, 65)
        Me.LblDocumento.Name = "LblDocumento"
        Me.LblDocumento.Size = New System.Drawing.Size(62, 13)
        Me.LblDocumento.TabIndex = 172
        Me.LblDocumento.Text = "Documento"
        '
        'TxtDocumento
        '
        Me.TxtDocumento.AcceptsTab = True
        Me.TxtDocumento.BackColor = System.Drawing.Color.White
        Me.TxtDocumento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDocumento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocumento.Location = New System.Drawing.Point(413, 63)
        Me.TxtDocumento.MaxLength = 50
        Me.TxtDocumento.Name = "TxtDocumento"
        Me.TxtDocumento.Size = New System.Drawing.Size(86, 18)
        Me.TxtDocumento.TabIndex = 171
        Me.TxtDocumento.Tag = Nothing
        Me.TxtDocumento.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'cbTipoProduto
        '
        Me.cbTipoProduto.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbTipoProduto.AutoCompletion = True
        Me.cbTipoProduto.AutoDropDown = True
        Me.cbTipoProduto.AutoSelect = True
        Me.cbTipoProduto.AutoSize = False
        Me.cbTipoProduto.Caption = ""
        Me.cbTipoProduto.CaptionHeight = 14
        Me.cbTipoProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbTipoProduto.ColumnCaptionHeight = 14
        Me.cbTipoProduto.ColumnFooterHeight = 14
        Me.cbTipoProduto.ContentHeight = 12
        Me.cbTipoProduto.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbTipoProduto.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbTipoProduto.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTipoProduto.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbTipoProduto.EditorHeight = 12
        Me.cbTipoProduto.Images.Add(CType(resources.GetObject("cbTipoProduto.Images"), System.Drawing.Image))
        Me.cbTipoProduto.ItemHeight = 15
        Me.cbTipoProduto.Location = New System.Drawing.Point(96, 65)
        Me.cbTipoProduto.MatchEntryTimeout = CType(2000, Long)
        Me.cbTipoProduto.MaxDropDownItems = CType(5, Short)
        Me.cbTipoProduto.MaxLength = 32767
        Me.cbTipoProduto.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbTipoProduto.Name = "cbTipoProduto"
        Me.cbTipoProduto.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbTipoProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbTipoProduto.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbTipoProduto.Size = New System.Drawing.Size(243, 18)
        Me.cbTipoProduto.TabIndex = 169
        Me.cbTipoProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbTipoProduto.PropBag = resources.GetString("cbTipoProduto.PropBag")
        '
        'LblTipoProduto
        '
        Me.LblTipoProduto.AutoSize = True
        Me.LblTipoProduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTipoProduto.Location = New System.Drawing.Point(12, 68)
        Me.LblTipoProduto.Name = "LblTipoProduto"
        Me.LblTipoProduto.Size = New System.Drawing.Size(82, 13)
        Me.LblTipoProduto.TabIndex = 170
        Me.LblTipoProduto.Text = "Tipo de produto"
        '
        'TxtCodigoProduto
        '
        Me.TxtCodigoProduto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCodigoProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCodigoProduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCodigoProduto.Location = New System.Drawing.Point(391, 5)
        Me.TxtCodigoProduto.MaxLength = 10
        Me.TxtCodigoProduto.Name = "TxtCodigoProduto"
        Me.TxtCodigoProduto.Size = New System.Drawing.Size(84, 18)
        Me.TxtCodigoProduto.TabIndex = 0
        Me.TxtCodigoProduto.Tag = Nothing
        Me.TxtCodigoProduto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCodigoProduto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCodigoProduto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.TxtCodigoProduto.Validating, AddressOf Me.TxtCodigoProduto_Validating
        '
        'cbEstoque
        '
        Me.cbEstoque.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbEstoque.AutoCompletion = True
        Me.cbEstoque.AutoDropDown = True
        Me.cbEstoque.AutoSelect = True
        Me.cbEstoque.AutoSize = False
        Me.cbEstoque.Caption = ""
        Me.cbEstoque.CaptionHeight = 14
        Me.cbEstoque.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbEstoque.ColumnCaptionHeight = 14
        Me.cbEstoque.ColumnFooterHeight = 14
        Me.cbEstoque.ContentHeight = 12
        Me.cbEstoque.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbEstoque.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbEstoque.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEstoque.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbEstoque.EditorHeight = 12
        Me.cbEstoque.Images.Add(CType(resources.GetObject("cbEstoque.Images"), System.Drawing.Image))
        Me.cbEstoque.ItemHeight = 15
        Me.cbEstoque.Location = New System.Drawing.Point(477, 44)
        Me.cbEstoque.MatchEntryTimeout = CType(2000, Long)
        Me.cbEstoque.MaxDropDownItems = CType(5, Short)
        Me.cbEstoque.MaxLength = 32767
        Me.cbEstoque.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbEstoque.Name = "cbEstoque"
        Me.cbEstoque.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbEstoque.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbEstoque.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbEstoque.Size = New System.Drawing.Size(282, 18)
        Me.cbEstoque.TabIndex = 4
        Me.cbEstoque.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbEstoque.PropBag = resources.GetString("cbEstoque.PropBag")
        '
        'LblEstoque
        '
        Me.LblEstoque.AutoSize = True
        Me.LblEstoque.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEstoque.Location = New System.Drawing.Point(428, 47)
        Me.LblEstoque.Name = "LblEstoque"
        Me.LblEstoque.Size = New System.Drawing.Size(46, 13)
        Me.LblEstoque.TabIndex = 166
        Me.LblEstoque.Text = "Estoque"
        '
        'LblPartedoNome
        '
        Me.LblPartedoNome.AutoSize = True
        Me.LblPartedoNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPartedoNome.Location = New System.Drawing.Point(344, 28)
        Me.LblPartedoNome.Name = "LblPartedoNome"
        Me.LblPartedoNome.Size = New System.Drawing.Size(130, 13)
        Me.LblPartedoNome.TabIndex = 165
        Me.LblPartedoNome.Text = "Parte do nome do produto"
        '
        'TxtParteNome
        '
        Me.TxtParteNome.BackColor = System.Drawing.Color.White
        Me.TxtParteNome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtParteNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtParteNome.Location = New System.Drawing.Point(477, 25)
        Me.TxtParteNome.MaxLength = 50
        Me.TxtParteNome.Name = "TxtParteNome"
        Me.TxtParteNome.Size = New System.Drawing.Size(282, 18)
        Me.TxtParteNome.TabIndex = 2
        Me.TxtParteNome.Tag = Nothing
        Me.TxtParteNome.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'BtConsultar
        '
        Me.BtConsultar.Location = New System.Drawing.Point(843, 4)
        Me.BtConsultar.Name = "BtConsultar"
        Me.BtConsultar.Size = New System.Drawing.Size(98, 25)
        Me.BtConsultar.TabIndex = 3
        Me.BtConsultar.Text = "Consultar"
        Me.BtConsultar.UseVisualStyleBackColor = True
        Me.BtConsultar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.BtConsultar.Click, AddressOf Me.BtConsultar_Click
        '
        'cbProduto
        '
        Me.cbProduto.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbProduto.AutoCompletion = True
        Me.cbProduto.AutoDropDown = True
        Me.cbProduto.AutoSelect = True
        Me.cbProduto.AutoSize = False
        Me.cbProduto.Caption = ""
        Me.cbProduto.CaptionHeight = 14
        Me.cbProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbProduto.ColumnCaptionHeight = 14
        Me.cbProduto.ColumnFooterHeight = 14
        Me.cbProduto.ContentHeight = 12
        Me.cbProduto.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbProduto.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbProduto.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbProduto.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbProduto.EditorHeight = 12
        Me.cbProduto.Images.Add(CType(resources.GetObject("cbProduto.Images"), System.Drawing.Image))
        Me.cbProduto.ItemHeight = 15
        Me.cbProduto.Location = New System.Drawing.Point(477, 5)
        Me.cbProduto.MatchEntryTimeout = CType(2000, Long)
        Me.cbProduto.MaxDropDownItems = CType(5, Short)
        Me.cbProduto.MaxLength = 32767
        Me.cbProduto.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbProduto.Name = "cbProduto"
        Me.cbProduto.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbProduto.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbProduto.Size = New System.Drawing.Size(282, 18)
        Me.cbProduto.TabIndex = 1
        Me.cbProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbProduto.PropBag = resources.GetString("cbProduto.PropBag")
        '
        'LblProduto
        '
        Me.LblProduto.AutoSize = True
        Me.LblProduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblProduto.Location = New System.Drawing.Point(345, 8)
        Me.LblProduto.Name = "LblProduto"
        Me.LblProduto.Size = New System.Drawing.Size(44, 13)
        Me.LblProduto.TabIndex = 161
        Me.LblProduto.Text = "Produto"
        '
        'cbFamilia
        '
        Me.cbFamilia.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbFamilia.AutoCompletion = True
        Me.cbFamilia.AutoDropDown = True
        Me.cbFamilia.AutoSelect = True
        Me.cbFamilia.AutoSize = False
        Me.cbFamilia.Caption = ""
        Me.cbFamilia.CaptionHeight = 14
        Me.cbFamilia.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbFamilia.ColumnCaptionHeight = 14
        Me.cbFamilia.ColumnFooterHeight = 14
        Me.cbFamilia.ContentHeight = 12
        Me.cbFamilia.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbFamilia.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbFamilia.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFamilia.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbFamilia.EditorHeight = 12
        Me.cbFamilia.Images.Add(CType(resources.GetObject("cbFamilia.Images"), System.Drawing.Image))
        Me.cbFamilia.ItemHeight = 15
        Me.cbFamilia.Location = New System.Drawing.Point(96, 45)
        Me.cbFamilia.MatchEntryTimeout = CType(2000, Long)
        Me.cbFamilia.MaxDropDownItems = CType(5, Short)
        Me.cbFamilia.MaxLength = 32767
        Me.cbFamilia.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbFamilia.Name = "cbFamilia"
        Me.cbFamilia.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbFamilia.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbFamilia.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbFamilia.Size = New System.Drawing.Size(243, 18)
        Me.cbFamilia.TabIndex = 7
        Me.cbFamilia.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbFamilia.PropBag = resources.GetString("cbFamilia.PropBag")
        '
        'LblFamilia
        '
        Me.LblFamilia.AutoSize = True
        Me.LblFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFamilia.Location = New System.Drawing.Point(52, 48)
        Me.LblFamilia.Name = "LblFamilia"
        Me.LblFamilia.Size = New System.Drawing.Size(41, 13)
        Me.LblFamilia.TabIndex = 159
        Me.LblFamilia.Text = "Família"
        '
        'cbGrupoProduto
        '
        Me.cbGrupoProduto.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbGrupoProduto.AutoCompletion = True
        Me.cbGrupoProduto.AutoDropDown = True
        Me.cbGrupoProduto.AutoSelect = True
        Me.cbGrupoProduto.AutoSize = False
        Me.cbGrupoProduto.Caption = ""
        Me.cbGrupoProduto.CaptionHeight = 14
        Me.cbGrupoProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbGrupoProduto.ColumnCaptionHeight = 14
        Me.cbGrupoProduto.ColumnFooterHeight = 14
        Me.cbGrupoProduto.ContentHeight = 12
        Me.cbGrupoProduto.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbGrupoProduto.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbGrupoProduto.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbGrupoProduto.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbGrupoProduto.EditorHeight = 12
        Me.cbGrupoProduto.Images.Add(CType(resources.GetObject("cbGrupoProduto.Images"), System.Drawing.Image))
        Me.cbGrupoProduto.ItemHeight = 15
        Me.cbGrupoProduto.Location = New System.Drawing.Point(96, 25)
        Me.cbGrupoProduto.MatchEntryTimeout = CType(2000, Long)
        Me.cbGrupoProduto.MaxDropDownItems = CType(5, Short)
        Me.cbGrupoProduto.MaxLength = 32767
        Me.cbGrupoProduto.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbGrupoProduto.Name = "cbGrupoProduto"
        Me.cbGrupoProduto.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbGrupoProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbGrupoProduto.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbGrupoProduto.Size = New System.Drawing.Size(243, 18)
        Me.cbGrupoProduto.TabIndex = 6
        Me.cbGrupoProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbGrupoProduto.PropBag = resources.GetString("cbGrupoProduto.PropBag")
        '
        'LblGrupo
        '
        Me.LblGrupo.AutoSize = True
        Me.LblGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrupo.Location = New System.Drawing.Point(6, 28)
        Me.LblGrupo.Name = "LblGrupo"
        Me.LblGrupo.Size = New System.Drawing.Size(88, 13)
        Me.LblGrupo.TabIndex = 157
        Me.LblGrupo.Text = "Grupo/sub-grupo"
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
        Me.cbFilial.Location = New System.Drawing.Point(96, 5)
        Me.cbFilial.MatchEntryTimeout = CType(2000, Long)
        Me.cbFilial.MaxDropDownItems = CType(5, Short)
        Me.cbFilial.MaxLength = 32767
        Me.cbFilial.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbFilial.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbFilial.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbFilial.Size = New System.Drawing.Size(243, 18)
        Me.cbFilial.TabIndex = 5
        Me.cbFilial.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbFilial.PropBag = resources.GetString("cbFilial.PropBag")
        '
        'LblFilial
        '
        Me.LblFilial.AutoSize = True
        Me.LblFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFilial.Location = New System.Drawing.Point(46, 8)
        Me.LblFilial.Name = "LblFilial"
        Me.LblFilial.Size = New System.Drawing.Size(48, 13)
        Me.LblFilial.TabIndex = 155
        Me.LblFilial.Text = "Filial/loja"
        '
        'painelEstoque
        '
        Me.painelEstoque.BackColor = System.Drawing.Color.White
        Me.painelEstoque.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelEstoque.Location = New System.Drawing.Point(0, 95)
        Me.painelEstoque.Name = "painelEstoque"
        Me.painelEstoque.Size = New System.Drawing.Size(957, 231)
        Me.painelEstoque.TabIndex = 2
        '
        'painelRodape
        '
        Me.painelRodape.BackColor = System.Drawing.Color.White
        Me.painelRodape.Controls.Add(Me.panel1)
        Me.painelRodape.Controls.Add(Me.panel2)
        Me.painelRodape.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.painelRodape.Location = New System.Drawing.Point(0, 326)
        Me.painelRodape.Name = "painelRodape"
        Me.painelRodape.Size = New System.Drawing.Size(957, 133)
        Me.painelRodape.TabIndex = 3
        '
        'panel1
        '
        Me.panel1.Controls.Add(Me.grupoOutrasInformacoes)
        Me.panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel1.Location = New System.Drawing.Point(0, 0)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(762, 133)
        Me.panel1.TabIndex = 1
        '
        'grupoOutrasInformacoes
        '
        Me.grupoOutrasInformacoes.Controls.Add(Me.LblOBS)
        Me.grupoOutrasInformacoes.Controls.Add(Me.TxtOBS)
        Me.grupoOutrasInformacoes.Controls.Add(Me.LblLocalConsumo)
        Me.grupoOutrasInformacoes.Controls.Add(Me.TxtLocalConsumo)
        Me.grupoOutrasInformacoes.Controls.Add(Me.LblFilialLote)
        Me.grupoOutrasInformacoes.Controls.Add(Me.TxtFilialLote)
        Me.grupoOutrasInformacoes.Controls.Add(Me.LblLoteContabil)
        Me.grupoOutrasInformacoes.Controls.Add(Me.TxtLoteContabil)
        Me.grupoOutrasInformacoes.Controls.Add(Me.LblContaCusto)
        Me.grupoOutrasInformacoes.Controls.Add(Me.TxtContaCusto)
        Me.grupoOutrasInformacoes.Controls.Add(Me.LblPercIPI)
        Me.grupoOutrasInformacoes.Controls.Add(Me.TxtPercIPI)
        Me.grupoOutrasInformacoes.Controls.Add(Me.LblPercICMS)
        Me.grupoOutrasInformacoes.Controls.Add(Me.TxtPercICMS)
        Me.grupoOutrasInformacoes.Controls.Add(Me.LblRequisicao)
        Me.grupoOutrasInformacoes.Controls.Add(Me.TxtRequisicao)
        Me.grupoOutrasInformacoes.Controls.Add(Me.LblAviso)
        Me.grupoOutrasInformacoes.Controls.Add(Me.TxtAviso)
        Me.grupoOutrasInformacoes.Controls.Add(Me.LblNF)
        Me.grupoOutrasInformacoes.Controls.Add(Me.TxtNotaFiscal)
        Me.grupoOutrasInformacoes.Controls.Add(Me.LblPedido)
        Me.grupoOutrasInformacoes.Controls.Add(Me.TxtPedido)
        Me.grupoOutrasInformacoes.Controls.Add(Me.LblIpTerminal)
        Me.grupoOutrasInformacoes.Controls.Add(Me.TxtIPTerminal)
        Me.grupoOutrasInformacoes.Controls.Add(Me.LblLogin)
        Me.grupoOutrasInformacoes.Controls.Add(Me.TxtLogin)
        Me.grupoOutrasInformacoes.Controls.Add(Me.LblSeqEntradaSaida)
        Me.grupoOutrasInformacoes.Controls.Add(Me.TxtSeqEntradaSaida)
        Me.grupoOutrasInformacoes.Controls.Add(Me.LblSeqMovto)
        Me.grupoOutrasInformacoes.Controls.Add(Me.TxtSeqMovto)
        Me.grupoOutrasInformacoes.Controls.Add(Me.LblDataSistema)
        Me.grupoOutrasInformacoes.Controls.Add(Me.TxtDataSistema)
        Me.grupoOutrasInformacoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grupoOutrasInformacoes.Location = New System.Drawing.Point(0, 0)
        Me.grupoOutrasInformacoes.Name = "grupoOutrasInformacoes"
        Me.grupoOutrasInformacoes.Size = New System.Drawing.Size(762, 133)
        Me.grupoOutrasInformacoes.TabIndex = 1
        Me.grupoOutrasInformacoes.TabStop = False
        Me.grupoOutrasInformacoes.Text = "Outras informações"
        '
        'LblLocalConsumo
        '
        Me.LblLocalConsumo.AutoSize = True
        Me.LblLocalConsumo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLocalConsumo.Location = New System.Drawing.Point(0, 55)
        Me.LblLocalConsumo.Name = "LblLocalConsumo"
        Me.LblLocalConsumo.Size = New System.Drawing.Size(79, 13)
        Me.LblLocalConsumo.TabIndex = 204
        Me.LblLocalConsumo.Text = "Local consumo"
        Me.LblLocalConsumo.UseMnemonic = False
        '
        'TxtLocalConsumo
        '
        Me.TxtLocalConsumo.AcceptsTab = True
        Me.TxtLocalConsumo.BackColor = System.Drawing.Color.White
        Me.TxtLocalConsumo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtLocalConsumo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLocalConsumo.Location = New System.Drawing.Point(82, 53)
        Me.TxtLocalConsumo.MaxLength = 1000
        Me.TxtLocalConsumo.Name = "TxtLocalConsumo"
        Me.TxtLocalConsumo.Size = New System.Drawing.Size(316, 18)
        Me.TxtLocalConsumo.TabIndex = 203
        Me.TxtLocalConsumo.Tag = Nothing
        Me.TxtLocalConsumo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblFilialLote
        '
        Me.LblFilialLote.AutoSize = True
        Me.LblFilialLote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFilialLote.Location = New System.Drawing.Point(578, 94)
        Me.LblFilialLote.Name = "LblFilialLote"
        Me.LblFilialLote.Size = New System.Drawing.Size(47, 13)
        Me.LblFilialLote.TabIndex = 202
        Me.LblFilialLote.Text = "Filial lote"
        '
        'TxtFilialLote
        '
        Me.TxtFilialLote.AcceptsTab = True
        Me.TxtFilialLote.BackColor = System.Drawing.Color.White
        Me.TxtFilialLote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFilialLote.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFilialLote.Location = New System.Drawing.Point(628, 91)
        Me.TxtFilialLote.MaxLength = 50
        Me.TxtFilialLote.Name = "TxtFilialLote"
        Me.TxtFilialLote.Size = New System.Drawing.Size(52, 18)
        Me.TxtFilialLote.TabIndex = 201
        Me.TxtFilialLote.Tag = Nothing
        Me.TxtFilialLote.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblLoteContabil
        '
        Me.LblLoteContabil.AutoSize = True
        Me.LblLoteContabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLoteContabil.Location = New System.Drawing.Point(397, 94)
        Me.LblLoteContabil.Name = "LblLoteContabil"
        Me.LblLoteContabil.Size = New System.Drawing.Size(68, 13)
        Me.LblLoteContabil.TabIndex = 200
        Me.LblLoteContabil.Text = "Lote contábil"
        '
        'TxtLoteContabil
        '
        Me.TxtLoteContabil.AcceptsTab = True
        Me.TxtLoteContabil.BackColor = System.Drawing.Color.White
        Me.TxtLoteContabil.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtLoteContabil.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLoteContabil.Location = New System.Drawing.Point(468, 91)
        Me.TxtLoteContabil.MaxLength = 50
        Me.TxtLoteContabil.Name = "TxtLoteContabil"
        Me.TxtLoteContabil.Size = New System.Drawing.Size(86, 18)
        Me.TxtLoteContabil.TabIndex = 199
        Me.TxtLoteContabil.Tag = Nothing
        Me.TxtLoteContabil.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblContaCusto
        '
        Me.LblContaCusto.AutoSize = True
        Me.LblContaCusto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblContaCusto.Location = New System.Drawing.Point(10, 36)
        Me.LblContaCusto.Name = "LblContaCusto"
        Me.LblContaCusto.Size = New System.Drawing.Size(64, 13)
        Me.LblContaCusto.TabIndex = 198
        Me.LblContaCusto.Text = "Conta custo"
        Me.LblContaCusto.UseMnemonic = False
        '
        'TxtContaCusto
        '
        Me.TxtContaCusto.AcceptsTab = True
        Me.TxtContaCusto.BackColor = System.Drawing.Color.White
        Me.TxtContaCusto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtContaCusto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtContaCusto.Location = New System.Drawing.Point(82, 34)
        Me.TxtContaCusto.MaxLength = 1000
        Me.TxtContaCusto.Name = "TxtContaCusto"
        Me.TxtContaCusto.Size = New System.Drawing.Size(316, 18)
        Me.TxtContaCusto.TabIndex = 197
        Me.TxtContaCusto.Tag = Nothing
        Me.TxtContaCusto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblPercIPI
        '
        Me.LblPercIPI.AutoSize = True
        Me.LblPercIPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPercIPI.Location = New System.Drawing.Point(593, 76)
        Me.LblPercIPI.Name = "LblPercIPI"
        Me.LblPercIPI.Size = New System.Drawing.Size(31, 13)
        Me.LblPercIPI.TabIndex = 196
        Me.LblPercIPI.Text = "% IPI"
        '
        'TxtPercIPI
        '
        Me.TxtPercIPI.AcceptsTab = True
        Me.TxtPercIPI.BackColor = System.Drawing.Color.White
        Me.TxtPercIPI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPercIPI.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPercIPI.Location = New System.Drawing.Point(628, 72)
        Me.TxtPercIPI.MaxLength = 50
        Me.TxtPercIPI.Name = "TxtPercIPI"
        Me.TxtPercIPI.Size = New System.Drawing.Size(52, 18)
        Me.TxtPercIPI.TabIndex = 195
        Me.TxtPercIPI.Tag = Nothing
        Me.TxtPercIPI.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblPercICMS
        '
        Me.LblPercICMS.AutoSize = True
        Me.LblPercICMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPercICMS.Location = New System.Drawing.Point(580, 57)
        Me.LblPercICMS.Name = "LblPercICMS"
        Me.LblPercICMS.Size = New System.Drawing.Size(44, 13)
        Me.LblPercICMS.TabIndex = 194
        Me.LblPercICMS.Text = "% ICMS"
        '
        'TxtPercICMS
        '
        Me.TxtPercICMS.AcceptsTab = True
        Me.TxtPercICMS.BackColor = System.Drawing.Color.White
        Me.TxtPercICMS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPercICMS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPercICMS.Location = New System.Drawing.Point(628, 53)
        Me.TxtPercICMS.MaxLength = 50
        Me.TxtPercICMS.Name = "TxtPercICMS"
        Me.TxtPercICMS.Size = New System.Drawing.Size(52, 18)
        Me.TxtPercICMS.TabIndex = 193
        Me.TxtPercICMS.Tag = Nothing
        Me.TxtPercICMS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblRequisicao
        '
        Me.LblRequisicao.AutoSize = True
        Me.LblRequisicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRequisicao.Location = New System.Drawing.Point(405, 56)
        Me.LblRequisicao.Name = "LblRequisicao"
        Me.LblRequisicao.Size = New System.Drawing.Size(60, 13)
        Me.LblRequisicao.TabIndex = 192
        Me.LblRequisicao.Text = "Requisição"
        '
        'TxtRequisicao
        '
        Me.TxtRequisicao.AcceptsTab = True
        Me.TxtRequisicao.BackColor = System.Drawing.Color.White
        Me.TxtRequisicao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtRequisicao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRequisicao.Location = New System.Drawing.Point(468, 53)
        Me.TxtRequisicao.MaxLength = 50
        Me.TxtRequisicao.Name = "TxtRequisicao"
        Me.TxtRequisicao.Size = New System.Drawing.Size(86, 18)
        Me.TxtRequisicao.TabIndex = 191
        Me.TxtRequisicao.Tag = Nothing
        Me.TxtRequisicao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblAviso
        '
        Me.LblAviso.AutoSize = True
        Me.LblAviso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAviso.Location = New System.Drawing.Point(432, 75)
        Me.LblAviso.Name = "LblAviso"
        Me.LblAviso.Size = New System.Drawing.Size(33, 13)
        Me.LblAviso.TabIndex = 190
        Me.LblAviso.Text = "Aviso"
        '
        'TxtAviso
        '
        Me.TxtAviso.AcceptsTab = True
        Me.TxtAviso.BackColor = System.Drawing.Color.White
        Me.TxtAviso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAviso.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtAviso.Location = New System.Drawing.Point(468, 72)
        Me.TxtAviso.MaxLength = 50
        Me.TxtAviso.Name = "TxtAviso"
        Me.TxtAviso.Size = New System.Drawing.Size(86, 18)
        Me.TxtAviso.TabIndex = 189
        Me.TxtAviso.Tag = Nothing
        Me.TxtAviso.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblNF
        '
        Me.LblNF.AutoSize = True
        Me.LblNF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNF.Location = New System.Drawing.Point(408, 36)
        Me.LblNF.Name = "LblNF"
        Me.LblNF.Size = New System.Drawing.Size(57, 13)
        Me.LblNF.TabIndex = 188
        Me.LblNF.Text = "Nota fiscal"
        '
        'TxtNotaFiscal
        '
        Me.TxtNotaFiscal.AcceptsTab = True
        Me.TxtNotaFiscal.BackColor = System.Drawing.Color.White
        Me.TxtNotaFiscal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNotaFiscal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNotaFiscal.Location = New System.Drawing.Point(468, 34)
        Me.TxtNotaFiscal.MaxLength = 50
        Me.TxtNotaFiscal.Name = "TxtNotaFiscal"
        Me.TxtNotaFiscal.Size = New System.Drawing.Size(86, 18)
        Me.TxtNotaFiscal.TabIndex = 187
        Me.TxtNotaFiscal.Tag = Nothing
        Me.TxtNotaFiscal.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblPedido
        '
        Me.LblPedido.AutoSize = True
        Me.LblPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPedido.Location = New System.Drawing.Point(585, 37)
        Me.LblPedido.Name = "LblPedido"
        Me.LblPedido.Size = New System.Drawing.Size(40, 13)
        Me.LblPedido.TabIndex = 186
        Me.LblPedido.Text = "Pedido"
        '
        'TxtPedido
        '
        Me.TxtPedido.AcceptsTab = True
        Me.TxtPedido.BackColor = System.Drawing.Color.White
        Me.TxtPedido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPedido.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPedido.Location = New System.Drawing.Point(628, 34)
        Me.TxtPedido.MaxLength = 50
        Me.TxtPedido.Name = "TxtPedido"
        Me.TxtPedido.Size = New System.Drawing.Size(86, 18)
        Me.TxtPedido.TabIndex = 185
        Me.TxtPedido.Tag = Nothing
        Me.TxtPedido.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblIpTerminal
        '
        Me.LblIpTerminal.AutoSize = True
        Me.LblIpTerminal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIpTerminal.Location = New System.Drawing.Point(10, 93)
        Me.LblIpTerminal.Name = "LblIpTerminal"
        Me.LblIpTerminal.Size = New System.Drawing.Size(70, 13)
        Me.LblIpTerminal.TabIndex = 184
        Me.LblIpTerminal.Text = "Ip do terminal"
        '
        'TxtIPTerminal
        '
        Me.TxtIPTerminal.AcceptsTab = True
        Me.TxtIPTerminal.BackColor = System.Drawing.Color.White
        Me.TxtIPTerminal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtIPTerminal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtIPTerminal.Location = New System.Drawing.Point(82, 91)
        Me.TxtIPTerminal.MaxLength = 1000
        Me.TxtIPTerminal.Name = "TxtIPTerminal"
        Me.TxtIPTerminal.Size = New System.Drawing.Size(257, 18)
        Me.TxtIPTerminal.TabIndex = 183
        Me.TxtIPTerminal.Tag = Nothing
        Me.TxtIPTerminal.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblLogin
        '
        Me.LblLogin.AutoSize = True
        Me.LblLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLogin.Location = New System.Drawing.Point(46, 75)
        Me.LblLogin.Name = "LblLogin"
        Me.LblLogin.Size = New System.Drawing.Size(33, 13)
        Me.LblLogin.TabIndex = 182
        Me.LblLogin.Text = "Login"
        '
        'TxtLogin
        '
        Me.TxtLogin.AcceptsTab = True
        Me.TxtLogin.BackColor = System.Drawing.Color.White
        Me.TxtLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtLogin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLogin.Location = New System.Drawing.Point(82, 72)
        Me.TxtLogin.MaxLength = 1000
        Me.TxtLogin.Name = "TxtLogin"
        Me.TxtLogin.Size = New System.Drawing.Size(257, 18)
        Me.TxtLogin.TabIndex = 181
        Me.TxtLogin.Tag = Nothing
        Me.TxtLogin.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblSeqEntradaSaida
        '
        Me.LblSeqEntradaSaida.AutoSize = True
        Me.LblSeqEntradaSaida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSeqEntradaSaida.Location = New System.Drawing.Point(180, 113)
        Me.LblSeqEntradaSaida.Name = "LblSeqEntradaSaida"
        Me.LblSeqEntradaSaida.Size = New System.Drawing.Size(96, 13)
        Me.LblSeqEntradaSaida.TabIndex = 180
        Me.LblSeqEntradaSaida.Text = "Seq.Entrada saída"
        '
        'TxtSeqEntradaSaida
        '
        Me.TxtSeqEntradaSaida.AcceptsTab = True
        Me.TxtSeqEntradaSaida.BackColor = System.Drawing.Color.White
        Me.TxtSeqEntradaSaida.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSeqEntradaSaida.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSeqEntradaSaida.Location = New System.Drawing.Point(280, 110)
        Me.TxtSeqEntradaSaida.MaxLength = 50
        Me.TxtSeqEntradaSaida.Name = "TxtSeqEntradaSaida"
        Me.TxtSeqEntradaSaida.Size = New System.Drawing.Size(87, 18)
        Me.TxtSeqEntradaSaida.TabIndex = 179
        Me.TxtSeqEntradaSaida.Tag = Nothing
        Me.TxtSeqEntradaSaida.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblSeqMovto
        '
        Me.LblSeqMovto.AutoSize = True
        Me.LblSeqMovto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSeqMovto.Location = New System.Drawing.Point(20, 112)
        Me.LblSeqMovto.Name = "LblSeqMovto"
        Me.LblSeqMovto.Size = New System.Drawing.Size(59, 13)
        Me.LblSeqMovto.TabIndex = 178
        Me.LblSeqMovto.Text = "Seq.Movto"
        '
        'TxtSeqMovto
        '
        Me.TxtSeqMovto.AcceptsTab = True
        Me.TxtSeqMovto.BackColor = System.Drawing.Color.White
        Me.TxtSeqMovto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSeqMovto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSeqMovto.Location = New System.Drawing.Point(82, 110)
        Me.TxtSeqMovto.MaxLength = 50
        Me.TxtSeqMovto.Name = "TxtSeqMovto"
        Me.TxtSeqMovto.Size = New System.Drawing.Size(87, 18)
        Me.TxtSeqMovto.TabIndex = 177
        Me.TxtSeqMovto.Tag = Nothing
        Me.TxtSeqMovto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblDataSistema
        '
        Me.LblDataSistema.AutoSize = True
        Me.LblDataSistema.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDataSistema.Location = New System.Drawing.Point(10, 16)
        Me.LblDataSistema.Name = "LblDataSistema"
        Me.LblDataSistema.Size = New System.Drawing.Size(68, 13)
        Me.LblDataSistema.TabIndex = 174
        Me.LblDataSistema.Text = "Data sistema"
        '
        'TxtDataSistema
        '
        Me.TxtDataSistema.AcceptsTab = True
        Me.TxtDataSistema.BackColor = System.Drawing.Color.White
        Me.TxtDataSistema.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDataSistema.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDataSistema.Location = New System.Drawing.Point(82, 15)
        Me.TxtDataSistema.MaxLength = 50
        Me.TxtDataSistema.Name = "TxtDataSistema"
        Me.TxtDataSistema.Size = New System.Drawing.Size(108, 18)
        Me.TxtDataSistema.TabIndex = 173
        Me.TxtDataSistema.Tag = Nothing
        Me.TxtDataSistema.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.grupoLoteFabril)
        Me.panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.panel2.Location = New System.Drawing.Point(762, 0)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(195, 133)
        Me.panel2.TabIndex = 2
        '
        'grupoLoteFabril
        '
        Me.grupoLoteFabril.Controls.Add(Me.LblDataFabricacao)
        Me.grupoLoteFabril.Controls.Add(Me.TxtDataFabricacao)
        Me.grupoLoteFabril.Controls.Add(Me.LblValidade)
        Me.grupoLoteFabril.Controls.Add(Me.TxtDataValidade)
        Me.grupoLoteFabril.Controls.Add(Me.LblLote)
        Me.grupoLoteFabril.Controls.Add(Me.TxtLoteFabricacao)
        Me.grupoLoteFabril.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grupoLoteFabril.Location = New System.Drawing.Point(0, 0)
        Me.grupoLoteFabril.Name = "grupoLoteFabril"
        Me.grupoLoteFabril.Size = New System.Drawing.Size(195, 133)
        Me.grupoLoteFabril.TabIndex = 0
        Me.grupoLoteFabril.TabStop = False
        Me.grupoLoteFabril.Text = "Lote/validade Fabricação"
        '
        'LblDataFabricacao
        '
        Me.LblDataFabricacao.AutoSize = True
        Me.LblDataFabricacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDataFabricacao.Location = New System.Drawing.Point(13, 77)
        Me.LblDataFabricacao.Name = "LblDataFabricacao"
        Me.LblDataFabricacao.Size = New System.Drawing.Size(83, 13)
        Me.LblDataFabricacao.TabIndex = 194
        Me.LblDataFabricacao.Text = "Data fabricação"
        '
        'TxtDataFabricacao
        '
        Me.TxtDataFabricacao.AcceptsTab = True
        Me.TxtDataFabricacao.BackColor = System.Drawing.Color.White
        Me.TxtDataFabricacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDataFabricacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDataFabricacao.Location = New System.Drawing.Point(101, 75)
        Me.TxtDataFabricacao.MaxLength = 50
        Me.TxtDataFabricacao.Name = "TxtDataFabricacao"
        Me.TxtDataFabricacao.Size = New System.Drawing.Size(86, 18)
        Me.TxtDataFabricacao.TabIndex = 193
        Me.TxtDataFabricacao.Tag = Nothing
        Me.TxtDataFabricacao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblValidade
        '
        Me.LblValidade.AutoSize = True
        Me.LblValidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblValidade.Location = New System.Drawing.Point(23, 57)
        Me.LblValidade.Name = "LblValidade"
        Me.LblValidade.Size = New System.Drawing.Size(73, 13)
        Me.LblValidade.TabIndex = 192
        Me.LblValidade.Text = "Data validade"
        '
        'TxtDataValidade
        '
        Me.TxtDataValidade.AcceptsTab = True
        Me.TxtDataValidade.BackColor = System.Drawing.Color.White
        Me.TxtDataValidade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDataValidade.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDataValidade.Location = New System.Drawing.Point(101, 55)
        Me.TxtDataValidade.MaxLength = 50
        Me.TxtDataValidade.Name = "TxtDataValidade"
        Me.TxtDataValidade.Size = New System.Drawing.Size(86, 18)
        Me.TxtDataValidade.TabIndex = 191
        Me.TxtDataValidade.Tag = Nothing
        Me.TxtDataValidade.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblLote
        '
        Me.LblLote.AutoSize = True
        Me.LblLote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLote.Location = New System.Drawing.Point(68, 37)
        Me.LblLote.Name = "LblLote"
        Me.LblLote.Size = New System.Drawing.Size(28, 13)
        Me.LblLote.TabIndex = 190
        Me.LblLote.Text = "Lote"
        '
        'TxtLoteFabricacao
        '
        Me.TxtLoteFabricacao.AcceptsTab = True
        Me.TxtLoteFabricacao.BackColor = System.Drawing.Color.White
        Me.TxtLoteFabricacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtLoteFabricacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLoteFabricacao.Location = New System.Drawing.Point(101, 35)
        Me.TxtLoteFabricacao.MaxLength = 50
        Me.TxtLoteFabricacao.Name = "TxtLoteFabricacao"
        Me.TxtLoteFabricacao.Size = New System.Drawing.Size(86, 18)
        Me.TxtLoteFabricacao.TabIndex = 189
        Me.TxtLoteFabricacao.Tag = Nothing
        Me.TxtLoteFabricacao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LegendaSaida
        '
        Me.LegendaSaida.BackColor = System.Drawing.Color.Red
        Me.LegendaSaida.Location = New System.Drawing.Point(765, 4)
        Me.LegendaSaida.Name = "LegendaSaida"
        Me.LegendaSaida.Size = New System.Drawing.Size(22, 19)
        Me.LegendaSaida.TabIndex = 174
        '
        'panel3
        '
        Me.panel3.BackColor = System.Drawing.Color.Blue
        Me.panel3.Location = New System.Drawing.Point(765, 25)
        Me.panel3.Name = "panel3"
        Me.panel3.Size = New System.Drawing.Size(22, 19)
        Me.panel3.TabIndex = 175
        '
        'LblSaida
        '
        Me.LblSaida.AutoSize = True
        Me.LblSaida.Location = New System.Drawing.Point(789, 7)
        Me.LblSaida.Name = "LblSaida"
        Me.LblSaida.Size = New System.Drawing.Size(36, 13)
        Me.LblSaida.TabIndex = 176
        Me.LblSaida.Text = "Saída"
        '
        'LblEntrada
        '
        Me.LblEntrada.AutoSize = True
        Me.LblEntrada.Location = New System.Drawing.Point(789, 27)
        Me.LblEntrada.Name = "LblEntrada"
        Me.LblEntrada.Size = New System.Drawing.Size(44, 13)
        Me.LblEntrada.TabIndex = 177
        Me.LblEntrada.Text = "Entrada"
        '
        'LblOBS
        '
        Me.LblOBS.AutoSize = True
        Me.LblOBS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOBS.Location = New System.Drawing.Point(191, 17)
        Me.LblOBS.Name = "LblOBS"
        Me.LblOBS.Size = New System.Drawing.Size(29, 13)
        Me.LblOBS.TabIndex = 206
        Me.LblOBS.Text = "OBS"
        Me.LblOBS.UseMnemonic = False
        '
        'TxtOBS
        '
        Me.TxtOBS.AcceptsTab = True
        Me.TxtOBS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtOBS.BackColor = System.Drawing.Color.White
        Me.TxtOBS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtOBS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtOBS.Location = New System.Drawing.Point(224, 15)
        Me.TxtOBS.MaxLength = 5000
        Me.TxtOBS.Name = "TxtOBS"
        Me.TxtOBS.Size = New System.Drawing.Size(531, 18)
        Me.TxtOBS.TabIndex = 205
        Me.TxtOBS.Tag = Nothing
        Me.TxtOBS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'DataFinal_1
        '
        Me.DataFinal_1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DataFinal_1.Location = New System.Drawing.Point(682, 63)
        Me.DataFinal_1.Name = "DataFinal_1"
        Me.DataFinal_1.Size = New System.Drawing.Size(104, 20)
        Me.DataFinal_1.TabIndex = 180
        '
        'label14
        '
        Me.label14.AutoSize = True
        Me.label14.BackColor = System.Drawing.Color.White
        Me.label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label14.Location = New System.Drawing.Point(665, 66)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(13, 13)
        Me.label14.TabIndex = 181
        Me.label14.Text = "à"
        '
        'label15
        '
        Me.label15.AutoSize = True
        Me.label15.BackColor = System.Drawing.Color.White
        Me.label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label15.Location = New System.Drawing.Point(509, 66)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(45, 13)
        Me.label15.TabIndex = 178
        Me.label15.Text = "Período"
        '
        'DataInicial_1
        '
        Me.DataInicial_1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DataInicial_1.Location = New System.Drawing.Point(557, 63)
        Me.DataInicial_1.Name = "DataInicial_1"
        Me.DataInicial_1.Size = New System.Drawing.Size(104, 20)
        Me.DataInicial_1.TabIndex = 179
        '
        'BtImprimir_1
        '
        Me.BtImprimir_1.AllowDrop = True
        Me.BtImprimir_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtImprimir_1.Image = CType(resources.GetObject("BtImprimir_1.Image"), System.Drawing.Image)
        Me.BtImprimir_1.Location = New System.Drawing.Point(898, 62)
        Me.BtImprimir_1.Name = "BtImprimir_1"
        Me.BtImprimir_1.Size = New System.Drawing.Size(44, 29)
        Me.BtImprimir_1.TabIndex = 183
        Me.BtImprimir_1.UseVisualStyleBackColor = True
        AddHandler Me.BtImprimir_1.Click, AddressOf Me.BtImprimir_1_Click
        '
        'BtExportarExcel_1
        '
        Me.BtExportarExcel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtExportarExcel_1.Image = CType(resources.GetObject("BtExportarExcel_1.Image"), System.Drawing.Image)
        Me.BtExportarExcel_1.Location = New System.Drawing.Point(842, 62)
        Me.BtExportarExcel_1.Name = "BtExportarExcel_1"
        Me.BtExportarExcel_1.Size = New System.Drawing.Size(44, 29)
        Me.BtExportarExcel_1.TabIndex = 182
        Me.BtExportarExcel_1.UseVisualStyleBackColor = True
        AddHandler Me.BtExportarExcel_1.Click, AddressOf Me.BtExportarExcel_1_Click
        '
        'FormConsultaMovtoEstoque
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(957, 459)
        Me.Controls.Add(Me.painelEstoque)
        Me.Controls.Add(Me.painelRodape)
        Me.Controls.Add(Me.painelCabecalho)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormConsultaMovtoEstoque"
        Me.Text = "Consulta movimentação do estoque"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.FormConsultaMovtoEstoque_Load
        Me.painelCabecalho.ResumeLayout(False)
        Me.painelCabecalho.PerformLayout()
        CType(Me.TxtDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbTipoProduto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCodigoProduto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbEstoque, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtParteNome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbProduto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFamilia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbGrupoProduto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFilial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelRodape.ResumeLayout(False)
        Me.panel1.ResumeLayout(False)
        Me.grupoOutrasInformacoes.ResumeLayout(False)
        Me.grupoOutrasInformacoes.PerformLayout()
        CType(Me.TxtLocalConsumo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtFilialLote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtLoteContabil, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtContaCusto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPercIPI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPercICMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRequisicao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAviso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtNotaFiscal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPedido, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtIPTerminal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtLogin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtSeqEntradaSaida, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtSeqMovto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDataSistema, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel2.ResumeLayout(False)
        Me.grupoLoteFabril.ResumeLayout(False)
        Me.grupoLoteFabril.PerformLayout()
        CType(Me.TxtDataFabricacao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDataValidade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtLoteFabricacao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtOBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private painelCabecalho As System.Windows.Forms.Panel
    Private cbTipoProduto As C1.Win.C1List.C1Combo
    Private LblTipoProduto As System.Windows.Forms.Label
    Private TxtCodigoProduto As C1.Win.C1Input.C1TextBox
    Private cbEstoque As C1.Win.C1List.C1Combo
    Private LblEstoque As System.Windows.Forms.Label
    Private LblPartedoNome As System.Windows.Forms.Label
    Private TxtParteNome As C1.Win.C1Input.C1TextBox
    Private BtConsultar As C1.Win.C1Input.C1Button
    Private cbProduto As C1.Win.C1List.C1Combo
    Private LblProduto As System.Windows.Forms.Label
    Private cbFamilia As C1.Win.C1List.C1Combo
    Private LblFamilia As System.Windows.Forms.Label
    Private cbGrupoProduto As C1.Win.C1List.C1Combo
    Private LblGrupo As System.Windows.Forms.Label
    Private cbFilial As C1.Win.C1List.C1Combo
    Private LblFilial As System.Windows.Forms.Label
    Private LblDocumento As System.Windows.Forms.Label
    Private TxtDocumento As C1.Win.C1Input.C1TextBox
    Private painelEstoque As System.Windows.Forms.Panel
    Private painelRodape As System.Windows.Forms.Panel
    Private panel1 As System.Windows.Forms.Panel
    Private grupoOutrasInformacoes As System.Windows.Forms.GroupBox
    Private LblFilialLote As System.Windows.Forms.Label
    Private TxtFilialLote As C1.Win.C1Input.C1TextBox
    Private LblLoteContabil As System.Windows.Forms.Label
    Private TxtLoteContabil As C1.Win.C1Input.C1TextBox
    Private LblContaCusto As System.Windows.Forms.Label
    Private TxtContaCusto As C1.Win.C1Input.C1TextBox
    Private LblPercIPI As System.Windows.Forms.Label
    Private TxtPercIPI As C1.Win.C1Input.C1TextBox
    Private LblPercICMS As System.Windows.Forms.Label
    Private TxtPercICMS As C1.Win.C1Input.C1TextBox
    Private LblRequisicao As System.Windows.Forms.Label
    Private TxtRequisicao As C1.Win.C1Input.C1TextBox
    Private LblAviso As System.Windows.Forms.Label
    Private TxtAviso As C1.Win.C1Input.C1TextBox
    Private LblNF As System.Windows.Forms.Label
    Private TxtNotaFiscal As C1.Win.C1Input.C1TextBox
    Private LblPedido As System.Windows.Forms.Label
    Private TxtPedido As C1.Win.C1Input.C1TextBox
    Private LblIpTerminal As System.Windows.Forms.Label
    Private TxtIPTerminal As C1.Win.C1Input.C1TextBox
    Private LblLogin As System.Windows.Forms.Label
    Private TxtLogin As C1.Win.C1Input.C1TextBox
    Private LblSeqEntradaSaida As System.Windows.Forms.Label
    Private TxtSeqEntradaSaida As C1.Win.C1Input.C1TextBox
    Private LblSeqMovto As System.Windows.Forms.Label
    Private TxtSeqMovto As C1.Win.C1Input.C1TextBox
    Private LblDataSistema As System.Windows.Forms.Label
    Private TxtDataSistema As C1.Win.C1Input.C1TextBox
    Private panel2 As System.Windows.Forms.Panel
    Private grupoLoteFabril As System.Windows.Forms.GroupBox
    Private LblDataFabricacao As System.Windows.Forms.Label
    Private TxtDataFabricacao As C1.Win.C1Input.C1TextBox
    Private LblValidade As System.Windows.Forms.Label
    Private TxtDataValidade As C1.Win.C1Input.C1TextBox
    Private LblLote As System.Windows.Forms.Label
    Private TxtLoteFabricacao As C1.Win.C1Input.C1TextBox
    Private BtOutrasInformacoes As C1.Win.C1Input.C1Button
    Private LblLocalConsumo As System.Windows.Forms.Label
    Private TxtLocalConsumo As C1.Win.C1Input.C1TextBox
    Private LblEntrada As System.Windows.Forms.Label
    Private LblSaida As System.Windows.Forms.Label
    Private panel3 As System.Windows.Forms.Panel
    Private LegendaSaida As System.Windows.Forms.Panel
    Private LblOBS As System.Windows.Forms.Label
    Private TxtOBS As C1.Win.C1Input.C1TextBox
    Private DataFinal_1 As System.Windows.Forms.DateTimePicker
    Private label14 As System.Windows.Forms.Label
    Private label15 As System.Windows.Forms.Label
    Private DataInicial_1 As System.Windows.Forms.DateTimePicker
    Private BtImprimir_1 As System.Windows.Forms.Button
    Private BtExportarExcel_1 As System.Windows.Forms.Button
    Private DialogoBox As System.Windows.Forms.SaveFileDialog
End Class
