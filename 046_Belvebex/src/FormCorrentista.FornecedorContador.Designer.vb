Partial Public Class FormCorrentista
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCorrentista))
        Me.CbBancoAlternativo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbBancoAlternativo.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbBancoAlternativo.Size = New System.Drawing.Size(314, 18)
        Me.CbBancoAlternativo.TabIndex = 34
        Me.CbBancoAlternativo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbBancoAlternativo.PropBag = resources.GetString("CbBancoAlternativo.PropBag")
        Me.CorrContaAlternativa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrContaAlternativa.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrContaAlternativa.Location = New System.Drawing.Point(314, 37)
        Me.CorrContaAlternativa.MaxLength = 12
        Me.CorrContaAlternativa.Name = "CorrContaAlternativa"
        Me.CorrContaAlternativa.Size = New System.Drawing.Size(71, 18)
        Me.CorrContaAlternativa.TabIndex = 37
        Me.CorrContaAlternativa.Tag = Nothing
        Me.CorrContaAlternativa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrContaAlternativa.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.CorrContaAlternativa.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.label17.AutoSize = True
        Me.label17.Location = New System.Drawing.Point(17, 58)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(81, 13)
        Me.label17.TabIndex = 187
        Me.label17.Text = "Titular da conta"
        Me.CorrTitularContaAlternativa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CorrTitularContaAlternativa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrTitularContaAlternativa.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrTitularContaAlternativa.Location = New System.Drawing.Point(101, 56)
        Me.CorrTitularContaAlternativa.MaxLength = 60
        Me.CorrTitularContaAlternativa.Name = "CorrTitularContaAlternativa"
        Me.CorrTitularContaAlternativa.NullText = """"""
        Me.CorrTitularContaAlternativa.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.All
        Me.CorrTitularContaAlternativa.Size = New System.Drawing.Size(314, 18)
        Me.CorrTitularContaAlternativa.TabIndex = 39
        Me.CorrTitularContaAlternativa.Tag = Nothing
        Me.CorrTitularContaAlternativa.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.CorrTitularContaAlternativa.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.label18.AutoSize = True
        Me.label18.Location = New System.Drawing.Point(60, 19)
        Me.label18.Name = "label18"
        Me.label18.Size = New System.Drawing.Size(38, 13)
        Me.label18.TabIndex = 179
        Me.label18.Text = "Banco"
        Me.CorrDigitoAgenciaAlternativa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrDigitoAgenciaAlternativa.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrDigitoAgenciaAlternativa.Location = New System.Drawing.Point(174, 37)
        Me.CorrDigitoAgenciaAlternativa.MaxLength = 20
        Me.CorrDigitoAgenciaAlternativa.Name = "CorrDigitoAgenciaAlternativa"
        Me.CorrDigitoAgenciaAlternativa.Size = New System.Drawing.Size(28, 18)
        Me.CorrDigitoAgenciaAlternativa.TabIndex = 36
        Me.CorrDigitoAgenciaAlternativa.Tag = Nothing
        Me.CorrDigitoAgenciaAlternativa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrDigitoAgenciaAlternativa.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.CorrDigitoAgenciaAlternativa.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.label19.AutoSize = True
        Me.label19.Location = New System.Drawing.Point(242, 40)
        Me.label19.Name = "label19"
        Me.label19.Size = New System.Drawing.Size(69, 13)
        Me.label19.TabIndex = 184
        Me.label19.Text = "Conta/Dígito"
        Me.CorrDigitoContaAlternativa.AcceptsTab = True
        Me.CorrDigitoContaAlternativa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrDigitoContaAlternativa.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrDigitoContaAlternativa.Location = New System.Drawing.Point(387, 37)
        Me.CorrDigitoContaAlternativa.MaxLength = 20
        Me.CorrDigitoContaAlternativa.Name = "CorrDigitoContaAlternativa"
        Me.CorrDigitoContaAlternativa.Size = New System.Drawing.Size(28, 18)
        Me.CorrDigitoContaAlternativa.TabIndex = 38
        Me.CorrDigitoContaAlternativa.Tag = Nothing
        Me.CorrDigitoContaAlternativa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrDigitoContaAlternativa.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.CorrDigitoContaAlternativa.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.label20.AutoSize = True
        Me.label20.Location = New System.Drawing.Point(18, 39)
        Me.label20.Name = "label20"
        Me.label20.Size = New System.Drawing.Size(80, 13)
        Me.label20.TabIndex = 181
        Me.label20.Text = "Agência/Dígito"
        Me.GuiaGradeFornecedor.Controls.Add(Me.panel1)
        Me.GuiaGradeFornecedor.Location = New System.Drawing.Point(1, 24)
        Me.GuiaGradeFornecedor.Name = "GuiaGradeFornecedor"
        Me.GuiaGradeFornecedor.Size = New System.Drawing.Size(843, 295)
        Me.GuiaGradeFornecedor.TabIndex = 0
        Me.GuiaGradeFornecedor.Text = "Classificação/Forma de Pagamento/Entrega"
        Me.panel1.Controls.Add(Me.painelClassificacaoFornecedor)
        Me.panel1.Controls.Add(Me.PainelInsereFornecedor)
        Me.panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel1.Location = New System.Drawing.Point(0, 0)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(843, 295)
        Me.panel1.TabIndex = 26
        Me.painelClassificacaoFornecedor.Controls.Add(Me.FornEntidadeSindical)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.LblEntidadeSindical)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.FornNITINSSPIS)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.LblForNITPIS)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.LblFornInformacoesAdicionais)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.FornInformacoes)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.FornDespesasAdministrativas)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.LblFornDespesasAdministrativas)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.CbFornVeiculoProprio)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.LblveiculoProprio)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.FornPrazoPagto)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.LblPrazoPagto)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.FornDiasEntrega)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.LblFornDiasEntrega)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.FornLoteMinimo)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.LblFornLoteMinimo)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.FornPrazoFrete)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.LblFornPrazoFrete)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.CbFornCondicaoPagto)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.LblFornCondicaoPagto)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.CbFornModalidade)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.LblFornModalidade)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.CbFornTipo)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.LblFornTipo)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.CbFornContaContabil)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.LblContaContabilForn)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.cbFornAtivo)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.LblFornAtivo)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.LblFornInativadoEm)
        Me.painelClassificacaoFornecedor.Controls.Add(Me.FornInativadoEm)
        Me.painelClassificacaoFornecedor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelClassificacaoFornecedor.Location = New System.Drawing.Point(39, 0)
        Me.painelClassificacaoFornecedor.Name = "painelClassificacaoFornecedor"
        Me.painelClassificacaoFornecedor.Size = New System.Drawing.Size(804, 295)
        Me.painelClassificacaoFornecedor.TabIndex = 0
        Me.FornEntidadeSindical.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FornEntidadeSindical.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FornEntidadeSindical.Location = New System.Drawing.Point(328, 157)
        Me.FornEntidadeSindical.MaxLength = 15
        Me.FornEntidadeSindical.Name = "FornEntidadeSindical"
        Me.FornEntidadeSindical.Size = New System.Drawing.Size(112, 18)
        Me.FornEntidadeSindical.TabIndex = 217
        Me.FornEntidadeSindical.Tag = Nothing
        Me.FornEntidadeSindical.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.FornEntidadeSindical.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.LblEntidadeSindical.AutoSize = True
        Me.LblEntidadeSindical.Location = New System.Drawing.Point(233, 159)
        Me.LblEntidadeSindical.Name = "LblEntidadeSindical"
        Me.LblEntidadeSindical.Size = New System.Drawing.Size(89, 13)
        Me.LblEntidadeSindical.TabIndex = 230
        Me.LblEntidadeSindical.Text = "Entidade Sindical"
        Me.FornNITINSSPIS.AcceptsEscape = False
        Me.FornNITINSSPIS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FornNITINSSPIS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FornNITINSSPIS.DataType = GetType(Long)
        Me.FornNITINSSPIS.DateTimeInput = False
        Me.FornNITINSSPIS.EmptyAsNull = True
        Me.FornNITINSSPIS.Location = New System.Drawing.Point(126, 157)
        Me.FornNITINSSPIS.MaxLength = 12
        Me.FornNITINSSPIS.Name = "FornNITINSSPIS"
        Me.FornNITINSSPIS.NullText = "null"
        Me.FornNITINSSPIS.NumericInput = False
        Me.FornNITINSSPIS.PostValidation.Validation = C1.Win.C1Input.PostValidationTypeEnum.PostValidatingEvent
        Me.FornNITINSSPIS.Size = New System.Drawing.Size(101, 18)
        Me.FornNITINSSPIS.TabIndex = 216
        Me.FornNITINSSPIS.Tag = Nothing
        Me.FornNITINSSPIS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.FornNITINSSPIS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.FornNITINSSPIS.Validating, AddressOf Me.FornNITINSSPIS_Validating
        Me.LblForNITPIS.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.LblForNITPIS.AutoSize = True
        Me.LblForNITPIS.Location = New System.Drawing.Point(46, 159)
        Me.LblForNITPIS.Name = "LblForNITPIS"
        Me.LblForNITPIS.Size = New System.Drawing.Size(77, 13)
        Me.LblForNITPIS.TabIndex = 229
        Me.LblForNITPIS.Text = "NIT/INSS/PIS"
        Me.LblFornInformacoesAdicionais.AutoSize = True
        Me.LblFornInformacoesAdicionais.Location = New System.Drawing.Point(8, 180)
        Me.LblFornInformacoesAdicionais.Name = "LblFornInformacoesAdicionais"
        Me.LblFornInformacoesAdicionais.Size = New System.Drawing.Size(115, 13)
        Me.LblFornInformacoesAdicionais.TabIndex = 227
        Me.LblFornInformacoesAdicionais.Text = "Informações adicionais"
        Me.FornInformacoes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FornInformacoes.AutoSize = False
        Me.FornInformacoes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FornInformacoes.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FornInformacoes.Location = New System.Drawing.Point(126, 177)
        Me.FornInformacoes.MaxLength = 2000
        Me.FornInformacoes.Multiline = True
        Me.FornInformacoes.Name = "FornInformacoes"
        Me.FornInformacoes.NullText = """"""
        Me.FornInformacoes.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.All
        Me.FornInformacoes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.FornInformacoes.Size = New System.Drawing.Size(378, 77)
        Me.FornInformacoes.TabIndex = 218
        Me.FornInformacoes.Tag = Nothing
        Me.FornInformacoes.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.FornInformacoes.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.FornDespesasAdministrativas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FornDespesasAdministrativas.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FornDespesasAdministrativas.Location = New System.Drawing.Point(362, 137)
        Me.FornDespesasAdministrativas.MaxLength = 8
        Me.FornDespesasAdministrativas.Name = "FornDespesasAdministrativas"
        Me.FornDespesasAdministrativas.Size = New System.Drawing.Size(78, 18)
        Me.FornDespesasAdministrativas.TabIndex = 215
        Me.FornDespesasAdministrativas.Tag = Nothing
        Me.FornDespesasAdministrativas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FornDespesasAdministrativas.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.FornDespesasAdministrativas.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.LblFornDespesasAdministrativas.AutoSize = True
        Me.LblFornDespesasAdministrativas.Location = New System.Drawing.Point(230, 139)
        Me.LblFornDespesasAdministrativas.Name = "LblFornDespesasAdministrativas"
        Me.LblFornDespesasAdministrativas.Size = New System.Drawing.Size(126, 13)
        Me.LblFornDespesasAdministrativas.TabIndex = 226
        Me.LblFornDespesasAdministrativas.Text = "Despesas administrativas"
        Me.CbFornVeiculoProprio.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbFornVeiculoProprio.AutoSize = False
        Me.CbFornVeiculoProprio.Caption = ""
        Me.CbFornVeiculoProprio.CaptionHeight = 14
        Me.CbFornVeiculoProprio.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbFornVeiculoProprio.ColumnCaptionHeight = 14
        Me.CbFornVeiculoProprio.ColumnFooterHeight = 14
        Me.CbFornVeiculoProprio.ContentHeight = 12
        Me.CbFornVeiculoProprio.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbFornVeiculoProprio.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbFornVeiculoProprio.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbFornVeiculoProprio.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbFornVeiculoProprio.EditorHeight = 12
        Me.CbFornVeiculoProprio.Images.Add(CType(resources.GetObject("CbFornVeiculoProprio.Images"), System.Drawing.Image))
        Me.CbFornVeiculoProprio.ItemHeight = 15
        Me.CbFornVeiculoProprio.Location = New System.Drawing.Point(126, 137)
        Me.CbFornVeiculoProprio.MatchEntryTimeout = CType(2000, Long)
        Me.CbFornVeiculoProprio.MaxDropDownItems = CType(5, Short)
        Me.CbFornVeiculoProprio.MaxLength = 32767
        Me.CbFornVeiculoProprio.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbFornVeiculoProprio.Name = "CbFornVeiculoProprio"
        Me.CbFornVeiculoProprio.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbFornVeiculoProprio.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbFornVeiculoProprio.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbFornVeiculoProprio.Size = New System.Drawing.Size(60, 18)
        Me.CbFornVeiculoProprio.TabIndex = 214
        Me.CbFornVeiculoProprio.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbFornVeiculoProprio.PropBag = resources.GetString("CbFornVeiculoProprio.PropBag")
        Me.LblveiculoProprio.AutoSize = True
        Me.LblveiculoProprio.Location = New System.Drawing.Point(44, 138)
        Me.LblveiculoProprio.Name = "LblveiculoProprio"
        Me.LblveiculoProprio.Size = New System.Drawing.Size(79, 13)
        Me.LblveiculoProprio.TabIndex = 225
        Me.LblveiculoProprio.Text = "Veículo próprio"
        Me.FornPrazoPagto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FornPrazoPagto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FornPrazoPagto.Location = New System.Drawing.Point(126, 117)
        Me.FornPrazoPagto.MaxLength = 50
        Me.FornPrazoPagto.Name = "FornPrazoPagto"
        Me.FornPrazoPagto.Size = New System.Drawing.Size(192, 18)
        Me.FornPrazoPagto.TabIndex = 213
        Me.FornPrazoPagto.Tag = Nothing
        Me.FornPrazoPagto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.FornPrazoPagto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.LblPrazoPagto.AutoSize = True
        Me.LblPrazoPagto.Location = New System.Drawing.Point(49, 119)
        Me.LblPrazoPagto.Name = "LblPrazoPagto"
        Me.LblPrazoPagto.Size = New System.Drawing.Size(75, 13)
        Me.LblPrazoPagto.TabIndex = 224
        Me.LblPrazoPagto.Text = "Prazo p/pagto"
        Me.FornDiasEntrega.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FornDiasEntrega.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FornDiasEntrega.Location = New System.Drawing.Point(409, 97)
        Me.FornDiasEntrega.MaxLength = 4
        Me.FornDiasEntrega.Name = "FornDiasEntrega"
        Me.FornDiasEntrega.Size = New System.Drawing.Size(31, 18)
        Me.FornDiasEntrega.TabIndex = 212
        Me.FornDiasEntrega.Tag = Nothing
        Me.FornDiasEntrega.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FornDiasEntrega.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.FornDiasEntrega.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.LblFornDiasEntrega.AutoSize = True
        Me.LblFornDiasEntrega.Location = New System.Drawing.Point(325, 100)
        Me.LblFornDiasEntrega.Name = "LblFornDiasEntrega"
        Me.LblFornDiasEntrega.Size = New System.Drawing.Size(78, 13)
        Me.LblFornDiasEntrega.TabIndex = 223
        Me.LblFornDiasEntrega.Text = "Dias p/entrega"
        Me.FornLoteMinimo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FornLoteMinimo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FornLoteMinimo.Location = New System.Drawing.Point(248, 97)
        Me.FornLoteMinimo.MaxLength = 8
        Me.FornLoteMinimo.Name = "FornLoteMinimo"
        Me.FornLoteMinimo.Size = New System.Drawing.Size(70, 18)
        Me.FornLoteMinimo.TabIndex = 211
        Me.FornLoteMinimo.Tag = Nothing
        Me.FornLoteMinimo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FornLoteMinimo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.FornLoteMinimo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.LblFornLoteMinimo.AutoSize = True
        Me.LblFornLoteMinimo.Location = New System.Drawing.Point(183, 98)
        Me.LblFornLoteMinimo.Name = "LblFornLoteMinimo"
        Me.LblFornLoteMinimo.Size = New System.Drawing.Size(65, 13)
        Me.LblFornLoteMinimo.TabIndex = 222
        Me.LblFornLoteMinimo.Text = "Lote mínimo"
        Me.FornPrazoFrete.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FornPrazoFrete.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FornPrazoFrete.Location = New System.Drawing.Point(126, 97)
        Me.FornPrazoFrete.MaxLength = 2
        Me.FornPrazoFrete.Name = "FornPrazoFrete"
        Me.FornPrazoFrete.Size = New System.Drawing.Size(31, 18)
        Me.FornPrazoFrete.TabIndex = 210
        Me.FornPrazoFrete.Tag = Nothing
        Me.FornPrazoFrete.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FornPrazoFrete.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.FornPrazoFrete.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.LblFornPrazoFrete.AutoSize = True
        Me.LblFornPrazoFrete.ForeColor = System.Drawing.Color.Red
        Me.LblFornPrazoFrete.Location = New System.Drawing.Point(35, 99)
        Me.LblFornPrazoFrete.Name = "LblFornPrazoFrete"
        Me.LblFornPrazoFrete.Size = New System.Drawing.Size(89, 13)
        Me.LblFornPrazoFrete.TabIndex = 221
        Me.LblFornPrazoFrete.Text = "Prazo Frete (dias)"
        Me.CbFornCondicaoPagto.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CbFornCondicaoPagto.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbFornCondicaoPagto.AutoSize = False
        Me.CbFornCondicaoPagto.Caption = ""
        Me.CbFornCondicaoPagto.CaptionHeight = 14
        Me.CbFornCondicaoPagto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbFornCondicaoPagto.ColumnCaptionHeight = 14
        Me.CbFornCondicaoPagto.ColumnFooterHeight = 14
        Me.CbFornCondicaoPagto.ContentHeight = 12
        Me.CbFornCondicaoPagto.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbFornCondicaoPagto.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbFornCondicaoPagto.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbFornCondicaoPagto.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbFornCondicaoPagto.EditorHeight = 12
        Me.CbFornCondicaoPagto.Images.Add(CType(resources.GetObject("CbFornCondicaoPagto.Images"), System.Drawing.Image))
        Me.CbFornCondicaoPagto.ItemHeight = 15
        Me.CbFornCondicaoPagto.Location = New System.Drawing.Point(126, 77)
        Me.CbFornCondicaoPagto.MatchEntryTimeout = CType(2000, Long)
        Me.CbFornCondicaoPagto.MaxDropDownItems = CType(5, Short)
        Me.CbFornCondicaoPagto.MaxLength = 32767
        Me.CbFornCondicaoPagto.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbFornCondicaoPagto.Name = "CbFornCondicaoPagto"
        Me.CbFornCondicaoPagto.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbFornCondicaoPagto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbFornCondicaoPagto.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbFornCondicaoPagto.Size = New System.Drawing.Size(314, 18)
        Me.CbFornCondicaoPagto.TabIndex = 209
        Me.CbFornCondicaoPagto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbFornCondicaoPagto.PropBag = resources.GetString("CbFornCondicaoPagto.PropBag")
        Me.LblFornCondicaoPagto.AutoSize = True
        Me.LblFornCondicaoPagto.ForeColor = System.Drawing.Color.Red
        Me.LblFornCondicaoPagto.Location = New System.Drawing.Point(26, 78)
        Me.LblFornCondicaoPagto.Name = "LblFornCondicaoPagto"
        Me.LblFornCondicaoPagto.Size = New System.Drawing.Size(97, 13)
        Me.LblFornCondicaoPagto.TabIndex = 220
        Me.LblFornCondicaoPagto.Text = "Condição de pagto"
        Me.CbFornModalidade.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbFornModalidade.AutoSize = False
        Me.CbFornModalidade.Caption = ""
        Me.CbFornModalidade.CaptionHeight = 14
        Me.CbFornModalidade.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbFornModalidade.ColumnCaptionHeight = 14
        Me.CbFornModalidade.ColumnFooterHeight = 14
        Me.CbFornModalidade.ContentHeight = 12
        Me.CbFornModalidade.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbFornModalidade.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbFornModalidade.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbFornModalidade.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbFornModalidade.EditorHeight = 12
        Me.CbFornModalidade.Images.Add(CType(resources.GetObject("CbFornModalidade.Images"), System.Drawing.Image))
        Me.CbFornModalidade.ItemHeight = 15
        Me.CbFornModalidade.Location = New System.Drawing.Point(126, 58)
        Me.CbFornModalidade.MatchEntryTimeout = CType(2000, Long)
        Me.CbFornModalidade.MaxDropDownItems = CType(5, Short)
        Me.CbFornModalidade.MaxLength = 32767
        Me.CbFornModalidade.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbFornModalidade.Name = "CbFornModalidade"
        Me.CbFornModalidade.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbFornModalidade.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbFornModalidade.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbFornModalidade.Size = New System.Drawing.Size(314, 18)
        Me.CbFornModalidade.TabIndex = 208
        Me.CbFornModalidade.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbFornModalidade.PropBag = resources.GetString("CbFornModalidade.PropBag")
        Me.LblFornModalidade.AutoSize = True
        Me.LblFornModalidade.Location = New System.Drawing.Point(62, 59)
        Me.LblFornModalidade.Name = "LblFornModalidade"
        Me.LblFornModalidade.Size = New System.Drawing.Size(62, 13)
        Me.LblFornModalidade.TabIndex = 219
        Me.LblFornModalidade.Text = "Modalidade"
        Me.CbFornTipo.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbFornTipo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbFornTipo.AutoSize = False
        Me.CbFornTipo.Caption = ""
        Me.CbFornTipo.CaptionHeight = 14
        Me.CbFornTipo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbFornTipo.ColumnCaptionHeight = 14
        Me.CbFornTipo.ColumnFooterHeight = 14
        Me.CbFornTipo.ContentHeight = 12
        Me.CbFornTipo.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbFornTipo.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbFornTipo.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbFornTipo.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbFornTipo.EditorHeight = 12
        Me.CbFornTipo.Images.Add(CType(resources.GetObject("CbFornTipo.Images"), System.Drawing.Image))
        Me.CbFornTipo.ItemHeight = 15
        Me.CbFornTipo.Location = New System.Drawing.Point(126, 38)
        Me.CbFornTipo.MatchEntryTimeout = CType(2000, Long)
        Me.CbFornTipo.MaxDropDownItems = CType(5, Short)
        Me.CbFornTipo.MaxLength = 32767
        Me.CbFornTipo.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbFornTipo.Name = "CbFornTipo"
        Me.CbFornTipo.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbFornTipo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbFornTipo.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbFornTipo.Size = New System.Drawing.Size(314, 18)
        Me.CbFornTipo.TabIndex = 207
        Me.CbFornTipo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.CbFornTipo.PropBag = resources.GetString("CbFornTipo.PropBag")
        Me.LblFornTipo.AutoSize = True
        Me.LblFornTipo.ForeColor = System.Drawing.Color.Red
        Me.LblFornTipo.Location = New System.Drawing.Point(95, 41)
        Me.LblFornTipo.Name = "LblFornTipo"
        Me.LblFornTipo.Size = New System.Drawing.Size(28, 13)
        Me.LblFornTipo.TabIndex = 218
        Me.LblFornTipo.Text = "Tipo"
        Me.CbFornContaContabil.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbFornContaContabil.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbFornContaContabil.AutoSize = False
        Me.CbFornContaContabil.Caption = ""
        Me.CbFornContaContabil.CaptionHeight = 14
        Me.CbFornContaContabil.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbFornContaContabil.ColumnCaptionHeight = 14
        Me.CbFornContaContabil.ColumnFooterHeight = 14
        Me.CbFornContaContabil.ContentHeight = 12
        Me.CbFornContaContabil.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbFornContaContabil.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbFornContaContabil.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbFornContaContabil.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbFornContaContabil.EditorHeight = 12
        Me.CbFornContaContabil.Images.Add(CType(resources.GetObject("CbFornContaContabil.Images"), System.Drawing.Image))
        Me.CbFornContaContabil.ItemHeight = 15
        Me.CbFornContaContabil.Location = New System.Drawing.Point(126, 18)
        Me.CbFornContaContabil.MatchEntryTimeout = CType(2000, Long)
        Me.CbFornContaContabil.MaxDropDownItems = CType(5, Short)
        Me.CbFornContaContabil.MaxLength = 32767
        Me.CbFornContaContabil.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbFornContaContabil.Name = "CbFornContaContabil"
        Me.CbFornContaContabil.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbFornContaContabil.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbFornContaContabil.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbFornContaContabil.Size = New System.Drawing.Size(314, 18)
        Me.CbFornContaContabil.TabIndex = 206
        Me.CbFornContaContabil.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        AddHandler Me.CbFornContaContabil.Enter, AddressOf Me.CbFornContaContabil_Enter
        Me.CbFornContaContabil.PropBag = resources.GetString("CbFornContaContabil.PropBag")
        Me.LblContaContabilForn.AutoSize = True
        Me.LblContaContabilForn.ForeColor = System.Drawing.Color.Red
        Me.LblContaContabilForn.Location = New System.Drawing.Point(48, 20)
        Me.LblContaContabilForn.Name = "LblContaContabilForn"
        Me.LblContaContabilForn.Size = New System.Drawing.Size(75, 13)
        Me.LblContaContabilForn.TabIndex = 217
        Me.LblContaContabilForn.Text = "Conta contábil"
        Me.cbFornAtivo.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbFornAtivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFornAtivo.AutoSize = False
        Me.cbFornAtivo.Caption = ""
        Me.cbFornAtivo.CaptionHeight = 14
        Me.cbFornAtivo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbFornAtivo.ColumnCaptionHeight = 14
        Me.cbFornAtivo.ColumnFooterHeight = 14
        Me.cbFornAtivo.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.cbFornAtivo.ContentHeight = 12
        Me.cbFornAtivo.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbFornAtivo.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbFornAtivo.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFornAtivo.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbFornAtivo.EditorHeight = 12
        Me.cbFornAtivo.Images.Add(CType(resources.GetObject("cbFornAtivo.Images"), System.Drawing.Image))
        Me.cbFornAtivo.ItemHeight = 15
        Me.cbFornAtivo.Location = New System.Drawing.Point(530, 18)
        Me.cbFornAtivo.MatchEntryTimeout = CType(2000, Long)
        Me.cbFornAtivo.MaxDropDownItems = CType(5, Short)
        Me.cbFornAtivo.MaxLength = 32767
        Me.cbFornAtivo.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbFornAtivo.Name = "cbFornAtivo"
        Me.cbFornAtivo.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbFornAtivo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbFornAtivo.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbFornAtivo.Size = New System.Drawing.Size(55, 18)
        Me.cbFornAtivo.TabIndex = 218
        Me.cbFornAtivo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        AddHandler Me.cbFornAtivo.Close, AddressOf Me.cbFornAtivo_Close
        Me.cbFornAtivo.PropBag = resources.GetString("cbFornAtivo.PropBag")
        Me.LblFornAtivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblFornAtivo.AutoSize = True
        Me.LblFornAtivo.Location = New System.Drawing.Point(496, 21)
        Me.LblFornAtivo.Name = "LblFornAtivo"
        Me.LblFornAtivo.Size = New System.Drawing.Size(31, 13)
        Me.LblFornAtivo.TabIndex = 205
        Me.LblFornAtivo.Text = "Ativo"
        Me.LblFornInativadoEm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblFornInativadoEm.AutoSize = True
        Me.LblFornInativadoEm.Location = New System.Drawing.Point(588, 21)
        Me.LblFornInativadoEm.Name = "LblFornInativadoEm"
        Me.LblFornInativadoEm.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblFornInativadoEm.Size = New System.Drawing.Size(68, 13)
        Me.LblFornInativadoEm.TabIndex = 204
        Me.LblFornInativadoEm.Text = "Inativado em"
        Me.LblFornInativadoEm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.FornInativadoEm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FornInativadoEm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FornInativadoEm.Enabled = False
        Me.FornInativadoEm.Location = New System.Drawing.Point(660, 18)
        Me.FornInativadoEm.Name = "FornInativadoEm"
        Me.FornInativadoEm.ReadOnly = True
        Me.FornInativadoEm.Size = New System.Drawing.Size(137, 18)
        Me.FornInativadoEm.TabIndex = 47
        Me.FornInativadoEm.Tag = Nothing
        Me.FornInativadoEm.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.FornInativadoEm.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.PainelInsereFornecedor.BackColor = System.Drawing.Color.White
        Me.PainelInsereFornecedor.Dock = System.Windows.Forms.DockStyle.Left
        Me.PainelInsereFornecedor.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.PainelInsereFornecedor.Items.Add(Me.BtInserirFornecedor)
        Me.PainelInsereFornecedor.Location = New System.Drawing.Point(0, 0)
        Me.PainelInsereFornecedor.Name = "PainelInsereFornecedor"
        Me.PainelInsereFornecedor.Size = New System.Drawing.Size(39, 295)
        Me.PainelInsereFornecedor.TabIndex = 25
        Me.PainelInsereFornecedor.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Blue
        Me.BtInserirFornecedor.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtInserirFornecedor.Height = 25
        Me.BtInserirFornecedor.Image = CType(resources.GetObject("BtInserirFornecedor.Image"), System.Drawing.Image)
        Me.BtInserirFornecedor.Name = "BtInserirFornecedor"
        Me.BtInserirFornecedor.ToolTipText = "Inserir Registro do fornecedor"
        AddHandler Me.BtInserirFornecedor.Click, AddressOf Me.BtInserirFornecedor_Click
        Me.GuiaGradeAtividade.Controls.Add(Me.PainelAtividadesMunicipais)
        Me.GuiaGradeAtividade.Location = New System.Drawing.Point(1, 24)
        Me.GuiaGradeAtividade.Name = "GuiaGradeAtividade"
        Me.GuiaGradeAtividade.Size = New System.Drawing.Size(843, 295)
        Me.GuiaGradeAtividade.TabIndex = 4
        Me.GuiaGradeAtividade.Text = "Atividades municipais"
        Me.PainelAtividadesMunicipais.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PainelAtividadesMunicipais.Location = New System.Drawing.Point(0, 0)
        Me.PainelAtividadesMunicipais.Name = "PainelAtividadesMunicipais"
        Me.PainelAtividadesMunicipais.Size = New System.Drawing.Size(843, 295)
        Me.PainelAtividadesMunicipais.TabIndex = 1
        Me.GuiaVeiculosTransportador.Controls.Add(Me.PainelVeiculosTransportador)
        Me.GuiaVeiculosTransportador.Controls.Add(Me.c1PainelControleVeiculos)
        Me.GuiaVeiculosTransportador.Location = New System.Drawing.Point(1, 24)
        Me.GuiaVeiculosTransportador.Name = "GuiaVeiculosTransportador"
        Me.GuiaVeiculosTransportador.Size = New System.Drawing.Size(843, 295)
        Me.GuiaVeiculosTransportador.TabIndex = 5
        Me.GuiaVeiculosTransportador.Text = "Veículos do Transportador"
        Me.PainelVeiculosTransportador.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PainelVeiculosTransportador.Location = New System.Drawing.Point(0, 35)
        Me.PainelVeiculosTransportador.Name = "PainelVeiculosTransportador"
        Me.PainelVeiculosTransportador.Size = New System.Drawing.Size(843, 260)
        Me.PainelVeiculosTransportador.TabIndex = 2
        Me.c1PainelControleVeiculos.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelControleVeiculos.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelControleVeiculos.Items.Add(Me.NavVeiculosFornecedor)
        Me.c1PainelControleVeiculos.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelControleVeiculos.Name = "c1PainelControleVeiculos"
        Me.c1PainelControleVeiculos.Size = New System.Drawing.Size(843, 35)
        Me.c1PainelControleVeiculos.TabIndex = 20
        Me.c1PainelControleVeiculos.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Blue
        Me.NavVeiculosFornecedor.AddNewImage = CType(resources.GetObject("NavVeiculosFornecedor.AddNewImage"), System.Drawing.Image)
        Me.NavVeiculosFornecedor.AddNewToolTip = "Novo"
        Me.NavVeiculosFornecedor.ApplyImage = CType(resources.GetObject("NavVeiculosFornecedor.ApplyImage"), System.Drawing.Image)
        Me.NavVeiculosFornecedor.ApplyToolTip = "Aplicar alterações"
        Me.NavVeiculosFornecedor.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavVeiculosFornecedor.CancelImage = CType(resources.GetObject("NavVeiculosFornecedor.CancelImage"), System.Drawing.Image)
        Me.NavVeiculosFornecedor.CancelToolTip = "Cancelar alterações"
        Me.NavVeiculosFornecedor.CountLabelFormat = "de {0}"
        Me.NavVeiculosFornecedor.DeleteImage = CType(resources.GetObject("NavVeiculosFornecedor.DeleteImage"), System.Drawing.Image)
        Me.NavVeiculosFornecedor.DeleteToolTip = "Excluir"
        Me.NavVeiculosFornecedor.Height = 35
        Me.NavVeiculosFornecedor.MoveFirstImage = CType(resources.GetObject("NavVeiculosFornecedor.MoveFirstImage"), System.Drawing.Image)
        Me.NavVeiculosFornecedor.MoveFirstToolTip = "Primeiro"
        Me.NavVeiculosFornecedor.MoveLastImage = CType(resources.GetObject("NavVeiculosFornecedor.MoveLastImage"), System.Drawing.Image)
        Me.NavVeiculosFornecedor.MoveLastToolTip = "Último"
        Me.NavVeiculosFornecedor.MoveNextImage = CType(resources.GetObject("NavVeiculosFornecedor.MoveNextImage"), System.Drawing.Image)
        Me.NavVeiculosFornecedor.MoveNextToolTip = "Próximo"
        Me.NavVeiculosFornecedor.MovePreviousImage = CType(resources.GetObject("NavVeiculosFornecedor.MovePreviousImage"), System.Drawing.Image)
        Me.NavVeiculosFornecedor.MovePreviousToolTip = "Anterior"
        Me.NavVeiculosFornecedor.Name = "NavVeiculosFornecedor"
        Me.NavVeiculosFornecedor.NavigatorItems = CType((((((C1.Win.C1InputPanel.InputNavigatorItems.Current Or C1.Win.C1InputPanel.InputNavigatorItems.CountLabel) _
            Or C1.Win.C1InputPanel.InputNavigatorItems.First) _
            Or C1.Win.C1InputPanel.InputNavigatorItems.Previous) _
            Or C1.Win.C1InputPanel.InputNavigatorItems.Next) _
            Or C1.Win.C1InputPanel.InputNavigatorItems.Last) _
            Or C1.Win.C1InputPanel.InputNavigatorItems.Delete, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavVeiculosFornecedor.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.GuiaContador.Controls.Add(Me.PainelContador)
        Me.GuiaContador.Controls.Add(Me.painelInsereContabilista)
        Me.GuiaContador.Location = New System.Drawing.Point(1, 24)
        Me.GuiaContador.Name = "GuiaContador"
        Me.GuiaContador.Size = New System.Drawing.Size(843, 295)
        Me.GuiaContador.TabIndex = 6
        Me.GuiaContador.Text = "Contabilista"
        Me.PainelContador.Controls.Add(Me.ContCRC)
        Me.PainelContador.Controls.Add(Me.LblContCRC)
        Me.PainelContador.Controls.Add(Me.CbContAtivo)
        Me.PainelContador.Controls.Add(Me.LblContAtivo)
        Me.PainelContador.Controls.Add(Me.LblContInativadoEm)
        Me.PainelContador.Controls.Add(Me.ContInativadoEm)
        Me.PainelContador.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PainelContador.Location = New System.Drawing.Point(39, 0)
        Me.PainelContador.Name = "PainelContador"
        Me.PainelContador.Size = New System.Drawing.Size(804, 295)
        Me.PainelContador.TabIndex = 27
        Me.ContCRC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ContCRC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ContCRC.Location = New System.Drawing.Point(92, 21)
        Me.ContCRC.MaxLength = 11
        Me.ContCRC.Name = "ContCRC"
        Me.ContCRC.Size = New System.Drawing.Size(96, 18)
        Me.ContCRC.TabIndex = 225
        Me.ContCRC.Tag = Nothing
        Me.ContCRC.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.ContCRC.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.LblContCRC.AutoSize = True
        Me.LblContCRC.Location = New System.Drawing.Point(45, 23)
        Me.LblContCRC.Name = "LblContCRC"
        Me.LblContCRC.Size = New System.Drawing.Size(44, 13)
        Me.LblContCRC.TabIndex = 226
        Me.LblContCRC.Text = "Nº CRC"
        Me.CbContAtivo.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbContAtivo.AllowColMove = False
        Me.CbContAtivo.AutoSize = False
        Me.CbContAtivo.Caption = ""
        Me.CbContAtivo.CaptionHeight = 14
        Me.CbContAtivo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbContAtivo.ColumnCaptionHeight = 14
        Me.CbContAtivo.ColumnFooterHeight = 14
        Me.CbContAtivo.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.CbContAtivo.ContentHeight = 12
        Me.CbContAtivo.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbContAtivo.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbContAtivo.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbContAtivo.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbContAtivo.EditorHeight = 12
        Me.CbContAtivo.Images.Add(CType(resources.GetObject("CbContAtivo.Images"), System.Drawing.Image))
        Me.CbContAtivo.ItemHeight = 15
        Me.CbContAtivo.Location = New System.Drawing.Point(92, 42)
        Me.CbContAtivo.MatchEntryTimeout = CType(2000, Long)
        Me.CbContAtivo.MaxDropDownItems = CType(5, Short)
        Me.CbContAtivo.MaxLength = 32767
        Me.CbContAtivo.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbContAtivo.Name = "CbContAtivo"
        Me.CbContAtivo.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbContAtivo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbContAtivo.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbContAtivo.Size = New System.Drawing.Size(55, 18)
        Me.CbContAtivo.TabIndex = 226
        Me.CbContAtivo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        AddHandler Me.CbContAtivo.Close, AddressOf Me.CbContAtivo_Close
        Me.CbContAtivo.PropBag = resources.GetString("CbContAtivo.PropBag")
        Me.LblContAtivo.AutoSize = True
        Me.LblContAtivo.Location = New System.Drawing.Point(59, 45)
        Me.LblContAtivo.Name = "LblContAtivo"
        Me.LblContAtivo.Size = New System.Drawing.Size(31, 13)
        Me.LblContAtivo.TabIndex = 205
        Me.LblContAtivo.Text = "Ativo"
        Me.LblContInativadoEm.AutoSize = True
        Me.LblContInativadoEm.Location = New System.Drawing.Point(20, 66)
        Me.LblContInativadoEm.Name = "LblContInativadoEm"
        Me.LblContInativadoEm.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblContInativadoEm.Size = New System.Drawing.Size(68, 13)
        Me.LblContInativadoEm.TabIndex = 204
        Me.LblContInativadoEm.Text = "Inativado em"
        Me.LblContInativadoEm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ContInativadoEm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ContInativadoEm.Enabled = False
        Me.ContInativadoEm.Location = New System.Drawing.Point(92, 63)
        Me.ContInativadoEm.Name = "ContInativadoEm"
        Me.ContInativadoEm.ReadOnly = True
        Me.ContInativadoEm.Size = New System.Drawing.Size(137, 18)
        Me.ContInativadoEm.TabIndex = 227
        Me.ContInativadoEm.Tag = Nothing
        Me.ContInativadoEm.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.ContInativadoEm.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.painelInsereContabilista.BackColor = System.Drawing.Color.White
        Me.painelInsereContabilista.Dock = System.Windows.Forms.DockStyle.Left
        Me.painelInsereContabilista.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelInsereContabilista.Items.Add(Me.BtInsereContabilista)
        Me.painelInsereContabilista.Location = New System.Drawing.Point(0, 0)
        Me.painelInsereContabilista.Name = "painelInsereContabilista"
        Me.painelInsereContabilista.Size = New System.Drawing.Size(39, 295)
        Me.painelInsereContabilista.TabIndex = 26
        Me.painelInsereContabilista.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Blue
        Me.BtInsereContabilista.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtInsereContabilista.Height = 25
        Me.BtInsereContabilista.Image = CType(resources.GetObject("BtInsereContabilista.Image"), System.Drawing.Image)
        Me.BtInsereContabilista.Name = "BtInsereContabilista"
        Me.BtInsereContabilista.ToolTipText = "Inserir Registro do contador"
        AddHandler Me.BtInsereContabilista.Click, AddressOf Me.BtInserirContabilista_Click
        Me.GuiaRepresentante.Controls.Add(Me.painelRepresentante)
        Me.GuiaRepresentante.Controls.Add(Me.painelInsereRepresentante)
        Me.GuiaRepresentante.Location = New System.Drawing.Point(1, 24)
        Me.GuiaRepresentante.Name = "GuiaRepresentante"
        Me.GuiaRepresentante.Size = New System.Drawing.Size(843, 295)
        Me.GuiaRepresentante.TabIndex = 7
        Me.GuiaRepresentante.Text = "Comissões/Regiões do Representante"
        Me.painelRepresentante.Controls.Add(Me.cbFerias)
        Me.painelRepresentante.Controls.Add(Me.LblRepres)
        Me.painelRepresentante.Controls.Add(Me.GrupoRepresRegiao)
        Me.painelRepresentante.Controls.Add(Me.GrupoReprComissao)
        Me.painelRepresentante.Controls.Add(Me.CbReprTabelaPreco)
        Me.painelRepresentante.Controls.Add(Me.LblTabelaPreco)
        Me.painelRepresentante.Controls.Add(Me.CbReprUsuario)
        Me.painelRepresentante.Controls.Add(Me.LblReprUsuario)
        Me.painelRepresentante.Controls.Add(Me.CbReprGerente)
        Me.painelRepresentante.Controls.Add(Me.LblReprGerente)
        Me.painelRepresentante.Controls.Add(Me.CbReprSupervisor)
        Me.painelRepresentante.Controls.Add(Me.LblReprSupervisor)
        Me.painelRepresentante.Controls.Add(Me.CbReprTipo)
        Me.painelRepresentante.Controls.Add(Me.LblReprTipoRepresentante)
        Me.painelRepresentante.Controls.Add(Me.CbReprTipoComissao)
        Me.painelRepresentante.Controls.Add(Me.LblReprTipoComissao)
        Me.painelRepresentante.Controls.Add(Me.CbReprContaContabil)
        Me.painelRepresentante.Controls.Add(Me.LblReprContaContabil)
        Me.painelRepresentante.Controls.Add(Me.ReprCotaVenda)
        Me.painelRepresentante.Controls.Add(Me.LblCotaVenda)
        Me.painelRepresentante.Controls.Add(Me.CbReprAtivo)
        Me.painelRepresentante.Controls.Add(Me.label2)
    End Sub

End Class
