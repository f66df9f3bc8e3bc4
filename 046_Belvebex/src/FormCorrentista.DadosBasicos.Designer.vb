Imports System.Data.OracleClient
Imports C1.Win.C1Input
Imports ClasseBelvebex

Partial Public Class FormCorrentista
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCorrentista))
        Me.CorrDataCadastro.Size = New System.Drawing.Size(137, 18)
        Me.CorrDataCadastro.TabIndex = 197
        Me.CorrDataCadastro.Tag = Nothing
        Me.CorrDataCadastro.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrDataCadastro.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LblUltimaAlteracao
        '
        Me.LblUltimaAlteracao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblUltimaAlteracao.AutoSize = True
        Me.LblUltimaAlteracao.Location = New System.Drawing.Point(609, 40)
        Me.LblUltimaAlteracao.Name = "LblUltimaAlteracao"
        Me.LblUltimaAlteracao.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblUltimaAlteracao.Size = New System.Drawing.Size(83, 13)
        Me.LblUltimaAlteracao.TabIndex = 199
        Me.LblUltimaAlteracao.Text = "Última alteração"
        Me.LblUltimaAlteracao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CorrUltimaAlteracao
        '
        Me.CorrUltimaAlteracao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CorrUltimaAlteracao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrUltimaAlteracao.Enabled = False
        Me.CorrUltimaAlteracao.Location = New System.Drawing.Point(695, 38)
        Me.CorrUltimaAlteracao.Name = "CorrUltimaAlteracao"
        Me.CorrUltimaAlteracao.ReadOnly = True
        Me.CorrUltimaAlteracao.Size = New System.Drawing.Size(137, 18)
        Me.CorrUltimaAlteracao.TabIndex = 198
        Me.CorrUltimaAlteracao.Tag = Nothing
        Me.CorrUltimaAlteracao.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrUltimaAlteracao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'GrupoTelefone
        '
        Me.GrupoTelefone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrupoTelefone.Controls.Add(Me.CorrDDDFax)
        Me.GrupoTelefone.Controls.Add(Me.CorrDDDAlternativo)
        Me.GrupoTelefone.Controls.Add(Me.CorrDDDCelular)
        Me.GrupoTelefone.Controls.Add(Me.CorrDDDFone)
        Me.GrupoTelefone.Controls.Add(Me.CorrTelefone)
        Me.GrupoTelefone.Controls.Add(Me.LblTelefone)
        Me.GrupoTelefone.Controls.Add(Me.CorrCelular)
        Me.GrupoTelefone.Controls.Add(Me.LblCelular)
        Me.GrupoTelefone.Controls.Add(Me.CorrFoneAlternativo)
        Me.GrupoTelefone.Controls.Add(Me.LblFoneAlternativo)
        Me.GrupoTelefone.Controls.Add(Me.LblFax)
        Me.GrupoTelefone.Controls.Add(Me.CorrFax)
        Me.GrupoTelefone.Location = New System.Drawing.Point(588, 193)
        Me.GrupoTelefone.Name = "GrupoTelefone"
        Me.GrupoTelefone.Size = New System.Drawing.Size(251, 95)
        Me.GrupoTelefone.TabIndex = 19
        Me.GrupoTelefone.TabStop = False
        Me.GrupoTelefone.Text = "Telefones"
        '
        'CorrDDDFax
        '
        Me.CorrDDDFax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrDDDFax.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrDDDFax.Location = New System.Drawing.Point(105, 72)
        Me.CorrDDDFax.MaxLength = 4
        Me.CorrDDDFax.Name = "CorrDDDFax"
        Me.CorrDDDFax.Size = New System.Drawing.Size(29, 18)
        Me.CorrDDDFax.TabIndex = 25
        Me.CorrDDDFax.Tag = Nothing
        Me.CorrDDDFax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrDDDFax.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrDDDFax.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'CorrDDDAlternativo
        '
        Me.CorrDDDAlternativo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrDDDAlternativo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrDDDAlternativo.Location = New System.Drawing.Point(105, 53)
        Me.CorrDDDAlternativo.MaxLength = 4
        Me.CorrDDDAlternativo.Name = "CorrDDDAlternativo"
        Me.CorrDDDAlternativo.Size = New System.Drawing.Size(29, 18)
        Me.CorrDDDAlternativo.TabIndex = 23
        Me.CorrDDDAlternativo.Tag = Nothing
        Me.CorrDDDAlternativo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrDDDAlternativo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrDDDAlternativo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'CorrDDDCelular
        '
        Me.CorrDDDCelular.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrDDDCelular.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrDDDCelular.Location = New System.Drawing.Point(105, 34)
        Me.CorrDDDCelular.MaxLength = 4
        Me.CorrDDDCelular.Name = "CorrDDDCelular"
        Me.CorrDDDCelular.Size = New System.Drawing.Size(29, 18)
        Me.CorrDDDCelular.TabIndex = 21
        Me.CorrDDDCelular.Tag = Nothing
        Me.CorrDDDCelular.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrDDDCelular.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrDDDCelular.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'CorrDDDFone
        '
        Me.CorrDDDFone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrDDDFone.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrDDDFone.Location = New System.Drawing.Point(105, 15)
        Me.CorrDDDFone.MaxLength = 4
        Me.CorrDDDFone.Name = "CorrDDDFone"
        Me.CorrDDDFone.Size = New System.Drawing.Size(29, 18)
        Me.CorrDDDFone.TabIndex = 19
        Me.CorrDDDFone.Tag = Nothing
        Me.CorrDDDFone.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrDDDFone.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrDDDFone.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'CorrTelefone
        '
        Me.CorrTelefone.AcceptsReturn = True
        Me.CorrTelefone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrTelefone.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrTelefone.Location = New System.Drawing.Point(136, 15)
        Me.CorrTelefone.MaxLength = 15
        Me.CorrTelefone.Name = "CorrTelefone"
        Me.CorrTelefone.Size = New System.Drawing.Size(103, 18)
        Me.CorrTelefone.TabIndex = 20
        Me.CorrTelefone.Tag = Nothing
        Me.CorrTelefone.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrTelefone.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LblTelefone
        '
        Me.LblTelefone.AutoSize = True
        Me.LblTelefone.ForeColor = System.Drawing.Color.Red
        Me.LblTelefone.Location = New System.Drawing.Point(55, 18)
        Me.LblTelefone.Name = "LblTelefone"
        Me.LblTelefone.Size = New System.Drawing.Size(49, 13)
        Me.LblTelefone.TabIndex = 167
        Me.LblTelefone.Text = "Telefone"
        '
        'CorrCelular
        '
        Me.CorrCelular.AcceptsReturn = True
        Me.CorrCelular.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrCelular.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrCelular.Location = New System.Drawing.Point(136, 34)
        Me.CorrCelular.MaxLength = 15
        Me.CorrCelular.Name = "CorrCelular"
        Me.CorrCelular.Size = New System.Drawing.Size(103, 18)
        Me.CorrCelular.TabIndex = 22
        Me.CorrCelular.Tag = Nothing
        Me.CorrCelular.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrCelular.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LblCelular
        '
        Me.LblCelular.AutoSize = True
        Me.LblCelular.Location = New System.Drawing.Point(65, 36)
        Me.LblCelular.Name = "LblCelular"
        Me.LblCelular.Size = New System.Drawing.Size(39, 13)
        Me.LblCelular.TabIndex = 171
        Me.LblCelular.Text = "Celular"
        '
        'CorrFoneAlternativo
        '
        Me.CorrFoneAlternativo.AcceptsReturn = True
        Me.CorrFoneAlternativo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrFoneAlternativo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrFoneAlternativo.Location = New System.Drawing.Point(136, 53)
        Me.CorrFoneAlternativo.MaxLength = 15
        Me.CorrFoneAlternativo.Name = "CorrFoneAlternativo"
        Me.CorrFoneAlternativo.Size = New System.Drawing.Size(103, 18)
        Me.CorrFoneAlternativo.TabIndex = 24
        Me.CorrFoneAlternativo.Tag = Nothing
        Me.CorrFoneAlternativo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrFoneAlternativo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LblFoneAlternativo
        '
        Me.LblFoneAlternativo.AutoSize = True
        Me.LblFoneAlternativo.Location = New System.Drawing.Point(4, 56)
        Me.LblFoneAlternativo.Name = "LblFoneAlternativo"
        Me.LblFoneAlternativo.Size = New System.Drawing.Size(101, 13)
        Me.LblFoneAlternativo.TabIndex = 169
        Me.LblFoneAlternativo.Text = "Telefone alternativo"
        '
        'LblFax
        '
        Me.LblFax.AutoSize = True
        Me.LblFax.Location = New System.Drawing.Point(80, 76)
        Me.LblFax.Name = "LblFax"
        Me.LblFax.Size = New System.Drawing.Size(24, 13)
        Me.LblFax.TabIndex = 173
        Me.LblFax.Text = "Fax"
        '
        'CorrFax
        '
        Me.CorrFax.AcceptsReturn = True
        Me.CorrFax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrFax.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrFax.Location = New System.Drawing.Point(136, 72)
        Me.CorrFax.MaxLength = 15
        Me.CorrFax.Name = "CorrFax"
        Me.CorrFax.Size = New System.Drawing.Size(103, 18)
        Me.CorrFax.TabIndex = 26
        Me.CorrFax.Tag = Nothing
        Me.CorrFax.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrFax.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LblGrupoEconomico
        '
        Me.LblGrupoEconomico.AutoSize = True
        Me.LblGrupoEconomico.Location = New System.Drawing.Point(10, 79)
        Me.LblGrupoEconomico.Name = "LblGrupoEconomico"
        Me.LblGrupoEconomico.Size = New System.Drawing.Size(92, 13)
        Me.LblGrupoEconomico.TabIndex = 161
        Me.LblGrupoEconomico.Text = "Grupo Econômico"
        '
        'cbGrupoEconomico
        '
        Me.cbGrupoEconomico.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbGrupoEconomico.AutoSize = False
        Me.cbGrupoEconomico.Caption = ""
        Me.cbGrupoEconomico.CaptionHeight = 14
        Me.cbGrupoEconomico.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbGrupoEconomico.ColumnCaptionHeight = 14
        Me.cbGrupoEconomico.ColumnFooterHeight = 14
        Me.cbGrupoEconomico.ContentHeight = 12
        Me.cbGrupoEconomico.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbGrupoEconomico.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbGrupoEconomico.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbGrupoEconomico.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbGrupoEconomico.EditorHeight = 12
        Me.cbGrupoEconomico.Images.Add(CType(resources.GetObject("cbGrupoEconomico.Images"), System.Drawing.Image))
        Me.cbGrupoEconomico.ItemHeight = 15
        Me.cbGrupoEconomico.Location = New System.Drawing.Point(106, 77)
        Me.cbGrupoEconomico.MatchEntryTimeout = CType(2000, Long)
        Me.cbGrupoEconomico.MaxDropDownItems = CType(5, Short)
        Me.cbGrupoEconomico.MaxLength = 32767
        Me.cbGrupoEconomico.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbGrupoEconomico.Name = "cbGrupoEconomico"
        Me.cbGrupoEconomico.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbGrupoEconomico.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbGrupoEconomico.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbGrupoEconomico.Size = New System.Drawing.Size(470, 18)
        Me.cbGrupoEconomico.TabIndex = 5
        Me.cbGrupoEconomico.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Blue
        Me.cbGrupoEconomico.PropBag = resources.GetString("cbGrupoEconomico.PropBag")
        '
        'LblCadastradoPor
        '
        Me.LblCadastradoPor.AutoSize = True
        Me.LblCadastradoPor.Location = New System.Drawing.Point(213, 21)
        Me.LblCadastradoPor.Name = "LblCadastradoPor"
        Me.LblCadastradoPor.Size = New System.Drawing.Size(123, 13)
        Me.LblCadastradoPor.TabIndex = 160
        Me.LblCadastradoPor.Text = "Alterado/Cadastrado por"
        '
        'CorrCadastradoPor
        '
        Me.CorrCadastradoPor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrCadastradoPor.Enabled = False
        Me.CorrCadastradoPor.Location = New System.Drawing.Point(339, 18)
        Me.CorrCadastradoPor.Name = "CorrCadastradoPor"
        Me.CorrCadastradoPor.ReadOnly = True
        Me.CorrCadastradoPor.Size = New System.Drawing.Size(237, 18)
        Me.CorrCadastradoPor.TabIndex = 151
        Me.CorrCadastradoPor.Tag = Nothing
        Me.CorrCadastradoPor.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrCadastradoPor.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LblCPFCnpj
        '
        Me.LblCPFCnpj.AutoSize = True
        Me.LblCPFCnpj.ForeColor = System.Drawing.Color.Red
        Me.LblCPFCnpj.Location = New System.Drawing.Point(43, 38)
        Me.LblCPFCnpj.Name = "LblCPFCnpj"
        Me.LblCPFCnpj.Size = New System.Drawing.Size(59, 13)
        Me.LblCPFCnpj.TabIndex = 159
        Me.LblCPFCnpj.Text = "CPF/CNPJ"
        '
        'LblNomeFantasia
        '
        Me.LblNomeFantasia.AutoSize = True
        Me.LblNomeFantasia.Location = New System.Drawing.Point(261, 40)
        Me.LblNomeFantasia.Name = "LblNomeFantasia"
        Me.LblNomeFantasia.Size = New System.Drawing.Size(75, 13)
        Me.LblNomeFantasia.TabIndex = 158
        Me.LblNomeFantasia.Text = "Nome fantasia"
        '
        'LblNome
        '
        Me.LblNome.AutoSize = True
        Me.LblNome.ForeColor = System.Drawing.Color.Red
        Me.LblNome.Location = New System.Drawing.Point(67, 60)
        Me.LblNome.Name = "LblNome"
        Me.LblNome.Size = New System.Drawing.Size(35, 13)
        Me.LblNome.TabIndex = 157
        Me.LblNome.Text = "Nome"
        '
        'LblCodigo
        '
        Me.LblCodigo.AutoSize = True
        Me.LblCodigo.Location = New System.Drawing.Point(62, 20)
        Me.LblCodigo.Name = "LblCodigo"
        Me.LblCodigo.Size = New System.Drawing.Size(40, 13)
        Me.LblCodigo.TabIndex = 156
        Me.LblCodigo.Text = "Código"
        '
        'CorrCodigo
        '
        Me.CorrCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrCodigo.Location = New System.Drawing.Point(106, 19)
        Me.CorrCodigo.MaxLength = 10
        Me.CorrCodigo.Name = "CorrCodigo"
        Me.CorrCodigo.Size = New System.Drawing.Size(101, 18)
        Me.CorrCodigo.TabIndex = 1
        Me.CorrCodigo.Tag = Nothing
        Me.CorrCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrCodigo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrCodigo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'CorrCpfCnpj
        '
        Me.CorrCpfCnpj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrCpfCnpj.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrCpfCnpj.Location = New System.Drawing.Point(106, 38)
        Me.CorrCpfCnpj.MaxLength = 14
        Me.CorrCpfCnpj.Name = "CorrCpfCnpj"
        Me.CorrCpfCnpj.Size = New System.Drawing.Size(137, 18)
        Me.CorrCpfCnpj.TabIndex = 2
        Me.CorrCpfCnpj.Tag = Nothing
        Me.CorrCpfCnpj.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrCpfCnpj.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        AddHandler Me.CorrCpfCnpj.Validated, New System.EventHandler(AddressOf Me.CorrCpfCnpj_Validated)
        '
        'CorrNome
        '
        Me.CorrNome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrNome.Location = New System.Drawing.Point(106, 58)
        Me.CorrNome.MaxLength = 100
        Me.CorrNome.Name = "CorrNome"
        Me.CorrNome.Size = New System.Drawing.Size(470, 18)
        Me.CorrNome.TabIndex = 4
        Me.CorrNome.Tag = Nothing
        Me.CorrNome.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrNome.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'CorrNomeFantasia
        '
        Me.CorrNomeFantasia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrNomeFantasia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrNomeFantasia.Location = New System.Drawing.Point(339, 38)
        Me.CorrNomeFantasia.MaxLength = 100
        Me.CorrNomeFantasia.Name = "CorrNomeFantasia"
        Me.CorrNomeFantasia.NullText = """"""
        Me.CorrNomeFantasia.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.All
        Me.CorrNomeFantasia.Size = New System.Drawing.Size(237, 18)
        Me.CorrNomeFantasia.TabIndex = 3
        Me.CorrNomeFantasia.Tag = Nothing
        Me.CorrNomeFantasia.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrNomeFantasia.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'GrupoEndeComunica
        '
        Me.GrupoEndeComunica.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrupoEndeComunica.Controls.Add(Me.CorrEndereco)
        Me.GrupoEndeComunica.Controls.Add(Me.LblEndereco)
        Me.GrupoEndeComunica.Controls.Add(Me.CorrNumero)
        Me.GrupoEndeComunica.Controls.Add(Me.LblNumero)
        Me.GrupoEndeComunica.Controls.Add(Me.LblHomePage)
        Me.GrupoEndeComunica.Controls.Add(Me.LblPessoaContato)
        Me.GrupoEndeComunica.Controls.Add(Me.CorrSite)
        Me.GrupoEndeComunica.Controls.Add(Me.LblInscEstadual)
        Me.GrupoEndeComunica.Controls.Add(Me.CorrComplemento)
        Me.GrupoEndeComunica.Controls.Add(Me.LblRG)
        Me.GrupoEndeComunica.Controls.Add(Me.LblEmail)
        Me.GrupoEndeComunica.Controls.Add(Me.CorrInscEstadual)
        Me.GrupoEndeComunica.Controls.Add(Me.CorrRG)
        Me.GrupoEndeComunica.Controls.Add(Me.CorrPessoaContato)
        Me.GrupoEndeComunica.Controls.Add(Me.CorrEmail)
        Me.GrupoEndeComunica.Controls.Add(Me.CorrInscMunicipal)
        Me.GrupoEndeComunica.Controls.Add(Me.LblInscMunicipal)
        Me.GrupoEndeComunica.Controls.Add(Me.LblComplemento)
        Me.GrupoEndeComunica.Controls.Add(Me.CorrBairro)
        Me.GrupoEndeComunica.Controls.Add(Me.LblBairro)
        Me.GrupoEndeComunica.Controls.Add(Me.CbCidade)
        Me.GrupoEndeComunica.Controls.Add(Me.LblCidade)
        Me.GrupoEndeComunica.Controls.Add(Me.CorrCaixaPostal)
        Me.GrupoEndeComunica.Controls.Add(Me.LblCaixaPostal)
        Me.GrupoEndeComunica.Controls.Add(Me.CorrCep)
        Me.GrupoEndeComunica.Controls.Add(Me.LblCep)
        Me.GrupoEndeComunica.Location = New System.Drawing.Point(7, 105)
        Me.GrupoEndeComunica.Name = "GrupoEndeComunica"
        Me.GrupoEndeComunica.Size = New System.Drawing.Size(570, 183)
        Me.GrupoEndeComunica.TabIndex = 8
        Me.GrupoEndeComunica.TabStop = False
        Me.GrupoEndeComunica.Text = "Endereço / Contato / Documentos"
        '
        'CorrEndereco
        '
        Me.CorrEndereco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CorrEndereco.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrEndereco.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrEndereco.Location = New System.Drawing.Point(97, 15)
        Me.CorrEndereco.MaxLength = 50
        Me.CorrEndereco.Name = "CorrEndereco"
        Me.CorrEndereco.Size = New System.Drawing.Size(463, 18)
        Me.CorrEndereco.TabIndex = 6
        Me.CorrEndereco.Tag = Nothing
        Me.CorrEndereco.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrEndereco.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LblEndereco
        '
        Me.LblEndereco.AutoSize = True
        Me.LblEndereco.ForeColor = System.Drawing.Color.Red
        Me.LblEndereco.Location = New System.Drawing.Point(41, 17)
        Me.LblEndereco.Name = "LblEndereco"
        Me.LblEndereco.Size = New System.Drawing.Size(53, 13)
        Me.LblEndereco.TabIndex = 151
        Me.LblEndereco.Text = "Endereço"
        '
        'CorrNumero
        '
        Me.CorrNumero.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrNumero.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrNumero.Location = New System.Drawing.Point(97, 35)
        Me.CorrNumero.MaxLength = 6
        Me.CorrNumero.Name = "CorrNumero"
        Me.CorrNumero.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CorrNumero.Size = New System.Drawing.Size(60, 18)
        Me.CorrNumero.TabIndex = 7
        Me.CorrNumero.Tag = Nothing
        Me.CorrNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrNumero.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrNumero.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LblNumero
        '
        Me.LblNumero.AutoSize = True
        Me.LblNumero.ForeColor = System.Drawing.Color.Red
        Me.LblNumero.Location = New System.Drawing.Point(50, 36)
        Me.LblNumero.Name = "LblNumero"
        Me.LblNumero.Size = New System.Drawing.Size(44, 13)
        Me.LblNumero.TabIndex = 153
        Me.LblNumero.Text = "Número"
        '
        'LblHomePage
        '
        Me.LblHomePage.AutoSize = True
        Me.LblHomePage.Location = New System.Drawing.Point(69, 137)
        Me.LblHomePage.Name = "LblHomePage"
        Me.LblHomePage.Size = New System.Drawing.Size(25, 13)
        Me.LblHomePage.TabIndex = 177
        Me.LblHomePage.Text = "Site"
        '
        'LblPessoaContato
        '
        Me.LblPessoaContato.AutoSize = True
        Me.LblPessoaContato.Location = New System.Drawing.Point(2, 97)
        Me.LblPessoaContato.Name = "LblPessoaContato"
        Me.LblPessoaContato.Size = New System.Drawing.Size(92, 13)
        Me.LblPessoaContato.TabIndex = 189
        Me.LblPessoaContato.Text = "Pessoa p/contato"
        '
        'CorrSite
        '
        Me.CorrSite.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CorrSite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrSite.Location = New System.Drawing.Point(97, 135)
        Me.CorrSite.MaxLength = 200
        Me.CorrSite.Name = "CorrSite"
        Me.CorrSite.NullText = """"""
        Me.CorrSite.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.All
        Me.CorrSite.Size = New System.Drawing.Size(463, 18)
        Me.CorrSite.TabIndex = 15
        Me.CorrSite.Tag = Nothing
        Me.CorrSite.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrSite.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LblInscEstadual
        '
        Me.LblInscEstadual.AutoSize = True
        Me.LblInscEstadual.ForeColor = System.Drawing.Color.Red
        Me.LblInscEstadual.Location = New System.Drawing.Point(20, 157)
        Me.LblInscEstadual.Name = "LblInscEstadual"
        Me.LblInscEstadual.Size = New System.Drawing.Size(74, 13)
        Me.LblInscEstadual.TabIndex = 163
        Me.LblInscEstadual.Text = "Insc. Estadual"
        '
        'CorrComplemento
        '
        Me.CorrComplemento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CorrComplemento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrComplemento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrComplemento.Location = New System.Drawing.Point(245, 35)
        Me.CorrComplemento.MaxLength = 100
        Me.CorrComplemento.Name = "CorrComplemento"
        Me.CorrComplemento.Size = New System.Drawing.Size(315, 18)
        Me.CorrComplemento.TabIndex = 8
        Me.CorrComplemento.Tag = Nothing
        Me.CorrComplemento.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrComplemento.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LblRG
        '
        Me.LblRG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblRG.AutoSize = True
        Me.LblRG.Location = New System.Drawing.Point(431, 156)
        Me.LblRG.Name = "LblRG"
        Me.LblRG.Size = New System.Drawing.Size(29, 13)
        Me.LblRG.TabIndex = 147
        Me.LblRG.Text = "R.G."
        '
        'LblEmail
        '
        Me.LblEmail.AutoSize = True
        Me.LblEmail.Location = New System.Drawing.Point(59, 117)
        Me.LblEmail.Name = "LblEmail"
        Me.LblEmail.Size = New System.Drawing.Size(35, 13)
        Me.LblEmail.TabIndex = 175
        Me.LblEmail.Text = "E-mail"
        '
        'CorrInscEstadual
        '
        Me.CorrInscEstadual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrInscEstadual.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrInscEstadual.Location = New System.Drawing.Point(97, 154)
        Me.CorrInscEstadual.MaxLength = 20
        Me.CorrInscEstadual.Name = "CorrInscEstadual"
        Me.CorrInscEstadual.Size = New System.Drawing.Size(137, 18)
        Me.CorrInscEstadual.TabIndex = 16
        Me.CorrInscEstadual.Tag = Nothing
        Me.CorrInscEstadual.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrInscEstadual.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        AddHandler Me.CorrInscEstadual.Validated, New System.EventHandler(AddressOf Me.CorrInscEstadual_Validated)
        '
        'CorrRG
        '
        Me.CorrRG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CorrRG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrRG.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrRG.Location = New System.Drawing.Point(463, 154)
        Me.CorrRG.MaxLength = 15
        Me.CorrRG.Name = "CorrRG"
        Me.CorrRG.Size = New System.Drawing.Size(97, 18)
        Me.CorrRG.TabIndex = 18
        Me.CorrRG.Tag = Nothing
        Me.CorrRG.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrRG.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'CorrPessoaContato
        '
        Me.CorrPessoaContato.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CorrPessoaContato.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrPessoaContato.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrPessoaContato.Location = New System.Drawing.Point(97, 95)
        Me.CorrPessoaContato.MaxLength = 60
        Me.CorrPessoaContato.Name = "CorrPessoaContato"
        Me.CorrPessoaContato.NullText = """"""
        Me.CorrPessoaContato.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.All
        Me.CorrPessoaContato.Size = New System.Drawing.Size(463, 18)
        Me.CorrPessoaContato.TabIndex = 13
        Me.CorrPessoaContato.Tag = Nothing
        Me.CorrPessoaContato.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrPessoaContato.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'CorrEmail
        '
        Me.CorrEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CorrEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrEmail.Location = New System.Drawing.Point(97, 115)
        Me.CorrEmail.MaxLength = 200
        Me.CorrEmail.Name = "CorrEmail"
        Me.CorrEmail.NullText = """"""
        Me.CorrEmail.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.All
        Me.CorrEmail.Size = New System.Drawing.Size(463, 18)
        Me.CorrEmail.TabIndex = 14
        Me.CorrEmail.Tag = Nothing
        Me.CorrEmail.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrEmail.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'CorrInscMunicipal
        '
        Me.CorrInscMunicipal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CorrInscMunicipal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrInscMunicipal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrInscMunicipal.Location = New System.Drawing.Point(322, 154)
        Me.CorrInscMunicipal.MaxLength = 10
        Me.CorrInscMunicipal.Name = "CorrInscMunicipal"
        Me.CorrInscMunicipal.Size = New System.Drawing.Size(104, 18)
        Me.CorrInscMunicipal.TabIndex = 17
        Me.CorrInscMunicipal.Tag = Nothing
        Me.CorrInscMunicipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrInscMunicipal.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrInscMunicipal.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LblInscMunicipal
        '
        Me.LblInscMunicipal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblInscMunicipal.AutoSize = True
        Me.LblInscMunicipal.Location = New System.Drawing.Point(241, 156)
        Me.LblInscMunicipal.Name = "LblInscMunicipal"
        Me.LblInscMunicipal.Size = New System.Drawing.Size(78, 13)
        Me.LblInscMunicipal.TabIndex = 145
        Me.LblInscMunicipal.Text = "Insc. Municipal"
        '
        'LblComplemento
        '
        Me.LblComplemento.AutoSize = True
        Me.LblComplemento.Location = New System.Drawing.Point(171, 37)
        Me.LblComplemento.Name = "LblComplemento"
        Me.LblComplemento.Size = New System.Drawing.Size(71, 13)
        Me.LblComplemento.TabIndex = 155
        Me.LblComplemento.Text = "Complemento"
        '
        'CorrBairro
        '
        Me.CorrBairro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CorrBairro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrBairro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrBairro.Location = New System.Drawing.Point(97, 55)
        Me.CorrBairro.MaxLength = 50
        Me.CorrBairro.Name = "CorrBairro"
        Me.CorrBairro.Size = New System.Drawing.Size(321, 18)
        Me.CorrBairro.TabIndex = 9
        Me.CorrBairro.Tag = Nothing
        Me.CorrBairro.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrBairro.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LblBairro
        '
        Me.LblBairro.AutoSize = True
        Me.LblBairro.ForeColor = System.Drawing.Color.Red
        Me.LblBairro.Location = New System.Drawing.Point(60, 56)
        Me.LblBairro.Name = "LblBairro"
        Me.LblBairro.Size = New System.Drawing.Size(34, 13)
        Me.LblBairro.TabIndex = 157
        Me.LblBairro.Text = "Bairro"
        '
        'CbCidade
        '
        Me.CbCidade.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbCidade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbCidade.AutoSize = False
        Me.CbCidade.Caption = ""
        Me.CbCidade.CaptionHeight = 14
        Me.CbCidade.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbCidade.ColumnCaptionHeight = 14
        Me.CbCidade.ColumnFooterHeight = 14
        Me.CbCidade.ContentHeight = 12
        Me.CbCidade.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbCidade.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbCidade.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCidade.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCidade.EditorHeight = 12
        Me.CbCidade.Images.Add(CType(resources.GetObject("CbCidade.Images"), System.Drawing.Image))
        Me.CbCidade.ItemHeight = 15
        Me.CbCidade.Location = New System.Drawing.Point(97, 75)
        Me.CbCidade.MatchEntryTimeout = CType(2000, Long)
        Me.CbCidade.MaxDropDownItems = CType(5, Short)
        Me.CbCidade.MaxLength = 32767
        Me.CbCidade.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbCidade.Name = "CbCidade"
        Me.CbCidade.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbCidade.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbCidade.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbCidade.Size = New System.Drawing.Size(321, 18)
        Me.CbCidade.TabIndex = 11
        Me.CbCidade.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Blue
        Me.CbCidade.PropBag = resources.GetString("CbCidade.PropBag")
        '
        'LblCidade
        '
        Me.LblCidade.AutoSize = True
        Me.LblCidade.ForeColor = System.Drawing.Color.Red
        Me.LblCidade.Location = New System.Drawing.Point(54, 75)
        Me.LblCidade.Name = "LblCidade"
        Me.LblCidade.Size = New System.Drawing.Size(40, 13)
        Me.LblCidade.TabIndex = 161
        Me.LblCidade.Text = "Cidade"
        '
        'CorrCaixaPostal
        '
        Me.CorrCaixaPostal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CorrCaixaPostal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrCaixaPostal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrCaixaPostal.Location = New System.Drawing.Point(489, 55)
        Me.CorrCaixaPostal.MaxLength = 10
        Me.CorrCaixaPostal.Name = "CorrCaixaPostal"
        Me.CorrCaixaPostal.Size = New System.Drawing.Size(71, 18)
        Me.CorrCaixaPostal.TabIndex = 10
        Me.CorrCaixaPostal.Tag = Nothing
        Me.CorrCaixaPostal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrCaixaPostal.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrCaixaPostal.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LblCaixaPostal
        '
        Me.LblCaixaPostal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCaixaPostal.AutoSize = True
        Me.LblCaixaPostal.Location = New System.Drawing.Point(436, 57)
        Me.LblCaixaPostal.Name = "LblCaixaPostal"
        Me.LblCaixaPostal.Size = New System.Drawing.Size(50, 13)
        Me.LblCaixaPostal.TabIndex = 165
        Me.LblCaixaPostal.Text = "Cx.postal"
        '
        'CorrCep
        '
        Me.CorrCep.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CorrCep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrCep.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrCep.Location = New System.Drawing.Point(489, 75)
        Me.CorrCep.MaxLength = 9
        Me.CorrCep.Name = "CorrCep"
        Me.CorrCep.Size = New System.Drawing.Size(71, 18)
        Me.CorrCep.TabIndex = 12
        Me.CorrCep.Tag = Nothing
        Me.CorrCep.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrCep.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrCep.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LblCep
        '
        Me.LblCep.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCep.AutoSize = True
        Me.LblCep.ForeColor = System.Drawing.Color.Red
        Me.LblCep.Location = New System.Drawing.Point(460, 77)
        Me.LblCep.Name = "LblCep"
        Me.LblCep.Size = New System.Drawing.Size(26, 13)
        Me.LblCep.TabIndex = 159
        Me.LblCep.Text = "Cep"
        '
        'GuiaInformacoesBancarias
        '
        Me.GuiaInformacoesBancarias.BackColor = System.Drawing.Color.White
        Me.GuiaInformacoesBancarias.Controls.Add(Me.painelOutrasInformacoes)
        Me.GuiaInformacoesBancarias.Location = New System.Drawing.Point(1, 24)
        Me.GuiaInformacoesBancarias.Name = "GuiaInformacoesBancarias"
        Me.GuiaInformacoesBancarias.Size = New System.Drawing.Size(843, 295)
        Me.GuiaInformacoesBancarias.TabIndex = 13
        Me.GuiaInformacoesBancarias.Text = "Outras informações"
        '
        'painelOutrasInformacoes
        '
        Me.painelOutrasInformacoes.Controls.Add(Me.grupoPrimeiraConta)
        Me.painelOutrasInformacoes.Controls.Add(Me.LblObs)
        Me.painelOutrasInformacoes.Controls.Add(Me.GrupoContaBancariaAlternativa)
        Me.painelOutrasInformacoes.Controls.Add(Me.CorrOBS)
        Me.painelOutrasInformacoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelOutrasInformacoes.Location = New System.Drawing.Point(0, 0)
        Me.painelOutrasInformacoes.Name = "painelOutrasInformacoes"
        Me.painelOutrasInformacoes.Size = New System.Drawing.Size(843, 295)
        Me.painelOutrasInformacoes.TabIndex = 188
        '
        'grupoPrimeiraConta
        '
        Me.grupoPrimeiraConta.Controls.Add(Me.CorrAgencia)
        Me.grupoPrimeiraConta.Controls.Add(Me.CbBanco)
        Me.grupoPrimeiraConta.Controls.Add(Me.CorrConta)
        Me.grupoPrimeiraConta.Controls.Add(Me.LbltitularConta)
        Me.grupoPrimeiraConta.Controls.Add(Me.CorrTitular)
        Me.grupoPrimeiraConta.Controls.Add(Me.LblBanco)
        Me.grupoPrimeiraConta.Controls.Add(Me.CorrDigitoAgencia)
        Me.grupoPrimeiraConta.Controls.Add(Me.LblContaDigito)
        Me.grupoPrimeiraConta.Controls.Add(Me.CorrDigitoConta)
        Me.grupoPrimeiraConta.Controls.Add(Me.LblAgencia)
        Me.grupoPrimeiraConta.Location = New System.Drawing.Point(4, 3)
        Me.grupoPrimeiraConta.Name = "grupoPrimeiraConta"
        Me.grupoPrimeiraConta.Size = New System.Drawing.Size(411, 83)
        Me.grupoPrimeiraConta.TabIndex = 192
        Me.grupoPrimeiraConta.TabStop = False
        Me.grupoPrimeiraConta.Text = "Conta bancária principal"
        '
        'CorrAgencia
        '
        Me.CorrAgencia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrAgencia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrAgencia.Location = New System.Drawing.Point(91, 37)
        Me.CorrAgencia.MaxLength = 6
        Me.CorrAgencia.Name = "CorrAgencia"
        Me.CorrAgencia.Size = New System.Drawing.Size(71, 18)
        Me.CorrAgencia.TabIndex = 29
        Me.CorrAgencia.Tag = Nothing
        Me.CorrAgencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrAgencia.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrAgencia.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'CbBanco
        '
        Me.CbBanco.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbBanco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbBanco.AutoSize = False
        Me.CbBanco.Caption = ""
        Me.CbBanco.CaptionHeight = 14
        Me.CbBanco.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbBanco.ColumnCaptionHeight = 14
        Me.CbBanco.ColumnFooterHeight = 14
        Me.CbBanco.ContentHeight = 12
        Me.CbBanco.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbBanco.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbBanco.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbBanco.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbBanco.EditorHeight = 12
        Me.CbBanco.Images.Add(CType(resources.GetObject("CbBanco.Images"), System.Drawing.Image))
        Me.CbBanco.ItemHeight = 15
        Me.CbBanco.Location = New System.Drawing.Point(91, 17)
        Me.CbBanco.MatchEntryTimeout = CType(2000, Long)
        Me.CbBanco.MaxDropDownItems = CType(5, Short)
        Me.CbBanco.MaxLength = 32767
        Me.CbBanco.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbBanco.Name = "CbBanco"
        Me.CbBanco.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbBanco.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbBanco.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbBanco.Size = New System.Drawing.Size(314, 18)
        Me.CbBanco.TabIndex = 28
        Me.CbBanco.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Blue
        Me.CbBanco.PropBag = resources.GetString("CbBanco.PropBag")
        '
        'CorrConta
        '
        Me.CorrConta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrConta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrConta.Location = New System.Drawing.Point(304, 37)
        Me.CorrConta.MaxLength = 12
        Me.CorrConta.Name = "CorrConta"
        Me.CorrConta.Size = New System.Drawing.Size(71, 18)
        Me.CorrConta.TabIndex = 31
        Me.CorrConta.Tag = Nothing
        Me.CorrConta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrConta.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrConta.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LbltitularConta
        '
        Me.LbltitularConta.AutoSize = True
        Me.LbltitularConta.Location = New System.Drawing.Point(7, 58)
        Me.LbltitularConta.Name = "LbltitularConta"
        Me.LbltitularConta.Size = New System.Drawing.Size(81, 13)
        Me.LbltitularConta.TabIndex = 187
        Me.LbltitularConta.Text = "Titular da conta"
        '
        'CorrTitular
        '
        Me.CorrTitular.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CorrTitular.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrTitular.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrTitular.Location = New System.Drawing.Point(91, 56)
        Me.CorrTitular.MaxLength = 60
        Me.CorrTitular.Name = "CorrTitular"
        Me.CorrTitular.NullText = """"""
        Me.CorrTitular.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.All
        Me.CorrTitular.Size = New System.Drawing.Size(314, 18)
        Me.CorrTitular.TabIndex = 33
        Me.CorrTitular.Tag = Nothing
        Me.CorrTitular.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrTitular.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LblBanco
        '
        Me.LblBanco.AutoSize = True
        Me.LblBanco.Location = New System.Drawing.Point(50, 19)
        Me.LblBanco.Name = "LblBanco"
        Me.LblBanco.Size = New System.Drawing.Size(38, 13)
        Me.LblBanco.TabIndex = 179
        Me.LblBanco.Text = "Banco"
        '
        'CorrDigitoAgencia
        '
        Me.CorrDigitoAgencia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrDigitoAgencia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrDigitoAgencia.Location = New System.Drawing.Point(164, 37)
        Me.CorrDigitoAgencia.MaxLength = 20
        Me.CorrDigitoAgencia.Name = "CorrDigitoAgencia"
        Me.CorrDigitoAgencia.Size = New System.Drawing.Size(28, 18)
        Me.CorrDigitoAgencia.TabIndex = 30
        Me.CorrDigitoAgencia.Tag = Nothing
        Me.CorrDigitoAgencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrDigitoAgencia.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrDigitoAgencia.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LblContaDigito
        '
        Me.LblContaDigito.AutoSize = True
        Me.LblContaDigito.Location = New System.Drawing.Point(231, 40)
        Me.LblContaDigito.Name = "LblContaDigito"
        Me.LblContaDigito.Size = New System.Drawing.Size(69, 13)
        Me.LblContaDigito.TabIndex = 184
        Me.LblContaDigito.Text = "Conta/Dígito"
        '
        'CorrDigitoConta
        '
        Me.CorrDigitoConta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrDigitoConta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrDigitoConta.Location = New System.Drawing.Point(377, 37)
        Me.CorrDigitoConta.MaxLength = 20
        Me.CorrDigitoConta.Name = "CorrDigitoConta"
        Me.CorrDigitoConta.Size = New System.Drawing.Size(28, 18)
        Me.CorrDigitoConta.TabIndex = 32
        Me.CorrDigitoConta.Tag = Nothing
        Me.CorrDigitoConta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrDigitoConta.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrDigitoConta.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LblAgencia
        '
        Me.LblAgencia.AutoSize = True
        Me.LblAgencia.Location = New System.Drawing.Point(13, 39)
        Me.LblAgencia.Name = "LblAgencia"
        Me.LblAgencia.Size = New System.Drawing.Size(80, 13)
        Me.LblAgencia.TabIndex = 181
        Me.LblAgencia.Text = "Agência/Dígito"
        '
        'GrupoContaBancariaAlternativa
        '
        Me.GrupoContaBancariaAlternativa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrupoContaBancariaAlternativa.Controls.Add(Me.CorrAgenciaAlternativa)
        Me.GrupoContaBancariaAlternativa.Controls.Add(Me.CbBancoAlternativo)
        Me.GrupoContaBancariaAlternativa.Controls.Add(Me.CorrContaAlternativa)
        Me.GrupoContaBancariaAlternativa.Controls.Add(Me.label17)
        Me.GrupoContaBancariaAlternativa.Controls.Add(Me.CorrTitularContaAlternativa)
        Me.GrupoContaBancariaAlternativa.Controls.Add(Me.label18)
        Me.GrupoContaBancariaAlternativa.Controls.Add(Me.CorrDigitoAgenciaAlternativa)
        Me.GrupoContaBancariaAlternativa.Controls.Add(Me.label19)
        Me.GrupoContaBancariaAlternativa.Controls.Add(Me.CorrDigitoContaAlternativa)
        Me.GrupoContaBancariaAlternativa.Controls.Add(Me.label20)
        Me.GrupoContaBancariaAlternativa.Location = New System.Drawing.Point(418, 3)
        Me.GrupoContaBancariaAlternativa.Name = "GrupoContaBancariaAlternativa"
        Me.GrupoContaBancariaAlternativa.Size = New System.Drawing.Size(421, 83)
        Me.GrupoContaBancariaAlternativa.TabIndex = 34
        Me.GrupoContaBancariaAlternativa.TabStop = False
        Me.GrupoContaBancariaAlternativa.Text = "Conta bancária alternativa"
        '
        'CorrAgenciaAlternativa
        '
        Me.CorrAgenciaAlternativa.AcceptsEscape = False
        Me.CorrAgenciaAlternativa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrAgenciaAlternativa.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrAgenciaAlternativa.Location = New System.Drawing.Point(101, 37)
        Me.CorrAgenciaAlternativa.MaxLength = 6
        Me.CorrAgenciaAlternativa.Name = "CorrAgenciaAlternativa"
        Me.CorrAgenciaAlternativa.Size = New System.Drawing.Size(71, 18)
        Me.CorrAgenciaAlternativa.TabIndex = 35
        Me.CorrAgenciaAlternativa.Tag = Nothing
        Me.CorrAgenciaAlternativa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrAgenciaAlternativa.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.CorrAgenciaAlternativa.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'CbBancoAlternativo
        '
        Me.CbBancoAlternativo.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbBancoAlternativo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbBancoAlternativo.AutoSize = False
        Me.CbBancoAlternativo.Caption = ""
        Me.CbBancoAlternativo.CaptionHeight = 14
        Me.CbBancoAlternativo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbBancoAlternativo.ColumnCaptionHeight = 14
        Me.CbBancoAlternativo.ColumnFooterHeight = 14
        Me.CbBancoAlternativo.ContentHeight = 12
        Me.CbBancoAlternativo.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbBancoAlternativo.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbBancoAlternativo.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbBancoAlternativo.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbBancoAlternativo.EditorHeight = 12
        Me.CbBancoAlternativo.Images.Add(CType(resources.GetObject("CbBancoAlternativo.Images"), System.Drawing.Image))
        Me.CbBancoAlternativo.ItemHeight = 15
        Me.CbBancoAlternativo.Location = New System.Drawing.Point(101, 17)
        Me.CbBancoAlternativo.MatchEntryTimeout = CType(2000, Long)
        Me.CbBancoAlternativo.MaxDropDownItems = CType(5, Short)
        Me.CbBancoAlternativo.MaxLength = 32767
        Me.CbBancoAlternativo.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbBancoAlternativo.Name = "CbBancoAlternativo"
        Me.CbBancoAlternativo.RowDivider.Color = System.Drawing.Color.DarkGray
    End Sub

End Class
