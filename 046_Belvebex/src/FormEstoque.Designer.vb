<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEstoque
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEstoque))
        Me.painelParametrosMovto = New System.Windows.Forms.Panel()
        Me.LblData = New System.Windows.Forms.Label()
        Me.pdEmissao = New System.Windows.Forms.DateTimePicker()
        Me.label1 = New System.Windows.Forms.Label()
        Me.LblLocalConsumo = New System.Windows.Forms.Label()
        Me.cbLocalConsumo = New C1.Win.C1List.C1Combo()
        Me.TxtObs = New C1.Win.C1Input.C1TextBox()
        Me.LblOBS = New System.Windows.Forms.Label()
        Me.LblLocalEstoque = New System.Windows.Forms.Label()
        Me.cbLocalEstoque = New C1.Win.C1List.C1Combo()
        Me.LblEstoque = New System.Windows.Forms.Label()
        Me.cbEstoque = New C1.Win.C1List.C1Combo()
        Me.LblOperacao = New System.Windows.Forms.Label()
        Me.cbOperacao = New C1.Win.C1List.C1Combo()
        Me.c1DockingTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.c1DockingTabPage2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.painelMovto = New System.Windows.Forms.Panel()
        Me.painelOperacaoMovto = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavMovtoEstoque = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.btGravar = New C1.Win.C1InputPanel.InputButton()
        Me.inputLabel1 = New C1.Win.C1InputPanel.InputLabel()
        Me.c1DockingTabPage5 = New C1.Win.C1Command.C1DockingTabPage()
        Me.c1painelGradeOperacao = New C1.Win.C1InputPanel.C1InputPanel()
        Me.c1painelOperacao = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavTransferencia = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarOperacao = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefreshOperacao = New C1.Win.C1InputPanel.InputButton()
        Me.painelParametrosMovto.SuspendLayout()
        CType(Me.cbLocalConsumo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtObs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbLocalEstoque, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbEstoque, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbOperacao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1DockingTab1.SuspendLayout()
        Me.c1DockingTabPage2.SuspendLayout()
        CType(Me.painelOperacaoMovto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1DockingTabPage5.SuspendLayout()
        CType(Me.c1painelGradeOperacao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1painelOperacao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'painelParametrosMovto
        '
        Me.painelParametrosMovto.BackColor = System.Drawing.Color.White
        Me.painelParametrosMovto.Controls.Add(Me.LblData)
        Me.painelParametrosMovto.Controls.Add(Me.pdEmissao)
        Me.painelParametrosMovto.Controls.Add(Me.label1)
        Me.painelParametrosMovto.Controls.Add(Me.LblLocalConsumo)
        Me.painelParametrosMovto.Controls.Add(Me.cbLocalConsumo)
        Me.painelParametrosMovto.Controls.Add(Me.TxtObs)
        Me.painelParametrosMovto.Controls.Add(Me.LblOBS)
        Me.painelParametrosMovto.Controls.Add(Me.LblLocalEstoque)
        Me.painelParametrosMovto.Controls.Add(Me.cbLocalEstoque)
        Me.painelParametrosMovto.Controls.Add(Me.LblEstoque)
        Me.painelParametrosMovto.Controls.Add(Me.cbEstoque)
        Me.painelParametrosMovto.Controls.Add(Me.LblOperacao)
        Me.painelParametrosMovto.Controls.Add(Me.cbOperacao)
        Me.painelParametrosMovto.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelParametrosMovto.Location = New System.Drawing.Point(0, 0)
        Me.painelParametrosMovto.Name = "painelParametrosMovto"
        Me.painelParametrosMovto.Size = New System.Drawing.Size(743, 142)
        Me.painelParametrosMovto.TabIndex = 0
        '
        'LblData
        '
        Me.LblData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblData.AutoSize = True
        Me.LblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblData.Location = New System.Drawing.Point(443, 12)
        Me.LblData.Name = "LblData"
        Me.LblData.Size = New System.Drawing.Size(30, 13)
        Me.LblData.TabIndex = 266
        Me.LblData.Text = "Data"
        '
        'pdEmissao
        '
        Me.pdEmissao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pdEmissao.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.pdEmissao.Location = New System.Drawing.Point(475, 9)
        Me.pdEmissao.Name = "pdEmissao"
        Me.pdEmissao.Size = New System.Drawing.Size(102, 20)
        Me.pdEmissao.TabIndex = 265
        '
        'label1
        '
        Me.label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(463, 60)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(272, 26)
        Me.label1.TabIndex = 169
        Me.label1.Text = "OBS: Os parâmetros aqui informados serão os utilizados " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "na movimentação dos produt" & _
            "os indicados abaixo."
        '
        'LblLocalConsumo
        '
        Me.LblLocalConsumo.AutoSize = True
        Me.LblLocalConsumo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLocalConsumo.Location = New System.Drawing.Point(28, 75)
        Me.LblLocalConsumo.Name = "LblLocalConsumo"
        Me.LblLocalConsumo.Size = New System.Drawing.Size(79, 13)
        Me.LblLocalConsumo.TabIndex = 168
        Me.LblLocalConsumo.Text = "Local consumo"
        '
        'cbLocalConsumo
        '
        Me.cbLocalConsumo.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbLocalConsumo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbLocalConsumo.AutoCompletion = True
        Me.cbLocalConsumo.AutoDropDown = True
        Me.cbLocalConsumo.AutoSelect = True
        Me.cbLocalConsumo.AutoSize = False
        Me.cbLocalConsumo.Caption = ""
        Me.cbLocalConsumo.CaptionHeight = 14
        Me.cbLocalConsumo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbLocalConsumo.ColumnCaptionHeight = 14
        Me.cbLocalConsumo.ColumnFooterHeight = 14
        Me.cbLocalConsumo.ContentHeight = 12
        Me.cbLocalConsumo.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbLocalConsumo.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbLocalConsumo.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbLocalConsumo.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbLocalConsumo.EditorHeight = 12
        Me.cbLocalConsumo.Images.Add(CType(resources.GetObject("cbLocalConsumo.Images"), System.Drawing.Image))
        Me.cbLocalConsumo.ItemHeight = 15
        Me.cbLocalConsumo.Location = New System.Drawing.Point(111, 73)
        Me.cbLocalConsumo.MatchEntryTimeout = CType(2000, Long)
        Me.cbLocalConsumo.MaxDropDownItems = CType(5, Short)
        Me.cbLocalConsumo.MaxLength = 32767
        Me.cbLocalConsumo.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbLocalConsumo.Name = "cbLocalConsumo"
        Me.cbLocalConsumo.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbLocalConsumo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbLocalConsumo.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbLocalConsumo.Size = New System.Drawing.Size(250, 18)
        Me.cbLocalConsumo.TabIndex = 4
        Me.cbLocalConsumo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        AddHandler Me.cbLocalConsumo.Validating, AddressOf Me.cbLocalConsumo_Validating
        Me.cbLocalConsumo.PropBag = resources.GetString("cbLocalConsumo.PropBag")
        '
        'TxtObs
        '
        Me.TxtObs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtObs.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtObs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtObs.Location = New System.Drawing.Point(111, 94)
        Me.TxtObs.MaxLength = 20
        Me.TxtObs.Multiline = True
        Me.TxtObs.Name = "TxtObs"
        Me.TxtObs.Size = New System.Drawing.Size(445, 42)
        Me.TxtObs.TabIndex = 5
        Me.TxtObs.Tag = Nothing
        Me.TxtObs.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtObs.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblOBS
        '
        Me.LblOBS.AutoSize = True
        Me.LblOBS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOBS.Location = New System.Drawing.Point(78, 96)
        Me.LblOBS.Name = "LblOBS"
        Me.LblOBS.Size = New System.Drawing.Size(29, 13)
        Me.LblOBS.TabIndex = 166
        Me.LblOBS.Text = "OBS"
        '
        'LblLocalEstoque
        '
        Me.LblLocalEstoque.AutoSize = True
        Me.LblLocalEstoque.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLocalEstoque.Location = New System.Drawing.Point(33, 53)
        Me.LblLocalEstoque.Name = "LblLocalEstoque"
        Me.LblLocalEstoque.Size = New System.Drawing.Size(74, 13)
        Me.LblLocalEstoque.TabIndex = 154
        Me.LblLocalEstoque.Text = "Local estoque"
        '
        'cbLocalEstoque
        '
        Me.cbLocalEstoque.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbLocalEstoque.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbLocalEstoque.AutoCompletion = True
        Me.cbLocalEstoque.AutoDropDown = True
        Me.cbLocalEstoque.AutoSelect = True
        Me.cbLocalEstoque.AutoSize = False
        Me.cbLocalEstoque.Caption = ""
        Me.cbLocalEstoque.CaptionHeight = 14
        Me.cbLocalEstoque.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbLocalEstoque.ColumnCaptionHeight = 14
        Me.cbLocalEstoque.ColumnFooterHeight = 14
        Me.cbLocalEstoque.ContentHeight = 12
        Me.cbLocalEstoque.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbLocalEstoque.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbLocalEstoque.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbLocalEstoque.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbLocalEstoque.EditorHeight = 12
        Me.cbLocalEstoque.Images.Add(CType(resources.GetObject("cbLocalEstoque.Images"), System.Drawing.Image))
        Me.cbLocalEstoque.ItemHeight = 15
        Me.cbLocalEstoque.Location = New System.Drawing.Point(111, 52)
        Me.cbLocalEstoque.MatchEntryTimeout = CType(2000, Long)
        Me.cbLocalEstoque.MaxDropDownItems = CType(5, Short)
        Me.cbLocalEstoque.MaxLength = 32767
        Me.cbLocalEstoque.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbLocalEstoque.Name = "cbLocalEstoque"
        Me.cbLocalEstoque.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbLocalEstoque.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbLocalEstoque.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbLocalEstoque.Size = New System.Drawing.Size(250, 18)
        Me.cbLocalEstoque.TabIndex = 3
        Me.cbLocalEstoque.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        AddHandler Me.cbLocalEstoque.Validating, AddressOf Me.cbLocalEstoque_Validating
        Me.cbLocalEstoque.PropBag = resources.GetString("cbLocalEstoque.PropBag")
        '
        'LblEstoque
        '
        Me.LblEstoque.AutoSize = True
        Me.LblEstoque.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEstoque.ForeColor = System.Drawing.Color.Red
        Me.LblEstoque.Location = New System.Drawing.Point(61, 12)
        Me.LblEstoque.Name = "LblEstoque"
        Me.LblEstoque.Size = New System.Drawing.Size(46, 13)
        Me.LblEstoque.TabIndex = 143
        Me.LblEstoque.Text = "Estoque"
        '
        'cbEstoque
        '
        Me.cbEstoque.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbEstoque.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.cbEstoque.Location = New System.Drawing.Point(111, 10)
        Me.cbEstoque.MatchEntryTimeout = CType(2000, Long)
        Me.cbEstoque.MaxDropDownItems = CType(5, Short)
        Me.cbEstoque.MaxLength = 32767
        Me.cbEstoque.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbEstoque.Name = "cbEstoque"
        Me.cbEstoque.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbEstoque.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbEstoque.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbEstoque.Size = New System.Drawing.Size(250, 18)
        Me.cbEstoque.TabIndex = 1
        Me.cbEstoque.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        AddHandler Me.cbEstoque.Validating, AddressOf Me.cbEstoque_Validating
        Me.cbEstoque.PropBag = resources.GetString("cbEstoque.PropBag")
        '
        'LblOperacao
        '
        Me.LblOperacao.AutoSize = True
        Me.LblOperacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOperacao.ForeColor = System.Drawing.Color.Red
        Me.LblOperacao.Location = New System.Drawing.Point(53, 33)
        Me.LblOperacao.Name = "LblOperacao"
        Me.LblOperacao.Size = New System.Drawing.Size(54, 13)
        Me.LblOperacao.TabIndex = 141
        Me.LblOperacao.Text = "Operação"
        '
        'cbOperacao
        '
        Me.cbOperacao.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbOperacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbOperacao.AutoCompletion = True
        Me.cbOperacao.AutoDropDown = True
        Me.cbOperacao.AutoSelect = True
        Me.cbOperacao.AutoSize = False
        Me.cbOperacao.Caption = ""
        Me.cbOperacao.CaptionHeight = 14
        Me.cbOperacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbOperacao.ColumnCaptionHeight = 14
        Me.cbOperacao.ColumnFooterHeight = 14
        Me.cbOperacao.ContentHeight = 12
        Me.cbOperacao.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbOperacao.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbOperacao.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOperacao.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbOperacao.EditorHeight = 12
        Me.cbOperacao.Images.Add(CType(resources.GetObject("cbOperacao.Images"), System.Drawing.Image))
        Me.cbOperacao.ItemHeight = 15
        Me.cbOperacao.Location = New System.Drawing.Point(111, 31)
        Me.cbOperacao.MatchEntryTimeout = CType(2000, Long)
        Me.cbOperacao.MaxDropDownItems = CType(5, Short)
        Me.cbOperacao.MaxLength = 32767
        Me.cbOperacao.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbOperacao.Name = "cbOperacao"
        Me.cbOperacao.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbOperacao.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbOperacao.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbOperacao.Size = New System.Drawing.Size(250, 18)
        Me.cbOperacao.TabIndex = 2
        Me.cbOperacao.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        AddHandler Me.cbOperacao.Validating, AddressOf Me.cbOperacao_Validating
        Me.cbOperacao.PropBag = resources.GetString("cbOperacao.PropBag")
        '
        'c1DockingTab1
        '
        Me.c1DockingTab1.Controls.Add(Me.c1DockingTabPage2)
        Me.c1DockingTab1.Controls.Add(Me.c1DockingTabPage5)
        Me.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1DockingTab1.Indent = 0
        Me.c1DockingTab1.Location = New System.Drawing.Point(0, 0)
        Me.c1DockingTab1.MultiLine = True
        Me.c1DockingTab1.Name = "c1DockingTab1"
        Me.c1DockingTab1.Size = New System.Drawing.Size(745, 477)
        Me.c1DockingTab1.TabIndex = 2
        Me.c1DockingTab1.TabsSpacing = 5
        Me.c1DockingTab1.TabStyle = CType(6, C1.Win.C1Command.TabStyleEnum)
        Me.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'c1DockingTabPage2
        '
        Me.c1DockingTabPage2.Controls.Add(Me.painelMovto)
        Me.c1DockingTabPage2.Controls.Add(Me.painelOperacaoMovto)
        Me.c1DockingTabPage2.Controls.Add(Me.painelParametrosMovto)
        Me.c1DockingTabPage2.Location = New System.Drawing.Point(1, 24)
        Me.c1DockingTabPage2.Name = "c1DockingTabPage2"
        Me.c1DockingTabPage2.Size = New System.Drawing.Size(743, 452)
        Me.c1DockingTabPage2.TabIndex = 100
        Me.c1DockingTabPage2.Text = "Movimentações"
        '
        'painelMovto
        '
        Me.painelMovto.BackColor = System.Drawing.Color.White
        Me.painelMovto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelMovto.Location = New System.Drawing.Point(0, 183)
        Me.painelMovto.Name = "painelMovto"
        Me.painelMovto.Size = New System.Drawing.Size(743, 269)
        Me.painelMovto.TabIndex = 6
        '
        'painelOperacaoMovto
        '
        Me.painelOperacaoMovto.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelOperacaoMovto.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelOperacaoMovto.Items.Add(Me.NavMovtoEstoque)
        Me.painelOperacaoMovto.Items.Add(Me.btGravar)
        Me.painelOperacaoMovto.Items.Add(Me.inputLabel1)
        Me.painelOperacaoMovto.Location = New System.Drawing.Point(0, 142)
        Me.painelOperacaoMovto.Name = "painelOperacaoMovto"
        Me.painelOperacaoMovto.Size = New System.Drawing.Size(743, 41)
        Me.painelOperacaoMovto.TabIndex = 33
        Me.painelOperacaoMovto.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Blue
        '
        'NavMovtoEstoque
        '
        Me.NavMovtoEstoque.AddNewImage = CType(resources.GetObject("NavMovtoEstoque.AddNewImage"), System.Drawing.Image)
        Me.NavMovtoEstoque.AddNewToolTip = "Novo"
        Me.NavMovtoEstoque.ApplyImage = CType(resources.GetObject("NavMovtoEstoque.ApplyImage"), System.Drawing.Image)
        Me.NavMovtoEstoque.ApplyToolTip = "Aplicar alterações"
        Me.NavMovtoEstoque.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavMovtoEstoque.CancelImage = CType(resources.GetObject("NavMovtoEstoque.CancelImage"), System.Drawing.Image)
        Me.NavMovtoEstoque.CancelToolTip = "Cancelar alterações"
        Me.NavMovtoEstoque.CountLabelFormat = "de {0}"
        Me.NavMovtoEstoque.DeleteImage = CType(resources.GetObject("NavMovtoEstoque.DeleteImage"), System.Drawing.Image)
        Me.NavMovtoEstoque.DeleteToolTip = "Excluir"
        Me.NavMovtoEstoque.Height = 35
        Me.NavMovtoEstoque.MoveFirstImage = CType(resources.GetObject("NavMovtoEstoque.MoveFirstImage"), System.Drawing.Image)
        Me.NavMovtoEstoque.MoveFirstToolTip = "Primeiro"
        Me.NavMovtoEstoque.MoveLastImage = CType(resources.GetObject("NavMovtoEstoque.MoveLastImage"), System.Drawing.Image)
        Me.NavMovtoEstoque.MoveLastToolTip = "Último"
        Me.NavMovtoEstoque.MoveNextImage = CType(resources.GetObject("NavMovtoEstoque.MoveNextImage"), System.Drawing.Image)
        Me.NavMovtoEstoque.MoveNextToolTip = "Próximo"
        Me.NavMovtoEstoque.MovePreviousImage = CType(resources.GetObject("NavMovtoEstoque.MovePreviousImage"), System.Drawing.Image)
        Me.NavMovtoEstoque.MovePreviousToolTip = "Anterior"
        Me.NavMovtoEstoque.Name = "NavMovtoEstoque"
        Me.NavMovtoEstoque.NavigatorItems = CType(255, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavMovtoEstoque.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'btGravar
        '
        Me.btGravar.Break = C1.Win.C1InputPanel.BreakType.None
        Me.btGravar.Image = CType(resources.GetObject("btGravar.Image"), System.Drawing.Image)
        Me.btGravar.Name = "btGravar"
        Me.btGravar.Text = "Gravar movimentação"
        Me.btGravar.Width = 138
        AddHandler Me.btGravar.Click, AddressOf Me.btGravar_Click
        '
        'inputLabel1
        '
        Me.inputLabel1.Name = "inputLabel1"
        Me.inputLabel1.Text = "  Utilize a tecla TAB para facilitar a navegação entre os produtos."
        Me.inputLabel1.Width = 321
        '
        'c1DockingTabPage5
        '
        Me.c1DockingTabPage5.Controls.Add(Me.c1painelGradeOperacao)
        Me.c1DockingTabPage5.Controls.Add(Me.c1painelOperacao)
        Me.c1DockingTabPage5.Location = New System.Drawing.Point(1, 24)
        Me.c1DockingTabPage5.Name = "c1DockingTabPage5"
        Me.c1DockingTabPage5.Size = New System.Drawing.Size(743, 452)
        Me.c1DockingTabPage5.TabIndex = 101
        Me.c1DockingTabPage5.Text = "Transferências"
        '
        'c1painelGradeOperacao
        '
        Me.c1painelGradeOperacao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1painelGradeOperacao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1painelGradeOperacao.Location = New System.Drawing.Point(0, 41)
        Me.c1painelGradeOperacao.Name = "c1painelGradeOperacao"
        Me.c1painelGradeOperacao.Size = New System.Drawing.Size(743, 411)
        Me.c1painelGradeOperacao.TabIndex = 33
        '
        'c1painelOperacao
        '
        Me.c1painelOperacao.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1painelOperacao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1painelOperacao.Items.Add(Me.NavTransferencia)
        Me.c1painelOperacao.Items.Add(Me.BtGravarOperacao)
        Me.c1painelOperacao.Items.Add(Me.BtRefreshOperacao)
        Me.c1painelOperacao.Location = New System.Drawing.Point(0, 0)
        Me.c1painelOperacao.Name = "c1painelOperacao"
        Me.c1painelOperacao.Size = New System.Drawing.Size(743, 41)
        Me.c1painelOperacao.TabIndex = 32
        Me.c1painelOperacao.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Blue
        '
        'NavTransferencia
        '
        Me.NavTransferencia.AddNewImage = CType(resources.GetObject("NavTransferencia.AddNewImage"), System.Drawing.Image)
        Me.NavTransferencia.AddNewToolTip = "Novo"
        Me.NavTransferencia.ApplyImage = CType(resources.GetObject("NavTransferencia.ApplyImage"), System.Drawing.Image)
        Me.NavTransferencia.ApplyToolTip = "Aplicar alterações"
        Me.NavTransferencia.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavTransferencia.CancelImage = CType(resources.GetObject("NavTransferencia.CancelImage"), System.Drawing.Image)
        Me.NavTransferencia.CancelToolTip = "Cancelar alterações"
        Me.NavTransferencia.CountLabelFormat = "de {0}"
        Me.NavTransferencia.DeleteImage = CType(resources.GetObject("NavTransferencia.DeleteImage"), System.Drawing.Image)
        Me.NavTransferencia.DeleteToolTip = "Excluir"
        Me.NavTransferencia.Height = 35
        Me.NavTransferencia.MoveFirstImage = CType(resources.GetObject("NavTransferencia.MoveFirstImage"), System.Drawing.Image)
        Me.NavTransferencia.MoveFirstToolTip = "Primeiro"
        Me.NavTransferencia.MoveLastImage = CType(resources.GetObject("NavTransferencia.MoveLastImage"), System.Drawing.Image)
        Me.NavTransferencia.MoveLastToolTip = "Último"
        Me.NavTransferencia.MoveNextImage = CType(resources.GetObject("NavTransferencia.MoveNextImage"), System.Drawing.Image)
        Me.NavTransferencia.MoveNextToolTip = "Próximo"
        Me.NavTransferencia.MovePreviousImage = CType(resources.GetObject("NavTransferencia.MovePreviousImage"), System.Drawing.Image)
        Me.NavTransferencia.MovePreviousToolTip = "Anterior"
        Me.NavTransferencia.Name = "NavTransferencia"
        Me.NavTransferencia.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavTransferencia.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarOperacao
        '
        Me.BtGravarOperacao.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarOperacao.Image = CType(resources.GetObject("BtGravarOperacao.Image"), System.Drawing.Image)
        Me.BtGravarOperacao.Name = "BtGravarOperacao"
        Me.BtGravarOperacao.Text = "Gravar"
        '
        'BtRefreshOperacao
        '
        Me.BtRefreshOperacao.Image = CType(resources.GetObject("BtRefreshOperacao.Image"), System.Drawing.Image)
        Me.BtRefreshOperacao.Name = "BtRefreshOperacao"
        Me.BtRefreshOperacao.Text = "Refresh"
        '
        'FormEstoque
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(745, 477)
        Me.Controls.Add(Me.c1DockingTab1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormEstoque"
        Me.Text = "Movimentação do estoque"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.FormEstoque_Load
        Me.painelParametrosMovto.ResumeLayout(False)
        Me.painelParametrosMovto.PerformLayout()
        CType(Me.cbLocalConsumo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtObs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbLocalEstoque, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbEstoque, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbOperacao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1DockingTab1.ResumeLayout(False)
        Me.c1DockingTabPage2.ResumeLayout(False)
        CType(Me.painelOperacaoMovto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1DockingTabPage5.ResumeLayout(False)
        CType(Me.c1painelGradeOperacao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1painelOperacao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private painelParametrosMovto As System.Windows.Forms.Panel
    Private LblOperacao As System.Windows.Forms.Label
    Private cbOperacao As C1.Win.C1List.C1Combo
    Private LblEstoque As System.Windows.Forms.Label
    Private cbEstoque As C1.Win.C1List.C1Combo
    Private LblLocalEstoque As System.Windows.Forms.Label
    Private cbLocalEstoque As C1.Win.C1List.C1Combo
    Private TxtObs As C1.Win.C1Input.C1TextBox
    Private LblOBS As System.Windows.Forms.Label
    Private LblLocalConsumo As System.Windows.Forms.Label
    Private cbLocalConsumo As C1.Win.C1List.C1Combo
    Private c1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Private c1DockingTabPage2 As C1.Win.C1Command.C1DockingTabPage
    Private c1DockingTabPage5 As C1.Win.C1Command.C1DockingTabPage
    Private c1painelGradeOperacao As C1.Win.C1InputPanel.C1InputPanel
    Private c1painelOperacao As C1.Win.C1InputPanel.C1InputPanel
    Private NavTransferencia As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarOperacao As C1.Win.C1InputPanel.InputButton
    Public BtRefreshOperacao As C1.Win.C1InputPanel.InputButton
    Private painelOperacaoMovto As C1.Win.C1InputPanel.C1InputPanel
    Private NavMovtoEstoque As C1.Win.C1InputPanel.InputDataNavigator
    Private btGravar As C1.Win.C1InputPanel.InputButton
    Private painelMovto As System.Windows.Forms.Panel
    Private label1 As System.Windows.Forms.Label
    Private pdEmissao As System.Windows.Forms.DateTimePicker
    Private LblData As System.Windows.Forms.Label
    Private inputLabel1 As C1.Win.C1InputPanel.InputLabel
End Class
