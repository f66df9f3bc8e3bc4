<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMovtoEstoque
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMovtoEstoque))
        Me.painelMovto = New System.Windows.Forms.Panel()
        Me.painelOperacaoMovto = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavMovtoEstoque = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.inputButton1 = New C1.Win.C1InputPanel.InputButton()
        Me.painelParametrosMovto = New System.Windows.Forms.Panel()
        Me.LblData = New System.Windows.Forms.Label()
        Me.pdEmissao = New System.Windows.Forms.DateTimePicker()
        Me.TxtObs = New C1.Win.C1Input.C1TextBox()
        Me.LblOBS = New System.Windows.Forms.Label()
        Me.btAlimentarGrade = New System.Windows.Forms.Button()
        Me.GrupoNovoInventario = New System.Windows.Forms.GroupBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.cbTipoProduto = New C1.Win.C1List.C1Combo()
        Me.LblEstoque = New System.Windows.Forms.Label()
        Me.cbEstoque = New C1.Win.C1List.C1Combo()
        Me.cbFamilia = New C1.Win.C1List.C1Combo()
        Me.LblFamilia = New System.Windows.Forms.Label()
        Me.TxtCodigoInventario = New System.Windows.Forms.TextBox()
        Me.btRelatorioInventario = New System.Windows.Forms.Button()
        Me.c1DockingTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.GuiaMovimentacao = New C1.Win.C1Command.C1DockingTabPage()
        Me.painelInformacoesLote = New System.Windows.Forms.Panel()
        Me.LblInformacoesLote = New System.Windows.Forms.Label()
        Me.painelGradeLote = New System.Windows.Forms.Panel()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.GuiaInventario = New C1.Win.C1Command.C1DockingTabPage()
        Me.painelGradeInventario = New System.Windows.Forms.Panel()
        Me.painelCabecalhoInventario = New System.Windows.Forms.Panel()
        Me.GPConsultaInventario = New System.Windows.Forms.GroupBox()
        Me.BtConsultarInventario = New System.Windows.Forms.Button()
        Me.c1painelInventario = New C1.Win.C1InputPanel.C1InputPanel()
        Me.GuiaTransferencia = New C1.Win.C1Command.C1DockingTabPage()
        Me.c1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder()
        CType(Me.painelOperacaoMovto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelParametrosMovto.SuspendLayout()
        CType(Me.TxtObs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrupoNovoInventario.SuspendLayout()
        CType(Me.cbTipoProduto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbEstoque, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFamilia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1DockingTab1.SuspendLayout()
        Me.GuiaMovimentacao.SuspendLayout()
        Me.painelInformacoesLote.SuspendLayout()
        Me.GuiaInventario.SuspendLayout()
        Me.painelCabecalhoInventario.SuspendLayout()
        Me.GPConsultaInventario.SuspendLayout()
        CType(Me.c1painelInventario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'painelMovto
        '
        Me.painelMovto.BackColor = System.Drawing.Color.White
        Me.painelMovto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelMovto.Location = New System.Drawing.Point(0, 76)
        Me.painelMovto.Name = "painelMovto"
        Me.painelMovto.Size = New System.Drawing.Size(900, 314)
        Me.painelMovto.TabIndex = 34
        '
        'painelOperacaoMovto
        '
        Me.painelOperacaoMovto.BackColor = System.Drawing.Color.White
        Me.painelOperacaoMovto.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelOperacaoMovto.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelOperacaoMovto.Items.Add(Me.NavMovtoEstoque)
        Me.painelOperacaoMovto.Items.Add(Me.inputButton1)
        Me.painelOperacaoMovto.Location = New System.Drawing.Point(0, 37)
        Me.painelOperacaoMovto.Name = "painelOperacaoMovto"
        Me.painelOperacaoMovto.Size = New System.Drawing.Size(900, 39)
        Me.painelOperacaoMovto.TabIndex = 35
        Me.painelOperacaoMovto.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Custom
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
        Me.NavMovtoEstoque.NavigatorItems = CType(127, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavMovtoEstoque.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'inputButton1
        '
        Me.inputButton1.Break = C1.Win.C1InputPanel.BreakType.None
        Me.inputButton1.Image = CType(resources.GetObject("inputButton1.Image"), System.Drawing.Image)
        Me.inputButton1.Name = "inputButton1"
        Me.inputButton1.Text = "Efetuar movimentação"
        Me.inputButton1.Width = 137
        '
        'painelParametrosMovto
        '
        Me.painelParametrosMovto.BackColor = System.Drawing.Color.White
        Me.painelParametrosMovto.Controls.Add(Me.LblData)
        Me.painelParametrosMovto.Controls.Add(Me.pdEmissao)
        Me.painelParametrosMovto.Controls.Add(Me.TxtObs)
        Me.painelParametrosMovto.Controls.Add(Me.LblOBS)
        Me.painelParametrosMovto.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelParametrosMovto.Location = New System.Drawing.Point(0, 0)
        Me.painelParametrosMovto.Name = "painelParametrosMovto"
        Me.painelParametrosMovto.Size = New System.Drawing.Size(900, 37)
        Me.painelParametrosMovto.TabIndex = 36
        '
        'LblData
        '
        Me.LblData.AutoSize = True
        Me.LblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblData.Location = New System.Drawing.Point(5, 8)
        Me.LblData.Name = "LblData"
        Me.LblData.Size = New System.Drawing.Size(103, 13)
        Me.LblData.TabIndex = 266
        Me.LblData.Text = "Data Movimentação"
        '
        'pdEmissao
        '
        Me.pdEmissao.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.pdEmissao.Location = New System.Drawing.Point(114, 5)
        Me.pdEmissao.Name = "pdEmissao"
        Me.pdEmissao.Size = New System.Drawing.Size(102, 20)
        Me.pdEmissao.TabIndex = 265
        '
        'TxtObs
        '
        Me.TxtObs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtObs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtObs.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtObs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtObs.Location = New System.Drawing.Point(249, 4)
        Me.TxtObs.MaxLength = 1000
        Me.TxtObs.Multiline = True
        Me.TxtObs.Name = "TxtObs"
        Me.TxtObs.Size = New System.Drawing.Size(648, 28)
        Me.TxtObs.TabIndex = 5
        Me.TxtObs.Tag = Nothing
        Me.TxtObs.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtObs.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblOBS
        '
        Me.LblOBS.AutoSize = True
        Me.LblOBS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOBS.Location = New System.Drawing.Point(222, 5)
        Me.LblOBS.Name = "LblOBS"
        Me.LblOBS.Size = New System.Drawing.Size(29, 13)
        Me.LblOBS.TabIndex = 166
        Me.LblOBS.Text = "OBS"
        '
        'btAlimentarGrade
        '
        Me.btAlimentarGrade.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btAlimentarGrade.Image = CType(resources.GetObject("btAlimentarGrade.Image"), System.Drawing.Image)
        Me.btAlimentarGrade.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAlimentarGrade.Location = New System.Drawing.Point(96, 71)
        Me.btAlimentarGrade.Name = "btAlimentarGrade"
        Me.btAlimentarGrade.Size = New System.Drawing.Size(175, 23)
        Me.btAlimentarGrade.TabIndex = 172
        Me.btAlimentarGrade.Text = "Trazer produtos para inventário"
        Me.btAlimentarGrade.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btAlimentarGrade.UseVisualStyleBackColor = True
        '
        'GrupoNovoInventario
        '
        Me.GrupoNovoInventario.BackColor = System.Drawing.Color.White
        Me.GrupoNovoInventario.Controls.Add(Me.label1)
        Me.GrupoNovoInventario.Controls.Add(Me.cbTipoProduto)
        Me.GrupoNovoInventario.Controls.Add(Me.LblEstoque)
        Me.GrupoNovoInventario.Controls.Add(Me.cbEstoque)
        Me.GrupoNovoInventario.Controls.Add(Me.cbFamilia)
        Me.GrupoNovoInventario.Controls.Add(Me.LblFamilia)
        Me.GrupoNovoInventario.Controls.Add(Me.btAlimentarGrade)
        Me.GrupoNovoInventario.Location = New System.Drawing.Point(5, 7)
        Me.GrupoNovoInventario.Name = "GrupoNovoInventario"
        Me.GrupoNovoInventario.Size = New System.Drawing.Size(391, 100)
        Me.GrupoNovoInventario.TabIndex = 173
        Me.GrupoNovoInventario.TabStop = False
        Me.GrupoNovoInventario.Text = "Novo Inventário"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.White
        Me.label1.ForeColor = System.Drawing.Color.Red
        Me.label1.Location = New System.Drawing.Point(8, 16)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(85, 13)
        Me.label1.TabIndex = 172
        Me.label1.Text = "Tipo de produto:"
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
        Me.cbTipoProduto.Location = New System.Drawing.Point(97, 11)
        Me.cbTipoProduto.MatchEntryTimeout = CType(2000, Long)
        Me.cbTipoProduto.MaxDropDownItems = CType(5, Short)
        Me.cbTipoProduto.MaxLength = 32767
        Me.cbTipoProduto.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbTipoProduto.Name = "cbTipoProduto"
        Me.cbTipoProduto.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbTipoProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbTipoProduto.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbTipoProduto.Size = New System.Drawing.Size(285, 18)
        Me.cbTipoProduto.TabIndex = 171
        Me.cbTipoProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbTipoProduto.PropBag = resources.GetString("cbTipoProduto.PropBag")
        '
        'LblEstoque
        '
        Me.LblEstoque.AutoSize = True
        Me.LblEstoque.BackColor = System.Drawing.Color.White
        Me.LblEstoque.ForeColor = System.Drawing.Color.Red
        Me.LblEstoque.Location = New System.Drawing.Point(45, 53)
        Me.LblEstoque.Name = "LblEstoque"
        Me.LblEstoque.Size = New System.Drawing.Size(49, 13)
        Me.LblEstoque.TabIndex = 178
        Me.LblEstoque.Text = "Estoque:"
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
        Me.cbEstoque.Location = New System.Drawing.Point(97, 51)
        Me.cbEstoque.MatchEntryTimeout = CType(2000, Long)
        Me.cbEstoque.MaxDropDownItems = CType(5, Short)
        Me.cbEstoque.MaxLength = 32767
        Me.cbEstoque.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbEstoque.Name = "cbEstoque"
        Me.cbEstoque.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbEstoque.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbEstoque.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbEstoque.Size = New System.Drawing.Size(285, 18)
        Me.cbEstoque.TabIndex = 177
        Me.cbEstoque.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbEstoque.PropBag = resources.GetString("cbEstoque.PropBag")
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
        Me.cbFamilia.Location = New System.Drawing.Point(97, 31)
        Me.cbFamilia.MatchEntryTimeout = CType(2000, Long)
        Me.cbFamilia.MaxDropDownItems = CType(5, Short)
        Me.cbFamilia.MaxLength = 32767
        Me.cbFamilia.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbFamilia.Name = "cbFamilia"
        Me.cbFamilia.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbFamilia.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbFamilia.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbFamilia.Size = New System.Drawing.Size(285, 18)
        Me.cbFamilia.TabIndex = 173
        Me.cbFamilia.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbFamilia.PropBag = resources.GetString("cbFamilia.PropBag")
        '
        'LblFamilia
        '
        Me.LblFamilia.AutoSize = True
        Me.LblFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFamilia.Location = New System.Drawing.Point(49, 33)
        Me.LblFamilia.Name = "LblFamilia"
        Me.LblFamilia.Size = New System.Drawing.Size(44, 13)
        Me.LblFamilia.TabIndex = 174
        Me.LblFamilia.Text = "Família:"
        '
        'TxtCodigoInventario
        '
        Me.TxtCodigoInventario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCodigoInventario.Location = New System.Drawing.Point(25, 19)
        Me.TxtCodigoInventario.Name = "TxtCodigoInventario"
        Me.TxtCodigoInventario.Size = New System.Drawing.Size(51, 20)
        Me.TxtCodigoInventario.TabIndex = 176
        Me.TxtCodigoInventario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btRelatorioInventario
        '
        Me.btRelatorioInventario.Image = My.Resources.printer
        Me.btRelatorioInventario.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btRelatorioInventario.Location = New System.Drawing.Point(3, 109)
        Me.btRelatorioInventario.Name = "btRelatorioInventario"
        Me.btRelatorioInventario.Size = New System.Drawing.Size(124, 23)
        Me.btRelatorioInventario.TabIndex = 175
        Me.btRelatorioInventario.Text = "Relatório inventário"
        Me.btRelatorioInventario.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btRelatorioInventario.UseVisualStyleBackColor = True
        '
        'c1DockingTab1
        '
        Me.c1DockingTab1.Controls.Add(Me.GuiaMovimentacao)
        Me.c1DockingTab1.Controls.Add(Me.GuiaInventario)
        Me.c1DockingTab1.Controls.Add(Me.GuiaTransferencia)
        Me.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1DockingTab1.Indent = 0
        Me.c1DockingTab1.Location = New System.Drawing.Point(0, 0)
        Me.c1DockingTab1.MultiLine = True
        Me.c1DockingTab1.Name = "c1DockingTab1"
        Me.c1DockingTab1.Size = New System.Drawing.Size(902, 548)
        Me.c1DockingTab1.TabIndex = 174
        Me.c1DockingTab1.TabsSpacing = 5
        Me.c1DockingTab1.TabStyle = CType(6, C1.Win.C1Command.TabStyleEnum)
        Me.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'GuiaMovimentacao
        '
        Me.GuiaMovimentacao.Controls.Add(Me.painelMovto)
        Me.GuiaMovimentacao.Controls.Add(Me.painelInformacoesLote)
        Me.GuiaMovimentacao.Controls.Add(Me.painelGradeLote)
        Me.GuiaMovimentacao.Controls.Add(Me.label3)
        Me.GuiaMovimentacao.Controls.Add(Me.label2)
        Me.GuiaMovimentacao.Controls.Add(Me.painelOperacaoMovto)
        Me.GuiaMovimentacao.Controls.Add(Me.painelParametrosMovto)
        Me.GuiaMovimentacao.Location = New System.Drawing.Point(1, 24)
        Me.GuiaMovimentacao.Name = "GuiaMovimentacao"
        Me.GuiaMovimentacao.Size = New System.Drawing.Size(900, 523)
        Me.GuiaMovimentacao.TabIndex = 100
        Me.GuiaMovimentacao.Text = "Movimentações"
        '
        'painelInformacoesLote
        '
        Me.painelInformacoesLote.Controls.Add(Me.LblInformacoesLote)
        Me.painelInformacoesLote.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.painelInformacoesLote.Location = New System.Drawing.Point(0, 390)
        Me.painelInformacoesLote.Name = "painelInformacoesLote"
        Me.painelInformacoesLote.Size = New System.Drawing.Size(900, 20)
        Me.painelInformacoesLote.TabIndex = 40
        Me.painelInformacoesLote.Visible = False
        '
        'LblInformacoesLote
        '
        Me.LblInformacoesLote.AutoSize = True
        Me.LblInformacoesLote.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInformacoesLote.Location = New System.Drawing.Point(5, 4)
        Me.LblInformacoesLote.Name = "LblInformacoesLote"
        Me.LblInformacoesLote.Size = New System.Drawing.Size(873, 14)
        Me.LblInformacoesLote.TabIndex = 0
        Me.LblInformacoesLote.Text = "Ao lançar os lotes informe a quantidade total do lote. Se já tiver algo lançado para o(s) lote(s) informado(s) abaixo, o sistema substituirá pelo que você digitar."
        '
        'painelGradeLote
        '
        Me.painelGradeLote.BackColor = System.Drawing.Color.White
        Me.painelGradeLote.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.painelGradeLote.Location = New System.Drawing.Point(0, 410)
        Me.painelGradeLote.Name = "painelGradeLote"
        Me.painelGradeLote.Size = New System.Drawing.Size(900, 113)
        Me.painelGradeLote.TabIndex = 39
        Me.painelGradeLote.Visible = False
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.Location = New System.Drawing.Point(404, 56)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(490, 13)
        Me.label3.TabIndex = 38
        Me.label3.Text = "* Para excluir a linha corrente, clique na flechinha a esquerda da linha e tecle delete"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(404, 42)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(382, 13)
        Me.label2.TabIndex = 37
        Me.label2.Text = "* Utilize a tecla TAB para facilitar a navegação entre os produtos."
        '
        'GuiaInventario
        '
        Me.GuiaInventario.Controls.Add(Me.painelGradeInventario)
        Me.GuiaInventario.Controls.Add(Me.painelCabecalhoInventario)
        Me.GuiaInventario.Controls.Add(Me.c1painelInventario)
        Me.GuiaInventario.Enabled = False
        Me.GuiaInventario.Location = New System.Drawing.Point(1, 24)
        Me.GuiaInventario.Name = "GuiaInventario"
        Me.GuiaInventario.Size = New System.Drawing.Size(900, 523)
        Me.GuiaInventario.TabIndex = 101
        Me.GuiaInventario.Text = "Inventário"
        '
        'painelGradeInventario
        '
        Me.painelGradeInventario.BackColor = System.Drawing.Color.White
        Me.painelGradeInventario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGradeInventario.Location = New System.Drawing.Point(0, 136)
        Me.painelGradeInventario.Name = "painelGradeInventario"
        Me.painelGradeInventario.Size = New System.Drawing.Size(900, 387)
        Me.painelGradeInventario.TabIndex = 35
        '
        'painelCabecalhoInventario
        '
        Me.painelCabecalhoInventario.BackColor = System.Drawing.Color.White
        Me.painelCabecalhoInventario.Controls.Add(Me.GPConsultaInventario)
        Me.painelCabecalhoInventario.Controls.Add(Me.btRelatorioInventario)
        Me.painelCabecalhoInventario.Controls.Add(Me.GrupoNovoInventario)
        Me.painelCabecalhoInventario.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelCabecalhoInventario.Location = New System.Drawing.Point(0, 0)
        Me.painelCabecalhoInventario.Name = "painelCabecalhoInventario"
        Me.painelCabecalhoInventario.Size = New System.Drawing.Size(900, 136)
        Me.painelCabecalhoInventario.TabIndex = 34
        '
        'GPConsultaInventario
        '
        Me.GPConsultaInventario.CausesValidation = False
        Me.GPConsultaInventario.Controls.Add(Me.BtConsultarInventario)
        Me.GPConsultaInventario.Controls.Add(Me.TxtCodigoInventario)
        Me.GPConsultaInventario.Location = New System.Drawing.Point(402, 7)
        Me.GPConsultaInventario.Name = "GPConsultaInventario"
        Me.GPConsultaInventario.Size = New System.Drawing.Size(487, 100)
        Me.GPConsultaInventario.TabIndex = 177
        Me.GPConsultaInventario.TabStop = False
        Me.GPConsultaInventario.Text = "Consulta inventário"
        '
        'BtConsultarInventario
        '
        Me.BtConsultarInventario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtConsultarInventario.Image = My.Resources.printer
        Me.BtConsultarInventario.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtConsultarInventario.Location = New System.Drawing.Point(82, 16)
        Me.BtConsultarInventario.Name = "BtConsultarInventario"
        Me.BtConsultarInventario.Size = New System.Drawing.Size(84, 23)
        Me.BtConsultarInventario.TabIndex = 177
        Me.BtConsultarInventario.Text = "Consultar"
        Me.BtConsultarInventario.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtConsultarInventario.UseVisualStyleBackColor = True
        '
        'c1painelInventario
        '
        Me.c1painelInventario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1painelInventario.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1painelInventario.Location = New System.Drawing.Point(0, 0)
        Me.c1painelInventario.Name = "c1painelInventario"
        Me.c1painelInventario.Size = New System.Drawing.Size(900, 523)
        Me.c1painelInventario.TabIndex = 33
        '
        'GuiaTransferencia
        '
        Me.GuiaTransferencia.Enabled = False
        Me.GuiaTransferencia.Location = New System.Drawing.Point(1, 24)
        Me.GuiaTransferencia.Name = "GuiaTransferencia"
        Me.GuiaTransferencia.Size = New System.Drawing.Size(900, 523)
        Me.GuiaTransferencia.TabIndex = 102
        Me.GuiaTransferencia.Text = "Transferências"
        '
        'c1CommandHolder1
        '
        Me.c1CommandHolder1.Owner = Me
        '
        'FormMovtoEstoque
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(902, 548)
        Me.Controls.Add(Me.c1DockingTab1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormMovtoEstoque"
        Me.Text = "FormMovtoEstoque"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.painelOperacaoMovto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelParametrosMovto.ResumeLayout(False)
        Me.painelParametrosMovto.PerformLayout()
        CType(Me.TxtObs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrupoNovoInventario.ResumeLayout(False)
        Me.GrupoNovoInventario.PerformLayout()
        CType(Me.cbTipoProduto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbEstoque, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFamilia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1DockingTab1.ResumeLayout(False)
        Me.GuiaMovimentacao.ResumeLayout(False)
        Me.GuiaMovimentacao.PerformLayout()
        Me.painelInformacoesLote.ResumeLayout(False)
        Me.painelInformacoesLote.PerformLayout()
        Me.GuiaInventario.ResumeLayout(False)
        Me.painelCabecalhoInventario.ResumeLayout(False)
        Me.GPConsultaInventario.ResumeLayout(False)
        Me.GPConsultaInventario.PerformLayout()
        CType(Me.c1painelInventario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents painelMovto As System.Windows.Forms.Panel
    Friend WithEvents painelOperacaoMovto As C1.Win.C1InputPanel.C1InputPanel
    Friend WithEvents painelParametrosMovto As System.Windows.Forms.Panel
    Friend WithEvents LblData As System.Windows.Forms.Label
    Friend WithEvents pdEmissao As System.Windows.Forms.DateTimePicker
    Friend WithEvents TxtObs As C1.Win.C1Input.C1TextBox
    Friend WithEvents LblOBS As System.Windows.Forms.Label
    Friend WithEvents inputButton1 As C1.Win.C1InputPanel.InputButton
    Friend WithEvents NavMovtoEstoque As C1.Win.C1InputPanel.InputDataNavigator
    Friend WithEvents btAlimentarGrade As System.Windows.Forms.Button
    Friend WithEvents GrupoNovoInventario As System.Windows.Forms.GroupBox
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents cbTipoProduto As C1.Win.C1List.C1Combo
    Friend WithEvents cbFamilia As C1.Win.C1List.C1Combo
    Private WithEvents LblFamilia As System.Windows.Forms.Label
    Friend WithEvents btRelatorioInventario As System.Windows.Forms.Button
    Private WithEvents TxtCodigoInventario As System.Windows.Forms.TextBox
    Friend WithEvents LblEstoque As System.Windows.Forms.Label
    Private WithEvents cbEstoque As C1.Win.C1List.C1Combo
    Private WithEvents c1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Private WithEvents GuiaMovimentacao As C1.Win.C1Command.C1DockingTabPage
    Private WithEvents GuiaInventario As C1.Win.C1Command.C1DockingTabPage
    Private WithEvents c1painelInventario As C1.Win.C1InputPanel.C1InputPanel
    Private WithEvents painelCabecalhoInventario As System.Windows.Forms.Panel
    Private WithEvents GPConsultaInventario As System.Windows.Forms.GroupBox
    Private WithEvents painelGradeInventario As System.Windows.Forms.Panel
    Private WithEvents BtConsultarInventario As System.Windows.Forms.Button
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents painelGradeLote As System.Windows.Forms.Panel
    Private WithEvents c1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Private WithEvents painelInformacoesLote As System.Windows.Forms.Panel
    Private WithEvents LblInformacoesLote As System.Windows.Forms.Label
    Private WithEvents GuiaTransferencia As C1.Win.C1Command.C1DockingTabPage
End Class
