<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormVendas
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    Private Sub InitializeComponent()
        Dim LblEmissao As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormVendas))
        Me.c1PainelAplicacao = New C1.Win.C1InputPanel.C1InputPanel()
        Me.btCancelar = New System.Windows.Forms.Button()
        Me.btGravar = New System.Windows.Forms.Button()
        Me.painelCabecalho = New System.Windows.Forms.Panel()
        Me.gpFatura = New System.Windows.Forms.GroupBox()
        Me.tbValor = New C1.Win.C1Input.C1TextBox()
        Me.pdVencto = New C1.Win.C1Input.C1TextBox()
        Me.tbNumerovenda = New C1.Win.C1Input.C1TextBox()
        Me.pdEmissao = New System.Windows.Forms.DateTimePicker()
        Me.label4 = New System.Windows.Forms.Label()
        Me.tbAutorizacao = New C1.Win.C1Input.C1TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.tbCredenciada = New C1.Win.C1Input.C1TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.tbVendedor = New C1.Win.C1Input.C1TextBox()
        Me.label12 = New System.Windows.Forms.Label()
        Me.label11 = New System.Windows.Forms.Label()
        Me.pdParcelas = New C1.Win.C1Input.C1TextBox()
        Me.LblRepresentante = New System.Windows.Forms.Label()
        Me.gpCliente = New System.Windows.Forms.GroupBox()
        Me.btBuscaCliente = New System.Windows.Forms.Button()
        Me.tbBloqueado = New C1.Win.C1Input.C1TextBox()
        Me.tbDependente = New C1.Win.C1Input.C1TextBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.tbCartao = New C1.Win.C1Input.C1TextBox()
        Me.tbConveniada = New C1.Win.C1Input.C1TextBox()
        Me.tbNome = New C1.Win.C1Input.C1TextBox()
        Me.LblInscEstadual = New System.Windows.Forms.Label()
        Me.btConsultarCliente = New System.Windows.Forms.Button()
        Me.LblEndereco = New System.Windows.Forms.Label()
        Me.LblNome = New System.Windows.Forms.Label()
        Me.LblCPFCnpj = New System.Windows.Forms.Label()
        Me.tbCpfcnpj = New C1.Win.C1Input.C1TextBox()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbMensagem = New System.Windows.Forms.RichTextBox()
        Me.tbObservacao = New System.Windows.Forms.RichTextBox()
        Me.label9 = New System.Windows.Forms.Label()
        Me.label14 = New System.Windows.Forms.Label()
        Me.tbLimitedispo = New C1.Win.C1Input.C1TextBox()
        Me.label7 = New System.Windows.Forms.Label()
        LblEmissao = New System.Windows.Forms.Label()
        CType(Me.c1PainelAplicacao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelCabecalho.SuspendLayout()
        Me.gpFatura.SuspendLayout()
        CType(Me.tbValor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdVencto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbNumerovenda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbAutorizacao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCredenciada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbVendedor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdParcelas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpCliente.SuspendLayout()
        CType(Me.tbBloqueado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbDependente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCartao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbConveniada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbNome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCpfcnpj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBox1.SuspendLayout()
        CType(Me.tbLimitedispo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblEmissao
        '
        LblEmissao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LblEmissao.AutoSize = True
        LblEmissao.Location = New System.Drawing.Point(364, 16)
        LblEmissao.Name = "LblEmissao"
        LblEmissao.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        LblEmissao.Size = New System.Drawing.Size(46, 13)
        LblEmissao.TabIndex = 208
        LblEmissao.Text = "Emissão"
        LblEmissao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c1PainelAplicacao
        '
        Me.c1PainelAplicacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c1PainelAplicacao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelAplicacao.Location = New System.Drawing.Point(-4, 465)
        Me.c1PainelAplicacao.Name = "c1PainelAplicacao"
        Me.c1PainelAplicacao.Size = New System.Drawing.Size(525, 48)
        Me.c1PainelAplicacao.TabIndex = 250
        Me.c1PainelAplicacao.VisualStyle = C1.Win.C1InputPanel.VisualStyle.System
        '
        'btCancelar
        '
        Me.btCancelar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btCancelar.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCancelar.Image = Global.Belvebex.My.Resources.Resources.gem_remove
        Me.btCancelar.Location = New System.Drawing.Point(409, 476)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btCancelar.Size = New System.Drawing.Size(104, 28)
        Me.btCancelar.TabIndex = 207
        Me.btCancelar.Text = "Cancelar"
        Me.btCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btCancelar.UseVisualStyleBackColor = True
        AddHandler Me.btCancelar.Click, AddressOf Me.btCancelar_Click
        '
        'btGravar
        '
        Me.btGravar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btGravar.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btGravar.Image = Global.Belvebex.My.Resources.Resources.gem_okay
        Me.btGravar.Location = New System.Drawing.Point(7, 476)
        Me.btGravar.Name = "btGravar"
        Me.btGravar.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btGravar.Size = New System.Drawing.Size(104, 28)
        Me.btGravar.TabIndex = 206
        Me.btGravar.Text = "Gravar"
        Me.btGravar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btGravar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btGravar.UseVisualStyleBackColor = True
        AddHandler Me.btGravar.Click, AddressOf Me.btGravar_Click
        AddHandler Me.btGravar.KeyPress, AddressOf Me.btGravar_KeyPress
        '
        'painelCabecalho
        '
        Me.painelCabecalho.Controls.Add(Me.gpFatura)
        Me.painelCabecalho.Controls.Add(Me.gpCliente)
        Me.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelCabecalho.Location = New System.Drawing.Point(0, 0)
        Me.painelCabecalho.Name = "painelCabecalho"
        Me.painelCabecalho.Size = New System.Drawing.Size(521, 301)
        Me.painelCabecalho.TabIndex = 284
        '
        'gpFatura
        '
        Me.gpFatura.Controls.Add(Me.tbValor)
        Me.gpFatura.Controls.Add(Me.pdVencto)
        Me.gpFatura.Controls.Add(Me.tbNumerovenda)
        Me.gpFatura.Controls.Add(LblEmissao)
        Me.gpFatura.Controls.Add(Me.pdEmissao)
        Me.gpFatura.Controls.Add(Me.label4)
        Me.gpFatura.Controls.Add(Me.tbAutorizacao)
        Me.gpFatura.Controls.Add(Me.label3)
        Me.gpFatura.Controls.Add(Me.label2)
        Me.gpFatura.Controls.Add(Me.tbCredenciada)
        Me.gpFatura.Controls.Add(Me.label1)
        Me.gpFatura.Controls.Add(Me.tbVendedor)
        Me.gpFatura.Controls.Add(Me.label12)
        Me.gpFatura.Controls.Add(Me.label11)
        Me.gpFatura.Controls.Add(Me.pdParcelas)
        Me.gpFatura.Controls.Add(Me.LblRepresentante)
        Me.gpFatura.Location = New System.Drawing.Point(7, 140)
        Me.gpFatura.Name = "gpFatura"
        Me.gpFatura.Size = New System.Drawing.Size(506, 155)
        Me.gpFatura.TabIndex = 214
        Me.gpFatura.TabStop = False
        Me.gpFatura.Text = "Venda"
        '
        'tbValor
        '
        Me.tbValor.AcceptsReturn = True
        Me.tbValor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbValor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbValor.Location = New System.Drawing.Point(25, 33)
        Me.tbValor.MaxLength = 15
        Me.tbValor.Name = "tbValor"
        Me.tbValor.Size = New System.Drawing.Size(113, 18)
        Me.tbValor.TabIndex = 203
        Me.tbValor.Tag = Nothing
        Me.tbValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbValor.Value = ""
        Me.tbValor.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.tbValor.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.tbValor.KeyPress, AddressOf Me.tbValor_KeyPress
        '
        'pdVencto
        '
        Me.pdVencto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdVencto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdVencto.Location = New System.Drawing.Point(261, 33)
        Me.pdVencto.MaxLength = 15
        Me.pdVencto.Name = "pdVencto"
        Me.pdVencto.Size = New System.Drawing.Size(97, 18)
        Me.pdVencto.TabIndex = 205
        Me.pdVencto.Tag = Nothing
        Me.pdVencto.Value = "1"
        Me.pdVencto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdVencto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.pdVencto.KeyPress, AddressOf Me.pdVencto_KeyPress
        '
        'tbNumerovenda
        '
        Me.tbNumerovenda.AcceptsReturn = True
        Me.tbNumerovenda.AcceptsTab = True
        Me.tbNumerovenda.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbNumerovenda.Location = New System.Drawing.Point(303, 70)
        Me.tbNumerovenda.Name = "tbNumerovenda"
        Me.tbNumerovenda.Size = New System.Drawing.Size(160, 20)
        Me.tbNumerovenda.TabIndex = 283
        Me.tbNumerovenda.Tag = Nothing
        '
        'pdEmissao
        '
        Me.pdEmissao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pdEmissao.CalendarMonthBackground = System.Drawing.SystemColors.ScrollBar
        Me.pdEmissao.Enabled = False
        Me.pdEmissao.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.pdEmissao.Location = New System.Drawing.Point(364, 33)
        Me.pdEmissao.Name = "pdEmissao"
        Me.pdEmissao.Size = New System.Drawing.Size(99, 20)
        Me.pdEmissao.TabIndex = 264
        AddHandler Me.pdEmissao.KeyPress, AddressOf Me.pdEmissao_KeyPress
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.ForeColor = System.Drawing.Color.Black
        Me.label4.Location = New System.Drawing.Point(300, 54)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(93, 13)
        Me.label4.TabIndex = 284
        Me.label4.Text = "Número da Venda"
        '
        'tbAutorizacao
        '
        Me.tbAutorizacao.AcceptsReturn = True
        Me.tbAutorizacao.AcceptsTab = True
        Me.tbAutorizacao.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbAutorizacao.Location = New System.Drawing.Point(25, 70)
        Me.tbAutorizacao.Name = "tbAutorizacao"
        Me.tbAutorizacao.Size = New System.Drawing.Size(272, 20)
        Me.tbAutorizacao.TabIndex = 281
        Me.tbAutorizacao.Tag = Nothing
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.ForeColor = System.Drawing.Color.Black
        Me.label3.Location = New System.Drawing.Point(22, 54)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(63, 13)
        Me.label3.TabIndex = 282
        Me.label3.Text = "Autorização"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.ForeColor = System.Drawing.Color.Red
        Me.label2.Location = New System.Drawing.Point(22, 17)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(31, 13)
        Me.label2.TabIndex = 280
        Me.label2.Text = "Valor"
        '
        'tbCredenciada
        '
        Me.tbCredenciada.AcceptsReturn = True
        Me.tbCredenciada.AcceptsTab = True
        Me.tbCredenciada.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbCredenciada.Location = New System.Drawing.Point(76, 123)
        Me.tbCredenciada.Name = "tbCredenciada"
        Me.tbCredenciada.Size = New System.Drawing.Size(387, 20)
        Me.tbCredenciada.TabIndex = 277
        Me.tbCredenciada.Tag = Nothing
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.ForeColor = System.Drawing.Color.Black
        Me.label1.Location = New System.Drawing.Point(3, 126)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(67, 13)
        Me.label1.TabIndex = 278
        Me.label1.Text = "Credenciada"
        '
        'tbVendedor
        '
        Me.tbVendedor.AcceptsReturn = True
        Me.tbVendedor.AcceptsTab = True
        Me.tbVendedor.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbVendedor.Location = New System.Drawing.Point(76, 101)
        Me.tbVendedor.Name = "tbVendedor"
        Me.tbVendedor.Size = New System.Drawing.Size(387, 20)
        Me.tbVendedor.TabIndex = 219
        Me.tbVendedor.Tag = Nothing
        '
        'label12
        '
        Me.label12.AutoSize = True
        Me.label12.Location = New System.Drawing.Point(258, 17)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(81, 13)
        Me.label12.TabIndex = 276
        Me.label12.Text = "Vencto 1ª parc."
        '
        'label11
        '
        Me.label11.AutoSize = True
        Me.label11.ForeColor = System.Drawing.Color.Red
        Me.label11.Location = New System.Drawing.Point(141, 17)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(48, 13)
        Me.label11.TabIndex = 275
        Me.label11.Text = "Parcelas"
        '
        'pdParcelas
        '
        Me.pdParcelas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pdParcelas.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pdParcelas.Location = New System.Drawing.Point(144, 33)
        Me.pdParcelas.MaxLength = 15
        Me.pdParcelas.Name = "pdParcelas"
        Me.pdParcelas.Size = New System.Drawing.Size(51, 18)
        Me.pdParcelas.TabIndex = 204
        Me.pdParcelas.Tag = Nothing
        Me.pdParcelas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.pdParcelas.Value = "1"
        Me.pdParcelas.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.pdParcelas.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.pdParcelas.KeyPress, AddressOf Me.pdParcelas_KeyPress
        '
        'LblRepresentante
        '
        Me.LblRepresentante.AutoSize = True
        Me.LblRepresentante.ForeColor = System.Drawing.Color.Black
        Me.LblRepresentante.Location = New System.Drawing.Point(17, 103)
        Me.LblRepresentante.Name = "LblRepresentante"
        Me.LblRepresentante.Size = New System.Drawing.Size(53, 13)
        Me.LblRepresentante.TabIndex = 266
        Me.LblRepresentante.Text = "Vendedor"
        '
        'gpCliente
        '
        Me.gpCliente.Controls.Add(Me.tbLimitedispo)
        Me.gpCliente.Controls.Add(Me.label7)
        Me.gpCliente.Controls.Add(Me.btBuscaCliente)
        Me.gpCliente.Controls.Add(Me.tbBloqueado)
        Me.gpCliente.Controls.Add(Me.tbDependente)
        Me.gpCliente.Controls.Add(Me.label5)
        Me.gpCliente.Controls.Add(Me.label6)
        Me.gpCliente.Controls.Add(Me.tbCartao)
        Me.gpCliente.Controls.Add(Me.tbConveniada)
        Me.gpCliente.Controls.Add(Me.tbNome)
        Me.gpCliente.Controls.Add(Me.LblInscEstadual)
        Me.gpCliente.Controls.Add(Me.btConsultarCliente)
        Me.gpCliente.Controls.Add(Me.LblEndereco)
        Me.gpCliente.Controls.Add(Me.LblNome)
        Me.gpCliente.Controls.Add(Me.LblCPFCnpj)
        Me.gpCliente.Controls.Add(Me.tbCpfcnpj)
        Me.gpCliente.Location = New System.Drawing.Point(7, 7)
        Me.gpCliente.Name = "gpCliente"
        Me.gpCliente.Size = New System.Drawing.Size(506, 127)
        Me.gpCliente.TabIndex = 210
        Me.gpCliente.TabStop = False
        Me.gpCliente.Text = "Informações do cliente"
        '
        'btBuscaCliente
        '
        Me.btBuscaCliente.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btBuscaCliente.Image = Global.Belvebex.My.Resources.Resources.ico_chat_over
        Me.btBuscaCliente.Location = New System.Drawing.Point(221, 14)
        Me.btBuscaCliente.Name = "btBuscaCliente"
        Me.btBuscaCliente.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btBuscaCliente.Size = New System.Drawing.Size(31, 21)
        Me.btBuscaCliente.TabIndex = 2
        Me.btBuscaCliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btBuscaCliente.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btBuscaCliente.UseVisualStyleBackColor = True
        AddHandler Me.btBuscaCliente.Click, AddressOf Me.btBuscaCliente_Click
        AddHandler Me.btBuscaCliente.KeyPress, AddressOf Me.btBuscaCliente_KeyPress
        '
        'tbBloqueado
        '
        Me.tbBloqueado.AcceptsReturn = True
        Me.tbBloqueado.AcceptsTab = True
        Me.tbBloqueado.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbBloqueado.Location = New System.Drawing.Point(402, 78)
        Me.tbBloqueado.Name = "tbBloqueado"
        Me.tbBloqueado.Size = New System.Drawing.Size(61, 20)
        Me.tbBloqueado.TabIndex = 333
        Me.tbBloqueado.Tag = Nothing
        Me.tbBloqueado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbDependente
        '
        Me.tbDependente.AcceptsReturn = True
        Me.tbDependente.AcceptsTab = True
        Me.tbDependente.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbDependente.Location = New System.Drawing.Point(76, 57)
        Me.tbDependente.Name = "tbDependente"
        Me.tbDependente.Size = New System.Drawing.Size(387, 20)
        Me.tbDependente.TabIndex = 331
        Me.tbDependente.Tag = Nothing
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.ForeColor = System.Drawing.Color.Black
        Me.label5.Location = New System.Drawing.Point(332, 81)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(58, 13)
        Me.label5.TabIndex = 223
        Me.label5.Text = "Bloqueado"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.ForeColor = System.Drawing.Color.Black
        Me.label6.Location = New System.Drawing.Point(4, 60)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(66, 13)
        Me.label6.TabIndex = 221
        Me.label6.Text = "Dependente"
        '
        'tbCartao
        '
        Me.tbCartao.AcceptsReturn = True
        Me.tbCartao.AcceptsTab = True
        Me.tbCartao.Location = New System.Drawing.Point(76, 15)
        Me.tbCartao.Name = "tbCartao"
        Me.tbCartao.Size = New System.Drawing.Size(139, 20)
        Me.tbCartao.TabIndex = 1
        Me.tbCartao.Tag = Nothing
        AddHandler Me.tbCartao.KeyPress, AddressOf Me.tbCartao_KeyPress
        AddHandler Me.tbCartao.Leave, AddressOf Me.btBuscaCliente_Click
        '
        'tbConveniada
        '
        Me.tbConveniada.AcceptsReturn = True
        Me.tbConveniada.AcceptsTab = True
        Me.tbConveniada.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbConveniada.Location = New System.Drawing.Point(76, 78)
        Me.tbConveniada.Name = "tbConveniada"
        Me.tbConveniada.Size = New System.Drawing.Size(250, 20)
        Me.tbConveniada.TabIndex = 332
        Me.tbConveniada.Tag = Nothing
        '
        'tbNome
        '
        Me.tbNome.AcceptsReturn = True
        Me.tbNome.AcceptsTab = True
        Me.tbNome.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbNome.Location = New System.Drawing.Point(76, 36)
        Me.tbNome.Name = "tbNome"
        Me.tbNome.Size = New System.Drawing.Size(387, 20)
        Me.tbNome.TabIndex = 330
        Me.tbNome.Tag = Nothing
        '
        'LblInscEstadual
        '
        Me.LblInscEstadual.AutoSize = True
        Me.LblInscEstadual.ForeColor = System.Drawing.Color.Red
        Me.LblInscEstadual.Location = New System.Drawing.Point(34, 19)
        Me.LblInscEstadual.Name = "LblInscEstadual"
        Me.LblInscEstadual.Size = New System.Drawing.Size(38, 13)
        Me.LblInscEstadual.TabIndex = 214
        Me.LblInscEstadual.Text = "Cartão"
        '
        'btConsultarCliente
        '
        Me.btConsultarCliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btConsultarCliente.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btConsultarCliente.Image = Global.Belvebex.My.Resources.Resources.zoom
        Me.btConsultarCliente.Location = New System.Drawing.Point(469, 14)
        Me.btConsultarCliente.Name = "btConsultarCliente"
        Me.btConsultarCliente.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btConsultarCliente.Size = New System.Drawing.Size(31, 21)
        Me.btConsultarCliente.TabIndex = 202
        Me.btConsultarCliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btConsultarCliente.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btConsultarCliente.UseVisualStyleBackColor = True
        AddHandler Me.btConsultarCliente.Click, AddressOf Me.btConsultarCliente_Click
        '
        'LblEndereco
        '
        Me.LblEndereco.AutoSize = True
        Me.LblEndereco.ForeColor = System.Drawing.Color.Black
        Me.LblEndereco.Location = New System.Drawing.Point(6, 81)
        Me.LblEndereco.Name = "LblEndereco"
        Me.LblEndereco.Size = New System.Drawing.Size(64, 13)
        Me.LblEndereco.TabIndex = 213
        Me.LblEndereco.Text = "Conveniada"
        '
        'LblNome
        '
        Me.LblNome.AutoSize = True
        Me.LblNome.ForeColor = System.Drawing.Color.Black
        Me.LblNome.Location = New System.Drawing.Point(16, 39)
        Me.LblNome.Name = "LblNome"
        Me.LblNome.Size = New System.Drawing.Size(56, 13)
        Me.LblNome.TabIndex = 207
        Me.LblNome.Text = "Associado"
        '
        'LblCPFCnpj
        '
        Me.LblCPFCnpj.AutoSize = True
        Me.LblCPFCnpj.ForeColor = System.Drawing.Color.Red
        Me.LblCPFCnpj.Location = New System.Drawing.Point(258, 19)
        Me.LblCPFCnpj.Name = "LblCPFCnpj"
        Me.LblCPFCnpj.Size = New System.Drawing.Size(59, 13)
        Me.LblCPFCnpj.TabIndex = 205
        Me.LblCPFCnpj.Text = "CPF/CNPJ"
        '
        'tbCpfcnpj
        '
        Me.tbCpfcnpj.AcceptsReturn = True
        Me.tbCpfcnpj.AcceptsTab = True
        Me.tbCpfcnpj.Location = New System.Drawing.Point(323, 14)
        Me.tbCpfcnpj.Name = "tbCpfcnpj"
        Me.tbCpfcnpj.Size = New System.Drawing.Size(140, 20)
        Me.tbCpfcnpj.TabIndex = 201
        Me.tbCpfcnpj.Tag = Nothing
        AddHandler Me.tbCpfcnpj.KeyPress, AddressOf Me.tbCpfcnpj_KeyPress
        AddHandler Me.tbCpfcnpj.Leave, AddressOf Me.btBuscaCliente_Click
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.tbMensagem)
        Me.groupBox1.Controls.Add(Me.tbObservacao)
        Me.groupBox1.Controls.Add(Me.label9)
        Me.groupBox1.Controls.Add(Me.label14)
        Me.groupBox1.Location = New System.Drawing.Point(7, 307)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(506, 154)
        Me.groupBox1.TabIndex = 285
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Informações"
        '
        'tbMensagem
        '
        Me.tbMensagem.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbMensagem.Location = New System.Drawing.Point(76, 89)
        Me.tbMensagem.Name = "tbMensagem"
        Me.tbMensagem.Size = New System.Drawing.Size(387, 52)
        Me.tbMensagem.TabIndex = 280
        Me.tbMensagem.Text = ""
        '
        'tbObservacao
        '
        Me.tbObservacao.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbObservacao.Location = New System.Drawing.Point(76, 29)
        Me.tbObservacao.Name = "tbObservacao"
        Me.tbObservacao.Size = New System.Drawing.Size(387, 52)
        Me.tbObservacao.TabIndex = 279
        Me.tbObservacao.Text = ""
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.ForeColor = System.Drawing.Color.Black
        Me.label9.Location = New System.Drawing.Point(3, 89)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(59, 13)
        Me.label9.TabIndex = 278
        Me.label9.Text = "Mensagem"
        '
        'label14
        '
        Me.label14.AutoSize = True
        Me.label14.ForeColor = System.Drawing.Color.Black
        Me.label14.Location = New System.Drawing.Point(6, 32)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(65, 13)
        Me.label14.TabIndex = 266
        Me.label14.Text = "Observação"
        '
        'tbLimitedispo
        '
        Me.tbLimitedispo.AcceptsReturn = True
        Me.tbLimitedispo.AcceptsTab = True
        Me.tbLimitedispo.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbLimitedispo.Location = New System.Drawing.Point(401, 101)
        Me.tbLimitedispo.Name = "tbLimitedispo"
        Me.tbLimitedispo.Size = New System.Drawing.Size(62, 20)
        Me.tbLimitedispo.TabIndex = 335
        Me.tbLimitedispo.Tag = Nothing
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.ForeColor = System.Drawing.Color.Black
        Me.label7.Location = New System.Drawing.Point(306, 104)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(84, 13)
        Me.label7.TabIndex = 334
        Me.label7.Text = "Limite disponivel"
        '
        'FormVendas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(521, 513)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.painelCabecalho)
        Me.Controls.Add(Me.btCancelar)
        Me.Controls.Add(Me.btGravar)
        Me.Controls.Add(Me.c1PainelAplicacao)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormVendas"
        Me.Text = "Vendas Cartão"
        AddHandler Me.Load, AddressOf Me.FormVendas_Load
        CType(Me.c1PainelAplicacao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelCabecalho.ResumeLayout(False)
        Me.gpFatura.ResumeLayout(False)
        Me.gpFatura.PerformLayout()
        CType(Me.tbValor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdVencto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbNumerovenda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbAutorizacao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCredenciada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbVendedor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdParcelas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpCliente.ResumeLayout(False)
        Me.gpCliente.PerformLayout()
        CType(Me.tbBloqueado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbDependente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCartao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbConveniada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbNome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCpfcnpj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        CType(Me.tbLimitedispo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private c1PainelAplicacao As C1.Win.C1InputPanel.C1InputPanel
    Private btCancelar As System.Windows.Forms.Button
    Private btGravar As System.Windows.Forms.Button
    Private painelCabecalho As System.Windows.Forms.Panel
    Private gpCliente As System.Windows.Forms.GroupBox
    Private btConsultarCliente As System.Windows.Forms.Button
    Private LblInscEstadual As System.Windows.Forms.Label
    Private LblEndereco As System.Windows.Forms.Label
    Private LblNome As System.Windows.Forms.Label
    Private LblCPFCnpj As System.Windows.Forms.Label
    Private gpFatura As System.Windows.Forms.GroupBox
    Private label12 As System.Windows.Forms.Label
    Private label11 As System.Windows.Forms.Label
    Private pdParcelas As C1.Win.C1Input.C1TextBox
    Private LblRepresentante As System.Windows.Forms.Label
    Private pdEmissao As System.Windows.Forms.DateTimePicker
    Private tbCpfcnpj As C1.Win.C1Input.C1TextBox
    Private tbConveniada As C1.Win.C1Input.C1TextBox
    Private tbNome As C1.Win.C1Input.C1TextBox
    Private tbCartao As C1.Win.C1Input.C1TextBox
    Private tbCredenciada As C1.Win.C1Input.C1TextBox
    Private label1 As System.Windows.Forms.Label
    Private tbVendedor As C1.Win.C1Input.C1TextBox
    Private label2 As System.Windows.Forms.Label
    Private tbAutorizacao As C1.Win.C1Input.C1TextBox
    Private label3 As System.Windows.Forms.Label
    Private tbNumerovenda As C1.Win.C1Input.C1TextBox
    Private label4 As System.Windows.Forms.Label
    Private groupBox1 As System.Windows.Forms.GroupBox
    Private tbObservacao As System.Windows.Forms.RichTextBox
    Private label9 As System.Windows.Forms.Label
    Private label14 As System.Windows.Forms.Label
    Private tbMensagem As System.Windows.Forms.RichTextBox
    Private tbDependente As C1.Win.C1Input.C1TextBox
    Private label6 As System.Windows.Forms.Label
    Private tbBloqueado As C1.Win.C1Input.C1TextBox
    Private label5 As System.Windows.Forms.Label
    Private btBuscaCliente As System.Windows.Forms.Button
    Private pdVencto As C1.Win.C1Input.C1TextBox
    Private tbValor As C1.Win.C1Input.C1TextBox
    Private tbLimitedispo As C1.Win.C1Input.C1TextBox
    Private label7 As System.Windows.Forms.Label
End Class
