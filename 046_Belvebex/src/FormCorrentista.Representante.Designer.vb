Partial Public Class FormCorrentista
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCorrentista))
        Me.painelRepresentante.Controls.Add(Me.label3)
        Me.painelRepresentante.Controls.Add(Me.ReprInativadoEm)
        Me.painelRepresentante.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelRepresentante.Location = New System.Drawing.Point(39, 0)
        Me.painelRepresentante.Name = "painelRepresentante"
        Me.painelRepresentante.Size = New System.Drawing.Size(804, 295)
        Me.painelRepresentante.TabIndex = 29
        '
        'cbFerias
        '
        Me.cbFerias.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbFerias.AllowColMove = False
        Me.cbFerias.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFerias.AutoSize = False
        Me.cbFerias.Caption = ""
        Me.cbFerias.CaptionHeight = 14
        Me.cbFerias.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbFerias.ColumnCaptionHeight = 14
        Me.cbFerias.ColumnFooterHeight = 14
        Me.cbFerias.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.cbFerias.ContentHeight = 12
        Me.cbFerias.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbFerias.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbFerias.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFerias.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbFerias.EditorHeight = 12
        Me.cbFerias.Images.Add(CType(resources.GetObject("cbFerias.Images"), System.Drawing.Image))
        Me.cbFerias.ItemHeight = 15
        Me.cbFerias.Location = New System.Drawing.Point(306, 192)
        Me.cbFerias.MatchEntryTimeout = CType(2000, Long)
        Me.cbFerias.MaxDropDownItems = CType(5, Short)
        Me.cbFerias.MaxLength = 32767
        Me.cbFerias.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbFerias.Name = "cbFerias"
        Me.cbFerias.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbFerias.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbFerias.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbFerias.Size = New System.Drawing.Size(55, 18)
        Me.cbFerias.TabIndex = 256
        Me.cbFerias.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbFerias.PropBag = resources.GetString("cbFerias.PropBag")
        '
        'LblRepres
        '
        Me.LblRepres.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblRepres.AutoSize = True
        Me.LblRepres.Location = New System.Drawing.Point(182, 194)
        Me.LblRepres.Name = "LblRepres"
        Me.LblRepres.Size = New System.Drawing.Size(120, 13)
        Me.LblRepres.TabIndex = 255
        Me.LblRepres.Text = "Representante de férias"
        '
        'GrupoRepresRegiao
        '
        Me.GrupoRepresRegiao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrupoRepresRegiao.Controls.Add(Me.painelRepresRegiao)
        Me.GrupoRepresRegiao.Location = New System.Drawing.Point(367, 46)
        Me.GrupoRepresRegiao.Name = "GrupoRepresRegiao"
        Me.GrupoRepresRegiao.Size = New System.Drawing.Size(425, 250)
        Me.GrupoRepresRegiao.TabIndex = 254
        Me.GrupoRepresRegiao.TabStop = False
        Me.GrupoRepresRegiao.Text = "Regiões de atuação"
        '
        'painelRepresRegiao
        '
        Me.painelRepresRegiao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelRepresRegiao.Location = New System.Drawing.Point(3, 16)
        Me.painelRepresRegiao.Name = "painelRepresRegiao"
        Me.painelRepresRegiao.Size = New System.Drawing.Size(419, 231)
        Me.painelRepresRegiao.TabIndex = 253
        '
        'GrupoReprComissao
        '
        Me.GrupoReprComissao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrupoReprComissao.Controls.Add(Me.ReprComissaoReduzida)
        Me.GrupoReprComissao.Controls.Add(Me.LblReprPercComissaoReduzida)
        Me.GrupoReprComissao.Controls.Add(Me.ReprComissaoFixa)
        Me.GrupoReprComissao.Controls.Add(Me.LblReprPercComissaoFixa)
        Me.GrupoReprComissao.Controls.Add(Me.ReprComissaoLiquidacao)
        Me.GrupoReprComissao.Controls.Add(Me.LblReprPercPagoLiquidacao)
        Me.GrupoReprComissao.Controls.Add(Me.ReprComissaoFaturamento)
        Me.GrupoReprComissao.Controls.Add(Me.LblReprPercFaturamento)
        Me.GrupoReprComissao.Controls.Add(Me.ReprComissao)
        Me.GrupoReprComissao.Controls.Add(Me.LblReprComissao)
        Me.GrupoReprComissao.Location = New System.Drawing.Point(6, 6)
        Me.GrupoReprComissao.Name = "GrupoReprComissao"
        Me.GrupoReprComissao.Size = New System.Drawing.Size(787, 40)
        Me.GrupoReprComissao.TabIndex = 252
        Me.GrupoReprComissao.TabStop = False
        Me.GrupoReprComissao.Text = "Comissão"
        '
        'ReprComissaoReduzida
        '
        Me.ReprComissaoReduzida.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReprComissaoReduzida.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ReprComissaoReduzida.Location = New System.Drawing.Point(718, 15)
        Me.ReprComissaoReduzida.MaxLength = 20
        Me.ReprComissaoReduzida.Name = "ReprComissaoReduzida"
        Me.ReprComissaoReduzida.Size = New System.Drawing.Size(42, 18)
        Me.ReprComissaoReduzida.TabIndex = 236
        Me.ReprComissaoReduzida.Tag = Nothing
        Me.ReprComissaoReduzida.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ReprComissaoReduzida.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.ReprComissaoReduzida.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblReprPercComissaoReduzida
        '
        Me.LblReprPercComissaoReduzida.AutoSize = True
        Me.LblReprPercComissaoReduzida.ForeColor = System.Drawing.Color.Red
        Me.LblReprPercComissaoReduzida.Location = New System.Drawing.Point(609, 18)
        Me.LblReprPercComissaoReduzida.Name = "LblReprPercComissaoReduzida"
        Me.LblReprPercComissaoReduzida.Size = New System.Drawing.Size(106, 13)
        Me.LblReprPercComissaoReduzida.TabIndex = 237
        Me.LblReprPercComissaoReduzida.Text = "% Comissão reduzida"
        '
        'ReprComissaoFixa
        '
        Me.ReprComissaoFixa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReprComissaoFixa.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ReprComissaoFixa.Location = New System.Drawing.Point(552, 15)
        Me.ReprComissaoFixa.MaxLength = 20
        Me.ReprComissaoFixa.Name = "ReprComissaoFixa"
        Me.ReprComissaoFixa.Size = New System.Drawing.Size(42, 18)
        Me.ReprComissaoFixa.TabIndex = 234
        Me.ReprComissaoFixa.Tag = Nothing
        Me.ReprComissaoFixa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ReprComissaoFixa.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.ReprComissaoFixa.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblReprPercComissaoFixa
        '
        Me.LblReprPercComissaoFixa.AutoSize = True
        Me.LblReprPercComissaoFixa.ForeColor = System.Drawing.Color.Red
        Me.LblReprPercComissaoFixa.Location = New System.Drawing.Point(468, 18)
        Me.LblReprPercComissaoFixa.Name = "LblReprPercComissaoFixa"
        Me.LblReprPercComissaoFixa.Size = New System.Drawing.Size(81, 13)
        Me.LblReprPercComissaoFixa.TabIndex = 235
        Me.LblReprPercComissaoFixa.Text = "% comissão fixa"
        '
        'ReprComissaoLiquidacao
        '
        Me.ReprComissaoLiquidacao.AcceptsReturn = True
        Me.ReprComissaoLiquidacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReprComissaoLiquidacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ReprComissaoLiquidacao.Location = New System.Drawing.Point(422, 15)
        Me.ReprComissaoLiquidacao.MaxLength = 20
        Me.ReprComissaoLiquidacao.Name = "ReprComissaoLiquidacao"
        Me.ReprComissaoLiquidacao.Size = New System.Drawing.Size(42, 18)
        Me.ReprComissaoLiquidacao.TabIndex = 230
        Me.ReprComissaoLiquidacao.Tag = Nothing
        Me.ReprComissaoLiquidacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ReprComissaoLiquidacao.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.ReprComissaoLiquidacao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblReprPercPagoLiquidacao
        '
        Me.LblReprPercPagoLiquidacao.AutoSize = True
        Me.LblReprPercPagoLiquidacao.ForeColor = System.Drawing.Color.Red
        Me.LblReprPercPagoLiquidacao.Location = New System.Drawing.Point(311, 18)
        Me.LblReprPercPagoLiquidacao.Name = "LblReprPercPagoLiquidacao"
        Me.LblReprPercPagoLiquidacao.Size = New System.Drawing.Size(108, 13)
        Me.LblReprPercPagoLiquidacao.TabIndex = 231
        Me.LblReprPercPagoLiquidacao.Text = "% pago na liquidação"
        '
        'ReprComissaoFaturamento
        '
        Me.ReprComissaoFaturamento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReprComissaoFaturamento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ReprComissaoFaturamento.Location = New System.Drawing.Point(263, 15)
        Me.ReprComissaoFaturamento.MaxLength = 20
        Me.ReprComissaoFaturamento.Name = "ReprComissaoFaturamento"
        Me.ReprComissaoFaturamento.Size = New System.Drawing.Size(42, 18)
        Me.ReprComissaoFaturamento.TabIndex = 228
        Me.ReprComissaoFaturamento.Tag = Nothing
        Me.ReprComissaoFaturamento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ReprComissaoFaturamento.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.ReprComissaoFaturamento.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblReprPercFaturamento
        '
        Me.LblReprPercFaturamento.AutoSize = True
        Me.LblReprPercFaturamento.ForeColor = System.Drawing.Color.Red
        Me.LblReprPercFaturamento.Location = New System.Drawing.Point(144, 18)
        Me.LblReprPercFaturamento.Name = "LblReprPercFaturamento"
        Me.LblReprPercFaturamento.Size = New System.Drawing.Size(116, 13)
        Me.LblReprPercFaturamento.TabIndex = 229
        Me.LblReprPercFaturamento.Text = "% pago no faturamento"
        '
        'ReprComissao
        '
        Me.ReprComissao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReprComissao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ReprComissao.Location = New System.Drawing.Point(98, 15)
        Me.ReprComissao.MaxLength = 20
        Me.ReprComissao.Name = "ReprComissao"
        Me.ReprComissao.Size = New System.Drawing.Size(42, 18)
        Me.ReprComissao.TabIndex = 225
        Me.ReprComissao.Tag = Nothing
        Me.ReprComissao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ReprComissao.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.ReprComissao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblReprComissao
        '
        Me.LblReprComissao.AutoSize = True
        Me.LblReprComissao.ForeColor = System.Drawing.Color.Red
        Me.LblReprComissao.Location = New System.Drawing.Point(26, 18)
        Me.LblReprComissao.Name = "LblReprComissao"
        Me.LblReprComissao.Size = New System.Drawing.Size(69, 13)
        Me.LblReprComissao.TabIndex = 226
        Me.LblReprComissao.Text = "Comissão (%)"
        '
        'CbReprTabelaPreco
        '
        Me.CbReprTabelaPreco.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbReprTabelaPreco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbReprTabelaPreco.AutoSize = False
        Me.CbReprTabelaPreco.Caption = ""
        Me.CbReprTabelaPreco.CaptionHeight = 14
        Me.CbReprTabelaPreco.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbReprTabelaPreco.ColumnCaptionHeight = 14
        Me.CbReprTabelaPreco.ColumnFooterHeight = 14
        Me.CbReprTabelaPreco.ContentHeight = 12
        Me.CbReprTabelaPreco.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbReprTabelaPreco.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbReprTabelaPreco.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbReprTabelaPreco.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbReprTabelaPreco.EditorHeight = 12
        Me.CbReprTabelaPreco.Images.Add(CType(resources.GetObject("CbReprTabelaPreco.Images"), System.Drawing.Image))
        Me.CbReprTabelaPreco.ItemHeight = 15
        Me.CbReprTabelaPreco.Location = New System.Drawing.Point(86, 172)
        Me.CbReprTabelaPreco.MatchEntryTimeout = CType(2000, Long)
        Me.CbReprTabelaPreco.MaxDropDownItems = CType(5, Short)
        Me.CbReprTabelaPreco.MaxLength = 32767
        Me.CbReprTabelaPreco.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbReprTabelaPreco.Name = "CbReprTabelaPreco"
        Me.CbReprTabelaPreco.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbReprTabelaPreco.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbReprTabelaPreco.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbReprTabelaPreco.Size = New System.Drawing.Size(275, 18)
        Me.CbReprTabelaPreco.TabIndex = 250
        Me.CbReprTabelaPreco.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbReprTabelaPreco.PropBag = resources.GetString("CbReprTabelaPreco.PropBag")
        '
        'LblTabelaPreco
        '
        Me.LblTabelaPreco.AutoSize = True
        Me.LblTabelaPreco.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblTabelaPreco.Location = New System.Drawing.Point(14, 174)
        Me.LblTabelaPreco.Name = "LblTabelaPreco"
        Me.LblTabelaPreco.Size = New System.Drawing.Size(70, 13)
        Me.LblTabelaPreco.TabIndex = 251
        Me.LblTabelaPreco.Text = "Tabela preço"
        '
        'CbReprUsuario
        '
        Me.CbReprUsuario.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbReprUsuario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbReprUsuario.AutoSize = False
        Me.CbReprUsuario.Caption = ""
        Me.CbReprUsuario.CaptionHeight = 14
        Me.CbReprUsuario.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbReprUsuario.ColumnCaptionHeight = 14
        Me.CbReprUsuario.ColumnFooterHeight = 14
        Me.CbReprUsuario.ContentHeight = 12
        Me.CbReprUsuario.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbReprUsuario.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbReprUsuario.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbReprUsuario.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbReprUsuario.EditorHeight = 12
        Me.CbReprUsuario.Images.Add(CType(resources.GetObject("CbReprUsuario.Images"), System.Drawing.Image))
        Me.CbReprUsuario.ItemHeight = 15
        Me.CbReprUsuario.Location = New System.Drawing.Point(86, 153)
        Me.CbReprUsuario.MatchEntryTimeout = CType(2000, Long)
        Me.CbReprUsuario.MaxDropDownItems = CType(5, Short)
        Me.CbReprUsuario.MaxLength = 32767
        Me.CbReprUsuario.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbReprUsuario.Name = "CbReprUsuario"
        Me.CbReprUsuario.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbReprUsuario.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbReprUsuario.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbReprUsuario.Size = New System.Drawing.Size(275, 18)
        Me.CbReprUsuario.TabIndex = 248
        Me.CbReprUsuario.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbReprUsuario.PropBag = resources.GetString("CbReprUsuario.PropBag")
        '
        'LblReprUsuario
        '
        Me.LblReprUsuario.AutoSize = True
        Me.LblReprUsuario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblReprUsuario.Location = New System.Drawing.Point(40, 155)
        Me.LblReprUsuario.Name = "LblReprUsuario"
        Me.LblReprUsuario.Size = New System.Drawing.Size(43, 13)
        Me.LblReprUsuario.TabIndex = 249
        Me.LblReprUsuario.Text = "Usuário"
        '
        'CbReprGerente
        '
        Me.CbReprGerente.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbReprGerente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbReprGerente.AutoSize = False
        Me.CbReprGerente.Caption = ""
        Me.CbReprGerente.CaptionHeight = 14
        Me.CbReprGerente.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbReprGerente.ColumnCaptionHeight = 14
        Me.CbReprGerente.ColumnFooterHeight = 14
        Me.CbReprGerente.ContentHeight = 12
        Me.CbReprGerente.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbReprGerente.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbReprGerente.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbReprGerente.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbReprGerente.EditorHeight = 12
        Me.CbReprGerente.Images.Add(CType(resources.GetObject("CbReprGerente.Images"), System.Drawing.Image))
        Me.CbReprGerente.ItemHeight = 15
        Me.CbReprGerente.Location = New System.Drawing.Point(86, 133)
        Me.CbReprGerente.MatchEntryTimeout = CType(2000, Long)
        Me.CbReprGerente.MaxDropDownItems = CType(5, Short)
        Me.CbReprGerente.MaxLength = 32767
        Me.CbReprGerente.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbReprGerente.Name = "CbReprGerente"
        Me.CbReprGerente.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbReprGerente.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbReprGerente.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbReprGerente.Size = New System.Drawing.Size(275, 18)
        Me.CbReprGerente.TabIndex = 246
        Me.CbReprGerente.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbReprGerente.PropBag = resources.GetString("CbReprGerente.PropBag")
        '
        'LblReprGerente
        '
        Me.LblReprGerente.AutoSize = True
        Me.LblReprGerente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblReprGerente.Location = New System.Drawing.Point(38, 135)
        Me.LblReprGerente.Name = "LblReprGerente"
        Me.LblReprGerente.Size = New System.Drawing.Size(45, 13)
        Me.LblReprGerente.TabIndex = 247
        Me.LblReprGerente.Text = "Gerente"
        '
        'CbReprSupervisor
        '
        Me.CbReprSupervisor.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbReprSupervisor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbReprSupervisor.AutoSize = False
        Me.CbReprSupervisor.Caption = ""
        Me.CbReprSupervisor.CaptionHeight = 14
        Me.CbReprSupervisor.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbReprSupervisor.ColumnCaptionHeight = 14
        Me.CbReprSupervisor.ColumnFooterHeight = 14
        Me.CbReprSupervisor.ContentHeight = 12
        Me.CbReprSupervisor.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbReprSupervisor.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbReprSupervisor.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbReprSupervisor.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbReprSupervisor.EditorHeight = 12
        Me.CbReprSupervisor.Images.Add(CType(resources.GetObject("CbReprSupervisor.Images"), System.Drawing.Image))
        Me.CbReprSupervisor.ItemHeight = 15
        Me.CbReprSupervisor.Location = New System.Drawing.Point(86, 113)
        Me.CbReprSupervisor.MatchEntryTimeout = CType(2000, Long)
        Me.CbReprSupervisor.MaxDropDownItems = CType(5, Short)
        Me.CbReprSupervisor.MaxLength = 32767
        Me.CbReprSupervisor.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbReprSupervisor.Name = "CbReprSupervisor"
        Me.CbReprSupervisor.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbReprSupervisor.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbReprSupervisor.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbReprSupervisor.Size = New System.Drawing.Size(275, 18)
        Me.CbReprSupervisor.TabIndex = 244
        Me.CbReprSupervisor.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbReprSupervisor.PropBag = resources.GetString("CbReprSupervisor.PropBag")
        '
        'LblReprSupervisor
        '
        Me.LblReprSupervisor.AutoSize = True
        Me.LblReprSupervisor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblReprSupervisor.Location = New System.Drawing.Point(26, 116)
        Me.LblReprSupervisor.Name = "LblReprSupervisor"
        Me.LblReprSupervisor.Size = New System.Drawing.Size(57, 13)
        Me.LblReprSupervisor.TabIndex = 245
        Me.LblReprSupervisor.Text = "Supervisor"
        '
        'CbReprTipo
        '
        Me.CbReprTipo.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbReprTipo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbReprTipo.AutoSize = False
        Me.CbReprTipo.Caption = ""
        Me.CbReprTipo.CaptionHeight = 14
        Me.CbReprTipo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbReprTipo.ColumnCaptionHeight = 14
        Me.CbReprTipo.ColumnFooterHeight = 14
        Me.CbReprTipo.ContentHeight = 12
        Me.CbReprTipo.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbReprTipo.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbReprTipo.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbReprTipo.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbReprTipo.EditorHeight = 12
        Me.CbReprTipo.Images.Add(CType(resources.GetObject("CbReprTipo.Images"), System.Drawing.Image))
        Me.CbReprTipo.ItemHeight = 15
        Me.CbReprTipo.Location = New System.Drawing.Point(86, 93)
        Me.CbReprTipo.MatchEntryTimeout = CType(2000, Long)
        Me.CbReprTipo.MaxDropDownItems = CType(5, Short)
        Me.CbReprTipo.MaxLength = 32767
        Me.CbReprTipo.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbReprTipo.Name = "CbReprTipo"
        Me.CbReprTipo.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbReprTipo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbReprTipo.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbReprTipo.Size = New System.Drawing.Size(275, 18)
        Me.CbReprTipo.TabIndex = 242
        Me.CbReprTipo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbReprTipo.PropBag = resources.GetString("CbReprTipo.PropBag")
        '
        'LblReprTipoRepresentante
        '
        Me.LblReprTipoRepresentante.AutoSize = True
        Me.LblReprTipoRepresentante.ForeColor = System.Drawing.Color.Red
        Me.LblReprTipoRepresentante.Location = New System.Drawing.Point(55, 95)
        Me.LblReprTipoRepresentante.Name = "LblReprTipoRepresentante"
        Me.LblReprTipoRepresentante.Size = New System.Drawing.Size(28, 13)
        Me.LblReprTipoRepresentante.TabIndex = 243
        Me.LblReprTipoRepresentante.Text = "Tipo"
        '
        'CbReprTipoComissao
        '
        Me.CbReprTipoComissao.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbReprTipoComissao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbReprTipoComissao.AutoSize = False
        Me.CbReprTipoComissao.Caption = ""
        Me.CbReprTipoComissao.CaptionHeight = 14
        Me.CbReprTipoComissao.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbReprTipoComissao.ColumnCaptionHeight = 14
        Me.CbReprTipoComissao.ColumnFooterHeight = 14
        Me.CbReprTipoComissao.ContentHeight = 12
        Me.CbReprTipoComissao.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbReprTipoComissao.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbReprTipoComissao.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbReprTipoComissao.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbReprTipoComissao.EditorHeight = 12
        Me.CbReprTipoComissao.Images.Add(CType(resources.GetObject("CbReprTipoComissao.Images"), System.Drawing.Image))
        Me.CbReprTipoComissao.ItemHeight = 15
        Me.CbReprTipoComissao.Location = New System.Drawing.Point(86, 73)
        Me.CbReprTipoComissao.MatchEntryTimeout = CType(2000, Long)
        Me.CbReprTipoComissao.MaxDropDownItems = CType(5, Short)
        Me.CbReprTipoComissao.MaxLength = 32767
        Me.CbReprTipoComissao.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbReprTipoComissao.Name = "CbReprTipoComissao"
        Me.CbReprTipoComissao.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbReprTipoComissao.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbReprTipoComissao.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbReprTipoComissao.Size = New System.Drawing.Size(275, 18)
        Me.CbReprTipoComissao.TabIndex = 239
        Me.CbReprTipoComissao.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbReprTipoComissao.PropBag = resources.GetString("CbReprTipoComissao.PropBag")
        '
        'LblReprTipoComissao
        '
        Me.LblReprTipoComissao.AutoSize = True
        Me.LblReprTipoComissao.ForeColor = System.Drawing.Color.Red
        Me.LblReprTipoComissao.Location = New System.Drawing.Point(8, 75)
        Me.LblReprTipoComissao.Name = "LblReprTipoComissao"
        Me.LblReprTipoComissao.Size = New System.Drawing.Size(75, 13)
        Me.LblReprTipoComissao.TabIndex = 241
        Me.LblReprTipoComissao.Text = "Tipo comissão"
        '
        'CbReprContaContabil
        '
        Me.CbReprContaContabil.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbReprContaContabil.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbReprContaContabil.AutoSize = False
        Me.CbReprContaContabil.Caption = ""
        Me.CbReprContaContabil.CaptionHeight = 14
        Me.CbReprContaContabil.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbReprContaContabil.ColumnCaptionHeight = 14
        Me.CbReprContaContabil.ColumnFooterHeight = 14
        Me.CbReprContaContabil.ContentHeight = 12
        Me.CbReprContaContabil.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbReprContaContabil.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbReprContaContabil.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbReprContaContabil.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbReprContaContabil.EditorHeight = 12
        Me.CbReprContaContabil.Images.Add(CType(resources.GetObject("CbReprContaContabil.Images"), System.Drawing.Image))
        Me.CbReprContaContabil.ItemHeight = 15
        Me.CbReprContaContabil.Location = New System.Drawing.Point(86, 53)
        Me.CbReprContaContabil.MatchEntryTimeout = CType(2000, Long)
        Me.CbReprContaContabil.MaxDropDownItems = CType(5, Short)
        Me.CbReprContaContabil.MaxLength = 32767
        Me.CbReprContaContabil.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbReprContaContabil.Name = "CbReprContaContabil"
        Me.CbReprContaContabil.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbReprContaContabil.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbReprContaContabil.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbReprContaContabil.Size = New System.Drawing.Size(275, 18)
        Me.CbReprContaContabil.TabIndex = 238
        Me.CbReprContaContabil.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        AddHandler Me.CbReprContaContabil.Enter, AddressOf Me.CbReprContaContabil_Enter
        Me.CbReprContaContabil.PropBag = resources.GetString("CbReprContaContabil.PropBag")
        '
        'LblReprContaContabil
        '
        Me.LblReprContaContabil.AutoSize = True
        Me.LblReprContaContabil.ForeColor = System.Drawing.Color.Red
        Me.LblReprContaContabil.Location = New System.Drawing.Point(8, 55)
        Me.LblReprContaContabil.Name = "LblReprContaContabil"
        Me.LblReprContaContabil.Size = New System.Drawing.Size(75, 13)
        Me.LblReprContaContabil.TabIndex = 240
        Me.LblReprContaContabil.Text = "Conta contábil"
        '
        'ReprCotaVenda
        '
        Me.ReprCotaVenda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReprCotaVenda.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ReprCotaVenda.Location = New System.Drawing.Point(86, 191)
        Me.ReprCotaVenda.MaxLength = 20
        Me.ReprCotaVenda.Name = "ReprCotaVenda"
        Me.ReprCotaVenda.Size = New System.Drawing.Size(72, 18)
        Me.ReprCotaVenda.TabIndex = 232
        Me.ReprCotaVenda.Tag = Nothing
        Me.ReprCotaVenda.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ReprCotaVenda.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.ReprCotaVenda.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblCotaVenda
        '
        Me.LblCotaVenda.AutoSize = True
        Me.LblCotaVenda.Location = New System.Drawing.Point(6, 193)
        Me.LblCotaVenda.Name = "LblCotaVenda"
        Me.LblCotaVenda.Size = New System.Drawing.Size(77, 13)
        Me.LblCotaVenda.TabIndex = 233
        Me.LblCotaVenda.Text = "Cota de venda"
        '
        'CbReprAtivo
        '
        Me.CbReprAtivo.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbReprAtivo.AllowColMove = False
        Me.CbReprAtivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbReprAtivo.AutoSize = False
        Me.CbReprAtivo.Caption = ""
        Me.CbReprAtivo.CaptionHeight = 14
        Me.CbReprAtivo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbReprAtivo.ColumnCaptionHeight = 14
        Me.CbReprAtivo.ColumnFooterHeight = 14
        Me.CbReprAtivo.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.CbReprAtivo.ContentHeight = 12
        Me.CbReprAtivo.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbReprAtivo.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbReprAtivo.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbReprAtivo.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbReprAtivo.EditorHeight = 12
        Me.CbReprAtivo.Images.Add(CType(resources.GetObject("CbReprAtivo.Images"), System.Drawing.Image))
        Me.CbReprAtivo.ItemHeight = 15
        Me.CbReprAtivo.Location = New System.Drawing.Point(86, 211)
        Me.CbReprAtivo.MatchEntryTimeout = CType(2000, Long)
        Me.CbReprAtivo.MaxDropDownItems = CType(5, Short)
        Me.CbReprAtivo.MaxLength = 32767
        Me.CbReprAtivo.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbReprAtivo.Name = "CbReprAtivo"
        Me.CbReprAtivo.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbReprAtivo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbReprAtivo.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbReprAtivo.Size = New System.Drawing.Size(55, 18)
        Me.CbReprAtivo.TabIndex = 226
        Me.CbReprAtivo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        AddHandler Me.CbReprAtivo.Close, AddressOf Me.CbReprAtivo_Close
        Me.CbReprAtivo.PropBag = resources.GetString("CbReprAtivo.PropBag")
        '
        'label2
        '
        Me.label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(52, 213)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(31, 13)
        Me.label2.TabIndex = 205
        Me.label2.Text = "Ativo"
        '
        'label3
        '
        Me.label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(154, 214)
        Me.label3.Name = "label3"
        Me.label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.label3.Size = New System.Drawing.Size(68, 13)
        Me.label3.TabIndex = 204
        Me.label3.Text = "Inativado em"
        Me.label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ReprInativadoEm
        '
        Me.ReprInativadoEm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReprInativadoEm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReprInativadoEm.Enabled = False
        Me.ReprInativadoEm.Location = New System.Drawing.Point(224, 212)
        Me.ReprInativadoEm.Name = "ReprInativadoEm"
        Me.ReprInativadoEm.ReadOnly = True
        Me.ReprInativadoEm.Size = New System.Drawing.Size(137, 18)
        Me.ReprInativadoEm.TabIndex = 227
        Me.ReprInativadoEm.Tag = Nothing
        Me.ReprInativadoEm.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.ReprInativadoEm.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'painelInsereRepresentante
        '
        Me.painelInsereRepresentante.BackColor = System.Drawing.Color.White
        Me.painelInsereRepresentante.Dock = System.Windows.Forms.DockStyle.Left
        Me.painelInsereRepresentante.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelInsereRepresentante.Items.Add(Me.BtInserirRepresentante)
        Me.painelInsereRepresentante.Location = New System.Drawing.Point(0, 0)
        Me.painelInsereRepresentante.Name = "painelInsereRepresentante"
        Me.painelInsereRepresentante.Size = New System.Drawing.Size(39, 295)
        Me.painelInsereRepresentante.TabIndex = 28
        Me.painelInsereRepresentante.VisualStyle = C1.Win.C1InputPanel.VisualStyle.System
        '
        'BtInserirRepresentante
        '
        Me.BtInserirRepresentante.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtInserirRepresentante.Height = 25
        Me.BtInserirRepresentante.Image = CType(resources.GetObject("BtInserirRepresentante.Image"), System.Drawing.Image)
        Me.BtInserirRepresentante.Name = "BtInserirRepresentante"
        Me.BtInserirRepresentante.ToolTipText = "Inserir Registro do representante"
        AddHandler Me.BtInserirRepresentante.Click, AddressOf Me.BtInserirRepresentante_Click
        '
        'GuiaClienteComerciais
        '
        Me.GuiaClienteComerciais.BackColor = System.Drawing.Color.White
        Me.GuiaClienteComerciais.Controls.Add(Me.TxtCliValorApara)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblValorApara)
        Me.GuiaClienteComerciais.Controls.Add(Me.TxtCliApara)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblApara)
        Me.GuiaClienteComerciais.Controls.Add(Me.TxtCliPrevisaoVendas)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblPrevisaoVendas)
        Me.GuiaClienteComerciais.Controls.Add(Me.TxtCliVenctoCadastro)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblVenctoCadastro)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblDataNascFundacao)
        Me.GuiaClienteComerciais.Controls.Add(Me.TxtCliDataFundacao)
        Me.GuiaClienteComerciais.Controls.Add(Me.painelInsereCliente)
        Me.GuiaClienteComerciais.Controls.Add(Me.GrupoCliTransporte)
        Me.GuiaClienteComerciais.Controls.Add(Me.CbCliMotivo)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblCliMotivo)
        Me.GuiaClienteComerciais.Controls.Add(Me.CbCliAtivo)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblCliAtivo)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblCliInativadoEm)
        Me.GuiaClienteComerciais.Controls.Add(Me.CbCliInativadoEm)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblObsComerciais)
        Me.GuiaClienteComerciais.Controls.Add(Me.TxtCliObsComerciais)
        Me.GuiaClienteComerciais.Controls.Add(Me.CbCliPreCadastro)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblPreCadastro)
        Me.GuiaClienteComerciais.Controls.Add(Me.CbCliRegiao)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblRegiaoCliente)
        Me.GuiaClienteComerciais.Controls.Add(Me.TxtCliCapitalSocial)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblCliCapitalSocial)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblDistanciaAteCliente)
        Me.GuiaClienteComerciais.Controls.Add(Me.TxtCliDistancia)
        Me.GuiaClienteComerciais.Controls.Add(Me.CbCliContaContabil)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblContaContabil)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblCliDataPesquisa)
        Me.GuiaClienteComerciais.Controls.Add(Me.TxtCliDataPesquisa)
        Me.GuiaClienteComerciais.Controls.Add(Me.CbCliPesquisaSatisfacao)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblCliPesquisaSatisfacao)
        Me.GuiaClienteComerciais.Controls.Add(Me.CbCliSegmento)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblCliSegmento)
        Me.GuiaClienteComerciais.Controls.Add(Me.CbCliVendedorExterno)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblCliVendedorExterno)
        Me.GuiaClienteComerciais.Controls.Add(Me.CbCliRepresentante)
        Me.GuiaClienteComerciais.Controls.Add(Me.LblCliRepres)
        Me.GuiaClienteComerciais.Location = New System.Drawing.Point(1, 24)
        Me.GuiaClienteComerciais.Name = "GuiaClienteComerciais"
        Me.GuiaClienteComerciais.Size = New System.Drawing.Size(843, 295)
        Me.GuiaClienteComerciais.TabIndex = 8
        Me.GuiaClienteComerciais.Text = "Comerciais"
        '
        'TxtCliValorApara
        '
        Me.TxtCliValorApara.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCliValorApara.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliValorApara.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliValorApara.Location = New System.Drawing.Point(734, 114)
        Me.TxtCliValorApara.MaxLength = 100
        Me.TxtCliValorApara.Name = "TxtCliValorApara"
        Me.TxtCliValorApara.Size = New System.Drawing.Size(98, 18)
        Me.TxtCliValorApara.TabIndex = 326
        Me.TxtCliValorApara.Tag = Nothing
        Me.TxtCliValorApara.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliValorApara.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblValorApara
        '
        Me.LblValorApara.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblValorApara.AutoSize = True
        Me.LblValorApara.ForeColor = System.Drawing.Color.Black
        Me.LblValorApara.Location = New System.Drawing.Point(669, 117)
        Me.LblValorApara.Name = "LblValorApara"
        Me.LblValorApara.Size = New System.Drawing.Size(61, 13)
        Me.LblValorApara.TabIndex = 325
        Me.LblValorApara.Text = "Valor apara"
        '
        'TxtCliApara
        '
        Me.TxtCliApara.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCliApara.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliApara.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliApara.Location = New System.Drawing.Point(510, 113)
        Me.TxtCliApara.MaxLength = 100
        Me.TxtCliApara.Name = "TxtCliApara"
        Me.TxtCliApara.Size = New System.Drawing.Size(98, 18)
        Me.TxtCliApara.TabIndex = 324
        Me.TxtCliApara.Tag = Nothing
        Me.TxtCliApara.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliApara.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblApara
        '
        Me.LblApara.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblApara.AutoSize = True
        Me.LblApara.ForeColor = System.Drawing.Color.Black
        Me.LblApara.Location = New System.Drawing.Point(473, 114)
        Me.LblApara.Name = "LblApara"
        Me.LblApara.Size = New System.Drawing.Size(35, 13)
        Me.LblApara.TabIndex = 323
        Me.LblApara.Text = "Apara"
        '
        'TxtCliPrevisaoVendas
        '
        Me.TxtCliPrevisaoVendas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliPrevisaoVendas.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliPrevisaoVendas.Location = New System.Drawing.Point(157, 150)
        Me.TxtCliPrevisaoVendas.MaxLength = 100
        Me.TxtCliPrevisaoVendas.Name = "TxtCliPrevisaoVendas"
        Me.TxtCliPrevisaoVendas.Size = New System.Drawing.Size(91, 18)
        Me.TxtCliPrevisaoVendas.TabIndex = 322
        Me.TxtCliPrevisaoVendas.Tag = Nothing
        Me.TxtCliPrevisaoVendas.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliPrevisaoVendas.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblPrevisaoVendas
        '
        Me.LblPrevisaoVendas.AutoSize = True
        Me.LblPrevisaoVendas.ForeColor = System.Drawing.Color.Black
        Me.LblPrevisaoVendas.Location = New System.Drawing.Point(54, 152)
        Me.LblPrevisaoVendas.Name = "LblPrevisaoVendas"
        Me.LblPrevisaoVendas.Size = New System.Drawing.Size(101, 13)
        Me.LblPrevisaoVendas.TabIndex = 321
        Me.LblPrevisaoVendas.Text = "Previsão de vendas"
        '
        'TxtCliVenctoCadastro
        '
        Me.TxtCliVenctoCadastro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliVenctoCadastro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliVenctoCadastro.Location = New System.Drawing.Point(157, 189)
        Me.TxtCliVenctoCadastro.MaxLength = 100
        Me.TxtCliVenctoCadastro.Name = "TxtCliVenctoCadastro"
        Me.TxtCliVenctoCadastro.Size = New System.Drawing.Size(71, 18)
        Me.TxtCliVenctoCadastro.TabIndex = 320
        Me.TxtCliVenctoCadastro.Tag = Nothing
        Me.TxtCliVenctoCadastro.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliVenctoCadastro.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblVenctoCadastro
        '
        Me.LblVenctoCadastro.AutoSize = True
        Me.LblVenctoCadastro.ForeColor = System.Drawing.Color.Black
        Me.LblVenctoCadastro.Location = New System.Drawing.Point(54, 191)
        Me.LblVenctoCadastro.Name = "LblVenctoCadastro"
        Me.LblVenctoCadastro.Size = New System.Drawing.Size(100, 13)
        Me.LblVenctoCadastro.TabIndex = 319
        Me.LblVenctoCadastro.Text = "Vencto do cadastro"
        '
        'LblDataNascFundacao
        '
        Me.LblDataNascFundacao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblDataNascFundacao.AutoSize = True
        Me.LblDataNascFundacao.Location = New System.Drawing.Point(265, 172)
        Me.LblDataNascFundacao.Name = "LblDataNascFundacao"
        Me.LblDataNascFundacao.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblDataNascFundacao.Size = New System.Drawing.Size(106, 13)
        Me.LblDataNascFundacao.TabIndex = 285
        Me.LblDataNascFundacao.Text = "Data nasc/fundação"
        Me.LblDataNascFundacao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCliDataFundacao
        '
        Me.TxtCliDataFundacao.AcceptsTab = True
        Me.TxtCliDataFundacao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCliDataFundacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliDataFundacao.Enabled = False
        Me.TxtCliDataFundacao.Location = New System.Drawing.Point(374, 169)
        Me.TxtCliDataFundacao.Name = "TxtCliDataFundacao"
        Me.TxtCliDataFundacao.ReadOnly = True
        Me.TxtCliDataFundacao.Size = New System.Drawing.Size(77, 18)
        Me.TxtCliDataFundacao.TabIndex = 284
        Me.TxtCliDataFundacao.Tag = Nothing
        Me.TxtCliDataFundacao.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliDataFundacao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'painelInsereCliente
        '
        Me.painelInsereCliente.BackColor = System.Drawing.Color.White
        Me.painelInsereCliente.Dock = System.Windows.Forms.DockStyle.Left
        Me.painelInsereCliente.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelInsereCliente.Items.Add(Me.btInsereCliente)
        Me.painelInsereCliente.Location = New System.Drawing.Point(0, 0)
        Me.painelInsereCliente.Name = "painelInsereCliente"
        Me.painelInsereCliente.Size = New System.Drawing.Size(39, 295)
        Me.painelInsereCliente.TabIndex = 282
        Me.painelInsereCliente.VisualStyle = C1.Win.C1InputPanel.VisualStyle.System
        '
        'btInsereCliente
        '
        Me.btInsereCliente.Break = C1.Win.C1InputPanel.BreakType.None
        Me.btInsereCliente.Height = 25
        Me.btInsereCliente.Image = CType(resources.GetObject("btInsereCliente.Image"), System.Drawing.Image)
        Me.btInsereCliente.Name = "btInsereCliente"
        Me.btInsereCliente.ToolTipText = "Inserir Registro do representante"
        '
        'GrupoCliTransporte
        '
        Me.GrupoCliTransporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrupoCliTransporte.Controls.Add(Me.ch_plastificado)
        Me.GrupoCliTransporte.Controls.Add(Me.ch_cantoneira)
        Me.GrupoCliTransporte.Controls.Add(Me.ch_fitado)
        Me.GrupoCliTransporte.Controls.Add(Me.ch_paletizado)
        Me.GrupoCliTransporte.Location = New System.Drawing.Point(510, 7)
        Me.GrupoCliTransporte.Name = "GrupoCliTransporte"
        Me.GrupoCliTransporte.Size = New System.Drawing.Size(181, 61)
        Me.GrupoCliTransporte.TabIndex = 281
        Me.GrupoCliTransporte.TabStop = False
        Me.GrupoCliTransporte.Text = "Transporte dos produtos"
        '
        'ch_plastificado
        '
        Me.ch_plastificado.AutoSize = True
        Me.ch_plastificado.Location = New System.Drawing.Point(97, 37)
        Me.ch_plastificado.Name = "ch_plastificado"
        Me.ch_plastificado.Size = New System.Drawing.Size(80, 17)
        Me.ch_plastificado.TabIndex = 3
        Me.ch_plastificado.Text = "Plastificado"
        Me.ch_plastificado.UseVisualStyleBackColor = True
        '
        'ch_cantoneira
        '
        Me.ch_cantoneira.AutoSize = True
        Me.ch_cantoneira.Location = New System.Drawing.Point(8, 37)
        Me.ch_cantoneira.Name = "ch_cantoneira"
        Me.ch_cantoneira.Size = New System.Drawing.Size(77, 17)
        Me.ch_cantoneira.TabIndex = 2
        Me.ch_cantoneira.Text = "Cantoneira"
        Me.ch_cantoneira.UseVisualStyleBackColor = True
        '
        'ch_fitado
        '
        Me.ch_fitado.AutoSize = True
        Me.ch_fitado.Location = New System.Drawing.Point(97, 19)
        Me.ch_fitado.Name = "ch_fitado"
        Me.ch_fitado.Size = New System.Drawing.Size(55, 17)
        Me.ch_fitado.TabIndex = 1
        Me.ch_fitado.Text = "Fitado"
        Me.ch_fitado.UseVisualStyleBackColor = True
        '
        'ch_paletizado
        '
        Me.ch_paletizado.AutoSize = True
        Me.ch_paletizado.Location = New System.Drawing.Point(8, 19)
        Me.ch_paletizado.Name = "ch_paletizado"
        Me.ch_paletizado.Size = New System.Drawing.Size(75, 17)
        Me.ch_paletizado.TabIndex = 0
        Me.ch_paletizado.Text = "Paletizado"
        Me.ch_paletizado.UseVisualStyleBackColor = True
        '
        'CbCliMotivo
        '
        Me.CbCliMotivo.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbCliMotivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbCliMotivo.AutoSize = False
        Me.CbCliMotivo.Caption = ""
        Me.CbCliMotivo.CaptionHeight = 14
        Me.CbCliMotivo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbCliMotivo.ColumnCaptionHeight = 14
        Me.CbCliMotivo.ColumnFooterHeight = 14
        Me.CbCliMotivo.ContentHeight = 12
        Me.CbCliMotivo.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbCliMotivo.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbCliMotivo.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCliMotivo.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCliMotivo.EditorHeight = 12
        Me.CbCliMotivo.Images.Add(CType(resources.GetObject("CbCliMotivo.Images"), System.Drawing.Image))
        Me.CbCliMotivo.ItemHeight = 15
        Me.CbCliMotivo.Location = New System.Drawing.Point(510, 94)
        Me.CbCliMotivo.MatchEntryTimeout = CType(2000, Long)
        Me.CbCliMotivo.MaxDropDownItems = CType(5, Short)
        Me.CbCliMotivo.MaxLength = 32767
        Me.CbCliMotivo.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbCliMotivo.Name = "CbCliMotivo"
        Me.CbCliMotivo.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbCliMotivo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
    End Sub

End Class
