<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Belvebex
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If (Not (components) Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private toolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BotaoAdm As System.Windows.Forms.PictureBox
    Friend WithEvents BotaoComercial As System.Windows.Forms.PictureBox
    Friend WithEvents DicaBelvebex As System.Windows.Forms.ToolTip
    Friend WithEvents MnuAtalhoPrograma As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuProgramaFavoritos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuProgramaExecutar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuUltimosAcessos As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuUltimosFavoritos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuUltimosExecutar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuOpcoesGerais As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AlterarMinhaSenhaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerificarMeuCadastroParaChatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TempoparaChat As System.Windows.Forms.Timer
    Friend WithEvents TxtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents LblUsuario As System.Windows.Forms.Label
    Friend WithEvents CbEmpresa As System.Windows.Forms.ComboBox
    Friend WithEvents LblEmpresa As System.Windows.Forms.Label
    Friend WithEvents PainelPrincipal As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SombraIconeAdm As System.Windows.Forms.PictureBox
    Friend WithEvents SombraIconeComercial As System.Windows.Forms.PictureBox
    Friend WithEvents FinanceiroPessoalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private components As System.ComponentModel.IContainer
    Private WithEvents meuEstiloToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private LblVersao As System.Windows.Forms.Label
    Friend WithEvents FiguraWWW As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Belvebex))
        Me.DicaBelvebex = New System.Windows.Forms.ToolTip(Me.components)
        Me.BotaoAdm = New System.Windows.Forms.PictureBox
        Me.BotaoComercial = New System.Windows.Forms.PictureBox
        Me.CbEmpresa = New System.Windows.Forms.ComboBox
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
        Me.LblVersao = New System.Windows.Forms.Label
        Me.SombraIconeComercial = New System.Windows.Forms.PictureBox
        Me.SombraIconeAdm = New System.Windows.Forms.PictureBox
        Me.FiguraWWW = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        CType(Me.BotaoAdm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotaoComercial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MnuAtalhoPrograma.SuspendLayout()
        Me.MnuUltimosAcessos.SuspendLayout()
        Me.MnuOpcoesGerais.SuspendLayout()
        Me.PainelPrincipal.SuspendLayout()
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
        'BotaoAdm
        '
        Me.BotaoAdm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoAdm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoAdm.Image = CType(resources.GetObject("BotaoAdm.Image"), System.Drawing.Image)
        Me.BotaoAdm.Location = New System.Drawing.Point(153, 15)
        Me.BotaoAdm.Name = "BotaoAdm"
        Me.BotaoAdm.Size = New System.Drawing.Size(42, 42)
        Me.BotaoAdm.TabIndex = 2
        Me.BotaoAdm.TabStop = False
        Me.DicaBelvebex.SetToolTip(Me.BotaoAdm, "Extrato")
        Me.BotaoAdm.WaitOnLoad = True
        '
        'BotaoComercial
        '
        Me.BotaoComercial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoComercial.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BotaoComercial.Image = CType(resources.GetObject("BotaoComercial.Image"), System.Drawing.Image)
        Me.BotaoComercial.Location = New System.Drawing.Point(17, 15)
        Me.BotaoComercial.Name = "BotaoComercial"
        Me.BotaoComercial.Size = New System.Drawing.Size(42, 42)
        Me.BotaoComercial.TabIndex = 10
        Me.BotaoComercial.TabStop = False
        Me.DicaBelvebex.SetToolTip(Me.BotaoComercial, "Vendas")
        Me.BotaoComercial.WaitOnLoad = True
        '
        'CbEmpresa
        '
        Me.CbEmpresa.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CbEmpresa.BackColor = System.Drawing.Color.Lavender
        Me.CbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbEmpresa.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbEmpresa.ForeColor = System.Drawing.Color.SteelBlue
        Me.CbEmpresa.FormattingEnabled = True
        Me.CbEmpresa.Location = New System.Drawing.Point(9, 18)
        Me.CbEmpresa.MaxDropDownItems = 14
        Me.CbEmpresa.Name = "CbEmpresa"
        Me.CbEmpresa.Size = New System.Drawing.Size(179, 21)
        Me.CbEmpresa.TabIndex = 1
        Me.DicaBelvebex.SetToolTip(Me.CbEmpresa, "Escolha a empresa/filial que você deseja acessar as informações")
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
        Me.MnuOpcoesGerais.Size = New System.Drawing.Size(244, 92)
        '
        'AlterarMinhaSenhaToolStripMenuItem
        '
        Me.AlterarMinhaSenhaToolStripMenuItem.Name = "AlterarMinhaSenhaToolStripMenuItem"
        Me.AlterarMinhaSenhaToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.AlterarMinhaSenhaToolStripMenuItem.Text = "Alterar minha senha"
        '
        'VerificarMeuCadastroParaChatToolStripMenuItem
        '
        Me.VerificarMeuCadastroParaChatToolStripMenuItem.Name = "VerificarMeuCadastroParaChatToolStripMenuItem"
        Me.VerificarMeuCadastroParaChatToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.VerificarMeuCadastroParaChatToolStripMenuItem.Text = "Verificar meu cadastro para chat"
        '
        'FinanceiroPessoalToolStripMenuItem
        '
        Me.FinanceiroPessoalToolStripMenuItem.Name = "FinanceiroPessoalToolStripMenuItem"
        Me.FinanceiroPessoalToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.FinanceiroPessoalToolStripMenuItem.Text = "Meu Controle Financeiro"
        '
        'meuEstiloToolStripMenuItem
        '
        Me.meuEstiloToolStripMenuItem.Name = "meuEstiloToolStripMenuItem"
        Me.meuEstiloToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.meuEstiloToolStripMenuItem.Text = "Meu Estilo"
        '
        'TempoparaChat
        '
        Me.TempoparaChat.Enabled = True
        Me.TempoparaChat.Interval = 1024
        '
        'TxtUsuario
        '
        Me.TxtUsuario.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtUsuario.BackColor = System.Drawing.Color.Lavender
        Me.TxtUsuario.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUsuario.ForeColor = System.Drawing.Color.SteelBlue
        Me.TxtUsuario.Location = New System.Drawing.Point(10, 58)
        Me.TxtUsuario.MaxLength = 10
        Me.TxtUsuario.Name = "TxtUsuario"
        Me.TxtUsuario.ReadOnly = True
        Me.TxtUsuario.Size = New System.Drawing.Size(179, 21)
        Me.TxtUsuario.TabIndex = 16
        '
        'LblUsuario
        '
        Me.LblUsuario.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblUsuario.AutoSize = True
        Me.LblUsuario.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUsuario.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblUsuario.Location = New System.Drawing.Point(11, 42)
        Me.LblUsuario.Name = "LblUsuario"
        Me.LblUsuario.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblUsuario.Size = New System.Drawing.Size(50, 13)
        Me.LblUsuario.TabIndex = 17
        Me.LblUsuario.Text = "Usuário"
        '
        'LblEmpresa
        '
        Me.LblEmpresa.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblEmpresa.AutoSize = True
        Me.LblEmpresa.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEmpresa.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblEmpresa.Location = New System.Drawing.Point(9, 2)
        Me.LblEmpresa.Name = "LblEmpresa"
        Me.LblEmpresa.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblEmpresa.Size = New System.Drawing.Size(56, 13)
        Me.LblEmpresa.TabIndex = 21
        Me.LblEmpresa.Text = "Empresa"
        '
        'PainelPrincipal
        '
        Me.PainelPrincipal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PainelPrincipal.Controls.Add(Me.LblVersao)
        Me.PainelPrincipal.Controls.Add(Me.SombraIconeComercial)
        Me.PainelPrincipal.Controls.Add(Me.SombraIconeAdm)
        Me.PainelPrincipal.Controls.Add(Me.FiguraWWW)
        Me.PainelPrincipal.Controls.Add(Me.BotaoComercial)
        Me.PainelPrincipal.Controls.Add(Me.BotaoAdm)
        Me.PainelPrincipal.Controls.Add(Me.Panel1)
        Me.PainelPrincipal.Location = New System.Drawing.Point(43, 60)
        Me.PainelPrincipal.Name = "PainelPrincipal"
        Me.PainelPrincipal.Size = New System.Drawing.Size(219, 256)
        Me.PainelPrincipal.TabIndex = 40
        '
        'LblVersao
        '
        Me.LblVersao.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVersao.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblVersao.Location = New System.Drawing.Point(36, 234)
        Me.LblVersao.Name = "LblVersao"
        Me.LblVersao.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblVersao.Size = New System.Drawing.Size(169, 16)
        Me.LblVersao.TabIndex = 54
        Me.LblVersao.Text = "Versão"
        '
        'SombraIconeComercial
        '
        Me.SombraIconeComercial.Image = CType(resources.GetObject("SombraIconeComercial.Image"), System.Drawing.Image)
        Me.SombraIconeComercial.Location = New System.Drawing.Point(140, 57)
        Me.SombraIconeComercial.Name = "SombraIconeComercial"
        Me.SombraIconeComercial.Size = New System.Drawing.Size(67, 10)
        Me.SombraIconeComercial.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SombraIconeComercial.TabIndex = 49
        Me.SombraIconeComercial.TabStop = False
        '
        'SombraIconeAdm
        '
        Me.SombraIconeAdm.Image = CType(resources.GetObject("SombraIconeAdm.Image"), System.Drawing.Image)
        Me.SombraIconeAdm.Location = New System.Drawing.Point(3, 57)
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
        Me.FiguraWWW.Location = New System.Drawing.Point(3, 158)
        Me.FiguraWWW.Name = "FiguraWWW"
        Me.FiguraWWW.Size = New System.Drawing.Size(204, 73)
        Me.FiguraWWW.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FiguraWWW.TabIndex = 46
        Me.FiguraWWW.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.Controls.Add(Me.LblEmpresa)
        Me.Panel1.Controls.Add(Me.CbEmpresa)
        Me.Panel1.Controls.Add(Me.TxtUsuario)
        Me.Panel1.Controls.Add(Me.LblUsuario)
        Me.Panel1.Location = New System.Drawing.Point(8, 71)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(199, 83)
        Me.Panel1.TabIndex = 45
        '
        'Belvebex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.BackgroundImage = Global.Belvebex.My.Resources.Resources.fundo_geral
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(302, 375)
        Me.ContextMenuStrip = Me.MnuOpcoesGerais
        Me.Controls.Add(Me.PainelPrincipal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = System.Windows.Forms.ImeMode.Close
        Me.MaximizeBox = False
        Me.Name = "Belvebex"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BrasaFen"
        CType(Me.BotaoAdm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotaoComercial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnuAtalhoPrograma.ResumeLayout(False)
        Me.MnuUltimosAcessos.ResumeLayout(False)
        Me.MnuOpcoesGerais.ResumeLayout(False)
        Me.PainelPrincipal.ResumeLayout(False)
        CType(Me.SombraIconeComercial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SombraIconeAdm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FiguraWWW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
