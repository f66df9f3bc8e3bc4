Partial Public Class Belvebex
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Friend BotaoEngenharia As System.Windows.Forms.PictureBox
    Friend BotaoFinanceiro As System.Windows.Forms.PictureBox
    Friend DicaBelvebex As System.Windows.Forms.ToolTip
    Friend BotaoBuscaProgramas As System.Windows.Forms.PictureBox
    Friend BotaoAgendaFone As System.Windows.Forms.PictureBox
    Friend BotaoRealTalk As System.Windows.Forms.PictureBox
    Friend BotaoBlocoNotas As System.Windows.Forms.PictureBox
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
    Friend BotaoAjuda As System.Windows.Forms.PictureBox
    Friend TxtUsuario As System.Windows.Forms.TextBox
    Friend LblUsuario As System.Windows.Forms.Label
    Friend CbEmpresa As System.Windows.Forms.ComboBox
    Friend LblEmpresa As System.Windows.Forms.Label
    Friend CbConveniada As System.Windows.Forms.ComboBox
    Friend LblFavoritos As System.Windows.Forms.Label
    Friend TxtPrograma As System.Windows.Forms.TextBox
    Friend FiguraLogoCliente As System.Windows.Forms.PictureBox
    Friend LblPrograma As System.Windows.Forms.Label
    Friend CbUltimosAcessos As System.Windows.Forms.ComboBox
    Friend Label2 As System.Windows.Forms.Label
    Friend BotaoSQL As System.Windows.Forms.PictureBox
    Friend BotaoAgendaCorporativa As System.Windows.Forms.PictureBox
    Friend PainelGrade As System.Windows.Forms.Panel
    Friend PainelPrincipal As System.Windows.Forms.Panel
    Friend BotaoCentroControle As System.Windows.Forms.PictureBox
    Friend Panel2 As System.Windows.Forms.Panel
    Friend FiguraEmpresa As System.Windows.Forms.PictureBox
    Friend PictureBox2 As System.Windows.Forms.PictureBox
    Friend Panel1 As System.Windows.Forms.Panel
    Friend BotaoCalculadora As System.Windows.Forms.PictureBox
    Friend SombraIconeAdm As System.Windows.Forms.PictureBox
    Friend SombraIconeControle As System.Windows.Forms.PictureBox
    Friend SombraIconeControladoria As System.Windows.Forms.PictureBox
    Friend SombraIconeEngenharia As System.Windows.Forms.PictureBox
    Friend SombraIconeFinanceiro As System.Windows.Forms.PictureBox
    Friend SombraIconeComercial As System.Windows.Forms.PictureBox
    Friend FinanceiroPessoalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private meuEstiloToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private panel3 As System.Windows.Forms.Panel
    Friend CalendarioAgenda As System.Windows.Forms.MonthCalendar
    Private PainelGradeCompromisso As System.Windows.Forms.Panel
    Friend DGCompromisso As System.Windows.Forms.DataGridView
    Private hora As System.Windows.Forms.DataGridViewTextBoxColumn
    Private Compromisso As System.Windows.Forms.DataGridViewTextBoxColumn
    Private Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Private LblVersao As System.Windows.Forms.Label
    Friend FiguraWWW As System.Windows.Forms.PictureBox
    Private LblSuporte As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Belvebex))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.DicaBelvebex = New System.Windows.Forms.ToolTip(Me.components)
        Me.BotaoAjuda = New System.Windows.Forms.PictureBox
        Me.BotaoAgendaFone = New System.Windows.Forms.PictureBox
        Me.BotaoBlocoNotas = New System.Windows.Forms.PictureBox
        Me.BotaoRealTalk = New System.Windows.Forms.PictureBox
        Me.BotaoBuscaProgramas = New System.Windows.Forms.PictureBox
        Me.BotaoAdm = New System.Windows.Forms.PictureBox
        Me.BotaoControladoria = New System.Windows.Forms.PictureBox
        Me.BotaoEngenharia = New System.Windows.Forms.PictureBox
        Me.BotaoComercial = New System.Windows.Forms.PictureBox
        Me.BotaoFinanceiro = New System.Windows.Forms.PictureBox
        Me.CbEmpresa = New System.Windows.Forms.ComboBox
        Me.CbConveniada = New System.Windows.Forms.ComboBox
        Me.TxtPrograma = New System.Windows.Forms.TextBox
        Me.MnuAtalhoPrograma = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuProgramaFavoritos = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuProgramaExecutar = New System.Windows.Forms.ToolStripMenuItem
        Me.CbUltimosAcessos = New System.Windows.Forms.ComboBox
        Me.MnuUltimosAcessos = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuUltimosFavoritos = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuUltimosExecutar = New System.Windows.Forms.ToolStripMenuItem
        Me.BotaoSQL = New System.Windows.Forms.PictureBox
        Me.BotaoAgendaCorporativa = New System.Windows.Forms.PictureBox
        Me.BotaoCentroControle = New System.Windows.Forms.PictureBox
        Me.BotaoCalculadora = New System.Windows.Forms.PictureBox
        Me.CalendarioAgenda = New System.Windows.Forms.MonthCalendar
        Me.toolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.PainelGrade = New System.Windows.Forms.Panel
        Me.panel3 = New System.Windows.Forms.Panel
        Me.PainelGradeCompromisso = New System.Windows.Forms.Panel
        Me.DGCompromisso = New System.Windows.Forms.DataGridView
        Me.hora = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Compromisso = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.MnuOpcoesGerais = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AlterarMinhaSenhaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VerificarMeuCadastroParaChatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FinanceiroPessoalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.meuEstiloToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TempoparaChat = New System.Windows.Forms.Timer(Me.components)
        Me.TxtUsuario = New System.Windows.Forms.TextBox
        Me.LblUsuario = New System.Windows.Forms.Label
        Me.LblEmpresa = New System.Windows.Forms.Label
        Me.LblFavoritos = New System.Windows.Forms.Label
        Me.FiguraLogoCliente = New System.Windows.Forms.PictureBox
        Me.LblPrograma = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.FiguraEmpresa = New System.Windows.Forms.PictureBox
        Me.PainelPrincipal = New System.Windows.Forms.Panel
        Me.LblSuporte = New System.Windows.Forms.Label
        Me.LblVersao = New System.Windows.Forms.Label
        Me.SombraIconeControle = New System.Windows.Forms.PictureBox
        Me.SombraIconeControladoria = New System.Windows.Forms.PictureBox
        Me.SombraIconeEngenharia = New System.Windows.Forms.PictureBox
        Me.SombraIconeFinanceiro = New System.Windows.Forms.PictureBox
        Me.SombraIconeComercial = New System.Windows.Forms.PictureBox
        Me.SombraIconeAdm = New System.Windows.Forms.PictureBox
        Me.FiguraWWW = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        CType(Me.BotaoAjuda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoAgendaFone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoBlocoNotas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoRealTalk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoBuscaProgramas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoAdm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoControladoria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoEngenharia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoComercial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoFinanceiro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MnuAtalhoPrograma.SuspendLayout()
        Me.MnuUltimosAcessos.SuspendLayout()
        CType(Me.BotaoSQL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoAgendaCorporativa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoCentroControle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoCalculadora, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PainelGrade.SuspendLayout()
        Me.panel3.SuspendLayout()
        Me.PainelGradeCompromisso.SuspendLayout()
        CType(Me.DGCompromisso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MnuOpcoesGerais.SuspendLayout()
        CType(Me.FiguraLogoCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FiguraEmpresa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PainelPrincipal.SuspendLayout()
        CType(Me.SombraIconeControle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SombraIconeControladoria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SombraIconeEngenharia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SombraIconeFinanceiro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SombraIconeComercial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SombraIconeAdm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FiguraWWW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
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
        'BotaoAjuda
        '
        Me.BotaoAjuda.AccessibleDescription = ""
        Me.BotaoAjuda.AccessibleName = ""
        Me.BotaoAjuda.BackgroundImage = CType(resources.GetObject("BotaoAjuda.BackgroundImage"), System.Drawing.Image)
        Me.BotaoAjuda.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoAjuda.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoAjuda.Image = CType(resources.GetObject("BotaoAjuda.Image"), System.Drawing.Image)
        Me.BotaoAjuda.Location = New System.Drawing.Point(37, 392)
        Me.BotaoAjuda.Name = "BotaoAjuda"
        Me.BotaoAjuda.Size = New System.Drawing.Size(45, 45)
        Me.BotaoAjuda.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BotaoAjuda.TabIndex = 34
        Me.BotaoAjuda.TabStop = False
        Me.BotaoAjuda.Tag = ""
        Me.DicaBelvebex.SetToolTip(Me.BotaoAjuda, "Ajuda para Iniciar o Belvebex")
        AddHandler Me.BotaoAjuda.MouseLeave, AddressOf Me.BotaoAjuda_MouseLeave
        AddHandler Me.BotaoAjuda.Click, AddressOf Me.BotaoAjuda_Click
        AddHandler Me.BotaoAjuda.MouseHover, AddressOf Me.BotaoAjuda_MouseHover
        '
        'BotaoAgendaFone
        '
        Me.BotaoAgendaFone.AccessibleDescription = ""
        Me.BotaoAgendaFone.AccessibleName = ""
        Me.BotaoAgendaFone.BackgroundImage = CType(resources.GetObject("BotaoAgendaFone.BackgroundImage"), System.Drawing.Image)
        Me.BotaoAgendaFone.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoAgendaFone.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoAgendaFone.Image = CType(resources.GetObject("BotaoAgendaFone.Image"), System.Drawing.Image)
        Me.BotaoAgendaFone.Location = New System.Drawing.Point(37, 63)
        Me.BotaoAgendaFone.Name = "BotaoAgendaFone"
        Me.BotaoAgendaFone.Size = New System.Drawing.Size(45, 45)
        Me.BotaoAgendaFone.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BotaoAgendaFone.TabIndex = 30
        Me.BotaoAgendaFone.TabStop = False
        Me.BotaoAgendaFone.Tag = ""
        Me.DicaBelvebex.SetToolTip(Me.BotaoAgendaFone, "Agenda de telefones")
        AddHandler Me.BotaoAgendaFone.MouseLeave, AddressOf Me.BotaoAgendaFone_MouseLeave
        AddHandler Me.BotaoAgendaFone.Click, AddressOf Me.BotaoAgendaFone_Click
        AddHandler Me.BotaoAgendaFone.MouseHover, AddressOf Me.BotaoAgendaFone_MouseHover
        '
        'BotaoBlocoNotas
        '
        Me.BotaoBlocoNotas.AccessibleDescription = ""
        Me.BotaoBlocoNotas.AccessibleName = ""
        Me.BotaoBlocoNotas.BackgroundImage = CType(resources.GetObject("BotaoBlocoNotas.BackgroundImage"), System.Drawing.Image)
        Me.BotaoBlocoNotas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoBlocoNotas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoBlocoNotas.Image = CType(resources.GetObject("BotaoBlocoNotas.Image"), System.Drawing.Image)
        Me.BotaoBlocoNotas.Location = New System.Drawing.Point(37, 116)
        Me.BotaoBlocoNotas.Name = "BotaoBlocoNotas"
        Me.BotaoBlocoNotas.Size = New System.Drawing.Size(45, 45)
        Me.BotaoBlocoNotas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BotaoBlocoNotas.TabIndex = 32
        Me.BotaoBlocoNotas.TabStop = False
        Me.BotaoBlocoNotas.Tag = ""
        Me.DicaBelvebex.SetToolTip(Me.BotaoBlocoNotas, "Bloco de notas")
        AddHandler Me.BotaoBlocoNotas.MouseLeave, AddressOf Me.BotaoBlocoNotas_MouseLeave
        AddHandler Me.BotaoBlocoNotas.Click, AddressOf Me.BotaoBlocoNotas_Click
        AddHandler Me.BotaoBlocoNotas.MouseHover, AddressOf Me.BotaoBlocoNotas_MouseHover
        '
        'BotaoRealTalk
        '
        Me.BotaoRealTalk.AccessibleDescription = ""
        Me.BotaoRealTalk.AccessibleName = ""
        Me.BotaoRealTalk.BackgroundImage = CType(resources.GetObject("BotaoRealTalk.BackgroundImage"), System.Drawing.Image)
        Me.BotaoRealTalk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoRealTalk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoRealTalk.Image = CType(resources.GetObject("BotaoRealTalk.Image"), System.Drawing.Image)
        Me.BotaoRealTalk.Location = New System.Drawing.Point(37, 281)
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
        'BotaoBuscaProgramas
        '
        Me.BotaoBuscaProgramas.AccessibleDescription = ""
        Me.BotaoBuscaProgramas.AccessibleName = ""
        Me.BotaoBuscaProgramas.BackgroundImage = CType(resources.GetObject("BotaoBuscaProgramas.BackgroundImage"), System.Drawing.Image)
        Me.BotaoBuscaProgramas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoBuscaProgramas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoBuscaProgramas.Image = CType(resources.GetObject("BotaoBuscaProgramas.Image"), System.Drawing.Image)
        Me.BotaoBuscaProgramas.Location = New System.Drawing.Point(37, 171)
        Me.BotaoBuscaProgramas.Margin = New System.Windows.Forms.Padding(0)
        Me.BotaoBuscaProgramas.Name = "BotaoBuscaProgramas"
        Me.BotaoBuscaProgramas.Size = New System.Drawing.Size(45, 45)
        Me.BotaoBuscaProgramas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BotaoBuscaProgramas.TabIndex = 29
        Me.BotaoBuscaProgramas.TabStop = False
        Me.BotaoBuscaProgramas.Tag = ""
        Me.DicaBelvebex.SetToolTip(Me.BotaoBuscaProgramas, "Busca de programas")
        AddHandler Me.BotaoBuscaProgramas.MouseLeave, AddressOf Me.BotaoBuscaProgramas_MouseLeave
        AddHandler Me.BotaoBuscaProgramas.Click, AddressOf Me.BotaoBuscaProgramas_Click
        AddHandler Me.BotaoBuscaProgramas.MouseHover, AddressOf Me.BotaoBuscaProgramas_MouseHover
        '
        'BotaoAdm
        '
        Me.BotaoAdm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoAdm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoAdm.Image = CType(resources.GetObject("BotaoAdm.Image"), System.Drawing.Image)
        Me.BotaoAdm.Location = New System.Drawing.Point(246, 52)
        Me.BotaoAdm.Name = "BotaoAdm"
        Me.BotaoAdm.Size = New System.Drawing.Size(42, 42)
        Me.BotaoAdm.TabIndex = 2
        Me.BotaoAdm.TabStop = False
        Me.DicaBelvebex.SetToolTip(Me.BotaoAdm, "Sistema Administrativo")
        Me.BotaoAdm.WaitOnLoad = True
        AddHandler Me.BotaoAdm.Click, AddressOf Me.BotaoAdm_Click
        AddHandler Me.BotaoAdm.MouseDown, AddressOf Me.BotaoAdm_MouseDown
        '
        'BotaoControladoria
        '
        Me.BotaoControladoria.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoControladoria.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoControladoria.Image = CType(resources.GetObject("BotaoControladoria.Image"), System.Drawing.Image)
        Me.BotaoControladoria.Location = New System.Drawing.Point(550, 52)
        Me.BotaoControladoria.Name = "BotaoControladoria"
        Me.BotaoControladoria.Size = New System.Drawing.Size(42, 42)
        Me.BotaoControladoria.TabIndex = 11
        Me.BotaoControladoria.TabStop = False
        Me.DicaBelvebex.SetToolTip(Me.BotaoControladoria, "Sistema Controladoria")
        Me.BotaoControladoria.WaitOnLoad = True
        AddHandler Me.BotaoControladoria.Click, AddressOf Me.BotaoControladoria_Click
        AddHandler Me.BotaoControladoria.MouseDown, AddressOf Me.BotaoControladoria_MouseDown
        '
        'BotaoEngenharia
        '
        Me.BotaoEngenharia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoEngenharia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoEngenharia.Image = CType(resources.GetObject("BotaoEngenharia.Image"), System.Drawing.Image)
        Me.BotaoEngenharia.Location = New System.Drawing.Point(474, 52)
        Me.BotaoEngenharia.Name = "BotaoEngenharia"
        Me.BotaoEngenharia.Size = New System.Drawing.Size(42, 42)
        Me.BotaoEngenharia.TabIndex = 12
        Me.BotaoEngenharia.TabStop = False
        Me.DicaBelvebex.SetToolTip(Me.BotaoEngenharia, "Sistema Engenharia")
        Me.BotaoEngenharia.WaitOnLoad = True
        AddHandler Me.BotaoEngenharia.Click, AddressOf Me.BotaoEngenharia_Click
        AddHandler Me.BotaoEngenharia.MouseDown, AddressOf Me.BotaoEngenharia_MouseDown
        '
        'BotaoComercial
        '
        Me.BotaoComercial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoComercial.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoComercial.Image = CType(resources.GetObject("BotaoComercial.Image"), System.Drawing.Image)
        Me.BotaoComercial.Location = New System.Drawing.Point(322, 52)
        Me.BotaoComercial.Name = "BotaoComercial"
        Me.BotaoComercial.Size = New System.Drawing.Size(42, 42)
        Me.BotaoComercial.TabIndex = 10
        Me.BotaoComercial.TabStop = False
        Me.DicaBelvebex.SetToolTip(Me.BotaoComercial, "Sistema comercial")
        Me.BotaoComercial.WaitOnLoad = True
        AddHandler Me.BotaoComercial.Click, AddressOf Me.BotaoComercial_Click
        AddHandler Me.BotaoComercial.MouseDown, AddressOf Me.BotaoComercial_MouseDown
        '
        'BotaoFinanceiro
        '
        Me.BotaoFinanceiro.AccessibleDescription = "Financeiro"
        Me.BotaoFinanceiro.AccessibleName = "Financeiro"
        Me.BotaoFinanceiro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoFinanceiro.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoFinanceiro.Image = CType(resources.GetObject("BotaoFinanceiro.Image"), System.Drawing.Image)
        Me.BotaoFinanceiro.Location = New System.Drawing.Point(397, 52)
        Me.BotaoFinanceiro.Name = "BotaoFinanceiro"
        Me.BotaoFinanceiro.Size = New System.Drawing.Size(42, 42)
        Me.BotaoFinanceiro.TabIndex = 13
        Me.BotaoFinanceiro.TabStop = False
        Me.BotaoFinanceiro.Tag = ""
        Me.DicaBelvebex.SetToolTip(Me.BotaoFinanceiro, "Sistema financeiro")
        Me.BotaoFinanceiro.WaitOnLoad = True
        AddHandler Me.BotaoFinanceiro.Click, AddressOf Me.BotaoFinanceiro_Click
        AddHandler Me.BotaoFinanceiro.MouseDown, AddressOf Me.BotaoFinanceiro_MouseDown
        '
        'CbEmpresa
        '
        Me.CbEmpresa.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CbEmpresa.BackColor = System.Drawing.Color.Lavender
        Me.CbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbEmpresa.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbEmpresa.ForeColor = System.Drawing.Color.SteelBlue
        Me.CbEmpresa.FormattingEnabled = True
        Me.CbEmpresa.Location = New System.Drawing.Point(158, 34)
        Me.CbEmpresa.MaxDropDownItems = 14
        Me.CbEmpresa.Name = "CbEmpresa"
        Me.CbEmpresa.Size = New System.Drawing.Size(383, 21)
        Me.CbEmpresa.TabIndex = 1
        Me.DicaBelvebex.SetToolTip(Me.CbEmpresa, "Escolha a empresa/filial que você deseja acessar as informações")
        AddHandler Me.CbEmpresa.SelectedValueChanged, AddressOf Me.CbEmpresa_SelectedValueChanged
        '
        'CbConveniada
        '
        Me.CbConveniada.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CbConveniada.BackColor = System.Drawing.Color.Lavender
        Me.CbConveniada.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbConveniada.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbConveniada.ForeColor = System.Drawing.Color.SteelBlue
        Me.CbConveniada.FormattingEnabled = True
        Me.CbConveniada.Items.AddRange(New Object() {"100 Cadastro teste"})
        Me.CbConveniada.Location = New System.Drawing.Point(158, 54)
        Me.CbConveniada.MaxDropDownItems = 14
        Me.CbConveniada.Name = "CbConveniada"
        Me.CbConveniada.Size = New System.Drawing.Size(383, 21)
        Me.CbConveniada.TabIndex = 2
        Me.DicaBelvebex.SetToolTip(Me.CbConveniada, "Selecione a conveniada")
        AddHandler Me.CbConveniada.SelectedIndexChanged, AddressOf Me.CbConveniada_SelectedIndexChanged
        AddHandler Me.CbConveniada.SelectedValueChanged, AddressOf Me.CbConveniada_SelectedValueChanged
        '
        'TxtPrograma
        '
        Me.TxtPrograma.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtPrograma.BackColor = System.Drawing.Color.Lavender
        Me.TxtPrograma.ContextMenuStrip = Me.MnuAtalhoPrograma
        Me.TxtPrograma.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrograma.ForeColor = System.Drawing.Color.SteelBlue
        Me.TxtPrograma.Location = New System.Drawing.Point(158, 94)
        Me.TxtPrograma.MaxLength = 7
        Me.TxtPrograma.Name = "TxtPrograma"
        Me.TxtPrograma.Size = New System.Drawing.Size(52, 21)
        Me.TxtPrograma.TabIndex = 0
        Me.TxtPrograma.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DicaBelvebex.SetToolTip(Me.TxtPrograma, "Digite aqui o código do programa que você deseja acessar")
        AddHandler Me.TxtPrograma.PreviewKeyDown, AddressOf Me.TxtPrograma_PreviewKeyDown
        AddHandler Me.TxtPrograma.KeyDown, AddressOf Me.TxtPrograma_KeyDown
        AddHandler Me.TxtPrograma.Enter, AddressOf Me.TxtPrograma_Enter
        '
        'MnuAtalhoPrograma
        '
        Me.MnuAtalhoPrograma.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuProgramaFavoritos, Me.MnuProgramaExecutar})
        Me.MnuAtalhoPrograma.Name = "MnuAtalhoProgramas"
        Me.MnuAtalhoPrograma.Size = New System.Drawing.Size(199, 48)
        '
        'MnuProgramaFavoritos
        '
        Me.MnuProgramaFavoritos.Name = "MnuProgramaFavoritos"
        Me.MnuProgramaFavoritos.Size = New System.Drawing.Size(198, 22)
        Me.MnuProgramaFavoritos.Text = "Adicionar aos  favoritos"
        AddHandler Me.MnuProgramaFavoritos.Click, AddressOf Me.MnuProgramaFavoritos_Click
        '
        'MnuProgramaExecutar
        '
        Me.MnuProgramaExecutar.Name = "MnuProgramaExecutar"
        Me.MnuProgramaExecutar.Size = New System.Drawing.Size(198, 22)
        Me.MnuProgramaExecutar.Text = "Executar o programa"
        AddHandler Me.MnuProgramaExecutar.Click, AddressOf Me.MnuProgramaExecutar_Click
        '
        'CbUltimosAcessos
        '
        Me.CbUltimosAcessos.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CbUltimosAcessos.BackColor = System.Drawing.Color.Lavender
        Me.CbUltimosAcessos.ContextMenuStrip = Me.MnuUltimosAcessos
        Me.CbUltimosAcessos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbUltimosAcessos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbUltimosAcessos.ForeColor = System.Drawing.Color.SteelBlue
        Me.CbUltimosAcessos.FormattingEnabled = True
        Me.CbUltimosAcessos.Location = New System.Drawing.Point(158, 74)
        Me.CbUltimosAcessos.MaxDropDownItems = 14
        Me.CbUltimosAcessos.Name = "CbUltimosAcessos"
        Me.CbUltimosAcessos.Size = New System.Drawing.Size(383, 21)
        Me.CbUltimosAcessos.TabIndex = 3
        Me.DicaBelvebex.SetToolTip(Me.CbUltimosAcessos, "Últimos programas que eu acessei")
        AddHandler Me.CbUltimosAcessos.KeyDown, AddressOf Me.CbUltimosAcessos_KeyDown
        '
        'MnuUltimosAcessos
        '
        Me.MnuUltimosAcessos.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuUltimosFavoritos, Me.MnuUltimosExecutar})
        Me.MnuUltimosAcessos.Name = "MnuAtalhoProgramas"
        Me.MnuUltimosAcessos.Size = New System.Drawing.Size(199, 48)
        '
        'MnuUltimosFavoritos
        '
        Me.MnuUltimosFavoritos.Name = "MnuUltimosFavoritos"
        Me.MnuUltimosFavoritos.Size = New System.Drawing.Size(198, 22)
        Me.MnuUltimosFavoritos.Text = "Adicionar aos  favoritos"
        AddHandler Me.MnuUltimosFavoritos.Click, AddressOf Me.MnuUltimosFavoritos_Click
        '
        'MnuUltimosExecutar
        '
        Me.MnuUltimosExecutar.Name = "MnuUltimosExecutar"
        Me.MnuUltimosExecutar.Size = New System.Drawing.Size(198, 22)
        Me.MnuUltimosExecutar.Text = "Executar o programa"
        AddHandler Me.MnuUltimosExecutar.Click, AddressOf Me.MnuUltimosExecutar_Click
        '
        'BotaoSQL
        '
        Me.BotaoSQL.AccessibleDescription = ""
        Me.BotaoSQL.AccessibleName = ""
        Me.BotaoSQL.BackgroundImage = CType(resources.GetObject("BotaoSQL.BackgroundImage"), System.Drawing.Image)
        Me.BotaoSQL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoSQL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoSQL.Image = CType(resources.GetObject("BotaoSQL.Image"), System.Drawing.Image)
        Me.BotaoSQL.Location = New System.Drawing.Point(37, 337)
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
        'BotaoAgendaCorporativa
        '
        Me.BotaoAgendaCorporativa.AccessibleDescription = ""
        Me.BotaoAgendaCorporativa.AccessibleName = ""
        Me.BotaoAgendaCorporativa.BackgroundImage = CType(resources.GetObject("BotaoAgendaCorporativa.BackgroundImage"), System.Drawing.Image)
        Me.BotaoAgendaCorporativa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoAgendaCorporativa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoAgendaCorporativa.Image = CType(resources.GetObject("BotaoAgendaCorporativa.Image"), System.Drawing.Image)
        Me.BotaoAgendaCorporativa.Location = New System.Drawing.Point(37, 227)
        Me.BotaoAgendaCorporativa.Name = "BotaoAgendaCorporativa"
        Me.BotaoAgendaCorporativa.Size = New System.Drawing.Size(45, 45)
        Me.BotaoAgendaCorporativa.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BotaoAgendaCorporativa.TabIndex = 36
        Me.BotaoAgendaCorporativa.TabStop = False
        Me.BotaoAgendaCorporativa.Tag = ""
        Me.DicaBelvebex.SetToolTip(Me.BotaoAgendaCorporativa, "Acesso a agenda corporativa")
        AddHandler Me.BotaoAgendaCorporativa.MouseLeave, AddressOf Me.BotaoAgendaCorporativa_MouseLeave
        AddHandler Me.BotaoAgendaCorporativa.Click, AddressOf Me.BotaoAgendaCorporativa_Click
        AddHandler Me.BotaoAgendaCorporativa.MouseHover, AddressOf Me.BotaoAgendaCorporativa_MouseHover
        '
        'BotaoCentroControle
        '
        Me.BotaoCentroControle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoCentroControle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoCentroControle.Image = CType(resources.GetObject("BotaoCentroControle.Image"), System.Drawing.Image)
        Me.BotaoCentroControle.Location = New System.Drawing.Point(626, 52)
        Me.BotaoCentroControle.Name = "BotaoCentroControle"
        Me.BotaoCentroControle.Size = New System.Drawing.Size(42, 42)
        Me.BotaoCentroControle.TabIndex = 14
        Me.BotaoCentroControle.TabStop = False
        Me.DicaBelvebex.SetToolTip(Me.BotaoCentroControle, "Centro de Controle")
        Me.BotaoCentroControle.WaitOnLoad = True
        AddHandler Me.BotaoCentroControle.Click, AddressOf Me.BotaoCentroControle_Click
        AddHandler Me.BotaoCentroControle.MouseDown, AddressOf Me.BotaoCentroControle_MouseDown
        '
        'BotaoCalculadora
        '
        Me.BotaoCalculadora.AccessibleDescription = ""
        Me.BotaoCalculadora.AccessibleName = ""
        Me.BotaoCalculadora.BackgroundImage = CType(resources.GetObject("BotaoCalculadora.BackgroundImage"), System.Drawing.Image)
        Me.BotaoCalculadora.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoCalculadora.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoCalculadora.Image = CType(resources.GetObject("BotaoCalculadora.Image"), System.Drawing.Image)
        Me.BotaoCalculadora.Location = New System.Drawing.Point(37, 9)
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
        'CalendarioAgenda
        '
        Me.CalendarioAgenda.BackColor = System.Drawing.Color.Lavender
        Me.CalendarioAgenda.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CalendarioAgenda.Dock = System.Windows.Forms.DockStyle.Left
        Me.CalendarioAgenda.FirstDayOfWeek = System.Windows.Forms.Day.Sunday
        Me.CalendarioAgenda.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CalendarioAgenda.ForeColor = System.Drawing.Color.SteelBlue
        Me.CalendarioAgenda.Location = New System.Drawing.Point(0, 0)
        Me.CalendarioAgenda.Name = "CalendarioAgenda"
        Me.CalendarioAgenda.RightToLeftLayout = True
        Me.CalendarioAgenda.ShowTodayCircle = False
        Me.CalendarioAgenda.ShowWeekNumbers = True
        Me.CalendarioAgenda.TabIndex = 41
        Me.CalendarioAgenda.TitleBackColor = System.Drawing.Color.SteelBlue
        Me.CalendarioAgenda.TitleForeColor = System.Drawing.SystemColors.ButtonFace
        Me.DicaBelvebex.SetToolTip(Me.CalendarioAgenda, "Para abrir a agenda de compromissos clique no dia!")
        Me.CalendarioAgenda.TrailingForeColor = System.Drawing.SystemColors.ControlDark
        AddHandler Me.CalendarioAgenda.DateSelected, AddressOf Me.CalendarioAgenda_DateSelected
        '
        'toolStripStatusLabel1
        '
        Me.toolStripStatusLabel1.Name = "toolStripStatusLabel1"
        Me.toolStripStatusLabel1.Size = New System.Drawing.Size(52, 17)
        Me.toolStripStatusLabel1.Text = "Belvebex: "
        '
        'PainelGrade
        '
        Me.PainelGrade.BackColor = System.Drawing.Color.Lavender
        Me.PainelGrade.Controls.Add(Me.panel3)
        Me.PainelGrade.Controls.Add(Me.PictureBox2)
        Me.PainelGrade.Location = New System.Drawing.Point(130, 278)
        Me.PainelGrade.Name = "PainelGrade"
        Me.PainelGrade.Size = New System.Drawing.Size(678, 204)
        Me.PainelGrade.TabIndex = 39
        '
        'panel3
        '
        Me.panel3.Controls.Add(Me.PainelGradeCompromisso)
        Me.panel3.Controls.Add(Me.CalendarioAgenda)
        Me.panel3.Location = New System.Drawing.Point(0, 33)
        Me.panel3.Name = "panel3"
        Me.panel3.Size = New System.Drawing.Size(678, 168)
        Me.panel3.TabIndex = 45
        '
        'PainelGradeCompromisso
        '
        Me.PainelGradeCompromisso.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.PainelGradeCompromisso.Controls.Add(Me.DGCompromisso)
        Me.PainelGradeCompromisso.Dock = System.Windows.Forms.DockStyle.Right
        Me.PainelGradeCompromisso.Location = New System.Drawing.Point(191, 0)
        Me.PainelGradeCompromisso.Name = "PainelGradeCompromisso"
        Me.PainelGradeCompromisso.Size = New System.Drawing.Size(487, 168)
        Me.PainelGradeCompromisso.TabIndex = 42
        '
        'DGCompromisso
        '
        Me.DGCompromisso.AllowUserToAddRows = False
        Me.DGCompromisso.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Lavender
        Me.DGCompromisso.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DGCompromisso.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGCompromisso.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGCompromisso.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DGCompromisso.BackgroundColor = System.Drawing.Color.Lavender
        Me.DGCompromisso.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGCompromisso.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DGCompromisso.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGCompromisso.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.hora, Me.Compromisso, Me.Data})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGCompromisso.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGCompromisso.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGCompromisso.EnableHeadersVisualStyles = False
        Me.DGCompromisso.GridColor = System.Drawing.Color.Gainsboro
        Me.DGCompromisso.Location = New System.Drawing.Point(5, 0)
        Me.DGCompromisso.Name = "DGCompromisso"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGCompromisso.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DGCompromisso.RowHeadersVisible = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGCompromisso.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGCompromisso.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGCompromisso.Size = New System.Drawing.Size(480, 160)
        Me.DGCompromisso.TabIndex = 43
        AddHandler Me.DGCompromisso.Leave, AddressOf Me.DGCompromisso_Leave
        AddHandler Me.DGCompromisso.RowLeave, AddressOf Me.DGCopromisso_RowLeave
        '
        'hora
        '
        Me.hora.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hora.DefaultCellStyle = DataGridViewCellStyle2
        Me.hora.FillWeight = 50.0!
        Me.hora.HeaderText = "Hora"
        Me.hora.Name = "hora"
        Me.hora.Width = 50
        '
        'Compromisso
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Compromisso.DefaultCellStyle = DataGridViewCellStyle3
        Me.Compromisso.FillWeight = 118.0582!
        Me.Compromisso.HeaderText = "Compromisso"
        Me.Compromisso.Name = "compromisso"
        '
        'Data
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Data.DefaultCellStyle = DataGridViewCellStyle4
        Me.Data.HeaderText = "Data"
        Me.Data.Name = "data"
        Me.Data.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(5, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(107, 27)
        Me.PictureBox2.TabIndex = 44
        Me.PictureBox2.TabStop = False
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
        Me.TxtUsuario.Location = New System.Drawing.Point(158, 114)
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
        Me.LblUsuario.Location = New System.Drawing.Point(39, 119)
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
        Me.LblEmpresa.Location = New System.Drawing.Point(97, 37)
        Me.LblEmpresa.Name = "LblEmpresa"
        Me.LblEmpresa.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblEmpresa.Size = New System.Drawing.Size(56, 13)
        Me.LblEmpresa.TabIndex = 21
        Me.LblEmpresa.Text = "Empresa"
        '
        'LblFavoritos
        '
        Me.LblFavoritos.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblFavoritos.AutoSize = True
        Me.LblFavoritos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFavoritos.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblFavoritos.Location = New System.Drawing.Point(80, 57)
        Me.LblFavoritos.Name = "LblFavoritos"
        Me.LblFavoritos.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblFavoritos.Size = New System.Drawing.Size(73, 13)
        Me.LblFavoritos.TabIndex = 23
        Me.LblFavoritos.Text = "Conveniada"
        '
        'FiguraLogoCliente
        '
        Me.FiguraLogoCliente.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.FiguraLogoCliente.BackgroundImage = CType(resources.GetObject("FiguraLogoCliente.BackgroundImage"), System.Drawing.Image)
        Me.FiguraLogoCliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FiguraLogoCliente.Image = CType(resources.GetObject("FiguraLogoCliente.Image"), System.Drawing.Image)
        Me.FiguraLogoCliente.Location = New System.Drawing.Point(546, 33)
        Me.FiguraLogoCliente.Name = "FiguraLogoCliente"
        Me.FiguraLogoCliente.Size = New System.Drawing.Size(122, 105)
        Me.FiguraLogoCliente.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FiguraLogoCliente.TabIndex = 40
        Me.FiguraLogoCliente.TabStop = False
        '
        'LblPrograma
        '
        Me.LblPrograma.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblPrograma.AutoSize = True
        Me.LblPrograma.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPrograma.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblPrograma.Location = New System.Drawing.Point(32, 97)
        Me.LblPrograma.Name = "LblPrograma"
        Me.LblPrograma.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblPrograma.Size = New System.Drawing.Size(120, 13)
        Me.LblPrograma.TabIndex = 25
        Me.LblPrograma.Text = "Atalho do Programa"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(54, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(98, 13)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Últimos acessos"
        '
        'FiguraEmpresa
        '
        Me.FiguraEmpresa.Image = CType(resources.GetObject("FiguraEmpresa.Image"), System.Drawing.Image)
        Me.FiguraEmpresa.Location = New System.Drawing.Point(6, 1)
        Me.FiguraEmpresa.Name = "FiguraEmpresa"
        Me.FiguraEmpresa.Size = New System.Drawing.Size(64, 27)
        Me.FiguraEmpresa.TabIndex = 43
        Me.FiguraEmpresa.TabStop = False
        '
        'PainelPrincipal
        '
        Me.PainelPrincipal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PainelPrincipal.Controls.Add(Me.LblSuporte)
        Me.PainelPrincipal.Controls.Add(Me.LblVersao)
        Me.PainelPrincipal.Controls.Add(Me.SombraIconeControle)
        Me.PainelPrincipal.Controls.Add(Me.SombraIconeControladoria)
        Me.PainelPrincipal.Controls.Add(Me.SombraIconeEngenharia)
        Me.PainelPrincipal.Controls.Add(Me.SombraIconeFinanceiro)
        Me.PainelPrincipal.Controls.Add(Me.SombraIconeComercial)
        Me.PainelPrincipal.Controls.Add(Me.SombraIconeAdm)
        Me.PainelPrincipal.Controls.Add(Me.FiguraWWW)
        Me.PainelPrincipal.Controls.Add(Me.BotaoFinanceiro)
        Me.PainelPrincipal.Controls.Add(Me.BotaoComercial)
        Me.PainelPrincipal.Controls.Add(Me.BotaoAdm)
        Me.PainelPrincipal.Controls.Add(Me.BotaoEngenharia)
        Me.PainelPrincipal.Controls.Add(Me.BotaoControladoria)
        Me.PainelPrincipal.Controls.Add(Me.Panel2)
        Me.PainelPrincipal.Controls.Add(Me.Panel1)
        Me.PainelPrincipal.Controls.Add(Me.PainelGrade)
        Me.PainelPrincipal.Controls.Add(Me.BotaoCentroControle)
        Me.PainelPrincipal.Location = New System.Drawing.Point(38, 11)
        Me.PainelPrincipal.Name = "PainelPrincipal"
        Me.PainelPrincipal.Size = New System.Drawing.Size(820, 593)
        Me.PainelPrincipal.TabIndex = 40
        AddHandler Me.PainelPrincipal.MouseLeave, AddressOf Me.PainelPrincipal_MouseLeave
        AddHandler Me.PainelPrincipal.Click, AddressOf Me.PainelPrincipal_Click
        '
        'LblSuporte
        '
        Me.LblSuporte.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSuporte.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblSuporte.Location = New System.Drawing.Point(246, 550)
        Me.LblSuporte.Name = "LblSuporte"
        Me.LblSuporte.Size = New System.Drawing.Size(355, 16)
        Me.LblSuporte.TabIndex = 55
        Me.LblSuporte.Text = "Para suporte ligue: "
        Me.LblSuporte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblVersao
        '
        Me.LblVersao.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVersao.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblVersao.Location = New System.Drawing.Point(648, 577)
        Me.LblVersao.Name = "LblVersao"
        Me.LblVersao.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblVersao.Size = New System.Drawing.Size(169, 16)
        Me.LblVersao.TabIndex = 54
        Me.LblVersao.Text = "Versão"
        '
        'SombraIconeControle
        '
        Me.SombraIconeControle.Image = CType(resources.GetObject("SombraIconeControle.Image"), System.Drawing.Image)
        Me.SombraIconeControle.Location = New System.Drawing.Point(612, 92)
        Me.SombraIconeControle.Name = "SombraIconeControle"
        Me.SombraIconeControle.Size = New System.Drawing.Size(67, 10)
        Me.SombraIconeControle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SombraIconeControle.TabIndex = 53
        Me.SombraIconeControle.TabStop = False
        '
        'SombraIconeControladoria
        '
        Me.SombraIconeControladoria.Image = CType(resources.GetObject("SombraIconeControladoria.Image"), System.Drawing.Image)
        Me.SombraIconeControladoria.Location = New System.Drawing.Point(535, 92)
        Me.SombraIconeControladoria.Name = "SombraIconeControladoria"
        Me.SombraIconeControladoria.Size = New System.Drawing.Size(67, 10)
        Me.SombraIconeControladoria.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SombraIconeControladoria.TabIndex = 52
        Me.SombraIconeControladoria.TabStop = False
        '
        'SombraIconeEngenharia
        '
        Me.SombraIconeEngenharia.Image = CType(resources.GetObject("SombraIconeEngenharia.Image"), System.Drawing.Image)
        Me.SombraIconeEngenharia.Location = New System.Drawing.Point(461, 92)
        Me.SombraIconeEngenharia.Name = "SombraIconeEngenharia"
        Me.SombraIconeEngenharia.Size = New System.Drawing.Size(67, 10)
        Me.SombraIconeEngenharia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SombraIconeEngenharia.TabIndex = 51
        Me.SombraIconeEngenharia.TabStop = False
        '
        'SombraIconeFinanceiro
        '
        Me.SombraIconeFinanceiro.Image = CType(resources.GetObject("SombraIconeFinanceiro.Image"), System.Drawing.Image)
        Me.SombraIconeFinanceiro.Location = New System.Drawing.Point(382, 92)
        Me.SombraIconeFinanceiro.Name = "SombraIconeFinanceiro"
        Me.SombraIconeFinanceiro.Size = New System.Drawing.Size(67, 10)
        Me.SombraIconeFinanceiro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SombraIconeFinanceiro.TabIndex = 50
        Me.SombraIconeFinanceiro.TabStop = False
        '
        'SombraIconeComercial
        '
        Me.SombraIconeComercial.Image = CType(resources.GetObject("SombraIconeComercial.Image"), System.Drawing.Image)
        Me.SombraIconeComercial.Location = New System.Drawing.Point(307, 92)
        Me.SombraIconeComercial.Name = "SombraIconeComercial"
        Me.SombraIconeComercial.Size = New System.Drawing.Size(67, 10)
        Me.SombraIconeComercial.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SombraIconeComercial.TabIndex = 49
        Me.SombraIconeComercial.TabStop = False
        '
        'SombraIconeAdm
        '
        Me.SombraIconeAdm.Image = CType(resources.GetObject("SombraIconeAdm.Image"), System.Drawing.Image)
        Me.SombraIconeAdm.Location = New System.Drawing.Point(231, 92)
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
        Me.FiguraWWW.Location = New System.Drawing.Point(349, 485)
        Me.FiguraWWW.Name = "FiguraWWW"
        Me.FiguraWWW.Size = New System.Drawing.Size(472, 91)
        Me.FiguraWWW.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FiguraWWW.TabIndex = 46
        Me.FiguraWWW.TabStop = False
        AddHandler Me.FiguraWWW.Click, AddressOf Me.FiguraWWW_Click_1
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.BotaoCalculadora)
        Me.Panel2.Controls.Add(Me.BotaoAgendaFone)
        Me.Panel2.Controls.Add(Me.BotaoBlocoNotas)
        Me.Panel2.Controls.Add(Me.BotaoRealTalk)
        Me.Panel2.Controls.Add(Me.BotaoBuscaProgramas)
        Me.Panel2.Controls.Add(Me.BotaoAgendaCorporativa)
        Me.Panel2.Controls.Add(Me.BotaoSQL)
        Me.Panel2.Controls.Add(Me.BotaoAjuda)
        Me.Panel2.Location = New System.Drawing.Point(0, 67)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(124, 455)
        Me.Panel2.TabIndex = 42
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.Controls.Add(Me.FiguraEmpresa)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.CbConveniada)
        Me.Panel1.Controls.Add(Me.LblEmpresa)
        Me.Panel1.Controls.Add(Me.CbUltimosAcessos)
        Me.Panel1.Controls.Add(Me.LblFavoritos)
        Me.Panel1.Controls.Add(Me.CbEmpresa)
        Me.Panel1.Controls.Add(Me.LblPrograma)
        Me.Panel1.Controls.Add(Me.TxtPrograma)
        Me.Panel1.Controls.Add(Me.TxtUsuario)
        Me.Panel1.Controls.Add(Me.LblUsuario)
        Me.Panel1.Controls.Add(Me.FiguraLogoCliente)
        Me.Panel1.Location = New System.Drawing.Point(130, 112)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(678, 151)
        Me.Panel1.TabIndex = 45
        '
        'Belvebex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.BackgroundImage = Global.Belvebex.My.Resources.Resources.fundo_geral
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(896, 693)
        Me.ContextMenuStrip = Me.MnuOpcoesGerais
        Me.Controls.Add(Me.PainelPrincipal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = System.Windows.Forms.ImeMode.Close
        Me.Name = "Belvebex"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Belvebex"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.Belvebex_Load
        AddHandler Me.FormClosed, AddressOf Me.Belvebex_FormClosed
        CType(Me.BotaoAjuda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoAgendaFone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoBlocoNotas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoRealTalk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoBuscaProgramas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoAdm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoControladoria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoEngenharia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoComercial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoFinanceiro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnuAtalhoPrograma.ResumeLayout(False)
        Me.MnuUltimosAcessos.ResumeLayout(False)
        CType(Me.BotaoSQL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoAgendaCorporativa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoCentroControle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoCalculadora, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PainelGrade.ResumeLayout(False)
        Me.panel3.ResumeLayout(False)
        Me.PainelGradeCompromisso.ResumeLayout(False)
        CType(Me.DGCompromisso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnuOpcoesGerais.ResumeLayout(False)
        CType(Me.FiguraLogoCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FiguraEmpresa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PainelPrincipal.ResumeLayout(False)
        CType(Me.SombraIconeControle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SombraIconeControladoria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SombraIconeEngenharia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SombraIconeFinanceiro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SombraIconeComercial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SombraIconeAdm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FiguraWWW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
