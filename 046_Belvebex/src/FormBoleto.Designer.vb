<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBoleto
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormBoleto))
        Me.painelImpressao = New System.Windows.Forms.Panel()
        Me.painelGradeTitulos = New System.Windows.Forms.Panel()
        Me.GPVencto = New System.Windows.Forms.GroupBox()
        Me.painelRodape = New System.Windows.Forms.Panel()
        Me.GPBancosHomologados = New System.Windows.Forms.GroupBox()
        Me.c1PictureBox1 = New C1.Win.C1Input.C1PictureBox()
        Me.c1PictureBox6 = New C1.Win.C1Input.C1PictureBox()
        Me.c1PictureBox5 = New C1.Win.C1Input.C1PictureBox()
        Me.c1PictureBox4 = New C1.Win.C1Input.C1PictureBox()
        Me.c1PictureBox3 = New C1.Win.C1Input.C1PictureBox()
        Me.codBarraLote = New C1.Win.C1BarCode.C1BarCode()
        Me.ImgBarra = New System.Windows.Forms.PictureBox()
        Me.c1PictureBox2 = New C1.Win.C1Input.C1PictureBox()
        Me.Logo_Banrisul = New C1.Win.C1Input.C1PictureBox()
        Me.painelCabecalho = New System.Windows.Forms.Panel()
        Me.BtDesmarcarTodos = New System.Windows.Forms.Button()
        Me.BtMarcarTodos = New System.Windows.Forms.Button()
        Me.GPCliente = New System.Windows.Forms.GroupBox()
        Me.TxtUF = New System.Windows.Forms.Label()
        Me.LblUF = New System.Windows.Forms.Label()
        Me.TxtComplemento = New System.Windows.Forms.Label()
        Me.LblComplemento = New System.Windows.Forms.Label()
        Me.TxtCEP = New System.Windows.Forms.Label()
        Me.LblCep = New System.Windows.Forms.Label()
        Me.LblRua = New System.Windows.Forms.Label()
        Me.TxtCidade = New System.Windows.Forms.Label()
        Me.LblCidade = New System.Windows.Forms.Label()
        Me.TxtBairro = New System.Windows.Forms.Label()
        Me.LblBairro = New System.Windows.Forms.Label()
        Me.TxtNumero = New System.Windows.Forms.Label()
        Me.LblNumero = New System.Windows.Forms.Label()
        Me.TxtRua = New System.Windows.Forms.Label()
        Me.LblEndereco = New System.Windows.Forms.Label()
        Me.TxtNomeCliente = New System.Windows.Forms.Label()
        Me.TxtCodigoCliente = New System.Windows.Forms.Label()
        Me.LblCliente = New System.Windows.Forms.Label()
        Me.btImprimir = New System.Windows.Forms.Button()
        Me.GPTitulos = New System.Windows.Forms.GroupBox()
        Me.LblClienteFiltro = New System.Windows.Forms.Label()
        Me.BtConsultar = New System.Windows.Forms.Button()
        Me.cbCliente = New C1.Win.C1List.C1Combo()
        Me.LblTituloAvulso = New System.Windows.Forms.Label()
        Me.TxtTituloAvulso = New C1.Win.C1Input.C1TextBox()
        Me.LblTituloPadrao = New System.Windows.Forms.Label()
        Me.TxtTituloPadrao = New C1.Win.C1Input.C1TextBox()
        Me.GPBoleto = New System.Windows.Forms.GroupBox()
        Me.GrupoCobranca = New System.Windows.Forms.GroupBox()
        Me.OpcaoSemRegistro = New System.Windows.Forms.RadioButton()
        Me.OpcaoComRegistro = New System.Windows.Forms.RadioButton()
        Me.TxtInstrucao2 = New C1.Win.C1Input.C1TextBox()
        Me.TxtInstrucao1 = New C1.Win.C1Input.C1TextBox()
        Me.TxtJuros = New C1.Win.C1Input.C1TextBox()
        Me.LblPercentJuros = New System.Windows.Forms.Label()
        Me.TxtInfoPagto1 = New System.Windows.Forms.Label()
        Me.TxtInfoPagto2 = New System.Windows.Forms.Label()
        Me.LblInformacoes_2 = New System.Windows.Forms.Label()
        Me.LblInformacoes_1 = New System.Windows.Forms.Label()
        Me.FiguraBanco = New C1.Win.C1Input.C1PictureBox()
        Me.LblSegundaInstrucao = New System.Windows.Forms.Label()
        Me.LblPrimeiraInstrucao = New System.Windows.Forms.Label()
        Me.LblNomeBanco = New System.Windows.Forms.Label()
        Me.LblCodigoBanco = New System.Windows.Forms.Label()
        Me.LblBanco = New System.Windows.Forms.Label()
        Me.LblConta = New System.Windows.Forms.Label()
        Me.cbContaCorrente = New C1.Win.C1List.C1Combo()
        Me.Dica = New System.Windows.Forms.ToolTip(Me.components)
        Me.painelImpressao.SuspendLayout()
        Me.painelGradeTitulos.SuspendLayout()
        Me.painelRodape.SuspendLayout()
        Me.GPBancosHomologados.SuspendLayout()
        CType(Me.c1PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgBarra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logo_Banrisul, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelCabecalho.SuspendLayout()
        Me.GPCliente.SuspendLayout()
        Me.GPTitulos.SuspendLayout()
        CType(Me.cbCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTituloAvulso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTituloPadrao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GPBoleto.SuspendLayout()
        Me.GrupoCobranca.SuspendLayout()
        CType(Me.TxtInstrucao2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtInstrucao1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtJuros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FiguraBanco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbContaCorrente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'painelImpressao
        '
        Me.painelImpressao.BackColor = System.Drawing.Color.White
        Me.painelImpressao.Controls.Add(Me.painelGradeTitulos)
        Me.painelImpressao.Controls.Add(Me.painelRodape)
        Me.painelImpressao.Controls.Add(Me.painelCabecalho)
        Me.painelImpressao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelImpressao.Location = New System.Drawing.Point(0, 0)
        Me.painelImpressao.Name = "painelImpressao"
        Me.painelImpressao.Size = New System.Drawing.Size(910, 567)
        Me.painelImpressao.TabIndex = 0
        '
        'painelGradeTitulos
        '
        Me.painelGradeTitulos.Controls.Add(Me.GPVencto)
        Me.painelGradeTitulos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGradeTitulos.Location = New System.Drawing.Point(0, 282)
        Me.painelGradeTitulos.Name = "painelGradeTitulos"
        Me.painelGradeTitulos.Size = New System.Drawing.Size(910, 236)
        Me.painelGradeTitulos.TabIndex = 299
        '
        'GPVencto
        '
        Me.GPVencto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GPVencto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GPVencto.Location = New System.Drawing.Point(0, 0)
        Me.GPVencto.Name = "GPVencto"
        Me.GPVencto.Size = New System.Drawing.Size(910, 236)
        Me.GPVencto.TabIndex = 224
        Me.GPVencto.TabStop = False
        Me.GPVencto.Text = "Vencimento e valores"
        '
        'painelRodape
        '
        Me.painelRodape.Controls.Add(Me.GPBancosHomologados)
        Me.painelRodape.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.painelRodape.Location = New System.Drawing.Point(0, 518)
        Me.painelRodape.Name = "painelRodape"
        Me.painelRodape.Size = New System.Drawing.Size(910, 49)
        Me.painelRodape.TabIndex = 300
        '
        'GPBancosHomologados
        '
        Me.GPBancosHomologados.Controls.Add(Me.c1PictureBox1)
        Me.GPBancosHomologados.Controls.Add(Me.c1PictureBox6)
        Me.GPBancosHomologados.Controls.Add(Me.c1PictureBox5)
        Me.GPBancosHomologados.Controls.Add(Me.c1PictureBox4)
        Me.GPBancosHomologados.Controls.Add(Me.c1PictureBox3)
        Me.GPBancosHomologados.Controls.Add(Me.codBarraLote)
        Me.GPBancosHomologados.Controls.Add(Me.ImgBarra)
        Me.GPBancosHomologados.Controls.Add(Me.c1PictureBox2)
        Me.GPBancosHomologados.Controls.Add(Me.Logo_Banrisul)
        Me.GPBancosHomologados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GPBancosHomologados.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GPBancosHomologados.Location = New System.Drawing.Point(0, 0)
        Me.GPBancosHomologados.Name = "GPBancosHomologados"
        Me.GPBancosHomologados.Size = New System.Drawing.Size(910, 49)
        Me.GPBancosHomologados.TabIndex = 0
        Me.GPBancosHomologados.TabStop = False
        Me.GPBancosHomologados.Text = "Bancos homologados"
        '
        'c1PictureBox1
        '
        Me.c1PictureBox1.Image = Global.Belvebex.My.Resources.Resources.logo_sicredi
        Me.c1PictureBox1.Location = New System.Drawing.Point(411, 12)
        Me.c1PictureBox1.Name = "c1PictureBox1"
        Me.c1PictureBox1.Size = New System.Drawing.Size(97, 34)
        Me.c1PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.c1PictureBox1.TabIndex = 307
        Me.c1PictureBox1.TabStop = False
        Me.c1PictureBox1.WaitOnLoad = True
        '
        'c1PictureBox6
        '
        Me.c1PictureBox6.Image = Global.Belvebex.My.Resources.Resources.logo_hsbc
        Me.c1PictureBox6.Location = New System.Drawing.Point(313, 12)
        Me.c1PictureBox6.Name = "c1PictureBox6"
        Me.c1PictureBox6.Size = New System.Drawing.Size(97, 34)
        Me.c1PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.c1PictureBox6.TabIndex = 306
        Me.c1PictureBox6.TabStop = False
        Me.c1PictureBox6.WaitOnLoad = True
        '
        'c1PictureBox5
        '
        Me.c1PictureBox5.Image = Global.Belvebex.My.Resources.Resources.logo_CEF
        Me.c1PictureBox5.Location = New System.Drawing.Point(231, 12)
        Me.c1PictureBox5.Name = "c1PictureBox5"
        Me.c1PictureBox5.Size = New System.Drawing.Size(81, 34)
        Me.c1PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.c1PictureBox5.TabIndex = 305
        Me.c1PictureBox5.TabStop = False
        Me.c1PictureBox5.WaitOnLoad = True
        '
        'c1PictureBox4
        '
        Me.c1PictureBox4.Image = Global.Belvebex.My.Resources.Resources.logo_Bradesco
        Me.c1PictureBox4.Location = New System.Drawing.Point(135, 12)
        Me.c1PictureBox4.Name = "c1PictureBox4"
        Me.c1PictureBox4.Size = New System.Drawing.Size(94, 34)
        Me.c1PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.c1PictureBox4.TabIndex = 304
        Me.c1PictureBox4.TabStop = False
        Me.c1PictureBox4.WaitOnLoad = True
        '
        'c1PictureBox3
        '
        Me.c1PictureBox3.Image = CType(resources.GetObject("c1PictureBox3.Image"), System.Drawing.Image)
        Me.c1PictureBox3.Location = New System.Drawing.Point(94, 12)
        Me.c1PictureBox3.Name = "c1PictureBox3"
        Me.c1PictureBox3.Size = New System.Drawing.Size(41, 34)
        Me.c1PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.c1PictureBox3.TabIndex = 303
        Me.c1PictureBox3.TabStop = False
        Me.c1PictureBox3.WaitOnLoad = True
        '
        'codBarraLote
        '
        Me.codBarraLote.BackColor = System.Drawing.SystemColors.Control
        Me.codBarraLote.CodeType = C1.Win.C1BarCode.CodeTypeEnum.IATA2of5
        Me.codBarraLote.Location = New System.Drawing.Point(804, 19)
        Me.codBarraLote.Name = "codBarraLote"
        Me.codBarraLote.Size = New System.Drawing.Size(65, 18)
        Me.codBarraLote.TabIndex = 302
        Me.codBarraLote.Text = "123456"
        Me.codBarraLote.Visible = False
        '
        'ImgBarra
        '
        Me.ImgBarra.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ImgBarra.Location = New System.Drawing.Point(760, 19)
        Me.ImgBarra.Name = "ImgBarra"
        Me.ImgBarra.Size = New System.Drawing.Size(38, 11)
        Me.ImgBarra.TabIndex = 301
        Me.ImgBarra.TabStop = False
        Me.ImgBarra.Visible = False
        '
        'c1PictureBox2
        '
        Me.c1PictureBox2.Image = CType(resources.GetObject("c1PictureBox2.Image"), System.Drawing.Image)
        Me.c1PictureBox2.Location = New System.Drawing.Point(47, 12)
        Me.c1PictureBox2.Name = "c1PictureBox2"
        Me.c1PictureBox2.Size = New System.Drawing.Size(46, 34)
        Me.c1PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.c1PictureBox2.TabIndex = 300
        Me.c1PictureBox2.TabStop = False
        Me.c1PictureBox2.WaitOnLoad = True
        '
        'Logo_Banrisul
        '
        Me.Logo_Banrisul.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Logo_Banrisul.Image = CType(resources.GetObject("Logo_Banrisul.Image"), System.Drawing.Image)
        Me.Logo_Banrisul.Location = New System.Drawing.Point(0, 12)
        Me.Logo_Banrisul.Name = "Logo_Banrisul"
        Me.Logo_Banrisul.Size = New System.Drawing.Size(46, 34)
        Me.Logo_Banrisul.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Logo_Banrisul.TabIndex = 299
        Me.Logo_Banrisul.TabStop = False
        Me.Logo_Banrisul.WaitOnLoad = True
        '
        'painelCabecalho
        '
        Me.painelCabecalho.Controls.Add(Me.BtDesmarcarTodos)
        Me.painelCabecalho.Controls.Add(Me.BtMarcarTodos)
        Me.painelCabecalho.Controls.Add(Me.GPCliente)
        Me.painelCabecalho.Controls.Add(Me.btImprimir)
        Me.painelCabecalho.Controls.Add(Me.GPTitulos)
        Me.painelCabecalho.Controls.Add(Me.GPBoleto)
        Me.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelCabecalho.Location = New System.Drawing.Point(0, 0)
        Me.painelCabecalho.Name = "painelCabecalho"
        Me.painelCabecalho.Size = New System.Drawing.Size(910, 282)
        Me.painelCabecalho.TabIndex = 298
        '
        'BtDesmarcarTodos
        '
        Me.BtDesmarcarTodos.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtDesmarcarTodos.Location = New System.Drawing.Point(586, 234)
        Me.BtDesmarcarTodos.Name = "BtDesmarcarTodos"
        Me.BtDesmarcarTodos.Size = New System.Drawing.Size(114, 34)
        Me.BtDesmarcarTodos.TabIndex = 309
        Me.BtDesmarcarTodos.Text = "&Desmarcar todos"
        Me.Dica.SetToolTip(Me.BtDesmarcarTodos, "Alt + D funciona como atalho para este botão")
        Me.BtDesmarcarTodos.UseVisualStyleBackColor = True
        AddHandler Me.BtDesmarcarTodos.Click, AddressOf Me.BtDesmarcarTodos_Click
        '
        'BtMarcarTodos
        '
        Me.BtMarcarTodos.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtMarcarTodos.Location = New System.Drawing.Point(467, 234)
        Me.BtMarcarTodos.Name = "BtMarcarTodos"
        Me.BtMarcarTodos.Size = New System.Drawing.Size(99, 34)
        Me.BtMarcarTodos.TabIndex = 308
        Me.BtMarcarTodos.Text = "&Marcar todos"
        Me.Dica.SetToolTip(Me.BtMarcarTodos, "Alt + M funciona como atalho para este botão")
        Me.BtMarcarTodos.UseVisualStyleBackColor = True
        AddHandler Me.BtMarcarTodos.Click, AddressOf Me.BtMarcarTodos_Click
        '
        'GPCliente
        '
        Me.GPCliente.Controls.Add(Me.TxtUF)
        Me.GPCliente.Controls.Add(Me.LblUF)
        Me.GPCliente.Controls.Add(Me.TxtComplemento)
        Me.GPCliente.Controls.Add(Me.LblComplemento)
        Me.GPCliente.Controls.Add(Me.TxtCEP)
        Me.GPCliente.Controls.Add(Me.LblCep)
        Me.GPCliente.Controls.Add(Me.LblRua)
        Me.GPCliente.Controls.Add(Me.TxtCidade)
        Me.GPCliente.Controls.Add(Me.LblCidade)
        Me.GPCliente.Controls.Add(Me.TxtBairro)
        Me.GPCliente.Controls.Add(Me.LblBairro)
        Me.GPCliente.Controls.Add(Me.TxtNumero)
        Me.GPCliente.Controls.Add(Me.LblNumero)
        Me.GPCliente.Controls.Add(Me.TxtRua)
        Me.GPCliente.Controls.Add(Me.LblEndereco)
        Me.GPCliente.Controls.Add(Me.TxtNomeCliente)
        Me.GPCliente.Controls.Add(Me.TxtCodigoCliente)
        Me.GPCliente.Controls.Add(Me.LblCliente)
        Me.GPCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GPCliente.Location = New System.Drawing.Point(3, 88)
        Me.GPCliente.Name = "GPCliente"
        Me.GPCliente.Size = New System.Drawing.Size(458, 188)
        Me.GPCliente.TabIndex = 225
        Me.GPCliente.TabStop = False
        Me.GPCliente.Text = "Informações do cliente"
        '
        'TxtUF
        '
        Me.TxtUF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtUF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtUF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtUF.Location = New System.Drawing.Point(409, 124)
        Me.TxtUF.Name = "TxtUF"
        Me.TxtUF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtUF.Size = New System.Drawing.Size(43, 18)
        Me.TxtUF.TabIndex = 300
        Me.TxtUF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblUF
        '
        Me.LblUF.AutoSize = True
        Me.LblUF.Location = New System.Drawing.Point(384, 126)
        Me.LblUF.Name = "LblUF"
        Me.LblUF.Size = New System.Drawing.Size(21, 13)
        Me.LblUF.TabIndex = 299
        Me.LblUF.Text = "UF"
        '
        'TxtComplemento
        '
        Me.TxtComplemento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtComplemento.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtComplemento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtComplemento.Location = New System.Drawing.Point(84, 164)
        Me.TxtComplemento.Name = "TxtComplemento"
        Me.TxtComplemento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtComplemento.Size = New System.Drawing.Size(368, 18)
        Me.TxtComplemento.TabIndex = 298
        Me.TxtComplemento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblComplemento
        '
        Me.LblComplemento.AutoSize = True
        Me.LblComplemento.Location = New System.Drawing.Point(9, 166)
        Me.LblComplemento.Name = "LblComplemento"
        Me.LblComplemento.Size = New System.Drawing.Size(71, 13)
        Me.LblComplemento.TabIndex = 297
        Me.LblComplemento.Text = "Complemento"
        '
        'TxtCEP
        '
        Me.TxtCEP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCEP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtCEP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCEP.Location = New System.Drawing.Point(84, 144)
        Me.TxtCEP.Name = "TxtCEP"
        Me.TxtCEP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCEP.Size = New System.Drawing.Size(83, 18)
        Me.TxtCEP.TabIndex = 296
        Me.TxtCEP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblCep
        '
        Me.LblCep.AutoSize = True
        Me.LblCep.Location = New System.Drawing.Point(52, 146)
        Me.LblCep.Name = "LblCep"
        Me.LblCep.Size = New System.Drawing.Size(28, 13)
        Me.LblCep.TabIndex = 295
        Me.LblCep.Text = "CEP"
        '
        'LblRua
        '
        Me.LblRua.AutoSize = True
        Me.LblRua.Location = New System.Drawing.Point(53, 65)
        Me.LblRua.Name = "LblRua"
        Me.LblRua.Size = New System.Drawing.Size(27, 13)
        Me.LblRua.TabIndex = 294
        Me.LblRua.Text = "Rua"
        '
        'TxtCidade
        '
        Me.TxtCidade.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCidade.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtCidade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCidade.Location = New System.Drawing.Point(84, 124)
        Me.TxtCidade.Name = "TxtCidade"
        Me.TxtCidade.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCidade.Size = New System.Drawing.Size(268, 18)
        Me.TxtCidade.TabIndex = 293
        Me.TxtCidade.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblCidade
        '
        Me.LblCidade.AutoSize = True
        Me.LblCidade.Location = New System.Drawing.Point(40, 126)
        Me.LblCidade.Name = "LblCidade"
        Me.LblCidade.Size = New System.Drawing.Size(40, 13)
        Me.LblCidade.TabIndex = 292
        Me.LblCidade.Text = "Cidade"
        '
        'TxtBairro
        '
        Me.TxtBairro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtBairro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtBairro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBairro.Location = New System.Drawing.Point(84, 104)
        Me.TxtBairro.Name = "TxtBairro"
        Me.TxtBairro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtBairro.Size = New System.Drawing.Size(268, 18)
        Me.TxtBairro.TabIndex = 291
        Me.TxtBairro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblBairro
        '
        Me.LblBairro.AutoSize = True
        Me.LblBairro.Location = New System.Drawing.Point(46, 106)
        Me.LblBairro.Name = "LblBairro"
        Me.LblBairro.Size = New System.Drawing.Size(34, 13)
        Me.LblBairro.TabIndex = 290
        Me.LblBairro.Text = "Bairro"
        '
        'TxtNumero
        '
        Me.TxtNumero.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtNumero.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtNumero.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNumero.Location = New System.Drawing.Point(84, 83)
        Me.TxtNumero.Name = "TxtNumero"
        Me.TxtNumero.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtNumero.Size = New System.Drawing.Size(63, 18)
        Me.TxtNumero.TabIndex = 289
        Me.TxtNumero.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNumero
        '
        Me.LblNumero.AutoSize = True
        Me.LblNumero.Location = New System.Drawing.Point(36, 85)
        Me.LblNumero.Name = "LblNumero"
        Me.LblNumero.Size = New System.Drawing.Size(44, 13)
        Me.LblNumero.TabIndex = 288
        Me.LblNumero.Text = "Número"
        '
        'TxtRua
        '
        Me.TxtRua.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtRua.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtRua.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtRua.Location = New System.Drawing.Point(84, 62)
        Me.TxtRua.Name = "TxtRua"
        Me.TxtRua.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtRua.Size = New System.Drawing.Size(368, 18)
        Me.TxtRua.TabIndex = 287
        Me.TxtRua.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblEndereco
        '
        Me.LblEndereco.AutoSize = True
        Me.LblEndereco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEndereco.Location = New System.Drawing.Point(80, 44)
        Me.LblEndereco.Name = "LblEndereco"
        Me.LblEndereco.Size = New System.Drawing.Size(122, 13)
        Me.LblEndereco.TabIndex = 286
        Me.LblEndereco.Text = "Endereço cobrança:"
        '
        'TxtNomeCliente
        '
        Me.TxtNomeCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtNomeCliente.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtNomeCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNomeCliente.Location = New System.Drawing.Point(151, 19)
        Me.TxtNomeCliente.Name = "TxtNomeCliente"
        Me.TxtNomeCliente.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNomeCliente.Size = New System.Drawing.Size(301, 18)
        Me.TxtNomeCliente.TabIndex = 285
        Me.TxtNomeCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtCodigoCliente
        '
        Me.TxtCodigoCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCodigoCliente.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtCodigoCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCodigoCliente.Location = New System.Drawing.Point(84, 19)
        Me.TxtCodigoCliente.Name = "TxtCodigoCliente"
        Me.TxtCodigoCliente.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtCodigoCliente.Size = New System.Drawing.Size(63, 18)
        Me.TxtCodigoCliente.TabIndex = 284
        Me.TxtCodigoCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblCliente
        '
        Me.LblCliente.AutoSize = True
        Me.LblCliente.Location = New System.Drawing.Point(41, 20)
        Me.LblCliente.Name = "LblCliente"
        Me.LblCliente.Size = New System.Drawing.Size(39, 13)
        Me.LblCliente.TabIndex = 226
        Me.LblCliente.Text = "Cliente"
        '
        'btImprimir
        '
        Me.btImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btImprimir.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btImprimir.Image = Global.Belvebex.My.Resources.Resources.printer
        Me.btImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btImprimir.Location = New System.Drawing.Point(767, 230)
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btImprimir.Size = New System.Drawing.Size(133, 45)
        Me.btImprimir.TabIndex = 253
        Me.btImprimir.Text = "&Gerar e Imprimir Boleto"
        Me.Dica.SetToolTip(Me.btImprimir, "Alt + G funciona como atalho para este botão")
        Me.btImprimir.UseVisualStyleBackColor = True
        AddHandler Me.btImprimir.Click, AddressOf Me.btImprimir_Click
        '
        'GPTitulos
        '
        Me.GPTitulos.Controls.Add(Me.LblClienteFiltro)
        Me.GPTitulos.Controls.Add(Me.BtConsultar)
        Me.GPTitulos.Controls.Add(Me.cbCliente)
        Me.GPTitulos.Controls.Add(Me.LblTituloAvulso)
        Me.GPTitulos.Controls.Add(Me.TxtTituloAvulso)
        Me.GPTitulos.Controls.Add(Me.LblTituloPadrao)
        Me.GPTitulos.Controls.Add(Me.TxtTituloPadrao)
        Me.GPTitulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GPTitulos.ForeColor = System.Drawing.Color.Black
        Me.GPTitulos.Location = New System.Drawing.Point(3, 3)
        Me.GPTitulos.Name = "GPTitulos"
        Me.GPTitulos.Size = New System.Drawing.Size(458, 80)
        Me.GPTitulos.TabIndex = 223
        Me.GPTitulos.TabStop = False
        Me.GPTitulos.Text = "Escolha pelo título padrão ou um título avulso"
        '
        'LblClienteFiltro
        '
        Me.LblClienteFiltro.AutoSize = True
        Me.LblClienteFiltro.ForeColor = System.Drawing.Color.Black
        Me.LblClienteFiltro.Location = New System.Drawing.Point(40, 58)
        Me.LblClienteFiltro.Name = "LblClienteFiltro"
        Me.LblClienteFiltro.Size = New System.Drawing.Size(39, 13)
        Me.LblClienteFiltro.TabIndex = 306
        Me.LblClienteFiltro.Text = "Cliente"
        '
        'BtConsultar
        '
        Me.BtConsultar.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtConsultar.Location = New System.Drawing.Point(362, 17)
        Me.BtConsultar.Name = "BtConsultar"
        Me.BtConsultar.Size = New System.Drawing.Size(90, 34)
        Me.BtConsultar.TabIndex = 226
        Me.BtConsultar.Text = "&Consultar "
        Me.Dica.SetToolTip(Me.BtConsultar, "Alt + C funciona como atalho para este botão")
        Me.BtConsultar.UseVisualStyleBackColor = True
        AddHandler Me.BtConsultar.Click, AddressOf Me.BtConsultar_Click
        '
        'cbCliente
        '
        Me.cbCliente.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbCliente.AutoSize = False
        Me.cbCliente.Caption = ""
        Me.cbCliente.CaptionHeight = 14
        Me.cbCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbCliente.ColumnCaptionHeight = 14
        Me.cbCliente.ColumnFooterHeight = 14
        Me.cbCliente.ContentHeight = 12
        Me.cbCliente.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbCliente.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbCliente.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCliente.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCliente.EditorHeight = 12
        Me.cbCliente.Images.Add(CType(resources.GetObject("cbCliente.Images"), System.Drawing.Image))
        Me.cbCliente.ItemHeight = 15
        Me.cbCliente.Location = New System.Drawing.Point(83, 57)
        Me.cbCliente.MatchEntryTimeout = CType(2000, Long)
        Me.cbCliente.MaxDropDownItems = CType(5, Short)
        Me.cbCliente.MaxLength = 32767
        Me.cbCliente.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbCliente.Name = "cbCliente"
        Me.cbCliente.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbCliente.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbCliente.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbCliente.Size = New System.Drawing.Size(369, 18)
        Me.cbCliente.TabIndex = 307
        Me.cbCliente.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Blue
        Me.cbCliente.PropBag = resources.GetString("cbCliente.PropBag")
        '
        'LblTituloAvulso
        '
        Me.LblTituloAvulso.AutoSize = True
        Me.LblTituloAvulso.Location = New System.Drawing.Point(10, 40)
        Me.LblTituloAvulso.Name = "LblTituloAvulso"
        Me.LblTituloAvulso.Size = New System.Drawing.Size(69, 13)
        Me.LblTituloAvulso.TabIndex = 225
        Me.LblTituloAvulso.Text = "Título avulso"
        '
        'TxtTituloAvulso
        '
        Me.TxtTituloAvulso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTituloAvulso.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTituloAvulso.Location = New System.Drawing.Point(83, 37)
        Me.TxtTituloAvulso.MaxLength = 20
        Me.TxtTituloAvulso.Name = "TxtTituloAvulso"
        Me.TxtTituloAvulso.NumericInputKeys = CType((((((((C1.Win.C1Input.NumericInputKeyFlags.Down Or C1.Win.C1Input.NumericInputKeyFlags.Up) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Right) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Left) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Home) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.End) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Delete) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Back), C1.Win.C1Input.NumericInputKeyFlags)
        Me.TxtTituloAvulso.Size = New System.Drawing.Size(111, 18)
        Me.TxtTituloAvulso.TabIndex = 224
        Me.TxtTituloAvulso.Tag = Nothing
        Me.TxtTituloAvulso.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.TxtTituloAvulso.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'LblTituloPadrao
        '
        Me.LblTituloPadrao.AutoSize = True
        Me.LblTituloPadrao.Location = New System.Drawing.Point(8, 19)
        Me.LblTituloPadrao.Name = "LblTituloPadrao"
        Me.LblTituloPadrao.Size = New System.Drawing.Size(71, 13)
        Me.LblTituloPadrao.TabIndex = 219
        Me.LblTituloPadrao.Text = "Título padrão"
        '
        'TxtTituloPadrao
        '
        Me.TxtTituloPadrao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTituloPadrao.Location = New System.Drawing.Point(83, 17)
        Me.TxtTituloPadrao.MaxLength = 20
        Me.TxtTituloPadrao.Name = "TxtTituloPadrao"
        Me.TxtTituloPadrao.NumericInputKeys = CType((((((((C1.Win.C1Input.NumericInputKeyFlags.Down Or C1.Win.C1Input.NumericInputKeyFlags.Up) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Right) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Left) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Home) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.End) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Delete) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Back), C1.Win.C1Input.NumericInputKeyFlags)
        Me.TxtTituloPadrao.Size = New System.Drawing.Size(111, 18)
        Me.TxtTituloPadrao.TabIndex = 218
        Me.TxtTituloPadrao.Tag = Nothing
        Me.TxtTituloPadrao.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.TxtTituloPadrao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'GPBoleto
        '
        Me.GPBoleto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GPBoleto.Controls.Add(Me.GrupoCobranca)
        Me.GPBoleto.Controls.Add(Me.TxtInstrucao2)
        Me.GPBoleto.Controls.Add(Me.TxtInstrucao1)
        Me.GPBoleto.Controls.Add(Me.TxtJuros)
        Me.GPBoleto.Controls.Add(Me.LblPercentJuros)
        Me.GPBoleto.Controls.Add(Me.TxtInfoPagto1)
        Me.GPBoleto.Controls.Add(Me.TxtInfoPagto2)
        Me.GPBoleto.Controls.Add(Me.LblInformacoes_2)
        Me.GPBoleto.Controls.Add(Me.LblInformacoes_1)
        Me.GPBoleto.Controls.Add(Me.FiguraBanco)
        Me.GPBoleto.Controls.Add(Me.LblSegundaInstrucao)
        Me.GPBoleto.Controls.Add(Me.LblPrimeiraInstrucao)
        Me.GPBoleto.Controls.Add(Me.LblNomeBanco)
        Me.GPBoleto.Controls.Add(Me.LblCodigoBanco)
        Me.GPBoleto.Controls.Add(Me.LblBanco)
        Me.GPBoleto.Controls.Add(Me.LblConta)
        Me.GPBoleto.Controls.Add(Me.cbContaCorrente)
        Me.GPBoleto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GPBoleto.Location = New System.Drawing.Point(467, 3)
        Me.GPBoleto.Name = "GPBoleto"
        Me.GPBoleto.Size = New System.Drawing.Size(433, 224)
        Me.GPBoleto.TabIndex = 226
        Me.GPBoleto.TabStop = False
        Me.GPBoleto.Text = "Informações para o boleto (Dados originados do programa 3 - Cadastro de bancos)"
        '
        'GrupoCobranca
        '
        Me.GrupoCobranca.Controls.Add(Me.OpcaoSemRegistro)
        Me.GrupoCobranca.Controls.Add(Me.OpcaoComRegistro)
        Me.GrupoCobranca.Location = New System.Drawing.Point(194, 85)
        Me.GrupoCobranca.Name = "GrupoCobranca"
        Me.GrupoCobranca.Size = New System.Drawing.Size(233, 38)
        Me.GrupoCobranca.TabIndex = 310
        Me.GrupoCobranca.TabStop = False
        Me.GrupoCobranca.Text = "Tipo cobrança"
        '
        'OpcaoSemRegistro
        '
        Me.OpcaoSemRegistro.AutoSize = True
        Me.OpcaoSemRegistro.Location = New System.Drawing.Point(142, 15)
        Me.OpcaoSemRegistro.Name = "OpcaoSemRegistro"
        Me.OpcaoSemRegistro.Size = New System.Drawing.Size(83, 17)
        Me.OpcaoSemRegistro.TabIndex = 1
        Me.OpcaoSemRegistro.Text = "Sem registro"
        Me.OpcaoSemRegistro.UseVisualStyleBackColor = True
        '
        'OpcaoComRegistro
        '
        Me.OpcaoComRegistro.AutoSize = True
        Me.OpcaoComRegistro.Checked = True
        Me.OpcaoComRegistro.Location = New System.Drawing.Point(27, 15)
        Me.OpcaoComRegistro.Name = "OpcaoComRegistro"
        Me.OpcaoComRegistro.Size = New System.Drawing.Size(83, 17)
        Me.OpcaoComRegistro.TabIndex = 0
        Me.OpcaoComRegistro.TabStop = True
        Me.OpcaoComRegistro.Text = "Com registro"
        Me.OpcaoComRegistro.UseVisualStyleBackColor = True
        '
        'TxtInstrucao2
        '
        Me.TxtInstrucao2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtInstrucao2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtInstrucao2.Location = New System.Drawing.Point(83, 191)
        Me.TxtInstrucao2.MaxLength = 200
        Me.TxtInstrucao2.Name = "TxtInstrucao2"
        Me.TxtInstrucao2.NumericInputKeys = CType((((((((C1.Win.C1Input.NumericInputKeyFlags.Down Or C1.Win.C1Input.NumericInputKeyFlags.Up) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Right) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Left) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Home) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.End) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Delete) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Back), C1.Win.C1Input.NumericInputKeyFlags)
        Me.TxtInstrucao2.Size = New System.Drawing.Size(343, 18)
        Me.TxtInstrucao2.TabIndex = 309
        Me.TxtInstrucao2.Tag = Nothing
        Me.TxtInstrucao2.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.TxtInstrucao2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'TxtInstrucao1
        '
        Me.TxtInstrucao1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtInstrucao1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtInstrucao1.Location = New System.Drawing.Point(83, 170)
        Me.TxtInstrucao1.MaxLength = 200
        Me.TxtInstrucao1.Name = "TxtInstrucao1"
        Me.TxtInstrucao1.NumericInputKeys = CType((((((((C1.Win.C1Input.NumericInputKeyFlags.Down Or C1.Win.C1Input.NumericInputKeyFlags.Up) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Right) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Left) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Home) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.End) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Delete) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Back), C1.Win.C1Input.NumericInputKeyFlags)
        Me.TxtInstrucao1.Size = New System.Drawing.Size(343, 18)
        Me.TxtInstrucao1.TabIndex = 308
        Me.TxtInstrucao1.Tag = Nothing
        Me.TxtInstrucao1.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.TxtInstrucao1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'TxtJuros
        '
        Me.TxtJuros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtJuros.Location = New System.Drawing.Point(371, 66)
        Me.TxtJuros.MaxLength = 20
        Me.TxtJuros.Name = "TxtJuros"
        Me.TxtJuros.NumericInputKeys = CType((((((((C1.Win.C1Input.NumericInputKeyFlags.Down Or C1.Win.C1Input.NumericInputKeyFlags.Up) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Right) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Left) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Home) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.End) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Delete) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Back), C1.Win.C1Input.NumericInputKeyFlags)
        Me.TxtJuros.Size = New System.Drawing.Size(55, 18)
        Me.TxtJuros.TabIndex = 308
        Me.TxtJuros.Tag = Nothing
        Me.TxtJuros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtJuros.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.TxtJuros.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        AddHandler Me.TxtJuros.Validating, AddressOf Me.TxtJuros_Validating
        '
        'LblPercentJuros
        '
        Me.LblPercentJuros.AutoSize = True
        Me.LblPercentJuros.Location = New System.Drawing.Point(292, 68)
        Me.LblPercentJuros.Name = "LblPercentJuros"
        Me.LblPercentJuros.Size = New System.Drawing.Size(80, 13)
        Me.LblPercentJuros.TabIndex = 306
        Me.LblPercentJuros.Text = "% Juros ao mês"
        '
        'TxtInfoPagto1
        '
        Me.TxtInfoPagto1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtInfoPagto1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtInfoPagto1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtInfoPagto1.Location = New System.Drawing.Point(83, 129)
        Me.TxtInfoPagto1.Name = "TxtInfoPagto1"
        Me.TxtInfoPagto1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInfoPagto1.Size = New System.Drawing.Size(343, 18)
        Me.TxtInfoPagto1.TabIndex = 305
        Me.TxtInfoPagto1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtInfoPagto2
        '
        Me.TxtInfoPagto2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtInfoPagto2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtInfoPagto2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtInfoPagto2.Location = New System.Drawing.Point(83, 149)
        Me.TxtInfoPagto2.Name = "TxtInfoPagto2"
        Me.TxtInfoPagto2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInfoPagto2.Size = New System.Drawing.Size(343, 18)
        Me.TxtInfoPagto2.TabIndex = 304
        Me.TxtInfoPagto2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblInformacoes_2
        '
        Me.LblInformacoes_2.AutoSize = True
        Me.LblInformacoes_2.Location = New System.Drawing.Point(23, 151)
        Me.LblInformacoes_2.Name = "LblInformacoes_2"
        Me.LblInformacoes_2.Size = New System.Drawing.Size(58, 13)
        Me.LblInformacoes_2.TabIndex = 300
        Me.LblInformacoes_2.Text = "Inf.pagto 2"
        '
        'LblInformacoes_1
        '
        Me.LblInformacoes_1.AutoSize = True
        Me.LblInformacoes_1.Location = New System.Drawing.Point(23, 130)
        Me.LblInformacoes_1.Name = "LblInformacoes_1"
        Me.LblInformacoes_1.Size = New System.Drawing.Size(58, 13)
        Me.LblInformacoes_1.TabIndex = 299
        Me.LblInformacoes_1.Text = "Inf.pagto 1"
        '
        'FiguraBanco
        '
        Me.FiguraBanco.Location = New System.Drawing.Point(84, 67)
        Me.FiguraBanco.Name = "FiguraBanco"
        Me.FiguraBanco.Size = New System.Drawing.Size(103, 51)
        Me.FiguraBanco.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FiguraBanco.TabIndex = 298
        Me.FiguraBanco.TabStop = False
        Me.FiguraBanco.WaitOnLoad = True
        '
        'LblSegundaInstrucao
        '
        Me.LblSegundaInstrucao.AutoSize = True
        Me.LblSegundaInstrucao.Location = New System.Drawing.Point(18, 194)
        Me.LblSegundaInstrucao.Name = "LblSegundaInstrucao"
        Me.LblSegundaInstrucao.Size = New System.Drawing.Size(63, 13)
        Me.LblSegundaInstrucao.TabIndex = 292
        Me.LblSegundaInstrucao.Text = "2ª instrução"
        '
        'LblPrimeiraInstrucao
        '
        Me.LblPrimeiraInstrucao.AutoSize = True
        Me.LblPrimeiraInstrucao.Location = New System.Drawing.Point(18, 173)
        Me.LblPrimeiraInstrucao.Name = "LblPrimeiraInstrucao"
        Me.LblPrimeiraInstrucao.Size = New System.Drawing.Size(63, 13)
        Me.LblPrimeiraInstrucao.TabIndex = 290
        Me.LblPrimeiraInstrucao.Text = "1ª instrução"
        '
        'LblNomeBanco
        '
        Me.LblNomeBanco.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblNomeBanco.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNomeBanco.Location = New System.Drawing.Point(133, 46)
        Me.LblNomeBanco.Name = "LblNomeBanco"
        Me.LblNomeBanco.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblNomeBanco.Size = New System.Drawing.Size(293, 18)
        Me.LblNomeBanco.TabIndex = 288
        Me.LblNomeBanco.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblCodigoBanco
        '
        Me.LblCodigoBanco.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblCodigoBanco.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCodigoBanco.Location = New System.Drawing.Point(84, 46)
        Me.LblCodigoBanco.Name = "LblCodigoBanco"
        Me.LblCodigoBanco.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblCodigoBanco.Size = New System.Drawing.Size(44, 18)
        Me.LblCodigoBanco.TabIndex = 287
        Me.LblCodigoBanco.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblBanco
        '
        Me.LblBanco.AutoSize = True
        Me.LblBanco.Location = New System.Drawing.Point(43, 47)
        Me.LblBanco.Name = "LblBanco"
        Me.LblBanco.Size = New System.Drawing.Size(38, 13)
        Me.LblBanco.TabIndex = 286
        Me.LblBanco.Text = "Banco"
        '
        'LblConta
        '
        Me.LblConta.AutoSize = True
        Me.LblConta.ForeColor = System.Drawing.Color.Red
        Me.LblConta.Location = New System.Drawing.Point(4, 27)
        Me.LblConta.Name = "LblConta"
        Me.LblConta.Size = New System.Drawing.Size(77, 13)
        Me.LblConta.TabIndex = 268
        Me.LblConta.Text = "Conta corrente"
        '
        'cbContaCorrente
        '
        Me.cbContaCorrente.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbContaCorrente.AutoSize = False
        Me.cbContaCorrente.Caption = ""
        Me.cbContaCorrente.CaptionHeight = 14
        Me.cbContaCorrente.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbContaCorrente.ColumnCaptionHeight = 14
        Me.cbContaCorrente.ColumnFooterHeight = 14
        Me.cbContaCorrente.ContentHeight = 12
        Me.cbContaCorrente.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbContaCorrente.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbContaCorrente.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbContaCorrente.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbContaCorrente.EditorHeight = 12
        Me.cbContaCorrente.Images.Add(CType(resources.GetObject("cbContaCorrente.Images"), System.Drawing.Image))
        Me.cbContaCorrente.ItemHeight = 15
        Me.cbContaCorrente.Location = New System.Drawing.Point(84, 25)
        Me.cbContaCorrente.MatchEntryTimeout = CType(2000, Long)
        Me.cbContaCorrente.MaxDropDownItems = CType(5, Short)
        Me.cbContaCorrente.MaxLength = 32767
        Me.cbContaCorrente.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbContaCorrente.Name = "cbContaCorrente"
        Me.cbContaCorrente.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbContaCorrente.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbContaCorrente.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbContaCorrente.Size = New System.Drawing.Size(342, 18)
        Me.cbContaCorrente.TabIndex = 269
        Me.cbContaCorrente.VisualStyle = C1.Win.C1List.VisualStyle.Office2010Blue
        AddHandler Me.cbContaCorrente.RowChange, AddressOf Me.cbContaCorrente_RowChange
        Me.cbContaCorrente.PropBag = resources.GetString("cbContaCorrente.PropBag")
        '
        'Dica
        '
        Me.Dica.AutomaticDelay = 1000
        Me.Dica.ShowAlways = True
        '
        'FormBoleto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 567)
        Me.Controls.Add(Me.painelImpressao)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FormBoleto"
        Me.Text = "Impressão de boleto"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.FormBoleto_Load
        AddHandler Me.KeyDown, AddressOf Me.FormBoleto_KeyDown
        Me.painelImpressao.ResumeLayout(False)
        Me.painelGradeTitulos.ResumeLayout(False)
        Me.painelRodape.ResumeLayout(False)
        Me.GPBancosHomologados.ResumeLayout(False)
        CType(Me.c1PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgBarra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Logo_Banrisul, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelCabecalho.ResumeLayout(False)
        Me.GPCliente.ResumeLayout(False)
        Me.GPCliente.PerformLayout()
        Me.GPTitulos.ResumeLayout(False)
        Me.GPTitulos.PerformLayout()
        CType(Me.cbCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTituloAvulso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTituloPadrao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GPBoleto.ResumeLayout(False)
        Me.GPBoleto.PerformLayout()
        Me.GrupoCobranca.ResumeLayout(False)
        Me.GrupoCobranca.PerformLayout()
        CType(Me.TxtInstrucao2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtInstrucao1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtJuros, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FiguraBanco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbContaCorrente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private painelImpressao As System.Windows.Forms.Panel
    Private GPTitulos As System.Windows.Forms.GroupBox
    Private LblTituloAvulso As System.Windows.Forms.Label
    Private TxtTituloAvulso As C1.Win.C1Input.C1TextBox
    Private LblTituloPadrao As System.Windows.Forms.Label
    Private TxtTituloPadrao As C1.Win.C1Input.C1TextBox
    Private GPCliente As System.Windows.Forms.GroupBox
    Private LblCliente As System.Windows.Forms.Label
    Private GPVencto As System.Windows.Forms.GroupBox
    Private LblRua As System.Windows.Forms.Label
    Private TxtCidade As System.Windows.Forms.Label
    Private LblCidade As System.Windows.Forms.Label
    Private TxtBairro As System.Windows.Forms.Label
    Private LblBairro As System.Windows.Forms.Label
    Private TxtNumero As System.Windows.Forms.Label
    Private LblNumero As System.Windows.Forms.Label
    Private TxtRua As System.Windows.Forms.Label
    Private LblEndereco As System.Windows.Forms.Label
    Private TxtNomeCliente As System.Windows.Forms.Label
    Private TxtCodigoCliente As System.Windows.Forms.Label
    Private GPBoleto As System.Windows.Forms.GroupBox
    Private TxtComplemento As System.Windows.Forms.Label
    Private LblComplemento As System.Windows.Forms.Label
    Private TxtCEP As System.Windows.Forms.Label
    Private LblCep As System.Windows.Forms.Label
    Private LblConta As System.Windows.Forms.Label
    Private cbContaCorrente As C1.Win.C1List.C1Combo
    Private LblNomeBanco As System.Windows.Forms.Label
    Private LblCodigoBanco As System.Windows.Forms.Label
    Private LblBanco As System.Windows.Forms.Label
    Private LblPrimeiraInstrucao As System.Windows.Forms.Label
    Private LblSegundaInstrucao As System.Windows.Forms.Label
    Private btImprimir As System.Windows.Forms.Button
    Private painelGradeTitulos As System.Windows.Forms.Panel
    Private painelCabecalho As System.Windows.Forms.Panel
    Private BtConsultar As System.Windows.Forms.Button
    Private FiguraBanco As C1.Win.C1Input.C1PictureBox
    Private TxtUF As System.Windows.Forms.Label
    Private LblUF As System.Windows.Forms.Label
    Private LblInformacoes_2 As System.Windows.Forms.Label
    Private LblInformacoes_1 As System.Windows.Forms.Label
    Private painelRodape As System.Windows.Forms.Panel
    Private GPBancosHomologados As System.Windows.Forms.GroupBox
    Private Logo_Banrisul As C1.Win.C1Input.C1PictureBox
    Private c1PictureBox2 As C1.Win.C1Input.C1PictureBox
    Private codBarraLote As C1.Win.C1BarCode.C1BarCode
    Private ImgBarra As System.Windows.Forms.PictureBox
    Private TxtInfoPagto1 As System.Windows.Forms.Label
    Private TxtInfoPagto2 As System.Windows.Forms.Label
    Private LblClienteFiltro As System.Windows.Forms.Label
    Private cbCliente As C1.Win.C1List.C1Combo
    Private BtDesmarcarTodos As System.Windows.Forms.Button
    Private BtMarcarTodos As System.Windows.Forms.Button
    Private TxtJuros As C1.Win.C1Input.C1TextBox
    Private LblPercentJuros As System.Windows.Forms.Label
    Friend Dica As System.Windows.Forms.ToolTip
    Private c1PictureBox3 As C1.Win.C1Input.C1PictureBox
    Private c1PictureBox4 As C1.Win.C1Input.C1PictureBox
    Private c1PictureBox5 As C1.Win.C1Input.C1PictureBox
    Private c1PictureBox6 As C1.Win.C1Input.C1PictureBox
    Private TxtInstrucao1 As C1.Win.C1Input.C1TextBox
    Private TxtInstrucao2 As C1.Win.C1Input.C1TextBox
    Private GrupoCobranca As System.Windows.Forms.GroupBox
    Private OpcaoSemRegistro As System.Windows.Forms.RadioButton
    Private OpcaoComRegistro As System.Windows.Forms.RadioButton
    Private c1PictureBox1 As C1.Win.C1Input.C1PictureBox
End Class
