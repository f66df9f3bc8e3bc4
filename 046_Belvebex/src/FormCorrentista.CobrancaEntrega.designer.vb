Partial Class FormCorrentista
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCorrentista))
        Me.cbCliEmiteNota.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCliEmiteNota.EditorHeight = 12
        Me.cbCliEmiteNota.Images.Add(CType(resources.GetObject("cbCliEmiteNota.Images"), System.Drawing.Image))
        Me.cbCliEmiteNota.ItemHeight = 15
        Me.cbCliEmiteNota.Location = New System.Drawing.Point(157, 93)
        Me.cbCliEmiteNota.MatchEntryTimeout = CType(2000, Long)
        Me.cbCliEmiteNota.MaxDropDownItems = CType(5, Short)
        Me.cbCliEmiteNota.MaxLength = 32767
        Me.cbCliEmiteNota.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbCliEmiteNota.Name = "cbCliEmiteNota"
        Me.cbCliEmiteNota.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbCliEmiteNota.RowDivider.Style = C1.Win.C1List.LineStyleEnum.[None]
        Me.cbCliEmiteNota.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbCliEmiteNota.Size = New System.Drawing.Size(54, 18)
        Me.cbCliEmiteNota.TabIndex = 301
        Me.cbCliEmiteNota.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbCliEmiteNota.PropBag = resources.GetString("cbCliEmiteNota.PropBag")
        '
        'LblExibeVenctoFatura
        '
        Me.LblExibeVenctoFatura.AutoSize = True
        Me.LblExibeVenctoFatura.ForeColor = System.Drawing.Color.Black
        Me.LblExibeVenctoFatura.Location = New System.Drawing.Point(32, 76)
        Me.LblExibeVenctoFatura.Name = "LblExibeVenctoFatura"
        Me.LblExibeVenctoFatura.Size = New System.Drawing.Size(122, 13)
        Me.LblExibeVenctoFatura.TabIndex = 300
        Me.LblExibeVenctoFatura.Text = "Exibir vencimento na NF"
        '
        'cbCliExibirVenctoNF
        '
        Me.cbCliExibirVenctoNF.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbCliExibirVenctoNF.AutoSize = False
        Me.cbCliExibirVenctoNF.Caption = ""
        Me.cbCliExibirVenctoNF.CaptionHeight = 14
        Me.cbCliExibirVenctoNF.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbCliExibirVenctoNF.ColumnCaptionHeight = 14
        Me.cbCliExibirVenctoNF.ColumnFooterHeight = 14
        Me.cbCliExibirVenctoNF.ContentHeight = 12
        Me.cbCliExibirVenctoNF.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbCliExibirVenctoNF.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbCliExibirVenctoNF.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCliExibirVenctoNF.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCliExibirVenctoNF.EditorHeight = 12
        Me.cbCliExibirVenctoNF.Images.Add(CType(resources.GetObject("cbCliExibirVenctoNF.Images"), System.Drawing.Image))
        Me.cbCliExibirVenctoNF.ItemHeight = 15
        Me.cbCliExibirVenctoNF.Location = New System.Drawing.Point(157, 73)
        Me.cbCliExibirVenctoNF.MatchEntryTimeout = CType(2000, Long)
        Me.cbCliExibirVenctoNF.MaxDropDownItems = CType(5, Short)
        Me.cbCliExibirVenctoNF.MaxLength = 32767
        Me.cbCliExibirVenctoNF.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbCliExibirVenctoNF.Name = "cbCliExibirVenctoNF"
        Me.cbCliExibirVenctoNF.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbCliExibirVenctoNF.RowDivider.Style = C1.Win.C1List.LineStyleEnum.[None]
        Me.cbCliExibirVenctoNF.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbCliExibirVenctoNF.Size = New System.Drawing.Size(54, 18)
        Me.cbCliExibirVenctoNF.TabIndex = 299
        Me.cbCliExibirVenctoNF.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbCliExibirVenctoNF.PropBag = resources.GetString("cbCliExibirVenctoNF.PropBag")
        '
        'CbCliTransportadora
        '
        Me.CbCliTransportadora.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbCliTransportadora.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbCliTransportadora.AutoSize = False
        Me.CbCliTransportadora.Caption = ""
        Me.CbCliTransportadora.CaptionHeight = 14
        Me.CbCliTransportadora.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbCliTransportadora.ColumnCaptionHeight = 14
        Me.CbCliTransportadora.ColumnFooterHeight = 14
        Me.CbCliTransportadora.ContentHeight = 12
        Me.CbCliTransportadora.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbCliTransportadora.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbCliTransportadora.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCliTransportadora.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCliTransportadora.EditorHeight = 12
        Me.CbCliTransportadora.Images.Add(CType(resources.GetObject("CbCliTransportadora.Images"), System.Drawing.Image))
        Me.CbCliTransportadora.ItemHeight = 15
        Me.CbCliTransportadora.Location = New System.Drawing.Point(483, 110)
        Me.CbCliTransportadora.MatchEntryTimeout = CType(2000, Long)
        Me.CbCliTransportadora.MaxDropDownItems = CType(5, Short)
        Me.CbCliTransportadora.MaxLength = 32767
        Me.CbCliTransportadora.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbCliTransportadora.Name = "CbCliTransportadora"
        Me.CbCliTransportadora.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbCliTransportadora.RowDivider.Style = C1.Win.C1List.LineStyleEnum.[None]
        Me.CbCliTransportadora.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbCliTransportadora.Size = New System.Drawing.Size(349, 18)
        Me.CbCliTransportadora.TabIndex = 297
        Me.CbCliTransportadora.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbCliTransportadora.PropBag = resources.GetString("CbCliTransportadora.PropBag")
        '
        'CbCliObsNota
        '
        Me.CbCliObsNota.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbCliObsNota.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbCliObsNota.AutoSize = False
        Me.CbCliObsNota.Caption = ""
        Me.CbCliObsNota.CaptionHeight = 14
        Me.CbCliObsNota.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbCliObsNota.ColumnCaptionHeight = 14
        Me.CbCliObsNota.ColumnFooterHeight = 14
        Me.CbCliObsNota.ContentHeight = 12
        Me.CbCliObsNota.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbCliObsNota.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbCliObsNota.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCliObsNota.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCliObsNota.EditorHeight = 12
        Me.CbCliObsNota.Images.Add(CType(resources.GetObject("CbCliObsNota.Images"), System.Drawing.Image))
        Me.CbCliObsNota.ItemHeight = 15
        Me.CbCliObsNota.Location = New System.Drawing.Point(483, 130)
        Me.CbCliObsNota.MatchEntryTimeout = CType(2000, Long)
        Me.CbCliObsNota.MaxDropDownItems = CType(5, Short)
        Me.CbCliObsNota.MaxLength = 32767
        Me.CbCliObsNota.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbCliObsNota.Name = "CbCliObsNota"
        Me.CbCliObsNota.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbCliObsNota.RowDivider.Style = C1.Win.C1List.LineStyleEnum.[None]
        Me.CbCliObsNota.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbCliObsNota.Size = New System.Drawing.Size(349, 18)
        Me.CbCliObsNota.TabIndex = 295
        Me.CbCliObsNota.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbCliObsNota.PropBag = resources.GetString("CbCliObsNota.PropBag")
        '
        'LblCliObsNota
        '
        Me.LblCliObsNota.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCliObsNota.AutoSize = True
        Me.LblCliObsNota.ForeColor = System.Drawing.Color.Black
        Me.LblCliObsNota.Location = New System.Drawing.Point(406, 132)
        Me.LblCliObsNota.Name = "LblCliObsNota"
        Me.LblCliObsNota.Size = New System.Drawing.Size(74, 13)
        Me.LblCliObsNota.TabIndex = 296
        Me.LblCliObsNota.Text = "Obs para nota"
        '
        'LblTransportadora
        '
        Me.LblTransportadora.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTransportadora.AutoSize = True
        Me.LblTransportadora.ForeColor = System.Drawing.Color.Black
        Me.LblTransportadora.Location = New System.Drawing.Point(401, 112)
        Me.LblTransportadora.Name = "LblTransportadora"
        Me.LblTransportadora.Size = New System.Drawing.Size(79, 13)
        Me.LblTransportadora.TabIndex = 298
        Me.LblTransportadora.Text = "Transportadora"
        '
        'CbCliClassifFiscal
        '
        Me.CbCliClassifFiscal.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbCliClassifFiscal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbCliClassifFiscal.AutoSize = False
        Me.CbCliClassifFiscal.Caption = ""
        Me.CbCliClassifFiscal.CaptionHeight = 14
        Me.CbCliClassifFiscal.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbCliClassifFiscal.ColumnCaptionHeight = 14
        Me.CbCliClassifFiscal.ColumnFooterHeight = 14
        Me.CbCliClassifFiscal.ContentHeight = 12
        Me.CbCliClassifFiscal.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbCliClassifFiscal.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbCliClassifFiscal.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCliClassifFiscal.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCliClassifFiscal.EditorHeight = 12
        Me.CbCliClassifFiscal.Images.Add(CType(resources.GetObject("CbCliClassifFiscal.Images"), System.Drawing.Image))
        Me.CbCliClassifFiscal.ItemHeight = 15
        Me.CbCliClassifFiscal.Location = New System.Drawing.Point(483, 90)
        Me.CbCliClassifFiscal.MatchEntryTimeout = CType(2000, Long)
        Me.CbCliClassifFiscal.MaxDropDownItems = CType(5, Short)
        Me.CbCliClassifFiscal.MaxLength = 32767
        Me.CbCliClassifFiscal.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbCliClassifFiscal.Name = "CbCliClassifFiscal"
        Me.CbCliClassifFiscal.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbCliClassifFiscal.RowDivider.Style = C1.Win.C1List.LineStyleEnum.[None]
        Me.CbCliClassifFiscal.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbCliClassifFiscal.Size = New System.Drawing.Size(349, 18)
        Me.CbCliClassifFiscal.TabIndex = 293
        Me.CbCliClassifFiscal.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbCliClassifFiscal.PropBag = resources.GetString("CbCliClassifFiscal.PropBag")
        '
        'LblCliClassifFiscal
        '
        Me.LblCliClassifFiscal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCliClassifFiscal.AutoSize = True
        Me.LblCliClassifFiscal.ForeColor = System.Drawing.Color.Black
        Me.LblCliClassifFiscal.Location = New System.Drawing.Point(413, 92)
        Me.LblCliClassifFiscal.Name = "LblCliClassifFiscal"
        Me.LblCliClassifFiscal.Size = New System.Drawing.Size(67, 13)
        Me.LblCliClassifFiscal.TabIndex = 294
        Me.LblCliClassifFiscal.Text = "Classif. fiscal"
        '
        'CbCliConsumidorFinal
        '
        Me.CbCliConsumidorFinal.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbCliConsumidorFinal.AutoSize = False
        Me.CbCliConsumidorFinal.Caption = ""
        Me.CbCliConsumidorFinal.CaptionHeight = 14
        Me.CbCliConsumidorFinal.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbCliConsumidorFinal.ColumnCaptionHeight = 14
        Me.CbCliConsumidorFinal.ColumnFooterHeight = 14
        Me.CbCliConsumidorFinal.ContentHeight = 12
        Me.CbCliConsumidorFinal.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbCliConsumidorFinal.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbCliConsumidorFinal.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCliConsumidorFinal.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCliConsumidorFinal.EditorHeight = 12
        Me.CbCliConsumidorFinal.Images.Add(CType(resources.GetObject("CbCliConsumidorFinal.Images"), System.Drawing.Image))
        Me.CbCliConsumidorFinal.ItemHeight = 15
        Me.CbCliConsumidorFinal.Location = New System.Drawing.Point(157, 14)
        Me.CbCliConsumidorFinal.MatchEntryTimeout = CType(2000, Long)
        Me.CbCliConsumidorFinal.MaxDropDownItems = CType(5, Short)
        Me.CbCliConsumidorFinal.MaxLength = 32767
        Me.CbCliConsumidorFinal.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbCliConsumidorFinal.Name = "CbCliConsumidorFinal"
        Me.CbCliConsumidorFinal.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbCliConsumidorFinal.RowDivider.Style = C1.Win.C1List.LineStyleEnum.[None]
        Me.CbCliConsumidorFinal.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbCliConsumidorFinal.Size = New System.Drawing.Size(54, 18)
        Me.CbCliConsumidorFinal.TabIndex = 284
        Me.CbCliConsumidorFinal.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbCliConsumidorFinal.PropBag = resources.GetString("CbCliConsumidorFinal.PropBag")
        '
        'LblCliConsumidorFinal
        '
        Me.LblCliConsumidorFinal.AutoSize = True
        Me.LblCliConsumidorFinal.ForeColor = System.Drawing.Color.Black
        Me.LblCliConsumidorFinal.Location = New System.Drawing.Point(70, 17)
        Me.LblCliConsumidorFinal.Name = "LblCliConsumidorFinal"
        Me.LblCliConsumidorFinal.Size = New System.Drawing.Size(84, 13)
        Me.LblCliConsumidorFinal.TabIndex = 285
        Me.LblCliConsumidorFinal.Text = "Consumidor final"
        '
        'LblCliNaoFaturarICMS
        '
        Me.LblCliNaoFaturarICMS.AutoSize = True
        Me.LblCliNaoFaturarICMS.ForeColor = System.Drawing.Color.Black
        Me.LblCliNaoFaturarICMS.Location = New System.Drawing.Point(59, 37)
        Me.LblCliNaoFaturarICMS.Name = "LblCliNaoFaturarICMS"
        Me.LblCliNaoFaturarICMS.Size = New System.Drawing.Size(95, 13)
        Me.LblCliNaoFaturarICMS.TabIndex = 287
        Me.LblCliNaoFaturarICMS.Text = "Não faturar ICMS?"
        '
        'CbCliNaoFaturaICMS
        '
        Me.CbCliNaoFaturaICMS.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbCliNaoFaturaICMS.AutoSize = False
        Me.CbCliNaoFaturaICMS.Caption = ""
        Me.CbCliNaoFaturaICMS.CaptionHeight = 14
        Me.CbCliNaoFaturaICMS.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbCliNaoFaturaICMS.ColumnCaptionHeight = 14
        Me.CbCliNaoFaturaICMS.ColumnFooterHeight = 14
        Me.CbCliNaoFaturaICMS.ContentHeight = 12
        Me.CbCliNaoFaturaICMS.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbCliNaoFaturaICMS.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbCliNaoFaturaICMS.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCliNaoFaturaICMS.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCliNaoFaturaICMS.EditorHeight = 12
        Me.CbCliNaoFaturaICMS.Images.Add(CType(resources.GetObject("CbCliNaoFaturaICMS.Images"), System.Drawing.Image))
        Me.CbCliNaoFaturaICMS.ItemHeight = 15
        Me.CbCliNaoFaturaICMS.Location = New System.Drawing.Point(157, 34)
        Me.CbCliNaoFaturaICMS.MatchEntryTimeout = CType(2000, Long)
        Me.CbCliNaoFaturaICMS.MaxDropDownItems = CType(5, Short)
        Me.CbCliNaoFaturaICMS.MaxLength = 32767
        Me.CbCliNaoFaturaICMS.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbCliNaoFaturaICMS.Name = "CbCliNaoFaturaICMS"
        Me.CbCliNaoFaturaICMS.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbCliNaoFaturaICMS.RowDivider.Style = C1.Win.C1List.LineStyleEnum.[None]
        Me.CbCliNaoFaturaICMS.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbCliNaoFaturaICMS.Size = New System.Drawing.Size(54, 18)
        Me.CbCliNaoFaturaICMS.TabIndex = 286
        Me.CbCliNaoFaturaICMS.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbCliNaoFaturaICMS.PropBag = resources.GetString("CbCliNaoFaturaICMS.PropBag")
        '
        'LblCliDataSaidaNF
        '
        Me.LblCliDataSaidaNF.AutoSize = True
        Me.LblCliDataSaidaNF.ForeColor = System.Drawing.Color.Black
        Me.LblCliDataSaidaNF.Location = New System.Drawing.Point(36, 56)
        Me.LblCliDataSaidaNF.Name = "LblCliDataSaidaNF"
        Me.LblCliDataSaidaNF.Size = New System.Drawing.Size(118, 13)
        Me.LblCliDataSaidaNF.TabIndex = 289
        Me.LblCliDataSaidaNF.Text = "Exibir data saída na NF"
        '
        'ch_area_livre_comercio
        '
        Me.ch_area_livre_comercio.AutoSize = True
        Me.ch_area_livre_comercio.Location = New System.Drawing.Point(402, 10)
        Me.ch_area_livre_comercio.Name = "ch_area_livre_comercio"
        Me.ch_area_livre_comercio.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ch_area_livre_comercio.Size = New System.Drawing.Size(95, 17)
        Me.ch_area_livre_comercio.TabIndex = 292
        Me.ch_area_livre_comercio.Text = "Livre comércio"
        Me.ch_area_livre_comercio.UseVisualStyleBackColor = True
        '
        'CbCliDataSaidaNF
        '
        Me.CbCliDataSaidaNF.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbCliDataSaidaNF.AutoSize = False
        Me.CbCliDataSaidaNF.Caption = ""
        Me.CbCliDataSaidaNF.CaptionHeight = 14
        Me.CbCliDataSaidaNF.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbCliDataSaidaNF.ColumnCaptionHeight = 14
        Me.CbCliDataSaidaNF.ColumnFooterHeight = 14
        Me.CbCliDataSaidaNF.ContentHeight = 12
        Me.CbCliDataSaidaNF.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbCliDataSaidaNF.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbCliDataSaidaNF.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCliDataSaidaNF.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCliDataSaidaNF.EditorHeight = 12
        Me.CbCliDataSaidaNF.Images.Add(CType(resources.GetObject("CbCliDataSaidaNF.Images"), System.Drawing.Image))
        Me.CbCliDataSaidaNF.ItemHeight = 15
        Me.CbCliDataSaidaNF.Location = New System.Drawing.Point(157, 53)
        Me.CbCliDataSaidaNF.MatchEntryTimeout = CType(2000, Long)
        Me.CbCliDataSaidaNF.MaxDropDownItems = CType(5, Short)
        Me.CbCliDataSaidaNF.MaxLength = 32767
        Me.CbCliDataSaidaNF.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbCliDataSaidaNF.Name = "CbCliDataSaidaNF"
        Me.CbCliDataSaidaNF.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbCliDataSaidaNF.RowDivider.Style = C1.Win.C1List.LineStyleEnum.[None]
        Me.CbCliDataSaidaNF.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbCliDataSaidaNF.Size = New System.Drawing.Size(54, 18)
        Me.CbCliDataSaidaNF.TabIndex = 288
        Me.CbCliDataSaidaNF.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbCliDataSaidaNF.PropBag = resources.GetString("CbCliDataSaidaNF.PropBag")
        '
        'TxtCliSuframa
        '
        Me.TxtCliSuframa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliSuframa.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliSuframa.Location = New System.Drawing.Point(483, 30)
        Me.TxtCliSuframa.MaxLength = 100
        Me.TxtCliSuframa.Name = "TxtCliSuframa"
        Me.TxtCliSuframa.Size = New System.Drawing.Size(105, 18)
        Me.TxtCliSuframa.TabIndex = 291
        Me.TxtCliSuframa.Tag = Nothing
        Me.TxtCliSuframa.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliSuframa.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblCliSuframa
        '
        Me.LblCliSuframa.AutoSize = True
        Me.LblCliSuframa.ForeColor = System.Drawing.Color.Black
        Me.LblCliSuframa.Location = New System.Drawing.Point(433, 33)
        Me.LblCliSuframa.Name = "LblCliSuframa"
        Me.LblCliSuframa.Size = New System.Drawing.Size(46, 13)
        Me.LblCliSuframa.TabIndex = 290
        Me.LblCliSuframa.Text = "Suframa"
        '
        'GuiaClienteCobrancaEntrega
        '
        Me.GuiaClienteCobrancaEntrega.BackColor = System.Drawing.Color.White
        Me.GuiaClienteCobrancaEntrega.Controls.Add(Me.BtEnderecoEntrega)
        Me.GuiaClienteCobrancaEntrega.Controls.Add(Me.BtEnderecoCobranca)
        Me.GuiaClienteCobrancaEntrega.Controls.Add(Me.GrupoEnderecoEntrega)
        Me.GuiaClienteCobrancaEntrega.Controls.Add(Me.GrupoEnderecoCobranca)
        Me.GuiaClienteCobrancaEntrega.Location = New System.Drawing.Point(1, 24)
        Me.GuiaClienteCobrancaEntrega.Name = "GuiaClienteCobrancaEntrega"
        Me.GuiaClienteCobrancaEntrega.Size = New System.Drawing.Size(843, 295)
        Me.GuiaClienteCobrancaEntrega.TabIndex = 9
        Me.GuiaClienteCobrancaEntrega.Text = "Cobrança/Entrega"
        '
        'BtEnderecoEntrega
        '
        Me.BtEnderecoEntrega.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtEnderecoEntrega.Location = New System.Drawing.Point(705, 148)
        Me.BtEnderecoEntrega.Name = "BtEnderecoEntrega"
        Me.BtEnderecoEntrega.Size = New System.Drawing.Size(127, 43)
        Me.BtEnderecoEntrega.TabIndex = 173
        Me.BtEnderecoEntrega.Text = "Atualizar endereço de entrega"
        Me.BtEnderecoEntrega.UseVisualStyleBackColor = True
        '
        'BtEnderecoCobranca
        '
        Me.BtEnderecoCobranca.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtEnderecoCobranca.Location = New System.Drawing.Point(705, 41)
        Me.BtEnderecoCobranca.Name = "BtEnderecoCobranca"
        Me.BtEnderecoCobranca.Size = New System.Drawing.Size(127, 43)
        Me.BtEnderecoCobranca.TabIndex = 172
        Me.BtEnderecoCobranca.Text = "Atualizar endereço de cobrança"
        Me.BtEnderecoCobranca.UseVisualStyleBackColor = True
        '
        'GrupoEnderecoEntrega
        '
        Me.GrupoEnderecoEntrega.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrupoEnderecoEntrega.Controls.Add(Me.TxtCliDDDFoneEnt)
        Me.GrupoEnderecoEntrega.Controls.Add(Me.TxtCliFoneEnt)
        Me.GrupoEnderecoEntrega.Controls.Add(Me.label6)
        Me.GrupoEnderecoEntrega.Controls.Add(Me.TxtCliEnderecoEnt)
        Me.GrupoEnderecoEntrega.Controls.Add(Me.label7)
        Me.GrupoEnderecoEntrega.Controls.Add(Me.TxtCliNumeroEnt)
        Me.GrupoEnderecoEntrega.Controls.Add(Me.label8)
        Me.GrupoEnderecoEntrega.Controls.Add(Me.TxtCliBairroEnt)
        Me.GrupoEnderecoEntrega.Controls.Add(Me.label9)
        Me.GrupoEnderecoEntrega.Controls.Add(Me.cbCliCidadeEnt)
        Me.GrupoEnderecoEntrega.Controls.Add(Me.label10)
        Me.GrupoEnderecoEntrega.Controls.Add(Me.TxtCliCepEnt)
        Me.GrupoEnderecoEntrega.Controls.Add(Me.label16)
        Me.GrupoEnderecoEntrega.Location = New System.Drawing.Point(10, 112)
        Me.GrupoEnderecoEntrega.Name = "GrupoEnderecoEntrega"
        Me.GrupoEnderecoEntrega.Size = New System.Drawing.Size(682, 99)
        Me.GrupoEnderecoEntrega.TabIndex = 171
        Me.GrupoEnderecoEntrega.TabStop = False
        Me.GrupoEnderecoEntrega.Text = "Endereço de entrega"
        '
        'TxtCliDDDFoneEnt
        '
        Me.TxtCliDDDFoneEnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCliDDDFoneEnt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliDDDFoneEnt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliDDDFoneEnt.Location = New System.Drawing.Point(538, 35)
        Me.TxtCliDDDFoneEnt.MaxLength = 20
        Me.TxtCliDDDFoneEnt.Name = "TxtCliDDDFoneEnt"
        Me.TxtCliDDDFoneEnt.Size = New System.Drawing.Size(29, 18)
        Me.TxtCliDDDFoneEnt.TabIndex = 168
        Me.TxtCliDDDFoneEnt.Tag = Nothing
        Me.TxtCliDDDFoneEnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCliDDDFoneEnt.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliDDDFoneEnt.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'TxtCliFoneEnt
        '
        Me.TxtCliFoneEnt.AcceptsReturn = True
        Me.TxtCliFoneEnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCliFoneEnt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliFoneEnt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliFoneEnt.Location = New System.Drawing.Point(569, 35)
        Me.TxtCliFoneEnt.MaxLength = 20
        Me.TxtCliFoneEnt.Name = "TxtCliFoneEnt"
        Me.TxtCliFoneEnt.Size = New System.Drawing.Size(103, 18)
        Me.TxtCliFoneEnt.TabIndex = 169
        Me.TxtCliFoneEnt.Tag = Nothing
        Me.TxtCliFoneEnt.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliFoneEnt.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'label6
        '
        Me.label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label6.AutoSize = True
        Me.label6.ForeColor = System.Drawing.Color.Red
        Me.label6.Location = New System.Drawing.Point(487, 37)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(49, 13)
        Me.label6.TabIndex = 170
        Me.label6.Text = "Telefone"
        '
        'TxtCliEnderecoEnt
        '
        Me.TxtCliEnderecoEnt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCliEnderecoEnt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliEnderecoEnt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliEnderecoEnt.Location = New System.Drawing.Point(97, 15)
        Me.TxtCliEnderecoEnt.MaxLength = 150
        Me.TxtCliEnderecoEnt.Name = "TxtCliEnderecoEnt"
        Me.TxtCliEnderecoEnt.Size = New System.Drawing.Size(575, 18)
        Me.TxtCliEnderecoEnt.TabIndex = 7
        Me.TxtCliEnderecoEnt.Tag = Nothing
        Me.TxtCliEnderecoEnt.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliEnderecoEnt.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.ForeColor = System.Drawing.Color.Red
        Me.label7.Location = New System.Drawing.Point(41, 17)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(53, 13)
        Me.label7.TabIndex = 151
        Me.label7.Text = "Endereço"
        '
        'TxtCliNumeroEnt
        '
        Me.TxtCliNumeroEnt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliNumeroEnt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliNumeroEnt.Location = New System.Drawing.Point(97, 35)
        Me.TxtCliNumeroEnt.MaxLength = 20
        Me.TxtCliNumeroEnt.Name = "TxtCliNumeroEnt"
        Me.TxtCliNumeroEnt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtCliNumeroEnt.Size = New System.Drawing.Size(60, 18)
        Me.TxtCliNumeroEnt.TabIndex = 8
        Me.TxtCliNumeroEnt.Tag = Nothing
        Me.TxtCliNumeroEnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCliNumeroEnt.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliNumeroEnt.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.ForeColor = System.Drawing.Color.Red
        Me.label8.Location = New System.Drawing.Point(50, 36)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(44, 13)
        Me.label8.TabIndex = 153
        Me.label8.Text = "Número"
        '
        'TxtCliBairroEnt
        '
        Me.TxtCliBairroEnt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCliBairroEnt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliBairroEnt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliBairroEnt.Location = New System.Drawing.Point(97, 55)
        Me.TxtCliBairroEnt.MaxLength = 150
        Me.TxtCliBairroEnt.Name = "TxtCliBairroEnt"
        Me.TxtCliBairroEnt.Size = New System.Drawing.Size(433, 18)
        Me.TxtCliBairroEnt.TabIndex = 10
        Me.TxtCliBairroEnt.Tag = Nothing
        Me.TxtCliBairroEnt.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliBairroEnt.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Location = New System.Drawing.Point(60, 56)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(34, 13)
        Me.label9.TabIndex = 157
        Me.label9.Text = "Bairro"
        '
        'cbCliCidadeEnt
        '
        Me.cbCliCidadeEnt.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbCliCidadeEnt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCliCidadeEnt.AutoSize = False
        Me.cbCliCidadeEnt.Caption = ""
        Me.cbCliCidadeEnt.CaptionHeight = 14
        Me.cbCliCidadeEnt.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbCliCidadeEnt.ColumnCaptionHeight = 14
        Me.cbCliCidadeEnt.ColumnFooterHeight = 14
        Me.cbCliCidadeEnt.ContentHeight = 12
        Me.cbCliCidadeEnt.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbCliCidadeEnt.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbCliCidadeEnt.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCliCidadeEnt.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCliCidadeEnt.EditorHeight = 12
        Me.cbCliCidadeEnt.Images.Add(CType(resources.GetObject("cbCliCidadeEnt.Images"), System.Drawing.Image))
        Me.cbCliCidadeEnt.ItemHeight = 15
        Me.cbCliCidadeEnt.Location = New System.Drawing.Point(97, 75)
        Me.cbCliCidadeEnt.MatchEntryTimeout = CType(2000, Long)
        Me.cbCliCidadeEnt.MaxDropDownItems = CType(5, Short)
        Me.cbCliCidadeEnt.MaxLength = 32767
        Me.cbCliCidadeEnt.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbCliCidadeEnt.Name = "cbCliCidadeEnt"
        Me.cbCliCidadeEnt.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbCliCidadeEnt.RowDivider.Style = C1.Win.C1List.LineStyleEnum.[None]
        Me.cbCliCidadeEnt.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbCliCidadeEnt.Size = New System.Drawing.Size(433, 18)
        Me.cbCliCidadeEnt.TabIndex = 12
        Me.cbCliCidadeEnt.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbCliCidadeEnt.PropBag = resources.GetString("cbCliCidadeEnt.PropBag")
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.ForeColor = System.Drawing.Color.Red
        Me.label10.Location = New System.Drawing.Point(54, 75)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(40, 13)
        Me.label10.TabIndex = 161
        Me.label10.Text = "Cidade"
        '
        'TxtCliCepEnt
        '
        Me.TxtCliCepEnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCliCepEnt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliCepEnt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliCepEnt.Location = New System.Drawing.Point(601, 75)
        Me.TxtCliCepEnt.MaxLength = 20
        Me.TxtCliCepEnt.Name = "TxtCliCepEnt"
        Me.TxtCliCepEnt.Size = New System.Drawing.Size(71, 18)
        Me.TxtCliCepEnt.TabIndex = 13
        Me.TxtCliCepEnt.Tag = Nothing
        Me.TxtCliCepEnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCliCepEnt.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliCepEnt.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'label16
        '
        Me.label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label16.AutoSize = True
        Me.label16.ForeColor = System.Drawing.Color.Red
        Me.label16.Location = New System.Drawing.Point(572, 77)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(26, 13)
        Me.label16.TabIndex = 159
        Me.label16.Text = "Cep"
        '
        'GrupoEnderecoCobranca
        '
        Me.GrupoEnderecoCobranca.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrupoEnderecoCobranca.Controls.Add(Me.TxtCliDDDFaxCob)
        Me.GrupoEnderecoCobranca.Controls.Add(Me.TxtCliDDDFoneCob)
        Me.GrupoEnderecoCobranca.Controls.Add(Me.label11)
        Me.GrupoEnderecoCobranca.Controls.Add(Me.TxtCliFoneCob)
        Me.GrupoEnderecoCobranca.Controls.Add(Me.TxtCliFaxCob)
        Me.GrupoEnderecoCobranca.Controls.Add(Me.label5)
        Me.GrupoEnderecoCobranca.Controls.Add(Me.TxtCliEnderecoCob)
        Me.GrupoEnderecoCobranca.Controls.Add(Me.label1)
        Me.GrupoEnderecoCobranca.Controls.Add(Me.TxtCliNumeroCob)
        Me.GrupoEnderecoCobranca.Controls.Add(Me.label4)
        Me.GrupoEnderecoCobranca.Controls.Add(Me.cbCliBairroCob)
        Me.GrupoEnderecoCobranca.Controls.Add(Me.label12)
        Me.GrupoEnderecoCobranca.Controls.Add(Me.cbCliCidadeCob)
        Me.GrupoEnderecoCobranca.Controls.Add(Me.label13)
        Me.GrupoEnderecoCobranca.Controls.Add(Me.TxtCliCXPostalCob)
        Me.GrupoEnderecoCobranca.Controls.Add(Me.label14)
        Me.GrupoEnderecoCobranca.Controls.Add(Me.TxtCliCepCob)
        Me.GrupoEnderecoCobranca.Controls.Add(Me.label15)
        Me.GrupoEnderecoCobranca.Location = New System.Drawing.Point(8, 7)
        Me.GrupoEnderecoCobranca.Name = "GrupoEnderecoCobranca"
        Me.GrupoEnderecoCobranca.Size = New System.Drawing.Size(684, 99)
        Me.GrupoEnderecoCobranca.TabIndex = 8
        Me.GrupoEnderecoCobranca.TabStop = False
        Me.GrupoEnderecoCobranca.Text = "Endereço de cobrança"
        '
        'TxtCliDDDFaxCob
        '
        Me.TxtCliDDDFaxCob.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliDDDFaxCob.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliDDDFaxCob.Location = New System.Drawing.Point(221, 35)
        Me.TxtCliDDDFaxCob.MaxLength = 20
        Me.TxtCliDDDFaxCob.Name = "TxtCliDDDFaxCob"
        Me.TxtCliDDDFaxCob.Size = New System.Drawing.Size(29, 18)
        Me.TxtCliDDDFaxCob.TabIndex = 174
        Me.TxtCliDDDFaxCob.Tag = Nothing
        Me.TxtCliDDDFaxCob.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCliDDDFaxCob.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliDDDFaxCob.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'TxtCliDDDFoneCob
        '
        Me.TxtCliDDDFoneCob.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCliDDDFoneCob.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliDDDFoneCob.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliDDDFoneCob.Location = New System.Drawing.Point(540, 35)
        Me.TxtCliDDDFoneCob.MaxLength = 20
        Me.TxtCliDDDFoneCob.Name = "TxtCliDDDFoneCob"
        Me.TxtCliDDDFoneCob.Size = New System.Drawing.Size(29, 18)
        Me.TxtCliDDDFoneCob.TabIndex = 168
        Me.TxtCliDDDFoneCob.Tag = Nothing
        Me.TxtCliDDDFoneCob.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCliDDDFoneCob.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliDDDFoneCob.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'label11
        '
        Me.label11.AutoSize = True
        Me.label11.Location = New System.Drawing.Point(194, 37)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(24, 13)
        Me.label11.TabIndex = 176
        Me.label11.Text = "Fax"
        '
        'TxtCliFoneCob
        '
        Me.TxtCliFoneCob.AcceptsReturn = True
        Me.TxtCliFoneCob.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCliFoneCob.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliFoneCob.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliFoneCob.Location = New System.Drawing.Point(571, 35)
        Me.TxtCliFoneCob.MaxLength = 20
        Me.TxtCliFoneCob.Name = "TxtCliFoneCob"
        Me.TxtCliFoneCob.Size = New System.Drawing.Size(103, 18)
        Me.TxtCliFoneCob.TabIndex = 169
        Me.TxtCliFoneCob.Tag = Nothing
        Me.TxtCliFoneCob.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliFoneCob.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'TxtCliFaxCob
        '
        Me.TxtCliFaxCob.AcceptsReturn = True
        Me.TxtCliFaxCob.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliFaxCob.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliFaxCob.Location = New System.Drawing.Point(252, 35)
        Me.TxtCliFaxCob.MaxLength = 20
        Me.TxtCliFaxCob.Name = "TxtCliFaxCob"
        Me.TxtCliFaxCob.Size = New System.Drawing.Size(103, 18)
        Me.TxtCliFaxCob.TabIndex = 175
        Me.TxtCliFaxCob.Tag = Nothing
        Me.TxtCliFaxCob.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliFaxCob.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'label5
        '
        Me.label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label5.AutoSize = True
        Me.label5.ForeColor = System.Drawing.Color.Red
        Me.label5.Location = New System.Drawing.Point(489, 37)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(49, 13)
        Me.label5.TabIndex = 170
        Me.label5.Text = "Telefone"
        '
        'TxtCliEnderecoCob
        '
        Me.TxtCliEnderecoCob.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCliEnderecoCob.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliEnderecoCob.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliEnderecoCob.Location = New System.Drawing.Point(97, 15)
        Me.TxtCliEnderecoCob.MaxLength = 150
        Me.TxtCliEnderecoCob.Name = "TxtCliEnderecoCob"
        Me.TxtCliEnderecoCob.Size = New System.Drawing.Size(577, 18)
        Me.TxtCliEnderecoCob.TabIndex = 7
        Me.TxtCliEnderecoCob.Tag = Nothing
        Me.TxtCliEnderecoCob.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliEnderecoCob.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.ForeColor = System.Drawing.Color.Red
        Me.label1.Location = New System.Drawing.Point(41, 17)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(53, 13)
        Me.label1.TabIndex = 151
        Me.label1.Text = "Endereço"
        '
        'TxtCliNumeroCob
        '
        Me.TxtCliNumeroCob.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliNumeroCob.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliNumeroCob.Location = New System.Drawing.Point(97, 35)
        Me.TxtCliNumeroCob.MaxLength = 20
        Me.TxtCliNumeroCob.Name = "TxtCliNumeroCob"
        Me.TxtCliNumeroCob.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtCliNumeroCob.Size = New System.Drawing.Size(60, 18)
        Me.TxtCliNumeroCob.TabIndex = 8
        Me.TxtCliNumeroCob.Tag = Nothing
        Me.TxtCliNumeroCob.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCliNumeroCob.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliNumeroCob.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.ForeColor = System.Drawing.Color.Red
        Me.label4.Location = New System.Drawing.Point(50, 36)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(44, 13)
        Me.label4.TabIndex = 153
        Me.label4.Text = "Número"
        '
        'cbCliBairroCob
        '
        Me.cbCliBairroCob.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCliBairroCob.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cbCliBairroCob.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cbCliBairroCob.Location = New System.Drawing.Point(97, 55)
        Me.cbCliBairroCob.MaxLength = 150
        Me.cbCliBairroCob.Name = "cbCliBairroCob"
        Me.cbCliBairroCob.Size = New System.Drawing.Size(435, 18)
        Me.cbCliBairroCob.TabIndex = 10
        Me.cbCliBairroCob.Tag = Nothing
        Me.cbCliBairroCob.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.cbCliBairroCob.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'label12
        '
        Me.label12.AutoSize = True
        Me.label12.Location = New System.Drawing.Point(60, 56)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(34, 13)
        Me.label12.TabIndex = 157
        Me.label12.Text = "Bairro"
        '
        'cbCliCidadeCob
        '
        Me.cbCliCidadeCob.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbCliCidadeCob.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCliCidadeCob.AutoSize = False
        Me.cbCliCidadeCob.Caption = ""
        Me.cbCliCidadeCob.CaptionHeight = 14
        Me.cbCliCidadeCob.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbCliCidadeCob.ColumnCaptionHeight = 14
        Me.cbCliCidadeCob.ColumnFooterHeight = 14
        Me.cbCliCidadeCob.ContentHeight = 12
        Me.cbCliCidadeCob.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbCliCidadeCob.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbCliCidadeCob.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCliCidadeCob.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCliCidadeCob.EditorHeight = 12
        Me.cbCliCidadeCob.Images.Add(CType(resources.GetObject("cbCliCidadeCob.Images"), System.Drawing.Image))
        Me.cbCliCidadeCob.ItemHeight = 15
        Me.cbCliCidadeCob.Location = New System.Drawing.Point(97, 75)
        Me.cbCliCidadeCob.MatchEntryTimeout = CType(2000, Long)
        Me.cbCliCidadeCob.MaxDropDownItems = CType(5, Short)
        Me.cbCliCidadeCob.MaxLength = 32767
        Me.cbCliCidadeCob.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbCliCidadeCob.Name = "cbCliCidadeCob"
        Me.cbCliCidadeCob.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbCliCidadeCob.RowDivider.Style = C1.Win.C1List.LineStyleEnum.[None]
        Me.cbCliCidadeCob.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbCliCidadeCob.Size = New System.Drawing.Size(435, 18)
        Me.cbCliCidadeCob.TabIndex = 12
        Me.cbCliCidadeCob.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbCliCidadeCob.PropBag = resources.GetString("cbCliCidadeCob.PropBag")
        '
        'label13
        '
        Me.label13.AutoSize = True
        Me.label13.ForeColor = System.Drawing.Color.Red
        Me.label13.Location = New System.Drawing.Point(54, 75)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(40, 13)
        Me.label13.TabIndex = 161
        Me.label13.Text = "Cidade"
        '
        'TxtCliCXPostalCob
        '
        Me.TxtCliCXPostalCob.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCliCXPostalCob.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliCXPostalCob.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliCXPostalCob.Location = New System.Drawing.Point(603, 55)
        Me.TxtCliCXPostalCob.MaxLength = 20
        Me.TxtCliCXPostalCob.Name = "TxtCliCXPostalCob"
        Me.TxtCliCXPostalCob.Size = New System.Drawing.Size(71, 18)
        Me.TxtCliCXPostalCob.TabIndex = 11
        Me.TxtCliCXPostalCob.Tag = Nothing
        Me.TxtCliCXPostalCob.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCliCXPostalCob.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliCXPostalCob.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'label14
        '
        Me.label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label14.AutoSize = True
        Me.label14.Location = New System.Drawing.Point(550, 57)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(50, 13)
        Me.label14.TabIndex = 165
        Me.label14.Text = "Cx.postal"
        '
        'TxtCliCepCob
        '
        Me.TxtCliCepCob.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCliCepCob.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCliCepCob.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCliCepCob.Location = New System.Drawing.Point(603, 75)
        Me.TxtCliCepCob.MaxLength = 20
        Me.TxtCliCepCob.Name = "TxtCliCepCob"
        Me.TxtCliCepCob.Size = New System.Drawing.Size(71, 18)
        Me.TxtCliCepCob.TabIndex = 13
        Me.TxtCliCepCob.Tag = Nothing
        Me.TxtCliCepCob.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCliCepCob.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCliCepCob.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'label15
        '
        Me.label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label15.AutoSize = True
        Me.label15.ForeColor = System.Drawing.Color.Red
        Me.label15.Location = New System.Drawing.Point(574, 77)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(26, 13)
        Me.label15.TabIndex = 159
        Me.label15.Text = "Cep"
        '
        'GuiaClienteFinanceiro
        '
        Me.GuiaClienteFinanceiro.BackColor = System.Drawing.Color.White
        Me.GuiaClienteFinanceiro.Controls.Add(Me.chNaoGerarComissaoParaRepres)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.c1TextBox34)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.c1TextBox33)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.c1TextBox32)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.c1TextBox31)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.c1TextBox30)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.LblDiasSemanaPagto)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.LblDiasMesFaturar)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.ch_dias_semana)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.ch_dias_do_mes)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.c1Combo13)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.LblCliAlteracaoPrazo)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.LblCliPrazoPagto)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.c1Combo12)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.LblCondicaoPagto)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.LblCliDescontoAcrescimo)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.c1Combo3)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.LblTipoLimite)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.ch_cli_credito_liberado)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.LblCliValorCreditoLiberado)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.LblLimiteCredito)
        Me.GuiaClienteFinanceiro.Controls.Add(Me.LblCliClassifFinanceira)
        Me.GuiaClienteFinanceiro.Location = New System.Drawing.Point(1, 24)
        Me.GuiaClienteFinanceiro.Name = "GuiaClienteFinanceiro"
        Me.GuiaClienteFinanceiro.Size = New System.Drawing.Size(843, 295)
        Me.GuiaClienteFinanceiro.TabIndex = 10
        Me.GuiaClienteFinanceiro.Text = "Financeiro"
        '
        'chNaoGerarComissaoParaRepres
        '
        Me.chNaoGerarComissaoParaRepres.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chNaoGerarComissaoParaRepres.AutoSize = True
    End Sub

End Class
