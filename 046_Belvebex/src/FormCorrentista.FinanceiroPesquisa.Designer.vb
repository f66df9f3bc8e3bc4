Partial Class FormCorrentista
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCorrentista))
        Me.chNaoGerarComissaoParaRepres.Location = New System.Drawing.Point(186, 150)
        Me.chNaoGerarComissaoParaRepres.Name = "chNaoGerarComissaoParaRepres"
        Me.chNaoGerarComissaoParaRepres.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chNaoGerarComissaoParaRepres.Size = New System.Drawing.Size(221, 17)
        Me.chNaoGerarComissaoParaRepres.TabIndex = 311
        Me.chNaoGerarComissaoParaRepres.Text = "Não gerar comissão para o representante"
        Me.chNaoGerarComissaoParaRepres.UseVisualStyleBackColor = True
        '
        'c1TextBox34
        '
        Me.c1TextBox34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c1TextBox34.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.c1TextBox34.Location = New System.Drawing.Point(113, 108)
        Me.c1TextBox34.MaxLength = 100
        Me.c1TextBox34.Name = "c1TextBox34"
        Me.c1TextBox34.Size = New System.Drawing.Size(176, 18)
        Me.c1TextBox34.TabIndex = 310
        Me.c1TextBox34.Tag = Nothing
        Me.c1TextBox34.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.c1TextBox34.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'c1TextBox33
        '
        Me.c1TextBox33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c1TextBox33.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.c1TextBox33.Location = New System.Drawing.Point(113, 68)
        Me.c1TextBox33.MaxLength = 100
        Me.c1TextBox33.Name = "c1TextBox33"
        Me.c1TextBox33.Size = New System.Drawing.Size(77, 18)
        Me.c1TextBox33.TabIndex = 309
        Me.c1TextBox33.Tag = Nothing
        Me.c1TextBox33.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.c1TextBox33.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'c1TextBox32
        '
        Me.c1TextBox32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c1TextBox32.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.c1TextBox32.Enabled = False
        Me.c1TextBox32.Location = New System.Drawing.Point(311, 31)
        Me.c1TextBox32.MaxLength = 100
        Me.c1TextBox32.Name = "c1TextBox32"
        Me.c1TextBox32.Size = New System.Drawing.Size(93, 18)
        Me.c1TextBox32.TabIndex = 308
        Me.c1TextBox32.Tag = Nothing
        Me.c1TextBox32.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.c1TextBox32.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'c1TextBox31
        '
        Me.c1TextBox31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c1TextBox31.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.c1TextBox31.Location = New System.Drawing.Point(112, 30)
        Me.c1TextBox31.MaxLength = 100
        Me.c1TextBox31.Name = "c1TextBox31"
        Me.c1TextBox31.Size = New System.Drawing.Size(77, 18)
        Me.c1TextBox31.TabIndex = 307
        Me.c1TextBox31.Tag = Nothing
        Me.c1TextBox31.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.c1TextBox31.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'c1TextBox30
        '
        Me.c1TextBox30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c1TextBox30.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.c1TextBox30.Enabled = False
        Me.c1TextBox30.Location = New System.Drawing.Point(112, 10)
        Me.c1TextBox30.MaxLength = 100
        Me.c1TextBox30.Name = "c1TextBox30"
        Me.c1TextBox30.Size = New System.Drawing.Size(198, 18)
        Me.c1TextBox30.TabIndex = 306
        Me.c1TextBox30.Tag = Nothing
        Me.c1TextBox30.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.c1TextBox30.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblDiasSemanaPagto
        '
        Me.LblDiasSemanaPagto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblDiasSemanaPagto.AutoSize = True
        Me.LblDiasSemanaPagto.Location = New System.Drawing.Point(604, 8)
        Me.LblDiasSemanaPagto.Name = "LblDiasSemanaPagto"
        Me.LblDiasSemanaPagto.Size = New System.Drawing.Size(102, 13)
        Me.LblDiasSemanaPagto.TabIndex = 305
        Me.LblDiasSemanaPagto.Text = "Dias semana Pagto:"
        '
        'LblDiasMesFaturar
        '
        Me.LblDiasMesFaturar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblDiasMesFaturar.AutoSize = True
        Me.LblDiasMesFaturar.Location = New System.Drawing.Point(711, 8)
        Me.LblDiasMesFaturar.Name = "LblDiasMesFaturar"
        Me.LblDiasMesFaturar.Size = New System.Drawing.Size(125, 13)
        Me.LblDiasMesFaturar.TabIndex = 304
        Me.LblDiasMesFaturar.Text = "Dias do mês para faturar:"
        '
        'ch_dias_semana
        '
        Me.ch_dias_semana.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ch_dias_semana.FormattingEnabled = True
        Me.ch_dias_semana.Items.AddRange(New Object() {"Segunda", "Terça", "Quarta", "Quinta", "Sexta", "Sábado"})
        Me.ch_dias_semana.Location = New System.Drawing.Point(603, 24)
        Me.ch_dias_semana.Name = "ch_dias_semana"
        Me.ch_dias_semana.Size = New System.Drawing.Size(103, 94)
        Me.ch_dias_semana.TabIndex = 303
        '
        'ch_dias_do_mes
        '
        Me.ch_dias_do_mes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ch_dias_do_mes.FormattingEnabled = True
        Me.ch_dias_do_mes.Location = New System.Drawing.Point(712, 24)
        Me.ch_dias_do_mes.Name = "ch_dias_do_mes"
        Me.ch_dias_do_mes.Size = New System.Drawing.Size(120, 229)
        Me.ch_dias_do_mes.TabIndex = 302
        '
        'c1Combo13
        '
        Me.c1Combo13.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.c1Combo13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c1Combo13.AutoSize = False
        Me.c1Combo13.Caption = ""
        Me.c1Combo13.CaptionHeight = 14
        Me.c1Combo13.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.c1Combo13.ColumnCaptionHeight = 14
        Me.c1Combo13.ColumnFooterHeight = 14
        Me.c1Combo13.ContentHeight = 12
        Me.c1Combo13.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.c1Combo13.EditorBackColor = System.Drawing.SystemColors.Window
        Me.c1Combo13.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c1Combo13.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.c1Combo13.EditorHeight = 12
        Me.c1Combo13.Images.Add(CType(resources.GetObject("c1Combo13.Images"), System.Drawing.Image))
        Me.c1Combo13.ItemHeight = 15
        Me.c1Combo13.Location = New System.Drawing.Point(113, 128)
        Me.c1Combo13.MatchEntryTimeout = CType(2000, Long)
        Me.c1Combo13.MaxDropDownItems = CType(5, Short)
        Me.c1Combo13.MaxLength = 32767
        Me.c1Combo13.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.c1Combo13.Name = "c1Combo13"
        Me.c1Combo13.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.c1Combo13.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.c1Combo13.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.c1Combo13.Size = New System.Drawing.Size(294, 18)
        Me.c1Combo13.TabIndex = 299
        Me.c1Combo13.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.c1Combo13.PropBag = resources.GetString("c1Combo13.PropBag")
        '
        'LblCliAlteracaoPrazo
        '
        Me.LblCliAlteracaoPrazo.AutoSize = True
        Me.LblCliAlteracaoPrazo.ForeColor = System.Drawing.Color.Black
        Me.LblCliAlteracaoPrazo.Location = New System.Drawing.Point(13, 130)
        Me.LblCliAlteracaoPrazo.Name = "LblCliAlteracaoPrazo"
        Me.LblCliAlteracaoPrazo.Size = New System.Drawing.Size(96, 13)
        Me.LblCliAlteracaoPrazo.TabIndex = 300
        Me.LblCliAlteracaoPrazo.Text = "Alteração do prazo"
        '
        'LblCliPrazoPagto
        '
        Me.LblCliPrazoPagto.AutoSize = True
        Me.LblCliPrazoPagto.Location = New System.Drawing.Point(5, 110)
        Me.LblCliPrazoPagto.Name = "LblCliPrazoPagto"
        Me.LblCliPrazoPagto.Size = New System.Drawing.Size(105, 13)
        Me.LblCliPrazoPagto.TabIndex = 298
        Me.LblCliPrazoPagto.Text = "Prazo de pagamento"
        '
        'c1Combo12
        '
        Me.c1Combo12.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.c1Combo12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c1Combo12.AutoSize = False
        Me.c1Combo12.Caption = ""
        Me.c1Combo12.CaptionHeight = 14
        Me.c1Combo12.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.c1Combo12.ColumnCaptionHeight = 14
        Me.c1Combo12.ColumnFooterHeight = 14
        Me.c1Combo12.ContentHeight = 12
        Me.c1Combo12.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.c1Combo12.EditorBackColor = System.Drawing.SystemColors.Window
        Me.c1Combo12.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c1Combo12.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.c1Combo12.EditorHeight = 12
        Me.c1Combo12.Images.Add(CType(resources.GetObject("c1Combo12.Images"), System.Drawing.Image))
        Me.c1Combo12.ItemHeight = 15
        Me.c1Combo12.Location = New System.Drawing.Point(113, 88)
        Me.c1Combo12.MatchEntryTimeout = CType(2000, Long)
        Me.c1Combo12.MaxDropDownItems = CType(5, Short)
        Me.c1Combo12.MaxLength = 32767
        Me.c1Combo12.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.c1Combo12.Name = "c1Combo12"
        Me.c1Combo12.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.c1Combo12.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.c1Combo12.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.c1Combo12.Size = New System.Drawing.Size(294, 18)
        Me.c1Combo12.TabIndex = 295
        Me.c1Combo12.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.c1Combo12.PropBag = resources.GetString("c1Combo12.PropBag")
        '
        'LblCondicaoPagto
        '
        Me.LblCondicaoPagto.AutoSize = True
        Me.LblCondicaoPagto.ForeColor = System.Drawing.Color.Black
        Me.LblCondicaoPagto.Location = New System.Drawing.Point(26, 90)
        Me.LblCondicaoPagto.Name = "LblCondicaoPagto"
        Me.LblCondicaoPagto.Size = New System.Drawing.Size(83, 13)
        Me.LblCondicaoPagto.TabIndex = 296
        Me.LblCondicaoPagto.Text = "Condição Pagto"
        '
        'LblCliDescontoAcrescimo
        '
        Me.LblCliDescontoAcrescimo.AutoSize = True
        Me.LblCliDescontoAcrescimo.Location = New System.Drawing.Point(25, 70)
        Me.LblCliDescontoAcrescimo.Name = "LblCliDescontoAcrescimo"
        Me.LblCliDescontoAcrescimo.Size = New System.Drawing.Size(84, 13)
        Me.LblCliDescontoAcrescimo.TabIndex = 288
        Me.LblCliDescontoAcrescimo.Text = "Desc/Acresc(%)"
        '
        'c1Combo3
        '
        Me.c1Combo3.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.c1Combo3.AllowColMove = False
        Me.c1Combo3.AutoSize = False
        Me.c1Combo3.Caption = ""
        Me.c1Combo3.CaptionHeight = 14
        Me.c1Combo3.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.c1Combo3.ColumnCaptionHeight = 14
        Me.c1Combo3.ColumnFooterHeight = 14
        Me.c1Combo3.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.c1Combo3.ContentHeight = 12
        Me.c1Combo3.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.c1Combo3.EditorBackColor = System.Drawing.SystemColors.Window
        Me.c1Combo3.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c1Combo3.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.c1Combo3.EditorHeight = 12
        Me.c1Combo3.Images.Add(CType(resources.GetObject("c1Combo3.Images"), System.Drawing.Image))
        Me.c1Combo3.ItemHeight = 15
        Me.c1Combo3.Location = New System.Drawing.Point(311, 51)
        Me.c1Combo3.MatchEntryTimeout = CType(2000, Long)
        Me.c1Combo3.MaxDropDownItems = CType(5, Short)
        Me.c1Combo3.MaxLength = 32767
        Me.c1Combo3.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.c1Combo3.Name = "c1Combo3"
        Me.c1Combo3.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.c1Combo3.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.c1Combo3.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.c1Combo3.Size = New System.Drawing.Size(93, 18)
        Me.c1Combo3.TabIndex = 286
        Me.c1Combo3.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.c1Combo3.PropBag = resources.GetString("c1Combo3.PropBag")
        '
        'LblTipoLimite
        '
        Me.LblTipoLimite.AutoSize = True
        Me.LblTipoLimite.Location = New System.Drawing.Point(238, 53)
        Me.LblTipoLimite.Name = "LblTipoLimite"
        Me.LblTipoLimite.Size = New System.Drawing.Size(69, 13)
        Me.LblTipoLimite.TabIndex = 285
        Me.LblTipoLimite.Text = "Tipo de limite"
        '
        'ch_cli_credito_liberado
        '
        Me.ch_cli_credito_liberado.AutoSize = True
        Me.ch_cli_credito_liberado.Location = New System.Drawing.Point(27, 50)
        Me.ch_cli_credito_liberado.Name = "ch_cli_credito_liberado"
        Me.ch_cli_credito_liberado.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ch_cli_credito_liberado.Size = New System.Drawing.Size(99, 17)
        Me.ch_cli_credito_liberado.TabIndex = 284
        Me.ch_cli_credito_liberado.Text = "Crédito liberado"
        Me.ch_cli_credito_liberado.UseVisualStyleBackColor = True
        '
        'LblCliValorCreditoLiberado
        '
        Me.LblCliValorCreditoLiberado.AutoSize = True
        Me.LblCliValorCreditoLiberado.Location = New System.Drawing.Point(236, 33)
        Me.LblCliValorCreditoLiberado.Name = "LblCliValorCreditoLiberado"
        Me.LblCliValorCreditoLiberado.Size = New System.Drawing.Size(71, 13)
        Me.LblCliValorCreditoLiberado.TabIndex = 163
        Me.LblCliValorCreditoLiberado.Text = "Valor liberado"
        '
        'LblLimiteCredito
        '
        Me.LblLimiteCredito.AutoSize = True
        Me.LblLimiteCredito.ForeColor = System.Drawing.Color.Red
        Me.LblLimiteCredito.Location = New System.Drawing.Point(24, 31)
        Me.LblLimiteCredito.Name = "LblLimiteCredito"
        Me.LblLimiteCredito.Size = New System.Drawing.Size(84, 13)
        Me.LblLimiteCredito.TabIndex = 161
        Me.LblLimiteCredito.Text = "Limite de crédito"
        '
        'LblCliClassifFinanceira
        '
        Me.LblCliClassifFinanceira.AutoSize = True
        Me.LblCliClassifFinanceira.Location = New System.Drawing.Point(19, 13)
        Me.LblCliClassifFinanceira.Name = "LblCliClassifFinanceira"
        Me.LblCliClassifFinanceira.Size = New System.Drawing.Size(89, 13)
        Me.LblCliClassifFinanceira.TabIndex = 159
        Me.LblCliClassifFinanceira.Text = "Classif. financeira"
        '
        'GuiaClienteContatos
        '
        Me.GuiaClienteContatos.BackColor = System.Drawing.Color.White
        Me.GuiaClienteContatos.Location = New System.Drawing.Point(1, 24)
        Me.GuiaClienteContatos.Name = "GuiaClienteContatos"
        Me.GuiaClienteContatos.Size = New System.Drawing.Size(843, 295)
        Me.GuiaClienteContatos.TabIndex = 11
        Me.GuiaClienteContatos.Text = "Contatos"
        '
        'GuiaClienteFantasiaSociedade
        '
        Me.GuiaClienteFantasiaSociedade.BackColor = System.Drawing.Color.White
        Me.GuiaClienteFantasiaSociedade.Location = New System.Drawing.Point(1, 24)
        Me.GuiaClienteFantasiaSociedade.Name = "GuiaClienteFantasiaSociedade"
        Me.GuiaClienteFantasiaSociedade.Size = New System.Drawing.Size(843, 295)
        Me.GuiaClienteFantasiaSociedade.TabIndex = 12
        Me.GuiaClienteFantasiaSociedade.Text = "Nomes Fantasia/Sociedade"
        '
        'ToolTipCorrentista
        '
        Me.ToolTipCorrentista.AutomaticDelay = 1000
        Me.ToolTipCorrentista.ShowAlways = True
        '
        'c1TextBox29
        '
        Me.c1TextBox29.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c1TextBox29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c1TextBox29.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.c1TextBox29.Location = New System.Drawing.Point(113, 118)
        Me.c1TextBox29.MaxLength = 150
        Me.c1TextBox29.Name = "c1TextBox29"
        Me.c1TextBox29.Size = New System.Drawing.Size(189, 18)
        Me.c1TextBox29.TabIndex = 297
        Me.c1TextBox29.Tag = Nothing
        Me.ToolTipCorrentista.SetToolTip(Me.c1TextBox29, "Tolerância de dias para o prazo a vista conforme o parâmetro 565")
        Me.c1TextBox29.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.c1TextBox29.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'c1TextBox18
        '
        Me.c1TextBox18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c1TextBox18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c1TextBox18.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.c1TextBox18.Location = New System.Drawing.Point(93, 13)
        Me.c1TextBox18.MaxLength = 150
        Me.c1TextBox18.Name = "c1TextBox18"
        Me.c1TextBox18.Size = New System.Drawing.Size(177, 18)
        Me.c1TextBox18.TabIndex = 158
        Me.c1TextBox18.Tag = Nothing
        Me.c1TextBox18.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.c1TextBox18.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'c1TextBox19
        '
        Me.c1TextBox19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c1TextBox19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c1TextBox19.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.c1TextBox19.Location = New System.Drawing.Point(93, 34)
        Me.c1TextBox19.MaxLength = 150
        Me.c1TextBox19.Name = "c1TextBox19"
        Me.c1TextBox19.Size = New System.Drawing.Size(94, 18)
        Me.c1TextBox19.TabIndex = 160
        Me.c1TextBox19.Tag = Nothing
        Me.c1TextBox19.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.c1TextBox19.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'c1TextBox20
        '
        Me.c1TextBox20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c1TextBox20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c1TextBox20.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.c1TextBox20.Location = New System.Drawing.Point(265, 34)
        Me.c1TextBox20.MaxLength = 150
        Me.c1TextBox20.Name = "c1TextBox20"
        Me.c1TextBox20.Size = New System.Drawing.Size(93, 18)
        Me.c1TextBox20.TabIndex = 162
        Me.c1TextBox20.Tag = Nothing
        Me.c1TextBox20.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.c1TextBox20.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'c1TextBox28
        '
        Me.c1TextBox28.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c1TextBox28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c1TextBox28.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.c1TextBox28.Location = New System.Drawing.Point(113, 72)
        Me.c1TextBox28.MaxLength = 150
        Me.c1TextBox28.Name = "c1TextBox28"
        Me.c1TextBox28.Size = New System.Drawing.Size(93, 18)
        Me.c1TextBox28.TabIndex = 287
        Me.c1TextBox28.Tag = Nothing
        Me.c1TextBox28.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.c1TextBox28.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtPesquisa
        '
        Me.BtPesquisa.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BtPesquisa.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtPesquisa.Enabled = False
        Me.BtPesquisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtPesquisa.Location = New System.Drawing.Point(0, 0)
        Me.BtPesquisa.Name = "BtPesquisa"
        Me.BtPesquisa.Size = New System.Drawing.Size(845, 20)
        Me.BtPesquisa.TabIndex = 137
        Me.BtPesquisa.Text = "Pesquisa de correntistas"
        Me.BtPesquisa.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.BtPesquisa.UseVisualStyleBackColor = False
        Me.BtPesquisa.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'painelPesquisa
        '
        Me.painelPesquisa.BackColor = System.Drawing.Color.White
        Me.painelPesquisa.Controls.Add(Me.painelConsulta)
        Me.painelPesquisa.Controls.Add(Me.BtPesquisa)
        Me.painelPesquisa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelPesquisa.Location = New System.Drawing.Point(0, 33)
        Me.painelPesquisa.Name = "painelPesquisa"
        Me.painelPesquisa.Size = New System.Drawing.Size(845, 258)
        Me.painelPesquisa.TabIndex = 147
        '
        'painelConsulta
        '
        Me.painelConsulta.Controls.Add(Me.ReprLogin)
        Me.painelConsulta.Controls.Add(Me.ContCodigo)
        Me.painelConsulta.Controls.Add(Me.ReprCodigo)
        Me.painelConsulta.Controls.Add(Me.CorrLogin)
        Me.painelConsulta.Controls.Add(Me.FornCodigo)
        Me.painelConsulta.Controls.Add(Me.CorrUsuarioCadastro)
        Me.painelConsulta.Controls.Add(Me.CorrBloqueado)
        Me.painelConsulta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelConsulta.Location = New System.Drawing.Point(0, 20)
        Me.painelConsulta.Name = "painelConsulta"
        Me.painelConsulta.Size = New System.Drawing.Size(845, 238)
        Me.painelConsulta.TabIndex = 138
        '
        'ReprLogin
        '
        Me.ReprLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReprLogin.Location = New System.Drawing.Point(628, 58)
        Me.ReprLogin.Name = "ReprLogin"
        Me.ReprLogin.Size = New System.Drawing.Size(35, 18)
        Me.ReprLogin.TabIndex = 216
        Me.ReprLogin.Tag = Nothing
        Me.ReprLogin.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.ReprLogin.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'ContCodigo
        '
        Me.ContCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ContCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ContCodigo.Location = New System.Drawing.Point(509, 34)
        Me.ContCodigo.MaxLength = 20
        Me.ContCodigo.Name = "ContCodigo"
        Me.ContCodigo.Size = New System.Drawing.Size(31, 18)
        Me.ContCodigo.TabIndex = 214
        Me.ContCodigo.Tag = Nothing
        Me.ContCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ContCodigo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.ContCodigo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'ReprCodigo
        '
        Me.ReprCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReprCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ReprCodigo.Location = New System.Drawing.Point(585, 34)
        Me.ReprCodigo.MaxLength = 20
        Me.ReprCodigo.Name = "ReprCodigo"
        Me.ReprCodigo.Size = New System.Drawing.Size(31, 18)
        Me.ReprCodigo.TabIndex = 215
        Me.ReprCodigo.Tag = Nothing
        Me.ReprCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ReprCodigo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.ReprCodigo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'CorrLogin
        '
        Me.CorrLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrLogin.Location = New System.Drawing.Point(548, 34)
        Me.CorrLogin.Name = "CorrLogin"
        Me.CorrLogin.Size = New System.Drawing.Size(35, 18)
        Me.CorrLogin.TabIndex = 210
        Me.CorrLogin.Tag = Nothing
        Me.CorrLogin.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.CorrLogin.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'FornCodigo
        '
        Me.FornCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FornCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FornCodigo.Location = New System.Drawing.Point(591, 58)
        Me.FornCodigo.MaxLength = 20
        Me.FornCodigo.Name = "FornCodigo"
        Me.FornCodigo.Size = New System.Drawing.Size(31, 18)
        Me.FornCodigo.TabIndex = 213
        Me.FornCodigo.Tag = Nothing
        Me.FornCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FornCodigo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.FornCodigo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'CorrUsuarioCadastro
        '
        Me.CorrUsuarioCadastro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrUsuarioCadastro.Location = New System.Drawing.Point(509, 58)
        Me.CorrUsuarioCadastro.Name = "CorrUsuarioCadastro"
        Me.CorrUsuarioCadastro.Size = New System.Drawing.Size(35, 18)
        Me.CorrUsuarioCadastro.TabIndex = 211
        Me.CorrUsuarioCadastro.Tag = Nothing
        Me.CorrUsuarioCadastro.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.CorrUsuarioCadastro.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'CorrBloqueado
        '
        Me.CorrBloqueado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrBloqueado.Location = New System.Drawing.Point(550, 58)
        Me.CorrBloqueado.Name = "CorrBloqueado"
        Me.CorrBloqueado.Size = New System.Drawing.Size(35, 18)
        Me.CorrBloqueado.TabIndex = 212
        Me.CorrBloqueado.Tag = Nothing
        Me.CorrBloqueado.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.CorrBloqueado.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'TxtPesquisa
        '
        Me.TxtPesquisa.Location = New System.Drawing.Point(474, 6)
        Me.TxtPesquisa.Name = "TxtPesquisa"
        Me.TxtPesquisa.Size = New System.Drawing.Size(146, 20)
        Me.TxtPesquisa.TabIndex = 0
        '
        'TxtPesquisaCodigo
        '
        Me.TxtPesquisaCodigo.Location = New System.Drawing.Point(669, 6)
        Me.TxtPesquisaCodigo.Name = "TxtPesquisaCodigo"
        Me.TxtPesquisaCodigo.Size = New System.Drawing.Size(74, 20)
        Me.TxtPesquisaCodigo.TabIndex = 149
        '
        'LblCodigoConsulta
        '
        Me.LblCodigoConsulta.AutoSize = True
        Me.LblCodigoConsulta.BackColor = System.Drawing.Color.Transparent
        Me.LblCodigoConsulta.ForeColor = System.Drawing.Color.Black
        Me.LblCodigoConsulta.Location = New System.Drawing.Point(623, 9)
        Me.LblCodigoConsulta.Name = "LblCodigoConsulta"
        Me.LblCodigoConsulta.Size = New System.Drawing.Size(40, 13)
        Me.LblCodigoConsulta.TabIndex = 150
        Me.LblCodigoConsulta.Text = "Código"
        '
        'BtConsultar
        '
        Me.BtConsultar.Location = New System.Drawing.Point(747, 4)
        Me.BtConsultar.Name = "BtConsultar"
        Me.BtConsultar.Size = New System.Drawing.Size(66, 23)
        Me.BtConsultar.TabIndex = 151
        Me.BtConsultar.Text = "Consultar"
        Me.BtConsultar.UseVisualStyleBackColor = True
        AddHandler Me.BtConsultar.Click, AddressOf Me.BtConsultar_Click
        '
        'FormCorrentista
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(845, 611)
        Me.Controls.Add(Me.BtConsultar)
        Me.Controls.Add(Me.LblCodigoConsulta)
        Me.Controls.Add(Me.TxtPesquisaCodigo)
        Me.Controls.Add(Me.TxtPesquisa)
        Me.Controls.Add(Me.painelPesquisa)
        Me.Controls.Add(Me.PainelGuias)
        Me.Controls.Add(Me.c1PainelNavegaCorrentista)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormCorrentista"
        Me.Text = "Cadastro de correntistas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.FormCorrentista_Load
        AddHandler Me.FormClosed, AddressOf Me.FormCorrentista_FormClosed
        AddHandler Me.FormClosing, AddressOf Me.FormCorrentista_FormClosing
        CType(Me.c1PainelNavegaCorrentista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrOBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PainelGuias.ResumeLayout(False)
        CType(Me.TabelaGuias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabelaGuias.ResumeLayout(False)
        Me.GuiaDadosBasicos.ResumeLayout(False)
        Me.painelDadosBasicos.ResumeLayout(False)
        Me.painelDadosBasicos.PerformLayout()
        CType(Me.CorrCbOptanteSimples, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrUsuarioAlteracao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrDataCadastro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrUltimaAlteracao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrupoTelefone.ResumeLayout(False)
        Me.GrupoTelefone.PerformLayout()
        CType(Me.CorrDDDFax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrDDDAlternativo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrDDDCelular, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrDDDFone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrTelefone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrCelular, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrFoneAlternativo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrFax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbGrupoEconomico, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrCadastradoPor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrCodigo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrCpfCnpj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrNome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrNomeFantasia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrupoEndeComunica.ResumeLayout(False)
        Me.GrupoEndeComunica.PerformLayout()
        CType(Me.CorrEndereco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrNumero, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrSite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrComplemento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrInscEstadual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrRG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrPessoaContato, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrInscMunicipal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrBairro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbCidade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrCaixaPostal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrCep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaInformacoesBancarias.ResumeLayout(False)
        Me.painelOutrasInformacoes.ResumeLayout(False)
        Me.painelOutrasInformacoes.PerformLayout()
        Me.grupoPrimeiraConta.ResumeLayout(False)
        Me.grupoPrimeiraConta.PerformLayout()
        CType(Me.CorrAgencia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbBanco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrConta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrTitular, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrDigitoAgencia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrDigitoConta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrupoContaBancariaAlternativa.ResumeLayout(False)
        Me.GrupoContaBancariaAlternativa.PerformLayout()
        CType(Me.CorrAgenciaAlternativa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbBancoAlternativo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrContaAlternativa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrTitularContaAlternativa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrDigitoAgenciaAlternativa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrDigitoContaAlternativa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaGradeFornecedor.ResumeLayout(False)
        Me.panel1.ResumeLayout(False)
        Me.painelClassificacaoFornecedor.ResumeLayout(False)
        Me.painelClassificacaoFornecedor.PerformLayout()
        CType(Me.FornEntidadeSindical, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FornNITINSSPIS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FornInformacoes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FornDespesasAdministrativas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbFornVeiculoProprio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FornPrazoPagto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FornDiasEntrega, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FornLoteMinimo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FornPrazoFrete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbFornCondicaoPagto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbFornModalidade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbFornTipo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbFornContaContabil, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFornAtivo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FornInativadoEm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PainelInsereFornecedor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaGradeAtividade.ResumeLayout(False)
        Me.GuiaVeiculosTransportador.ResumeLayout(False)
        CType(Me.c1PainelControleVeiculos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaContador.ResumeLayout(False)
        Me.PainelContador.ResumeLayout(False)
        Me.PainelContador.PerformLayout()
        CType(Me.ContCRC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbContAtivo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContInativadoEm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.painelInsereContabilista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaRepresentante.ResumeLayout(False)
        Me.painelRepresentante.ResumeLayout(False)
        Me.painelRepresentante.PerformLayout()
        CType(Me.cbFerias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrupoRepresRegiao.ResumeLayout(False)
        Me.GrupoReprComissao.ResumeLayout(False)
        Me.GrupoReprComissao.PerformLayout()
        CType(Me.ReprComissaoReduzida, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReprComissaoFixa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReprComissaoLiquidacao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReprComissaoFaturamento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReprComissao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbReprTabelaPreco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbReprUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbReprGerente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbReprSupervisor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbReprTipo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbReprTipoComissao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbReprContaContabil, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReprCotaVenda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbReprAtivo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReprInativadoEm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.painelInsereRepresentante, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaClienteComerciais.ResumeLayout(False)
        Me.GuiaClienteComerciais.PerformLayout()
        CType(Me.TxtCliValorApara, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliApara, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliPrevisaoVendas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliVenctoCadastro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliDataFundacao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.painelInsereCliente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrupoCliTransporte.ResumeLayout(False)
        Me.GrupoCliTransporte.PerformLayout()
        CType(Me.CbCliMotivo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbCliAtivo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbCliInativadoEm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliObsComerciais, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbCliPreCadastro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbCliRegiao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliCapitalSocial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliDistancia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbCliContaContabil, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliDataPesquisa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbCliPesquisaSatisfacao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbCliSegmento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbCliVendedorExterno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbCliRepresentante, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaFaturamento.ResumeLayout(False)
        Me.GuiaFaturamento.PerformLayout()
        CType(Me.cbCliTabelaPreco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtFaturamentoAteDia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCliTaxaEmbarque, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliTaxaEmbarque, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCliTabelaImpostos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCliVeiculoTransporte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCliTipoFrete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCliTipoSOS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliSOS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCliEmiteNota, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCliExibirVenctoNF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbCliTransportadora, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbCliObsNota, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbCliClassifFiscal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbCliConsumidorFinal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbCliNaoFaturaICMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbCliDataSaidaNF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliSuframa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaClienteCobrancaEntrega.ResumeLayout(False)
        Me.GrupoEnderecoEntrega.ResumeLayout(False)
        Me.GrupoEnderecoEntrega.PerformLayout()
        CType(Me.TxtCliDDDFoneEnt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliFoneEnt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliEnderecoEnt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliNumeroEnt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliBairroEnt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCliCidadeEnt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliCepEnt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrupoEnderecoCobranca.ResumeLayout(False)
        Me.GrupoEnderecoCobranca.PerformLayout()
        CType(Me.TxtCliDDDFaxCob, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliDDDFoneCob, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliFoneCob, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliFaxCob, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliEnderecoCob, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliNumeroCob, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCliBairroCob, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCliCidadeCob, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliCXPostalCob, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCliCepCob, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaClienteFinanceiro.ResumeLayout(False)
        Me.GuiaClienteFinanceiro.PerformLayout()
        CType(Me.c1TextBox34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1TextBox33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1TextBox32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1TextBox31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1TextBox30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1Combo13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1Combo12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1Combo3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1TextBox29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1TextBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1TextBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1TextBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1TextBox28, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelPesquisa.ResumeLayout(False)
        Me.painelConsulta.ResumeLayout(False)
        CType(Me.ReprLogin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContCodigo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReprCodigo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrLogin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FornCodigo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrUsuarioCadastro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrBloqueado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
