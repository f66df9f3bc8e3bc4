Partial Class Belvebex
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private toolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend BotaoAdm As System.Windows.Forms.PictureBox
    Friend BotaoComercial As System.Windows.Forms.PictureBox
    Friend BotaoControladoria As System.Windows.Forms.PictureBox
    Friend DicaBelvebex As System.Windows.Forms.ToolTip
    Friend BotaoRealTalk As System.Windows.Forms.PictureBox
    Friend MnuAtalhoPrograma As System.Windows.Forms.ContextMenuStrip
    Friend MnuProgramaFavoritos As System.Windows.Forms.ToolStripMenuItem
    Friend MnuProgramaExecutar As System.Windows.Forms.ToolStripMenuItem
    Friend MnuUltimosAcessos As System.Windows.Forms.ContextMenuStrip
    Friend MnuUltimosFavoritos As System.Windows.Forms.ToolStripMenuItem
    Friend MnuUltimosExecutar As System.Windows.Forms.ToolStripMenuItem
    Friend MnuOpcoesGerais As System.Windows.Forms.ContextMenuStrip
    Friend AlterarMinhaSenhaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend VerificarMeuCadastroParaChatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend TempoparaChat As System.Windows.Forms.Timer
    Friend TxtUsuario As System.Windows.Forms.TextBox
    Friend LblUsuario As System.Windows.Forms.Label
    Friend CbEmpresa As System.Windows.Forms.ComboBox
    Friend LblEmpresa As System.Windows.Forms.Label
    Friend BotaoSQL As System.Windows.Forms.PictureBox
    Friend PainelPrincipal As System.Windows.Forms.Panel
    Friend Panel1 As System.Windows.Forms.Panel
    Friend BotaoCalculadora As System.Windows.Forms.PictureBox
    Friend SombraIconeAdm As System.Windows.Forms.PictureBox
    Friend SombraIconeControle As System.Windows.Forms.PictureBox
    Friend SombraIconeControladoria As System.Windows.Forms.PictureBox
    Friend SombraIconeComercial As System.Windows.Forms.PictureBox
    Friend FinanceiroPessoalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private meuEstiloToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private LblVersao As System.Windows.Forms.Label
    Friend FiguraWWW As System.Windows.Forms.PictureBox
    Private LblSuporte As System.Windows.Forms.Label
    Friend BotaoCentroControle As System.Windows.Forms.PictureBox
    Private panel2 As System.Windows.Forms.Panel
    Friend CbCredenciada As System.Windows.Forms.ComboBox
    Friend SombraIconeFinanceiro As System.Windows.Forms.PictureBox
    Friend BotaoFinanceiro As System.Windows.Forms.PictureBox
    Friend pictureBox1 As System.Windows.Forms.PictureBox
    Friend Botaoreimprime As System.Windows.Forms.PictureBox
    Friend label1 As System.Windows.Forms.Label
    Friend BotaoFechar As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Belvebex))
        Me.DicaBelvebex = New System.Windows.Forms.ToolTip(Me.components)
        Me.BotaoRealTalk = New System.Windows.Forms.PictureBox
        Me.BotaoAdm = New System.Windows.Forms.PictureBox
        Me.BotaoControladoria = New System.Windows.Forms.PictureBox
        Me.BotaoComercial = New System.Windows.Forms.PictureBox
        Me.CbEmpresa = New System.Windows.Forms.ComboBox
        Me.BotaoSQL = New System.Windows.Forms.PictureBox
        Me.BotaoCalculadora = New System.Windows.Forms.PictureBox
        Me.BotaoCentroControle = New System.Windows.Forms.PictureBox
        Me.CbCredenciada = New System.Windows.Forms.ComboBox
        Me.BotaoFinanceiro = New System.Windows.Forms.PictureBox
        Me.Botaoreimprime = New System.Windows.Forms.PictureBox
        Me.BotaoFechar = New System.Windows.Forms.PictureBox
        Me.MnuAtalhoPrograma = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuProgramaFavoritos = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuProgramaExecutar = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuUltimosAcessos = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuUltimosFavoritos = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuUltimosExecutar = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.MnuOpcoesGerais = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AlterarMinhaSenhaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VerificarMeuCadastroParaChatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FinanceiroPessoalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.meuEstiloToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TempoparaChat = New System.Windows.Forms.Timer(Me.components)
        Me.TxtUsuario = New System.Windows.Forms.TextBox
        Me.LblUsuario = New System.Windows.Forms.Label
        Me.LblEmpresa = New System.Windows.Forms.Label
        Me.PainelPrincipal = New System.Windows.Forms.Panel
        Me.pictureBox1 = New System.Windows.Forms.PictureBox
        Me.SombraIconeFinanceiro = New System.Windows.Forms.PictureBox
        Me.SombraIconeControle = New System.Windows.Forms.PictureBox
        Me.panel2 = New System.Windows.Forms.Panel
        Me.LblSuporte = New System.Windows.Forms.Label
        Me.LblVersao = New System.Windows.Forms.Label
        Me.SombraIconeControladoria = New System.Windows.Forms.PictureBox
        Me.SombraIconeComercial = New System.Windows.Forms.PictureBox
        Me.SombraIconeAdm = New System.Windows.Forms.PictureBox
        Me.FiguraWWW = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.label1 = New System.Windows.Forms.Label
        CType(Me.BotaoRealTalk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoAdm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoControladoria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoComercial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoSQL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoCalculadora, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoCentroControle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoFinanceiro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Botaoreimprime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoFechar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MnuAtalhoPrograma.SuspendLayout()
        Me.MnuUltimosAcessos.SuspendLayout()
        Me.MnuOpcoesGerais.SuspendLayout()
        Me.PainelPrincipal.SuspendLayout()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SombraIconeFinanceiro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SombraIconeControle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel2.SuspendLayout()
        CType(Me.SombraIconeControladoria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SombraIconeComercial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SombraIconeAdm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FiguraWWW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DicaBelvebex
        '
        Me.DicaBelvebex.AutomaticDelay = 0
        Me.DicaBelvebex.AutoPopDelay = 8300
        Me.DicaBelvebex.InitialDelay = 0
        Me.DicaBelvebex.ReshowDelay = 166
        Me.DicaBelvebex.ShowAlways = True
        '
        'BotaoRealTalk
        '
        Me.BotaoRealTalk.AccessibleDescription = ""
        Me.BotaoRealTalk.AccessibleName = ""
        Me.BotaoRealTalk.BackgroundImage = CType(resources.GetObject("BotaoRealTalk.BackgroundImage"), System.Drawing.Image)
        Me.BotaoRealTalk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoRealTalk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoRealTalk.Image = CType(resources.GetObject("BotaoRealTalk.Image"), System.Drawing.Image)
        Me.BotaoRealTalk.Location = New System.Drawing.Point(8, 67)
        Me.BotaoRealTalk.Name = "BotaoRealTalk"
        Me.BotaoRealTalk.Size = New System.Drawing.Size(45, 45)
        Me.BotaoRealTalk.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BotaoRealTalk.TabIndex = 31
        Me.BotaoRealTalk.TabStop = False
        Me.BotaoRealTalk.Tag = ""
        Me.DicaBelvebex.SetToolTip(Me.BotaoRealTalk, "Chat entre usuários e suporte Belvebex")
        AddHandler Me.BotaoRealTalk.MouseLeave, AddressOf Me.BotaoRealTalk_MouseLeave
        AddHandler Me.BotaoRealTalk.Click, AddressOf Me.BotaoRealTalk_Click
        AddHandler Me.BotaoRealTalk.MouseHover, AddressOf Me.BotaoRealTalk_MouseHover
        '
        'BotaoAdm
        '
        Me.BotaoAdm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoAdm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoAdm.Image = CType(resources.GetObject("BotaoAdm.Image"), System.Drawing.Image)
        Me.BotaoAdm.Location = New System.Drawing.Point(248, 50)
        Me.BotaoAdm.Name = "BotaoAdm"
        Me.BotaoAdm.Size = New System.Drawing.Size(42, 42)
        Me.BotaoAdm.TabIndex = 2
        Me.BotaoAdm.TabStop = False
        Me.DicaBelvebex.SetToolTip(Me.BotaoAdm, "Extrato")
        Me.BotaoAdm.WaitOnLoad = True
        AddHandler Me.BotaoAdm.Click, AddressOf Me.BotaoAdm_Click
        AddHandler Me.BotaoAdm.MouseDown, AddressOf Me.BotaoAdm_MouseDown
        '
        'BotaoControladoria
        '
        Me.BotaoControladoria.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoControladoria.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoControladoria.Image = CType(resources.GetObject("BotaoControladoria.Image"), System.Drawing.Image)
        Me.BotaoControladoria.Location = New System.Drawing.Point(327, 52)
        Me.BotaoControladoria.Name = "BotaoControladoria"
        Me.BotaoControladoria.Size = New System.Drawing.Size(42, 42)
        Me.BotaoControladoria.TabIndex = 11
        Me.BotaoControladoria.TabStop = False
        Me.DicaBelvebex.SetToolTip(Me.BotaoControladoria, "Cancelamento de Vendas")
        Me.BotaoControladoria.WaitOnLoad = True
        AddHandler Me.BotaoControladoria.Click, AddressOf Me.BotaoControladoria_Click
        AddHandler Me.BotaoControladoria.MouseDown, AddressOf Me.BotaoControladoria_MouseDown
        '
        'BotaoComercial
        '
        Me.BotaoComercial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoComercial.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoComercial.Image = CType(resources.GetObject("BotaoComercial.Image"), System.Drawing.Image)
        Me.BotaoComercial.Location = New System.Drawing.Point(170, 51)
        Me.BotaoComercial.Name = "BotaoComercial"
        Me.BotaoComercial.Size = New System.Drawing.Size(42, 42)
        Me.BotaoComercial.TabIndex = 10
        Me.BotaoComercial.TabStop = False
        Me.DicaBelvebex.SetToolTip(Me.BotaoComercial, "Vendas")
        Me.BotaoComercial.WaitOnLoad = True
        AddHandler Me.BotaoComercial.Click, AddressOf Me.BotaoComercial_Click
        AddHandler Me.BotaoComercial.MouseDown, AddressOf Me.BotaoComercial_MouseDown
        '
        'CbEmpresa
        '
        Me.CbEmpresa.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CbEmpresa.BackColor = System.Drawing.Color.Lavender
        Me.CbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbEmpresa.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbEmpresa.ForeColor = System.Drawing.Color.SteelBlue
        Me.CbEmpresa.FormattingEnabled = True
        Me.CbEmpresa.Location = New System.Drawing.Point(136, 5)
        Me.CbEmpresa.MaxDropDownItems = 14
        Me.CbEmpresa.Name = "CbEmpresa"
        Me.CbEmpresa.Size = New System.Drawing.Size(383, 21)
        Me.CbEmpresa.TabIndex = 1
        Me.DicaBelvebex.SetToolTip(Me.CbEmpresa, "Escolha a empresa/filial que você deseja acessar as informações")
        AddHandler Me.CbEmpresa.SelectedValueChanged, AddressOf Me.CbEmpresa_SelectedValueChanged
        '
        'BotaoSQL
        '
        Me.BotaoSQL.AccessibleDescription = ""
        Me.BotaoSQL.AccessibleName = ""
        Me.BotaoSQL.BackgroundImage = CType(resources.GetObject("BotaoSQL.BackgroundImage"), System.Drawing.Image)
        Me.BotaoSQL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoSQL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoSQL.Image = CType(resources.GetObject("BotaoSQL.Image"), System.Drawing.Image)
        Me.BotaoSQL.Location = New System.Drawing.Point(8, 127)
        Me.BotaoSQL.Name = "BotaoSQL"
        Me.BotaoSQL.Size = New System.Drawing.Size(45, 45)
        Me.BotaoSQL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BotaoSQL.TabIndex = 35
        Me.BotaoSQL.TabStop = False
        Me.BotaoSQL.Tag = ""
        Me.DicaBelvebex.SetToolTip(Me.BotaoSQL, "Acesso a ferramenta de  SQL")
        AddHandler Me.BotaoSQL.MouseLeave, AddressOf Me.BotaoSQL_MouseLeave
        AddHandler Me.BotaoSQL.Click, AddressOf Me.BotaoSQL_Click
        AddHandler Me.BotaoSQL.MouseHover, AddressOf Me.BotaoSQL_MouseHover
        '
        'BotaoCalculadora
        '
        Me.BotaoCalculadora.AccessibleDescription = ""
        Me.BotaoCalculadora.AccessibleName = ""
        Me.BotaoCalculadora.BackgroundImage = CType(resources.GetObject("BotaoCalculadora.BackgroundImage"), System.Drawing.Image)
        Me.BotaoCalculadora.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoCalculadora.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoCalculadora.Image = CType(resources.GetObject("BotaoCalculadora.Image"), System.Drawing.Image)
        Me.BotaoCalculadora.Location = New System.Drawing.Point(8, 8)
        Me.BotaoCalculadora.Name = "BotaoCalculadora"
        Me.BotaoCalculadora.Size = New System.Drawing.Size(45, 45)
        Me.BotaoCalculadora.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BotaoCalculadora.TabIndex = 33
        Me.BotaoCalculadora.TabStop = False
        Me.BotaoCalculadora.Tag = ""
        Me.DicaBelvebex.SetToolTip(Me.BotaoCalculadora, "Calculadora do Windows")
        AddHandler Me.BotaoCalculadora.MouseLeave, AddressOf Me.BotaoCalculadora_MouseLeave
        AddHandler Me.BotaoCalculadora.Click, AddressOf Me.BotaoCalculadora_Click
        AddHandler Me.BotaoCalculadora.MouseHover, AddressOf Me.BotaoCalculadora_MouseHover
        '
        'BotaoCentroControle
        '
        Me.BotaoCentroControle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoCentroControle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoCentroControle.Image = CType(resources.GetObject("BotaoCentroControle.Image"), System.Drawing.Image)
        Me.BotaoCentroControle.Location = New System.Drawing.Point(559, 51)
        Me.BotaoCentroControle.Name = "BotaoCentroControle"
        Me.BotaoCentroControle.Size = New System.Drawing.Size(42, 42)
        Me.BotaoCentroControle.TabIndex = 56
        Me.BotaoCentroControle.TabStop = False
        Me.DicaBelvebex.SetToolTip(Me.BotaoCentroControle, "Centro de Controle")
        Me.BotaoCentroControle.WaitOnLoad = True
        AddHandler Me.BotaoCentroControle.Click, AddressOf Me.BotaoCentroControle_Click_1
        '
        'CbCredenciada
        '
        Me.CbCredenciada.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CbCredenciada.BackColor = System.Drawing.Color.Lavender
        Me.CbCredenciada.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbCredenciada.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCredenciada.ForeColor = System.Drawing.Color.SteelBlue
        Me.CbCredenciada.FormattingEnabled = True
        Me.CbCredenciada.Location = New System.Drawing.Point(136, 30)
        Me.CbCredenciada.MaxDropDownItems = 14
        Me.CbCredenciada.Name = "CbCredenciada"
        Me.CbCredenciada.Size = New System.Drawing.Size(383, 21)
        Me.CbCredenciada.TabIndex = 44
        Me.DicaBelvebex.SetToolTip(Me.CbCredenciada, "Escolha a credenciada que você deseja acessar as informações")
        AddHandler Me.CbCredenciada.SelectedValueChanged, AddressOf Me.CbCredenciada_SelectedValueChanged
        '
        'BotaoFinanceiro
        '
        Me.BotaoFinanceiro.AccessibleDescription = "Financeiro"
        Me.BotaoFinanceiro.AccessibleName = "Financeiro"
        Me.BotaoFinanceiro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoFinanceiro.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoFinanceiro.Image = CType(resources.GetObject("BotaoFinanceiro.Image"), System.Drawing.Image)
        Me.BotaoFinanceiro.Location = New System.Drawing.Point(408, 52)
        Me.BotaoFinanceiro.Name = "BotaoFinanceiro"
        Me.BotaoFinanceiro.Size = New System.Drawing.Size(42, 42)
        Me.BotaoFinanceiro.TabIndex = 62
        Me.BotaoFinanceiro.TabStop = False
        Me.BotaoFinanceiro.Tag = ""
        Me.DicaBelvebex.SetToolTip(Me.BotaoFinanceiro, "Recebimento")
        Me.BotaoFinanceiro.WaitOnLoad = True
        AddHandler Me.BotaoFinanceiro.Click, AddressOf Me.BotaoFinanceiro_Click
        '
        'Botaoreimprime
        '
        Me.Botaoreimprime.AccessibleDescription = "Financeiro"
        Me.Botaoreimprime.AccessibleName = "Financeiro"
        Me.Botaoreimprime.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Botaoreimprime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Botaoreimprime.Image = Global.Belvebex.My.Resources.Resources.Print3
        Me.Botaoreimprime.Location = New System.Drawing.Point(486, 52)
        Me.Botaoreimprime.Name = "Botaoreimprime"
        Me.Botaoreimprime.Size = New System.Drawing.Size(42, 42)
        Me.Botaoreimprime.TabIndex = 65
        Me.Botaoreimprime.TabStop = False
        Me.Botaoreimprime.Tag = ""
        Me.DicaBelvebex.SetToolTip(Me.Botaoreimprime, "Reimpressão")
        Me.Botaoreimprime.WaitOnLoad = True
        AddHandler Me.Botaoreimprime.Click, AddressOf Me.Botaoreimprime_Click
        '
        'BotaoFechar
        '
        Me.BotaoFechar.AccessibleDescription = ""
        Me.BotaoFechar.AccessibleName = ""
        Me.BotaoFechar.BackgroundImage = CType(resources.GetObject("BotaoFechar.BackgroundImage"), System.Drawing.Image)
        Me.BotaoFechar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoFechar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoFechar.Image = Global.Belvebex.My.Resources.Resources.ico_ajuda
        Me.BotaoFechar.Location = New System.Drawing.Point(8, 253)
        Me.BotaoFechar.Name = "BotaoFechar"
        Me.BotaoFechar.Size = New System.Drawing.Size(45, 45)
        Me.BotaoFechar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BotaoFechar.TabIndex = 36
        Me.BotaoFechar.TabStop = False
        Me.BotaoFechar.Tag = ""
        Me.DicaBelvebex.SetToolTip(Me.BotaoFechar, "Fechar o sistema")
        AddHandler Me.BotaoFechar.MouseLeave, AddressOf Me.BotaoFechar_MouseLeave
        AddHandler Me.BotaoFechar.Click, AddressOf Me.BotaoFechar_Click
        AddHandler Me.BotaoFechar.MouseHover, AddressOf Me.BotaoFechar_MouseHover
        '
        'MnuAtalhoPrograma
        '
        Me.MnuAtalhoPrograma.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuProgramaFavoritos, Me.MnuProgramaExecutar})
        Me.MnuAtalhoPrograma.Name = "MnuAtalhoProgramas"
        Me.MnuAtalhoPrograma.Size = New System.Drawing.Size(68, 48)
        '
        'MnuProgramaFavoritos
        '
        Me.MnuProgramaFavoritos.Name = "MnuProgramaFavoritos"
        Me.MnuProgramaFavoritos.Size = New System.Drawing.Size(67, 22)
        '
        'MnuProgramaExecutar
        '
        Me.MnuProgramaExecutar.Name = "MnuProgramaExecutar"
        Me.MnuProgramaExecutar.Size = New System.Drawing.Size(67, 22)
        '
        'MnuUltimosAcessos
        '
        Me.MnuUltimosAcessos.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuUltimosFavoritos, Me.MnuUltimosExecutar})
        Me.MnuUltimosAcessos.Name = "MnuAtalhoProgramas"
        Me.MnuUltimosAcessos.Size = New System.Drawing.Size(68, 48)
        '
        'MnuUltimosFavoritos
        '
        Me.MnuUltimosFavoritos.Name = "MnuUltimosFavoritos"
        Me.MnuUltimosFavoritos.Size = New System.Drawing.Size(67, 22)
        '
        'MnuUltimosExecutar
        '
        Me.MnuUltimosExecutar.Name = "MnuUltimosExecutar"
        Me.MnuUltimosExecutar.Size = New System.Drawing.Size(67, 22)
        '
        'toolStripStatusLabel1
        '
        Me.toolStripStatusLabel1.Name = "toolStripStatusLabel1"
        Me.toolStripStatusLabel1.Size = New System.Drawing.Size(52, 17)
        Me.toolStripStatusLabel1.Text = "Belvebex: "
        '
        'MnuOpcoesGerais
        '
        Me.MnuOpcoesGerais.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlterarMinhaSenhaToolStripMenuItem, Me.VerificarMeuCadastroParaChatToolStripMenuItem, Me.FinanceiroPessoalToolStripMenuItem, Me.meuEstiloToolStripMenuItem})
        Me.MnuOpcoesGerais.Name = "MnuOpcoesGerais"
        Me.MnuOpcoesGerais.Size = New System.Drawing.Size(245, 92)
        '
        'AlterarMinhaSenhaToolStripMenuItem
        '
        Me.AlterarMinhaSenhaToolStripMenuItem.Name = "AlterarMinhaSenhaToolStripMenuItem"
        Me.AlterarMinhaSenhaToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.AlterarMinhaSenhaToolStripMenuItem.Text = "Alterar minha senha"
        AddHandler Me.AlterarMinhaSenhaToolStripMenuItem.Click, AddressOf Me.AlterarMinhaSenhaToolStripMenuItem_Click
        '
        'VerificarMeuCadastroParaChatToolStripMenuItem
        '
        Me.VerificarMeuCadastroParaChatToolStripMenuItem.Name = "VerificarMeuCadastroParaChatToolStripMenuItem"
        Me.VerificarMeuCadastroParaChatToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.VerificarMeuCadastroParaChatToolStripMenuItem.Text = "Verificar meu cadastro para chat"
        AddHandler Me.VerificarMeuCadastroParaChatToolStripMenuItem.Click, AddressOf Me.VerificarMeuCadastroParaChatToolStripMenuItem_Click
        '
        'FinanceiroPessoalToolStripMenuItem
        '
        Me.FinanceiroPessoalToolStripMenuItem.Name = "FinanceiroPessoalToolStripMenuItem"
        Me.FinanceiroPessoalToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.FinanceiroPessoalToolStripMenuItem.Text = "Meu Controle Financeiro"
        AddHandler Me.FinanceiroPessoalToolStripMenuItem.Click, AddressOf Me.FinanceiroPessoalToolStripMenuItem_Click
        '
        'meuEstiloToolStripMenuItem
        '
        Me.meuEstiloToolStripMenuItem.Name = "meuEstiloToolStripMenuItem"
        Me.meuEstiloToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.meuEstiloToolStripMenuItem.Text = "Meu Estilo"
        AddHandler Me.meuEstiloToolStripMenuItem.Click, AddressOf Me.meuEstiloToolStripMenuItem_Click
        '
        'TempoparaChat
        '
        Me.TempoparaChat.Enabled = True
        Me.TempoparaChat.Interval = 1024
        AddHandler Me.TempoparaChat.Tick, AddressOf Me.TempoparaChat_Tick
        '
        'TxtUsuario
        '
        Me.TxtUsuario.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtUsuario.BackColor = System.Drawing.Color.Lavender
        Me.TxtUsuario.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUsuario.ForeColor = System.Drawing.Color.SteelBlue
        Me.TxtUsuario.Location = New System.Drawing.Point(136, 56)
        Me.TxtUsuario.MaxLength = 10
        Me.TxtUsuario.Name = "TxtUsuario"
        Me.TxtUsuario.ReadOnly = True
        Me.TxtUsuario.Size = New System.Drawing.Size(383, 21)
        Me.TxtUsuario.TabIndex = 16
        '
        'LblUsuario
        '
        Me.LblUsuario.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblUsuario.AutoSize = True
        Me.LblUsuario.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUsuario.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblUsuario.Location = New System.Drawing.Point(18, 59)
        Me.LblUsuario.Name = "LblUsuario"
        Me.LblUsuario.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblUsuario.Size = New System.Drawing.Size(113, 13)
        Me.LblUsuario.TabIndex = 17
        Me.LblUsuario.Text = "Usuário Conectado"
        '
        'LblEmpresa
        '
        Me.LblEmpresa.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblEmpresa.AutoSize = True
        Me.LblEmpresa.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEmpresa.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblEmpresa.Location = New System.Drawing.Point(75, 8)
        Me.LblEmpresa.Name = "LblEmpresa"
        Me.LblEmpresa.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblEmpresa.Size = New System.Drawing.Size(56, 13)
        Me.LblEmpresa.TabIndex = 21
        Me.LblEmpresa.Text = "Empresa"
        '
        'PainelPrincipal
        '
        Me.PainelPrincipal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PainelPrincipal.Controls.Add(Me.pictureBox1)
        Me.PainelPrincipal.Controls.Add(Me.Botaoreimprime)
        Me.PainelPrincipal.Controls.Add(Me.SombraIconeFinanceiro)
        Me.PainelPrincipal.Controls.Add(Me.BotaoFinanceiro)
        Me.PainelPrincipal.Controls.Add(Me.SombraIconeControle)
        Me.PainelPrincipal.Controls.Add(Me.panel2)
        Me.PainelPrincipal.Controls.Add(Me.BotaoCentroControle)
        Me.PainelPrincipal.Controls.Add(Me.LblSuporte)
        Me.PainelPrincipal.Controls.Add(Me.LblVersao)
        Me.PainelPrincipal.Controls.Add(Me.SombraIconeControladoria)
        Me.PainelPrincipal.Controls.Add(Me.SombraIconeComercial)
        Me.PainelPrincipal.Controls.Add(Me.SombraIconeAdm)
        Me.PainelPrincipal.Controls.Add(Me.FiguraWWW)
        Me.PainelPrincipal.Controls.Add(Me.BotaoComercial)
        Me.PainelPrincipal.Controls.Add(Me.BotaoAdm)
        Me.PainelPrincipal.Controls.Add(Me.BotaoControladoria)
        Me.PainelPrincipal.Controls.Add(Me.Panel1)
        Me.PainelPrincipal.Location = New System.Drawing.Point(7, 14)
        Me.PainelPrincipal.Name = "PainelPrincipal"
        Me.PainelPrincipal.Size = New System.Drawing.Size(632, 326)
        Me.PainelPrincipal.TabIndex = 40
        AddHandler Me.PainelPrincipal.MouseLeave, AddressOf Me.PainelPrincipal_MouseLeave
        AddHandler Me.PainelPrincipal.Click, AddressOf Me.PainelPrincipal_Click
        '
        'pictureBox1
        '
        Me.pictureBox1.Image = CType(resources.GetObject("pictureBox1.Image"), System.Drawing.Image)
        Me.pictureBox1.Location = New System.Drawing.Point(471, 92)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(67, 10)
        Me.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictureBox1.TabIndex = 66
        Me.pictureBox1.TabStop = False
        '
        'SombraIconeFinanceiro
        '
        Me.SombraIconeFinanceiro.Image = CType(resources.GetObject("SombraIconeFinanceiro.Image"), System.Drawing.Image)
        Me.SombraIconeFinanceiro.Location = New System.Drawing.Point(393, 92)
        Me.SombraIconeFinanceiro.Name = "SombraIconeFinanceiro"
        Me.SombraIconeFinanceiro.Size = New System.Drawing.Size(67, 10)
        Me.SombraIconeFinanceiro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SombraIconeFinanceiro.TabIndex = 63
        Me.SombraIconeFinanceiro.TabStop = False
        '
        'SombraIconeControle
        '
        Me.SombraIconeControle.Image = CType(resources.GetObject("SombraIconeControle.Image"), System.Drawing.Image)
        Me.SombraIconeControle.Location = New System.Drawing.Point(546, 92)
        Me.SombraIconeControle.Name = "SombraIconeControle"
        Me.SombraIconeControle.Size = New System.Drawing.Size(67, 10)
        Me.SombraIconeControle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SombraIconeControle.TabIndex = 53
        Me.SombraIconeControle.TabStop = False
        '
        'panel2
        '
        Me.panel2.BackgroundImage = Global.Belvebex.My.Resources.Resources.funco_icones
        Me.panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panel2.Controls.Add(Me.BotaoFechar)
        Me.panel2.Controls.Add(Me.BotaoCalculadora)
        Me.panel2.Controls.Add(Me.BotaoRealTalk)
        Me.panel2.Controls.Add(Me.BotaoSQL)
        Me.panel2.Location = New System.Drawing.Point(3, 3)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(71, 317)
        Me.panel2.TabIndex = 57
        '
        'LblSuporte
        '
        Me.LblSuporte.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSuporte.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblSuporte.Location = New System.Drawing.Point(122, 276)
        Me.LblSuporte.Name = "LblSuporte"
        Me.LblSuporte.Size = New System.Drawing.Size(238, 16)
        Me.LblSuporte.TabIndex = 55
        Me.LblSuporte.Text = "Para suporte ligue: "
        Me.LblSuporte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblVersao
        '
        Me.LblVersao.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVersao.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblVersao.Location = New System.Drawing.Point(449, 304)
        Me.LblVersao.Name = "LblVersao"
        Me.LblVersao.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblVersao.Size = New System.Drawing.Size(169, 16)
        Me.LblVersao.TabIndex = 54
        Me.LblVersao.Text = "Versão"
        '
        'SombraIconeControladoria
        '
        Me.SombraIconeControladoria.Image = CType(resources.GetObject("SombraIconeControladoria.Image"), System.Drawing.Image)
        Me.SombraIconeControladoria.Location = New System.Drawing.Point(314, 92)
        Me.SombraIconeControladoria.Name = "SombraIconeControladoria"
        Me.SombraIconeControladoria.Size = New System.Drawing.Size(67, 10)
        Me.SombraIconeControladoria.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SombraIconeControladoria.TabIndex = 52
        Me.SombraIconeControladoria.TabStop = False
        '
        'SombraIconeComercial
        '
        Me.SombraIconeComercial.Image = CType(resources.GetObject("SombraIconeComercial.Image"), System.Drawing.Image)
        Me.SombraIconeComercial.Location = New System.Drawing.Point(235, 92)
        Me.SombraIconeComercial.Name = "SombraIconeComercial"
        Me.SombraIconeComercial.Size = New System.Drawing.Size(67, 10)
        Me.SombraIconeComercial.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SombraIconeComercial.TabIndex = 49
        Me.SombraIconeComercial.TabStop = False
        '
        'SombraIconeAdm
        '
        Me.SombraIconeAdm.Image = CType(resources.GetObject("SombraIconeAdm.Image"), System.Drawing.Image)
        Me.SombraIconeAdm.Location = New System.Drawing.Point(156, 92)
        Me.SombraIconeAdm.Name = "SombraIconeAdm"
        Me.SombraIconeAdm.Size = New System.Drawing.Size(67, 10)
        Me.SombraIconeAdm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SombraIconeAdm.TabIndex = 48
        Me.SombraIconeAdm.TabStop = False
        '
        'FiguraWWW
        '
        Me.FiguraWWW.ContextMenuStrip = Me.MnuAtalhoPrograma
        Me.FiguraWWW.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FiguraWWW.Image = CType(resources.GetObject("FiguraWWW.Image"), System.Drawing.Image)
        Me.FiguraWWW.Location = New System.Drawing.Point(143, 210)
        Me.FiguraWWW.Name = "FiguraWWW"
        Me.FiguraWWW.Size = New System.Drawing.Size(472, 91)
        Me.FiguraWWW.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FiguraWWW.TabIndex = 46
        Me.FiguraWWW.TabStop = False
        AddHandler Me.FiguraWWW.Click, AddressOf Me.FiguraWWW_Click_1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.Controls.Add(Me.label1)
        Me.Panel1.Controls.Add(Me.CbCredenciada)
        Me.Panel1.Controls.Add(Me.LblEmpresa)
        Me.Panel1.Controls.Add(Me.CbEmpresa)
        Me.Panel1.Controls.Add(Me.TxtUsuario)
        Me.Panel1.Controls.Add(Me.LblUsuario)
        Me.Panel1.Location = New System.Drawing.Point(85, 112)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(530, 92)
        Me.Panel1.TabIndex = 45
        '
        'label1
        '
        Me.label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.label1.Location = New System.Drawing.Point(53, 33)
        Me.label1.Name = "label1"
        Me.label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.label1.Size = New System.Drawing.Size(77, 13)
        Me.label1.TabIndex = 45
        Me.label1.Text = "Credenciada"
        '
        'Belvebex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.BackgroundImage = Global.Belvebex.My.Resources.Resources.fundo_geral
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(648, 357)
        Me.ContextMenuStrip = Me.MnuOpcoesGerais
        Me.Controls.Add(Me.PainelPrincipal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = System.Windows.Forms.ImeMode.[Close]
        Me.MaximizeBox = False
        Me.Name = "Belvebex"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Belvebex - Vendas Cartão"
        AddHandler Me.Load, AddressOf Me.Belvebex_Load
        AddHandler Me.FormClosed, AddressOf Me.Belvebex_FormClosed
        CType(Me.BotaoRealTalk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoAdm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoControladoria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoComercial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoSQL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoCalculadora, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoCentroControle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoFinanceiro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Botaoreimprime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoFechar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnuAtalhoPrograma.ResumeLayout(False)
        Me.MnuUltimosAcessos.ResumeLayout(False)
        Me.MnuOpcoesGerais.ResumeLayout(False)
        Me.PainelPrincipal.ResumeLayout(False)
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SombraIconeFinanceiro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SombraIconeControle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel2.ResumeLayout(False)
        CType(Me.SombraIconeControladoria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SombraIconeComercial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SombraIconeAdm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FiguraWWW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
