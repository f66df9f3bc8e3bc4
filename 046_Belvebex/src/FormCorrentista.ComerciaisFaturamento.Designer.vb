Partial Class FormCorrentista
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento abaixo é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Global.Belvebex.FormCorrentista))
        Me.CbCliMotivo.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbCliMotivo.Size = New System.Drawing.Size(322, 18)
        Me.CbCliMotivo.TabIndex = 279
        Me.CbCliMotivo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbCliMotivo.PropBag = resources.GetString("CbCliMotivo.PropBag")
        '
        'LblCliMotivo
        '
        Me.LblCliMotivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCliMotivo.AutoSize = True
        Me.LblCliMotivo.ForeColor = System.Drawing.Color.Black
        Me.LblCliMotivo.Location = New System.Drawing.Point(467, 96)
        Me.LblCliMotivo.Name = "LblCliMotivo"
        Me.LblCliMotivo.Size = New System.Drawing.Size(39, 13)
        Me.LblCliMotivo.TabIndex = 280
        Me.LblCliMotivo.Text = "Motivo"
        '
        'CbCliAtivo
        '
        Me.CbCliAtivo.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbCliAtivo.AllowColMove = False
        Me.CbCliAtivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbCliAtivo.AutoSize = False
        Me.CbCliAtivo.Caption = ""
        Me.CbCliAtivo.CaptionHeight = 14
        Me.CbCliAtivo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbCliAtivo.ColumnCaptionHeight = 14
        Me.CbCliAtivo.ColumnFooterHeight = 14
        Me.CbCliAtivo.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.CbCliAtivo.ContentHeight = 12
        Me.CbCliAtivo.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbCliAtivo.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbCliAtivo.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCliAtivo.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCliAtivo.EditorHeight = 12
        Me.CbCliAtivo.Images.Add(CType(resources.GetObject("CbCliAtivo.Images"), System.Drawing.Image))
        Me.CbCliAtivo.ItemHeight = 15
        Me.CbCliAtivo.Location = New System.Drawing.Point(510, 74)
        Me.CbCliAtivo.MatchEntryTimeout = CType(2000, Long)
        Me.CbCliAtivo.MaxDropDownItems = CType(5, Short)
        Me.CbCliAtivo.MaxLength = 32767
        Me.CbCliAtivo.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbCliAtivo.Name = "CbCliAtivo"
        Me.CbCliAtivo.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbCliAtivo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbCliAtivo.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbCliAtivo.Size = New System.Drawing.Size(55, 18)
        Me.CbCliAtivo.TabIndex = 277
        Me.CbCliAtivo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbCliAtivo.PropBag = resources.GetString("CbCliAtivo.PropBag")
        '
        'LblCliAtivo
        '
        Me.LblCliAtivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCliAtivo.AutoSize = True
        Me.LblCliAtivo.Location = New System.Drawing.Point(475, 76)
        Me.LblCliAtivo.Name = "LblCliAtivo"
        Me.LblCliAtivo.Size = New System.Drawing.Size(31, 13)
        Me.LblCliAtivo.TabIndex = 276
        Me.LblCliAtivo.Text = "Ativo"
        '
        'LblCliInativadoEm
        '
        Me.LblCliInativadoEm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCliInativadoEm.AutoSize = True
        Me.LblCliInativadoEm.Location = New System.Drawing.Point(624, 77)
        Me.LblCliInativadoEm.Name = "LblCliInativadoEm"
        Me.LblCliInativadoEm.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblCliInativadoEm.Size = New System.Drawing.Size(68, 13)
        Me.LblCliInativadoEm.TabIndex = 275
        Me.LblCliInativadoEm.Text = "Inativado em"
        Me.LblCliInativadoEm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CbCliInativadoEm
        '
        Me.CbCliInativadoEm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbCliInativadoEm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CbCliInativadoEm.Enabled = False
        Me.CbCliInativadoEm.Location = New System.Drawing.Point(695, 74)
        Me.CbCliInativadoEm.Name = "CbCliInativadoEm"
        Me.CbCliInativadoEm.ReadOnly = True
        Me.CbCliInativadoEm.Size = New System.Drawing.Size(137, 18)
        Me.CbCliInativadoEm.TabIndex = 278
        Me.CbCliInativadoEm.Tag = Nothing
        Me.CbCliInativadoEm.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.CbCliInativadoEm.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblObsComerciais
        '
        Me.LblObsComerciais.AutoSize = True
        Me.LblObsComerciais.Location = New System.Drawing.Point(74, 212)
        Me.LblObsComerciais.Name = "LblObsComerciais"
        Me.LblObsComerciais.Size = New System.Drawing.Size(79, 13)
        Me.LblObsComerciais.TabIndex = 274
        Me.LblObsComerciais.Text = "Obs comerciais"
        '
        'TxtCliObsComerciais
        '
        Me.TxtCliObsComerciais.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCliObsComerciais.AutoSize = False
        Me.TxtCliObsComerciais.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliObsComerciais.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliObsComerciais.Location = New System.Drawing.Point(157, 209)
        Me.TxtCliObsComerciais.Multiline = True
        Me.TxtCliObsComerciais.Name = "TxtCliObsComerciais"
        Me.TxtCliObsComerciais.NullText = """"""
        Me.TxtCliObsComerciais.NumericInputKeys = CType(255, C1.Win.C1Input.NumericInputKeyFlags)
        Me.TxtCliObsComerciais.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtCliObsComerciais.Size = New System.Drawing.Size(294, 81)
        Me.TxtCliObsComerciais.TabIndex = 273
        Me.TxtCliObsComerciais.Tag = Nothing
        Me.TxtCliObsComerciais.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliObsComerciais.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'CbCliPreCadastro
        '
        Me.CbCliPreCadastro.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbCliPreCadastro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbCliPreCadastro.AutoSize = False
        Me.CbCliPreCadastro.Caption = ""
        Me.CbCliPreCadastro.CaptionHeight = 14
        Me.CbCliPreCadastro.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbCliPreCadastro.ColumnCaptionHeight = 14
        Me.CbCliPreCadastro.ColumnFooterHeight = 14
        Me.CbCliPreCadastro.ContentHeight = 12
        Me.CbCliPreCadastro.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbCliPreCadastro.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbCliPreCadastro.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCliPreCadastro.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCliPreCadastro.EditorHeight = 12
        Me.CbCliPreCadastro.Images.Add(CType(resources.GetObject("CbCliPreCadastro.Images"), System.Drawing.Image))
        Me.CbCliPreCadastro.ItemHeight = 15
        Me.CbCliPreCadastro.Location = New System.Drawing.Point(157, 112)
        Me.CbCliPreCadastro.MatchEntryTimeout = CType(2000, Long)
        Me.CbCliPreCadastro.MaxDropDownItems = CType(5, Short)
        Me.CbCliPreCadastro.MaxLength = 32767
        Me.CbCliPreCadastro.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbCliPreCadastro.Name = "CbCliPreCadastro"
        Me.CbCliPreCadastro.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbCliPreCadastro.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbCliPreCadastro.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbCliPreCadastro.Size = New System.Drawing.Size(294, 18)
        Me.CbCliPreCadastro.TabIndex = 271
        Me.CbCliPreCadastro.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbCliPreCadastro.PropBag = resources.GetString("CbCliPreCadastro.PropBag")
        '
        'LblPreCadastro
        '
        Me.LblPreCadastro.AutoSize = True
        Me.LblPreCadastro.ForeColor = System.Drawing.Color.Black
        Me.LblPreCadastro.Location = New System.Drawing.Point(86, 114)
        Me.LblPreCadastro.Name = "LblPreCadastro"
        Me.LblPreCadastro.Size = New System.Drawing.Size(67, 13)
        Me.LblPreCadastro.TabIndex = 272
        Me.LblPreCadastro.Text = "Pré cadastro"
        '
        'CbCliRegiao
        '
        Me.CbCliRegiao.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbCliRegiao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbCliRegiao.AutoSize = False
        Me.CbCliRegiao.Caption = ""
        Me.CbCliRegiao.CaptionHeight = 14
        Me.CbCliRegiao.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbCliRegiao.ColumnCaptionHeight = 14
        Me.CbCliRegiao.ColumnFooterHeight = 14
        Me.CbCliRegiao.ContentHeight = 12
        Me.CbCliRegiao.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbCliRegiao.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbCliRegiao.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCliRegiao.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCliRegiao.EditorHeight = 12
        Me.CbCliRegiao.Images.Add(CType(resources.GetObject("CbCliRegiao.Images"), System.Drawing.Image))
        Me.CbCliRegiao.ItemHeight = 15
        Me.CbCliRegiao.Location = New System.Drawing.Point(157, 93)
        Me.CbCliRegiao.MatchEntryTimeout = CType(2000, Long)
        Me.CbCliRegiao.MaxDropDownItems = CType(5, Short)
        Me.CbCliRegiao.MaxLength = 32767
        Me.CbCliRegiao.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbCliRegiao.Name = "CbCliRegiao"
        Me.CbCliRegiao.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbCliRegiao.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbCliRegiao.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbCliRegiao.Size = New System.Drawing.Size(294, 18)
        Me.CbCliRegiao.TabIndex = 269
        Me.CbCliRegiao.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbCliRegiao.PropBag = resources.GetString("CbCliRegiao.PropBag")
        '
        'LblRegiaoCliente
        '
        Me.LblRegiaoCliente.AutoSize = True
        Me.LblRegiaoCliente.ForeColor = System.Drawing.Color.Black
        Me.LblRegiaoCliente.Location = New System.Drawing.Point(113, 95)
        Me.LblRegiaoCliente.Name = "LblRegiaoCliente"
        Me.LblRegiaoCliente.Size = New System.Drawing.Size(41, 13)
        Me.LblRegiaoCliente.TabIndex = 270
        Me.LblRegiaoCliente.Text = "Região"
        '
        'TxtCliCapitalSocial
        '
        Me.TxtCliCapitalSocial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCliCapitalSocial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliCapitalSocial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliCapitalSocial.Location = New System.Drawing.Point(374, 150)
        Me.TxtCliCapitalSocial.MaxLength = 100
        Me.TxtCliCapitalSocial.Name = "TxtCliCapitalSocial"
        Me.TxtCliCapitalSocial.Size = New System.Drawing.Size(77, 18)
        Me.TxtCliCapitalSocial.TabIndex = 268
        Me.TxtCliCapitalSocial.Tag = Nothing
        Me.TxtCliCapitalSocial.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliCapitalSocial.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblCliCapitalSocial
        '
        Me.LblCliCapitalSocial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCliCapitalSocial.AutoSize = True
        Me.LblCliCapitalSocial.ForeColor = System.Drawing.Color.Black
        Me.LblCliCapitalSocial.Location = New System.Drawing.Point(302, 153)
        Me.LblCliCapitalSocial.Name = "LblCliCapitalSocial"
        Me.LblCliCapitalSocial.Size = New System.Drawing.Size(69, 13)
        Me.LblCliCapitalSocial.TabIndex = 267
        Me.LblCliCapitalSocial.Text = "Capital social"
        '
        'LblDistanciaAteCliente
        '
        Me.LblDistanciaAteCliente.AutoSize = True
        Me.LblDistanciaAteCliente.ForeColor = System.Drawing.Color.Red
        Me.LblDistanciaAteCliente.Location = New System.Drawing.Point(42, 172)
        Me.LblDistanciaAteCliente.Name = "LblDistanciaAteCliente"
        Me.LblDistanciaAteCliente.Size = New System.Drawing.Size(112, 13)
        Me.LblDistanciaAteCliente.TabIndex = 262
        Me.LblDistanciaAteCliente.Text = "Distância até o cliente"
        '
        'TxtCliDistancia
        '
        Me.TxtCliDistancia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliDistancia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliDistancia.Location = New System.Drawing.Point(157, 169)
        Me.TxtCliDistancia.MaxLength = 100
        Me.TxtCliDistancia.Name = "TxtCliDistancia"
        Me.TxtCliDistancia.Size = New System.Drawing.Size(44, 18)
        Me.TxtCliDistancia.TabIndex = 261
        Me.TxtCliDistancia.Tag = Nothing
        Me.TxtCliDistancia.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliDistancia.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'CbCliContaContabil
        '
        Me.CbCliContaContabil.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbCliContaContabil.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbCliContaContabil.AutoSize = False
        Me.CbCliContaContabil.Caption = ""
        Me.CbCliContaContabil.CaptionHeight = 14
        Me.CbCliContaContabil.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbCliContaContabil.ColumnCaptionHeight = 14
        Me.CbCliContaContabil.ColumnFooterHeight = 14
        Me.CbCliContaContabil.ContentHeight = 12
        Me.CbCliContaContabil.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbCliContaContabil.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbCliContaContabil.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCliContaContabil.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCliContaContabil.EditorHeight = 12
        Me.CbCliContaContabil.Images.Add(CType(resources.GetObject("CbCliContaContabil.Images"), System.Drawing.Image))
        Me.CbCliContaContabil.ItemHeight = 15
        Me.CbCliContaContabil.Location = New System.Drawing.Point(157, 73)
        Me.CbCliContaContabil.MatchEntryTimeout = CType(2000, Long)
        Me.CbCliContaContabil.MaxDropDownItems = CType(5, Short)
        Me.CbCliContaContabil.MaxLength = 32767
        Me.CbCliContaContabil.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbCliContaContabil.Name = "CbCliContaContabil"
        Me.CbCliContaContabil.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbCliContaContabil.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbCliContaContabil.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbCliContaContabil.Size = New System.Drawing.Size(294, 18)
        Me.CbCliContaContabil.TabIndex = 259
        Me.CbCliContaContabil.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbCliContaContabil.PropBag = resources.GetString("CbCliContaContabil.PropBag")
        '
        'LblContaContabil
        '
        Me.LblContaContabil.AutoSize = True
        Me.LblContaContabil.ForeColor = System.Drawing.Color.Red
        Me.LblContaContabil.Location = New System.Drawing.Point(79, 75)
        Me.LblContaContabil.Name = "LblContaContabil"
        Me.LblContaContabil.Size = New System.Drawing.Size(75, 13)
        Me.LblContaContabil.TabIndex = 260
        Me.LblContaContabil.Text = "Conta contábil"
        '
        'LblCliDataPesquisa
        '
        Me.LblCliDataPesquisa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCliDataPesquisa.AutoSize = True
        Me.LblCliDataPesquisa.Location = New System.Drawing.Point(282, 133)
        Me.LblCliDataPesquisa.Name = "LblCliDataPesquisa"
        Me.LblCliDataPesquisa.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblCliDataPesquisa.Size = New System.Drawing.Size(90, 13)
        Me.LblCliDataPesquisa.TabIndex = 258
        Me.LblCliDataPesquisa.Text = "Data da pesquisa"
        Me.LblCliDataPesquisa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCliDataPesquisa
        '
        Me.TxtCliDataPesquisa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCliDataPesquisa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliDataPesquisa.Enabled = False
        Me.TxtCliDataPesquisa.Location = New System.Drawing.Point(374, 131)
        Me.TxtCliDataPesquisa.Name = "TxtCliDataPesquisa"
        Me.TxtCliDataPesquisa.ReadOnly = True
        Me.TxtCliDataPesquisa.Size = New System.Drawing.Size(77, 18)
        Me.TxtCliDataPesquisa.TabIndex = 257
        Me.TxtCliDataPesquisa.Tag = Nothing
        Me.TxtCliDataPesquisa.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliDataPesquisa.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'CbCliPesquisaSatisfacao
        '
        Me.CbCliPesquisaSatisfacao.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbCliPesquisaSatisfacao.AutoSize = False
        Me.CbCliPesquisaSatisfacao.Caption = ""
        Me.CbCliPesquisaSatisfacao.CaptionHeight = 14
        Me.CbCliPesquisaSatisfacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbCliPesquisaSatisfacao.ColumnCaptionHeight = 14
        Me.CbCliPesquisaSatisfacao.ColumnFooterHeight = 14
        Me.CbCliPesquisaSatisfacao.ContentHeight = 12
        Me.CbCliPesquisaSatisfacao.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbCliPesquisaSatisfacao.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbCliPesquisaSatisfacao.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCliPesquisaSatisfacao.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCliPesquisaSatisfacao.EditorHeight = 12
        Me.CbCliPesquisaSatisfacao.Images.Add(CType(resources.GetObject("CbCliPesquisaSatisfacao.Images"), System.Drawing.Image))
        Me.CbCliPesquisaSatisfacao.ItemHeight = 15
        Me.CbCliPesquisaSatisfacao.Location = New System.Drawing.Point(157, 131)
        Me.CbCliPesquisaSatisfacao.MatchEntryTimeout = CType(2000, Long)
        Me.CbCliPesquisaSatisfacao.MaxDropDownItems = CType(5, Short)
        Me.CbCliPesquisaSatisfacao.MaxLength = 32767
        Me.CbCliPesquisaSatisfacao.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbCliPesquisaSatisfacao.Name = "CbCliPesquisaSatisfacao"
        Me.CbCliPesquisaSatisfacao.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbCliPesquisaSatisfacao.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbCliPesquisaSatisfacao.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbCliPesquisaSatisfacao.Size = New System.Drawing.Size(54, 18)
        Me.CbCliPesquisaSatisfacao.TabIndex = 255
        Me.CbCliPesquisaSatisfacao.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbCliPesquisaSatisfacao.PropBag = resources.GetString("CbCliPesquisaSatisfacao.PropBag")
        '
        'LblCliPesquisaSatisfacao
        '
        Me.LblCliPesquisaSatisfacao.AutoSize = True
        Me.LblCliPesquisaSatisfacao.ForeColor = System.Drawing.Color.Black
        Me.LblCliPesquisaSatisfacao.Location = New System.Drawing.Point(54, 133)
        Me.LblCliPesquisaSatisfacao.Name = "LblCliPesquisaSatisfacao"
        Me.LblCliPesquisaSatisfacao.Size = New System.Drawing.Size(101, 13)
        Me.LblCliPesquisaSatisfacao.TabIndex = 256
        Me.LblCliPesquisaSatisfacao.Text = "Pesquisa satisfação"
        '
        'CbCliSegmento
        '
        Me.CbCliSegmento.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbCliSegmento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbCliSegmento.AutoSize = False
        Me.CbCliSegmento.Caption = ""
        Me.CbCliSegmento.CaptionHeight = 14
        Me.CbCliSegmento.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbCliSegmento.ColumnCaptionHeight = 14
        Me.CbCliSegmento.ColumnFooterHeight = 14
        Me.CbCliSegmento.ContentHeight = 12
        Me.CbCliSegmento.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbCliSegmento.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbCliSegmento.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCliSegmento.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCliSegmento.EditorHeight = 12
        Me.CbCliSegmento.Images.Add(CType(resources.GetObject("CbCliSegmento.Images"), System.Drawing.Image))
        Me.CbCliSegmento.ItemHeight = 15
        Me.CbCliSegmento.Location = New System.Drawing.Point(157, 53)
        Me.CbCliSegmento.MatchEntryTimeout = CType(2000, Long)
        Me.CbCliSegmento.MaxDropDownItems = CType(5, Short)
        Me.CbCliSegmento.MaxLength = 32767
        Me.CbCliSegmento.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbCliSegmento.Name = "CbCliSegmento"
        Me.CbCliSegmento.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbCliSegmento.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbCliSegmento.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbCliSegmento.Size = New System.Drawing.Size(294, 18)
        Me.CbCliSegmento.TabIndex = 245
        Me.CbCliSegmento.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbCliSegmento.PropBag = resources.GetString("CbCliSegmento.PropBag")
        '
        'LblCliSegmento
        '
        Me.LblCliSegmento.AutoSize = True
        Me.LblCliSegmento.ForeColor = System.Drawing.Color.Black
        Me.LblCliSegmento.Location = New System.Drawing.Point(99, 56)
        Me.LblCliSegmento.Name = "LblCliSegmento"
        Me.LblCliSegmento.Size = New System.Drawing.Size(55, 13)
        Me.LblCliSegmento.TabIndex = 246
        Me.LblCliSegmento.Text = "Segmento"
        '
        'CbCliVendedorExterno
        '
        Me.CbCliVendedorExterno.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbCliVendedorExterno.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbCliVendedorExterno.AutoSize = False
        Me.CbCliVendedorExterno.Caption = ""
        Me.CbCliVendedorExterno.CaptionHeight = 14
        Me.CbCliVendedorExterno.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbCliVendedorExterno.ColumnCaptionHeight = 14
        Me.CbCliVendedorExterno.ColumnFooterHeight = 14
        Me.CbCliVendedorExterno.ContentHeight = 12
        Me.CbCliVendedorExterno.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbCliVendedorExterno.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbCliVendedorExterno.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCliVendedorExterno.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCliVendedorExterno.EditorHeight = 12
        Me.CbCliVendedorExterno.Images.Add(CType(resources.GetObject("CbCliVendedorExterno.Images"), System.Drawing.Image))
        Me.CbCliVendedorExterno.ItemHeight = 15
        Me.CbCliVendedorExterno.Location = New System.Drawing.Point(157, 33)
        Me.CbCliVendedorExterno.MatchEntryTimeout = CType(2000, Long)
        Me.CbCliVendedorExterno.MaxDropDownItems = CType(5, Short)
        Me.CbCliVendedorExterno.MaxLength = 32767
        Me.CbCliVendedorExterno.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbCliVendedorExterno.Name = "CbCliVendedorExterno"
        Me.CbCliVendedorExterno.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbCliVendedorExterno.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbCliVendedorExterno.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbCliVendedorExterno.Size = New System.Drawing.Size(294, 18)
        Me.CbCliVendedorExterno.TabIndex = 243
        Me.CbCliVendedorExterno.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbCliVendedorExterno.PropBag = resources.GetString("CbCliVendedorExterno.PropBag")
        '
        'LblCliVendedorExterno
        '
        Me.LblCliVendedorExterno.AllowDrop = True
        Me.LblCliVendedorExterno.AutoSize = True
        Me.LblCliVendedorExterno.ForeColor = System.Drawing.Color.Black
        Me.LblCliVendedorExterno.Location = New System.Drawing.Point(63, 35)
        Me.LblCliVendedorExterno.Name = "LblCliVendedorExterno"
        Me.LblCliVendedorExterno.Size = New System.Drawing.Size(91, 13)
        Me.LblCliVendedorExterno.TabIndex = 244
        Me.LblCliVendedorExterno.Text = "Vendedor externo"
        '
        'CbCliRepresentante
        '
        Me.CbCliRepresentante.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbCliRepresentante.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbCliRepresentante.AutoSize = False
        Me.CbCliRepresentante.Caption = ""
        Me.CbCliRepresentante.CaptionHeight = 14
        Me.CbCliRepresentante.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbCliRepresentante.ColumnCaptionHeight = 14
        Me.CbCliRepresentante.ColumnFooterHeight = 14
        Me.CbCliRepresentante.ContentHeight = 12
        Me.CbCliRepresentante.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbCliRepresentante.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbCliRepresentante.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCliRepresentante.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCliRepresentante.EditorHeight = 12
        Me.CbCliRepresentante.Images.Add(CType(resources.GetObject("CbCliRepresentante.Images"), System.Drawing.Image))
        Me.CbCliRepresentante.ItemHeight = 15
        Me.CbCliRepresentante.Location = New System.Drawing.Point(157, 13)
        Me.CbCliRepresentante.MatchEntryTimeout = CType(2000, Long)
        Me.CbCliRepresentante.MaxDropDownItems = CType(5, Short)
        Me.CbCliRepresentante.MaxLength = 32767
        Me.CbCliRepresentante.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbCliRepresentante.Name = "CbCliRepresentante"
        Me.CbCliRepresentante.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbCliRepresentante.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbCliRepresentante.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbCliRepresentante.Size = New System.Drawing.Size(294, 18)
        Me.CbCliRepresentante.TabIndex = 241
        Me.CbCliRepresentante.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbCliRepresentante.PropBag = resources.GetString("CbCliRepresentante.PropBag")
        '
        'LblCliRepres
        '
        Me.LblCliRepres.AutoSize = True
        Me.LblCliRepres.ForeColor = System.Drawing.Color.Red
        Me.LblCliRepres.Location = New System.Drawing.Point(79, 15)
        Me.LblCliRepres.Name = "LblCliRepres"
        Me.LblCliRepres.Size = New System.Drawing.Size(77, 13)
        Me.LblCliRepres.TabIndex = 242
        Me.LblCliRepres.Text = "Representante"
        '
        'GuiaFaturamento
        '
        Me.GuiaFaturamento.BackColor = System.Drawing.Color.White
        Me.GuiaFaturamento.Controls.Add(Me.cbCliTabelaPreco)
        Me.GuiaFaturamento.Controls.Add(Me.LblCliTabelaPreco)
        Me.GuiaFaturamento.Controls.Add(Me.TxtFaturamentoAteDia)
        Me.GuiaFaturamento.Controls.Add(Me.LblFaturamentoLiberadoAteDia)
        Me.GuiaFaturamento.Controls.Add(Me.LblCobrarTaxa)
        Me.GuiaFaturamento.Controls.Add(Me.cbCliTaxaEmbarque)
        Me.GuiaFaturamento.Controls.Add(Me.TxtCliTaxaEmbarque)
        Me.GuiaFaturamento.Controls.Add(Me.LblTaxaEmbarque)
        Me.GuiaFaturamento.Controls.Add(Me.cbCliTabelaImpostos)
        Me.GuiaFaturamento.Controls.Add(Me.LblTabelaImpostosTributaveis)
        Me.GuiaFaturamento.Controls.Add(Me.LblVeiculoTransporte)
        Me.GuiaFaturamento.Controls.Add(Me.cbCliVeiculoTransporte)
        Me.GuiaFaturamento.Controls.Add(Me.LblTipoFrete)
        Me.GuiaFaturamento.Controls.Add(Me.cbCliTipoFrete)
        Me.GuiaFaturamento.Controls.Add(Me.LblTipoSOS)
        Me.GuiaFaturamento.Controls.Add(Me.cbCliTipoSOS)
        Me.GuiaFaturamento.Controls.Add(Me.TxtCliSOS)
        Me.GuiaFaturamento.Controls.Add(Me.LblCliSOS)
        Me.GuiaFaturamento.Controls.Add(Me.LblEmiteNota)
        Me.GuiaFaturamento.Controls.Add(Me.cbCliEmiteNota)
        Me.GuiaFaturamento.Controls.Add(Me.LblExibeVenctoFatura)
        Me.GuiaFaturamento.Controls.Add(Me.cbCliExibirVenctoNF)
        Me.GuiaFaturamento.Controls.Add(Me.CbCliTransportadora)
        Me.GuiaFaturamento.Controls.Add(Me.CbCliObsNota)
        Me.GuiaFaturamento.Controls.Add(Me.LblCliObsNota)
        Me.GuiaFaturamento.Controls.Add(Me.LblTransportadora)
        Me.GuiaFaturamento.Controls.Add(Me.CbCliClassifFiscal)
        Me.GuiaFaturamento.Controls.Add(Me.LblCliClassifFiscal)
        Me.GuiaFaturamento.Controls.Add(Me.CbCliConsumidorFinal)
        Me.GuiaFaturamento.Controls.Add(Me.LblCliConsumidorFinal)
        Me.GuiaFaturamento.Controls.Add(Me.LblCliNaoFaturarICMS)
        Me.GuiaFaturamento.Controls.Add(Me.CbCliNaoFaturaICMS)
        Me.GuiaFaturamento.Controls.Add(Me.LblCliDataSaidaNF)
        Me.GuiaFaturamento.Controls.Add(Me.ch_area_livre_comercio)
        Me.GuiaFaturamento.Controls.Add(Me.CbCliDataSaidaNF)
        Me.GuiaFaturamento.Controls.Add(Me.TxtCliSuframa)
        Me.GuiaFaturamento.Controls.Add(Me.LblCliSuframa)
        Me.GuiaFaturamento.Location = New System.Drawing.Point(1, 24)
        Me.GuiaFaturamento.Name = "GuiaFaturamento"
        Me.GuiaFaturamento.Size = New System.Drawing.Size(843, 295)
        Me.GuiaFaturamento.TabIndex = 14
        Me.GuiaFaturamento.Text = "Faturamento"
        '
        'cbCliTabelaPreco
        '
        Me.cbCliTabelaPreco.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbCliTabelaPreco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCliTabelaPreco.AutoSize = False
        Me.cbCliTabelaPreco.Caption = ""
        Me.cbCliTabelaPreco.CaptionHeight = 14
        Me.cbCliTabelaPreco.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbCliTabelaPreco.ColumnCaptionHeight = 14
        Me.cbCliTabelaPreco.ColumnFooterHeight = 14
        Me.cbCliTabelaPreco.ContentHeight = 12
        Me.cbCliTabelaPreco.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbCliTabelaPreco.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbCliTabelaPreco.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCliTabelaPreco.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCliTabelaPreco.EditorHeight = 12
        Me.cbCliTabelaPreco.Images.Add(CType(resources.GetObject("cbCliTabelaPreco.Images"), System.Drawing.Image))
        Me.cbCliTabelaPreco.ItemHeight = 15
        Me.cbCliTabelaPreco.Location = New System.Drawing.Point(483, 169)
        Me.cbCliTabelaPreco.MatchEntryTimeout = CType(2000, Long)
        Me.cbCliTabelaPreco.MaxDropDownItems = CType(5, Short)
        Me.cbCliTabelaPreco.MaxLength = 32767
        Me.cbCliTabelaPreco.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbCliTabelaPreco.Name = "cbCliTabelaPreco"
        Me.cbCliTabelaPreco.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbCliTabelaPreco.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbCliTabelaPreco.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbCliTabelaPreco.Size = New System.Drawing.Size(349, 18)
        Me.cbCliTabelaPreco.TabIndex = 319
        Me.cbCliTabelaPreco.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbCliTabelaPreco.PropBag = resources.GetString("cbCliTabelaPreco.PropBag")
        '
        'LblCliTabelaPreco
        '
        Me.LblCliTabelaPreco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCliTabelaPreco.AutoSize = True
        Me.LblCliTabelaPreco.ForeColor = System.Drawing.Color.Black
        Me.LblCliTabelaPreco.Location = New System.Drawing.Point(395, 171)
        Me.LblCliTabelaPreco.Name = "LblCliTabelaPreco"
        Me.LblCliTabelaPreco.Size = New System.Drawing.Size(85, 13)
        Me.LblCliTabelaPreco.TabIndex = 320
        Me.LblCliTabelaPreco.Text = "Tabela de preço"
        '
        'TxtFaturamentoAteDia
        '
        Me.TxtFaturamentoAteDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFaturamentoAteDia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFaturamentoAteDia.Enabled = False
        Me.TxtFaturamentoAteDia.Location = New System.Drawing.Point(157, 190)
        Me.TxtFaturamentoAteDia.MaxLength = 100
        Me.TxtFaturamentoAteDia.Name = "TxtFaturamentoAteDia"
        Me.TxtFaturamentoAteDia.Size = New System.Drawing.Size(74, 18)
        Me.TxtFaturamentoAteDia.TabIndex = 318
        Me.TxtFaturamentoAteDia.Tag = Nothing
        Me.ToolTipCorrentista.SetToolTip(Me.TxtFaturamentoAteDia, "Utilize o programa 475 para liberações")
        Me.TxtFaturamentoAteDia.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtFaturamentoAteDia.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblFaturamentoLiberadoAteDia
        '
        Me.LblFaturamentoLiberadoAteDia.AutoSize = True
        Me.LblFaturamentoLiberadoAteDia.ForeColor = System.Drawing.Color.Black
        Me.LblFaturamentoLiberadoAteDia.Location = New System.Drawing.Point(4, 192)
        Me.LblFaturamentoLiberadoAteDia.Name = "LblFaturamentoLiberadoAteDia"
        Me.LblFaturamentoLiberadoAteDia.Size = New System.Drawing.Size(150, 13)
        Me.LblFaturamentoLiberadoAteDia.TabIndex = 317
        Me.LblFaturamentoLiberadoAteDia.Text = "Faturamento liberado até o dia"
        '
        'LblCobrarTaxa
        '
        Me.LblCobrarTaxa.AutoSize = True
        Me.LblCobrarTaxa.ForeColor = System.Drawing.Color.Black
        Me.LblCobrarTaxa.Location = New System.Drawing.Point(345, 52)
        Me.LblCobrarTaxa.Name = "LblCobrarTaxa"
        Me.LblCobrarTaxa.Size = New System.Drawing.Size(135, 13)
        Me.LblCobrarTaxa.TabIndex = 316
        Me.LblCobrarTaxa.Text = "Cobrar a taxa de embarque"
        '
        'cbCliTaxaEmbarque
        '
        Me.cbCliTaxaEmbarque.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbCliTaxaEmbarque.AutoSize = False
        Me.cbCliTaxaEmbarque.Caption = ""
        Me.cbCliTaxaEmbarque.CaptionHeight = 14
        Me.cbCliTaxaEmbarque.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbCliTaxaEmbarque.ColumnCaptionHeight = 14
        Me.cbCliTaxaEmbarque.ColumnFooterHeight = 14
        Me.cbCliTaxaEmbarque.ContentHeight = 12
        Me.cbCliTaxaEmbarque.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbCliTaxaEmbarque.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbCliTaxaEmbarque.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCliTaxaEmbarque.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCliTaxaEmbarque.EditorHeight = 12
        Me.cbCliTaxaEmbarque.Images.Add(CType(resources.GetObject("cbCliTaxaEmbarque.Images"), System.Drawing.Image))
        Me.cbCliTaxaEmbarque.ItemHeight = 15
        Me.cbCliTaxaEmbarque.Location = New System.Drawing.Point(483, 50)
        Me.cbCliTaxaEmbarque.MatchEntryTimeout = CType(2000, Long)
        Me.cbCliTaxaEmbarque.MaxDropDownItems = CType(5, Short)
        Me.cbCliTaxaEmbarque.MaxLength = 32767
        Me.cbCliTaxaEmbarque.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbCliTaxaEmbarque.Name = "cbCliTaxaEmbarque"
        Me.cbCliTaxaEmbarque.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbCliTaxaEmbarque.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbCliTaxaEmbarque.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbCliTaxaEmbarque.Size = New System.Drawing.Size(105, 18)
        Me.cbCliTaxaEmbarque.TabIndex = 315
        Me.cbCliTaxaEmbarque.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbCliTaxaEmbarque.PropBag = resources.GetString("cbCliTaxaEmbarque.PropBag")
        '
        'TxtCliTaxaEmbarque
        '
        Me.TxtCliTaxaEmbarque.AcceptsEscape = False
        Me.TxtCliTaxaEmbarque.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliTaxaEmbarque.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliTaxaEmbarque.Location = New System.Drawing.Point(483, 70)
        Me.TxtCliTaxaEmbarque.MaxLength = 100
        Me.TxtCliTaxaEmbarque.Name = "TxtCliTaxaEmbarque"
        Me.TxtCliTaxaEmbarque.Size = New System.Drawing.Size(54, 18)
        Me.TxtCliTaxaEmbarque.TabIndex = 314
        Me.TxtCliTaxaEmbarque.Tag = Nothing
        Me.TxtCliTaxaEmbarque.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliTaxaEmbarque.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblTaxaEmbarque
        '
        Me.LblTaxaEmbarque.AutoSize = True
        Me.LblTaxaEmbarque.ForeColor = System.Drawing.Color.Black
        Me.LblTaxaEmbarque.Location = New System.Drawing.Point(385, 72)
        Me.LblTaxaEmbarque.Name = "LblTaxaEmbarque"
        Me.LblTaxaEmbarque.Size = New System.Drawing.Size(96, 13)
        Me.LblTaxaEmbarque.TabIndex = 313
        Me.LblTaxaEmbarque.Text = "Taxa de embarque"
        '
        'cbCliTabelaImpostos
        '
        Me.cbCliTabelaImpostos.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbCliTabelaImpostos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCliTabelaImpostos.AutoSize = False
        Me.cbCliTabelaImpostos.Caption = ""
        Me.cbCliTabelaImpostos.CaptionHeight = 14
        Me.cbCliTabelaImpostos.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbCliTabelaImpostos.ColumnCaptionHeight = 14
        Me.cbCliTabelaImpostos.ColumnFooterHeight = 14
        Me.cbCliTabelaImpostos.ContentHeight = 12
        Me.cbCliTabelaImpostos.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbCliTabelaImpostos.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbCliTabelaImpostos.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCliTabelaImpostos.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCliTabelaImpostos.EditorHeight = 12
        Me.cbCliTabelaImpostos.Images.Add(CType(resources.GetObject("cbCliTabelaImpostos.Images"), System.Drawing.Image))
        Me.cbCliTabelaImpostos.ItemHeight = 15
        Me.cbCliTabelaImpostos.Location = New System.Drawing.Point(483, 150)
        Me.cbCliTabelaImpostos.MatchEntryTimeout = CType(2000, Long)
        Me.cbCliTabelaImpostos.MaxDropDownItems = CType(5, Short)
        Me.cbCliTabelaImpostos.MaxLength = 32767
        Me.cbCliTabelaImpostos.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbCliTabelaImpostos.Name = "cbCliTabelaImpostos"
        Me.cbCliTabelaImpostos.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbCliTabelaImpostos.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbCliTabelaImpostos.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbCliTabelaImpostos.Size = New System.Drawing.Size(349, 18)
        Me.cbCliTabelaImpostos.TabIndex = 311
        Me.cbCliTabelaImpostos.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbCliTabelaImpostos.PropBag = resources.GetString("cbCliTabelaImpostos.PropBag")
        '
        'LblTabelaImpostosTributaveis
        '
        Me.LblTabelaImpostosTributaveis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTabelaImpostosTributaveis.AutoSize = True
        Me.LblTabelaImpostosTributaveis.ForeColor = System.Drawing.Color.Black
        Me.LblTabelaImpostosTributaveis.Location = New System.Drawing.Point(346, 152)
        Me.LblTabelaImpostosTributaveis.Name = "LblTabelaImpostosTributaveis"
        Me.LblTabelaImpostosTributaveis.Size = New System.Drawing.Size(135, 13)
        Me.LblTabelaImpostosTributaveis.TabIndex = 312
        Me.LblTabelaImpostosTributaveis.Text = "Tabela impostos tributáveis"
        '
        'LblVeiculoTransporte
        '
        Me.LblVeiculoTransporte.AutoSize = True
        Me.LblVeiculoTransporte.ForeColor = System.Drawing.Color.Black
        Me.LblVeiculoTransporte.Location = New System.Drawing.Point(45, 133)
        Me.LblVeiculoTransporte.Name = "LblVeiculoTransporte"
        Me.LblVeiculoTransporte.Size = New System.Drawing.Size(109, 13)
        Me.LblVeiculoTransporte.TabIndex = 310
        Me.LblVeiculoTransporte.Text = "Veículo de transporte"
        '
        'cbCliVeiculoTransporte
        '
        Me.cbCliVeiculoTransporte.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbCliVeiculoTransporte.AutoSize = False
        Me.cbCliVeiculoTransporte.Caption = ""
        Me.cbCliVeiculoTransporte.CaptionHeight = 14
        Me.cbCliVeiculoTransporte.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbCliVeiculoTransporte.ColumnCaptionHeight = 14
        Me.cbCliVeiculoTransporte.ColumnFooterHeight = 14
        Me.cbCliVeiculoTransporte.ContentHeight = 12
        Me.cbCliVeiculoTransporte.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbCliVeiculoTransporte.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbCliVeiculoTransporte.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCliVeiculoTransporte.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCliVeiculoTransporte.EditorHeight = 12
        Me.cbCliVeiculoTransporte.Images.Add(CType(resources.GetObject("cbCliVeiculoTransporte.Images"), System.Drawing.Image))
        Me.cbCliVeiculoTransporte.ItemHeight = 15
        Me.cbCliVeiculoTransporte.Location = New System.Drawing.Point(157, 131)
        Me.cbCliVeiculoTransporte.MatchEntryTimeout = CType(2000, Long)
        Me.cbCliVeiculoTransporte.MaxDropDownItems = CType(5, Short)
        Me.cbCliVeiculoTransporte.MaxLength = 32767
        Me.cbCliVeiculoTransporte.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbCliVeiculoTransporte.Name = "cbCliVeiculoTransporte"
        Me.cbCliVeiculoTransporte.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbCliVeiculoTransporte.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbCliVeiculoTransporte.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbCliVeiculoTransporte.Size = New System.Drawing.Size(175, 18)
        Me.cbCliVeiculoTransporte.TabIndex = 309
        Me.cbCliVeiculoTransporte.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbCliVeiculoTransporte.PropBag = resources.GetString("cbCliVeiculoTransporte.PropBag")
        '
        'LblTipoFrete
        '
        Me.LblTipoFrete.AutoSize = True
        Me.LblTipoFrete.ForeColor = System.Drawing.Color.Black
        Me.LblTipoFrete.Location = New System.Drawing.Point(102, 114)
        Me.LblTipoFrete.Name = "LblTipoFrete"
        Me.LblTipoFrete.Size = New System.Drawing.Size(52, 13)
        Me.LblTipoFrete.TabIndex = 308
        Me.LblTipoFrete.Text = "Tipo frete"
        '
        'cbCliTipoFrete
        '
        Me.cbCliTipoFrete.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbCliTipoFrete.AutoSize = False
        Me.cbCliTipoFrete.Caption = ""
        Me.cbCliTipoFrete.CaptionHeight = 14
        Me.cbCliTipoFrete.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbCliTipoFrete.ColumnCaptionHeight = 14
        Me.cbCliTipoFrete.ColumnFooterHeight = 14
        Me.cbCliTipoFrete.ContentHeight = 12
        Me.cbCliTipoFrete.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbCliTipoFrete.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbCliTipoFrete.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCliTipoFrete.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCliTipoFrete.EditorHeight = 12
        Me.cbCliTipoFrete.Images.Add(CType(resources.GetObject("cbCliTipoFrete.Images"), System.Drawing.Image))
        Me.cbCliTipoFrete.ItemHeight = 15
        Me.cbCliTipoFrete.Location = New System.Drawing.Point(157, 112)
        Me.cbCliTipoFrete.MatchEntryTimeout = CType(2000, Long)
        Me.cbCliTipoFrete.MaxDropDownItems = CType(5, Short)
        Me.cbCliTipoFrete.MaxLength = 32767
        Me.cbCliTipoFrete.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbCliTipoFrete.Name = "cbCliTipoFrete"
        Me.cbCliTipoFrete.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbCliTipoFrete.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbCliTipoFrete.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbCliTipoFrete.Size = New System.Drawing.Size(175, 18)
        Me.cbCliTipoFrete.TabIndex = 307
        Me.cbCliTipoFrete.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbCliTipoFrete.PropBag = resources.GetString("cbCliTipoFrete.PropBag")
        '
        'LblTipoSOS
        '
        Me.LblTipoSOS.AutoSize = True
        Me.LblTipoSOS.ForeColor = System.Drawing.Color.Black
        Me.LblTipoSOS.Location = New System.Drawing.Point(101, 152)
        Me.LblTipoSOS.Name = "LblTipoSOS"
        Me.LblTipoSOS.Size = New System.Drawing.Size(53, 13)
        Me.LblTipoSOS.TabIndex = 306
        Me.LblTipoSOS.Text = "Tipo SOS"
        '
        'cbCliTipoSOS
        '
        Me.cbCliTipoSOS.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbCliTipoSOS.AutoSize = False
        Me.cbCliTipoSOS.Caption = ""
        Me.cbCliTipoSOS.CaptionHeight = 14
        Me.cbCliTipoSOS.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbCliTipoSOS.ColumnCaptionHeight = 14
        Me.cbCliTipoSOS.ColumnFooterHeight = 14
        Me.cbCliTipoSOS.ContentHeight = 12
        Me.cbCliTipoSOS.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbCliTipoSOS.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbCliTipoSOS.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCliTipoSOS.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCliTipoSOS.EditorHeight = 12
        Me.cbCliTipoSOS.Images.Add(CType(resources.GetObject("cbCliTipoSOS.Images"), System.Drawing.Image))
        Me.cbCliTipoSOS.ItemHeight = 15
        Me.cbCliTipoSOS.Location = New System.Drawing.Point(157, 150)
        Me.cbCliTipoSOS.MatchEntryTimeout = CType(2000, Long)
        Me.cbCliTipoSOS.MaxDropDownItems = CType(5, Short)
        Me.cbCliTipoSOS.MaxLength = 32767
        Me.cbCliTipoSOS.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbCliTipoSOS.Name = "cbCliTipoSOS"
        Me.cbCliTipoSOS.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbCliTipoSOS.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbCliTipoSOS.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbCliTipoSOS.Size = New System.Drawing.Size(175, 18)
        Me.cbCliTipoSOS.TabIndex = 305
        Me.cbCliTipoSOS.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbCliTipoSOS.PropBag = resources.GetString("cbCliTipoSOS.PropBag")
        '
        'TxtCliSOS
        '
        Me.TxtCliSOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliSOS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliSOS.Location = New System.Drawing.Point(157, 170)
        Me.TxtCliSOS.MaxLength = 100
        Me.TxtCliSOS.Name = "TxtCliSOS"
        Me.TxtCliSOS.Size = New System.Drawing.Size(54, 18)
        Me.TxtCliSOS.TabIndex = 304
        Me.TxtCliSOS.Tag = Nothing
        Me.TxtCliSOS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliSOS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblCliSOS
        '
        Me.LblCliSOS.AutoSize = True
        Me.LblCliSOS.ForeColor = System.Drawing.Color.Black
        Me.LblCliSOS.Location = New System.Drawing.Point(125, 172)
        Me.LblCliSOS.Name = "LblCliSOS"
        Me.LblCliSOS.Size = New System.Drawing.Size(29, 13)
        Me.LblCliSOS.TabIndex = 303
        Me.LblCliSOS.Text = "SOS"
        '
        'LblEmiteNota
        '
        Me.LblEmiteNota.AutoSize = True
        Me.LblEmiteNota.ForeColor = System.Drawing.Color.Black
        Me.LblEmiteNota.Location = New System.Drawing.Point(97, 95)
        Me.LblEmiteNota.Name = "LblEmiteNota"
        Me.LblEmiteNota.Size = New System.Drawing.Size(57, 13)
        Me.LblEmiteNota.TabIndex = 302
        Me.LblEmiteNota.Text = "Emite nota"
        '
        'cbCliEmiteNota
        '
        Me.cbCliEmiteNota.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbCliEmiteNota.AutoSize = False
        Me.cbCliEmiteNota.Caption = ""
        Me.cbCliEmiteNota.CaptionHeight = 14
        Me.cbCliEmiteNota.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbCliEmiteNota.ColumnCaptionHeight = 14
        Me.cbCliEmiteNota.ColumnFooterHeight = 14
        Me.cbCliEmiteNota.ContentHeight = 12
        Me.cbCliEmiteNota.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbCliEmiteNota.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbCliEmiteNota.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
