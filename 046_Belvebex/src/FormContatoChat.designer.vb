<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormContatoChat
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.Container

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CONTATOLabel As System.Windows.Forms.Label
        Dim APELIDOLabel As System.Windows.Forms.Label
        Dim PRIVACIDADELabel As System.Windows.Forms.Label
        Dim FUNCAOLabel As System.Windows.Forms.Label
        Dim DATA_CADASTROLabel As System.Windows.Forms.Label
        Dim LblUsuarioEmail As System.Windows.Forms.Label
        Dim LblSenhaEmail As System.Windows.Forms.Label
        Dim label1 As System.Windows.Forms.Label
        Dim LblUserProxy As System.Windows.Forms.Label
        Dim label2 As System.Windows.Forms.Label
        Dim label3 As System.Windows.Forms.Label
        Dim LblSMTP As System.Windows.Forms.Label
        Dim LblUtilizaSSL As System.Windows.Forms.Label
        Dim LblPortaSMTP As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormContatoChat))
        Me.PainelCadastro = New System.Windows.Forms.Panel()
        Me.cbUtilizaSSL = New System.Windows.Forms.ComboBox()
        Me.TxtSMTP = New System.Windows.Forms.TextBox()
        Me.GrupoProxy = New System.Windows.Forms.GroupBox()
        Me.TxtPortaProxy = New System.Windows.Forms.TextBox()
        Me.TxtIPProxy = New System.Windows.Forms.TextBox()
        Me.TxtSenhaProxy = New System.Windows.Forms.TextBox()
        Me.TxtUsuarioProxy = New System.Windows.Forms.TextBox()
        Me.TxtSenhaEmail = New System.Windows.Forms.TextBox()
        Me.TxtUsuarioEmail = New System.Windows.Forms.TextBox()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.TxtApelido = New System.Windows.Forms.TextBox()
        Me.CBPrivacidade = New System.Windows.Forms.ComboBox()
        Me.TxtFuncao = New System.Windows.Forms.TextBox()
        Me.TxtDataCadastro = New System.Windows.Forms.Label()
        Me.TxtPortaSMTP = New System.Windows.Forms.TextBox()
        CONTATOLabel = New System.Windows.Forms.Label()
        APELIDOLabel = New System.Windows.Forms.Label()
        PRIVACIDADELabel = New System.Windows.Forms.Label()
        FUNCAOLabel = New System.Windows.Forms.Label()
        DATA_CADASTROLabel = New System.Windows.Forms.Label()
        LblUsuarioEmail = New System.Windows.Forms.Label()
        LblSenhaEmail = New System.Windows.Forms.Label()
        label1 = New System.Windows.Forms.Label()
        LblUserProxy = New System.Windows.Forms.Label()
        label2 = New System.Windows.Forms.Label()
        label3 = New System.Windows.Forms.Label()
        LblSMTP = New System.Windows.Forms.Label()
        LblUtilizaSSL = New System.Windows.Forms.Label()
        LblPortaSMTP = New System.Windows.Forms.Label()
        Me.PainelCadastro.SuspendLayout()
        Me.GrupoProxy.SuspendLayout()
        Me.SuspendLayout()
        '
        'CONTATOLabel
        '
        CONTATOLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        CONTATOLabel.AutoSize = True
        CONTATOLabel.Location = New System.Drawing.Point(18, 98)
        CONTATOLabel.Name = "CONTATOLabel"
        CONTATOLabel.Size = New System.Drawing.Size(115, 13)
        CONTATOLabel.TabIndex = 24
        CONTATOLabel.Text = "Meu e-mail de contato:"
        '
        'APELIDOLabel
        '
        APELIDOLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        APELIDOLabel.AutoSize = True
        APELIDOLabel.Location = New System.Drawing.Point(18, 125)
        APELIDOLabel.Name = "APELIDOLabel"
        APELIDOLabel.Size = New System.Drawing.Size(60, 13)
        APELIDOLabel.TabIndex = 26
        APELIDOLabel.Text = "Meu nome:"
        '
        'PRIVACIDADELabel
        '
        PRIVACIDADELabel.Anchor = System.Windows.Forms.AnchorStyles.None
        PRIVACIDADELabel.AutoSize = True
        PRIVACIDADELabel.Location = New System.Drawing.Point(15, 152)
        PRIVACIDADELabel.Name = "PRIVACIDADELabel"
        PRIVACIDADELabel.Size = New System.Drawing.Size(66, 13)
        PRIVACIDADELabel.TabIndex = 28
        PRIVACIDADELabel.Text = "Privacidade:"
        '
        'FUNCAOLabel
        '
        FUNCAOLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        FUNCAOLabel.AutoSize = True
        FUNCAOLabel.Location = New System.Drawing.Point(15, 179)
        FUNCAOLabel.Name = "FUNCAOLabel"
        FUNCAOLabel.Size = New System.Drawing.Size(133, 13)
        FUNCAOLabel.TabIndex = 30
        FUNCAOLabel.Text = "Minha função na empresa:"
        '
        'DATA_CADASTROLabel
        '
        DATA_CADASTROLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        DATA_CADASTROLabel.AutoSize = True
        DATA_CADASTROLabel.Location = New System.Drawing.Point(14, 396)
        DATA_CADASTROLabel.Name = "DATA_CADASTROLabel"
        DATA_CADASTROLabel.Size = New System.Drawing.Size(92, 13)
        DATA_CADASTROLabel.TabIndex = 32
        DATA_CADASTROLabel.Text = "Data de cadastro:"
        '
        'LblUsuarioEmail
        '
        LblUsuarioEmail.Anchor = System.Windows.Forms.AnchorStyles.None
        LblUsuarioEmail.AutoSize = True
        LblUsuarioEmail.Location = New System.Drawing.Point(14, 202)
        LblUsuarioEmail.Name = "LblUsuarioEmail"
        LblUsuarioEmail.Size = New System.Drawing.Size(113, 13)
        LblUsuarioEmail.TabIndex = 36
        LblUsuarioEmail.Text = "Meu usuário de e-mail:"
        '
        'LblSenhaEmail
        '
        LblSenhaEmail.Anchor = System.Windows.Forms.AnchorStyles.None
        LblSenhaEmail.AutoSize = True
        LblSenhaEmail.Location = New System.Drawing.Point(14, 224)
        LblSenhaEmail.Name = "LblSenhaEmail"
        LblSenhaEmail.Size = New System.Drawing.Size(116, 13)
        LblSenhaEmail.TabIndex = 38
        LblSenhaEmail.Text = "Minha senha de e-mail:"
        '
        'label1
        '
        label1.Anchor = System.Windows.Forms.AnchorStyles.None
        label1.AutoSize = True
        label1.Location = New System.Drawing.Point(6, 44)
        label1.Name = "label1"
        label1.Size = New System.Drawing.Size(41, 13)
        label1.TabIndex = 42
        label1.Text = "Senha:"
        '
        'LblUserProxy
        '
        LblUserProxy.Anchor = System.Windows.Forms.AnchorStyles.None
        LblUserProxy.AutoSize = True
        LblUserProxy.Location = New System.Drawing.Point(6, 22)
        LblUserProxy.Name = "LblUserProxy"
        LblUserProxy.Size = New System.Drawing.Size(46, 13)
        LblUserProxy.TabIndex = 40
        LblUserProxy.Text = "Usuário:"
        '
        'label2
        '
        label2.Anchor = System.Windows.Forms.AnchorStyles.None
        label2.AutoSize = True
        label2.Location = New System.Drawing.Point(6, 65)
        label2.Name = "label2"
        label2.Size = New System.Drawing.Size(20, 13)
        label2.TabIndex = 44
        label2.Text = "IP:"
        '
        'label3
        '
        label3.Anchor = System.Windows.Forms.AnchorStyles.None
        label3.AutoSize = True
        label3.Location = New System.Drawing.Point(225, 66)
        label3.Name = "label3"
        label3.Size = New System.Drawing.Size(35, 13)
        label3.TabIndex = 45
        label3.Text = "Porta:"
        '
        'LblSMTP
        '
        LblSMTP.Anchor = System.Windows.Forms.AnchorStyles.None
        LblSMTP.AutoSize = True
        LblSMTP.Location = New System.Drawing.Point(14, 248)
        LblSMTP.Name = "LblSMTP"
        LblSMTP.Size = New System.Drawing.Size(132, 13)
        LblSMTP.TabIndex = 41
        LblSMTP.Text = "SMTP (Servidor de envio):"
        '
        'LblUtilizaSSL
        '
        LblUtilizaSSL.Anchor = System.Windows.Forms.AnchorStyles.None
        LblUtilizaSSL.AutoSize = True
        LblUtilizaSSL.Location = New System.Drawing.Point(16, 271)
        LblUtilizaSSL.Name = "LblUtilizaSSL"
        LblUtilizaSSL.Size = New System.Drawing.Size(61, 13)
        LblUtilizaSSL.TabIndex = 43
        LblUtilizaSSL.Text = "Utiliza SSL:"
        '
        'PainelCadastro
        '
        Me.PainelCadastro.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PainelCadastro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PainelCadastro.Controls.Add(LblPortaSMTP)
        Me.PainelCadastro.Controls.Add(Me.TxtPortaSMTP)
        Me.PainelCadastro.Controls.Add(LblUtilizaSSL)
        Me.PainelCadastro.Controls.Add(Me.cbUtilizaSSL)
        Me.PainelCadastro.Controls.Add(LblSMTP)
        Me.PainelCadastro.Controls.Add(Me.TxtSMTP)
        Me.PainelCadastro.Controls.Add(Me.GrupoProxy)
        Me.PainelCadastro.Controls.Add(LblSenhaEmail)
        Me.PainelCadastro.Controls.Add(Me.TxtSenhaEmail)
        Me.PainelCadastro.Controls.Add(LblUsuarioEmail)
        Me.PainelCadastro.Controls.Add(Me.TxtUsuarioEmail)
        Me.PainelCadastro.Controls.Add(Me.TxtEmail)
        Me.PainelCadastro.Controls.Add(CONTATOLabel)
        Me.PainelCadastro.Controls.Add(APELIDOLabel)
        Me.PainelCadastro.Controls.Add(Me.TxtApelido)
        Me.PainelCadastro.Controls.Add(PRIVACIDADELabel)
        Me.PainelCadastro.Controls.Add(Me.CBPrivacidade)
        Me.PainelCadastro.Controls.Add(FUNCAOLabel)
        Me.PainelCadastro.Controls.Add(Me.TxtFuncao)
        Me.PainelCadastro.Controls.Add(DATA_CADASTROLabel)
        Me.PainelCadastro.Controls.Add(Me.TxtDataCadastro)
        Me.PainelCadastro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PainelCadastro.Enabled = False
        Me.PainelCadastro.Location = New System.Drawing.Point(0, 0)
        Me.PainelCadastro.Name = "PainelCadastro"
        Me.PainelCadastro.Size = New System.Drawing.Size(525, 444)
        Me.PainelCadastro.TabIndex = 4
        '
        'cbUtilizaSSL
        '
        Me.cbUtilizaSSL.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbUtilizaSSL.DisplayMember = "descricao"
        Me.cbUtilizaSSL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUtilizaSSL.FormattingEnabled = True
        Me.cbUtilizaSSL.Location = New System.Drawing.Point(159, 268)
        Me.cbUtilizaSSL.MaxDropDownItems = 15
        Me.cbUtilizaSSL.Name = "cbUtilizaSSL"
        Me.cbUtilizaSSL.Size = New System.Drawing.Size(67, 21)
        Me.cbUtilizaSSL.TabIndex = 42
        Me.cbUtilizaSSL.ValueMember = "codigo"
        '
        'TxtSMTP
        '
        Me.TxtSMTP.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.TxtSMTP.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtSMTP.Location = New System.Drawing.Point(159, 245)
        Me.TxtSMTP.Name = "TxtSMTP"
        Me.TxtSMTP.Size = New System.Drawing.Size(348, 20)
        Me.TxtSMTP.TabIndex = 39
        Me.TxtSMTP.Tag = ""
        '
        'GrupoProxy
        '
        Me.GrupoProxy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GrupoProxy.Controls.Add(Me.TxtPortaProxy)
        Me.GrupoProxy.Controls.Add(label3)
        Me.GrupoProxy.Controls.Add(label2)
        Me.GrupoProxy.Controls.Add(Me.TxtIPProxy)
        Me.GrupoProxy.Controls.Add(label1)
        Me.GrupoProxy.Controls.Add(Me.TxtSenhaProxy)
        Me.GrupoProxy.Controls.Add(LblUserProxy)
        Me.GrupoProxy.Controls.Add(Me.TxtUsuarioProxy)
        Me.GrupoProxy.Location = New System.Drawing.Point(158, 295)
        Me.GrupoProxy.Name = "GrupoProxy"
        Me.GrupoProxy.Size = New System.Drawing.Size(349, 96)
        Me.GrupoProxy.TabIndex = 39
        Me.GrupoProxy.TabStop = False
        Me.GrupoProxy.Text = "Informaçoes de proxy"
        '
        'TxtPortaProxy
        '
        Me.TxtPortaProxy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtPortaProxy.Location = New System.Drawing.Point(264, 63)
        Me.TxtPortaProxy.MaxLength = 5
        Me.TxtPortaProxy.Name = "TxtPortaProxy"
        Me.TxtPortaProxy.Size = New System.Drawing.Size(54, 20)
        Me.TxtPortaProxy.TabIndex = 46
        Me.TxtPortaProxy.Tag = ""
        '
        'TxtIPProxy
        '
        Me.TxtIPProxy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtIPProxy.Location = New System.Drawing.Point(53, 63)
        Me.TxtIPProxy.MaxLength = 100
        Me.TxtIPProxy.Name = "TxtIPProxy"
        Me.TxtIPProxy.Size = New System.Drawing.Size(164, 20)
        Me.TxtIPProxy.TabIndex = 43
        Me.TxtIPProxy.Tag = ""
        '
        'TxtSenhaProxy
        '
        Me.TxtSenhaProxy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtSenhaProxy.Location = New System.Drawing.Point(53, 41)
        Me.TxtSenhaProxy.MaxLength = 30
        Me.TxtSenhaProxy.Name = "TxtSenhaProxy"
        Me.TxtSenhaProxy.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtSenhaProxy.Size = New System.Drawing.Size(164, 20)
        Me.TxtSenhaProxy.TabIndex = 41
        Me.TxtSenhaProxy.Tag = ""
        '
        'TxtUsuarioProxy
        '
        Me.TxtUsuarioProxy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtUsuarioProxy.Location = New System.Drawing.Point(53, 19)
        Me.TxtUsuarioProxy.MaxLength = 30
        Me.TxtUsuarioProxy.Name = "TxtUsuarioProxy"
        Me.TxtUsuarioProxy.Size = New System.Drawing.Size(164, 20)
        Me.TxtUsuarioProxy.TabIndex = 39
        Me.TxtUsuarioProxy.Tag = ""
        '
        'TxtSenhaEmail
        '
        Me.TxtSenhaEmail.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtSenhaEmail.Location = New System.Drawing.Point(159, 221)
        Me.TxtSenhaEmail.Name = "TxtSenhaEmail"
        Me.TxtSenhaEmail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtSenhaEmail.Size = New System.Drawing.Size(122, 20)
        Me.TxtSenhaEmail.TabIndex = 37
        Me.TxtSenhaEmail.Tag = ""
        '
        'TxtUsuarioEmail
        '
        Me.TxtUsuarioEmail.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtUsuarioEmail.Location = New System.Drawing.Point(159, 199)
        Me.TxtUsuarioEmail.Name = "TxtUsuarioEmail"
        Me.TxtUsuarioEmail.Size = New System.Drawing.Size(122, 20)
        Me.TxtUsuarioEmail.TabIndex = 35
        Me.TxtUsuarioEmail.Tag = ""
        '
        'TxtEmail
        '
        Me.TxtEmail.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtEmail.Location = New System.Drawing.Point(158, 97)
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Size = New System.Drawing.Size(313, 20)
        Me.TxtEmail.TabIndex = 34
        '
        'TxtApelido
        '
        Me.TxtApelido.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtApelido.Location = New System.Drawing.Point(158, 123)
        Me.TxtApelido.Name = "TxtApelido"
        Me.TxtApelido.Size = New System.Drawing.Size(313, 20)
        Me.TxtApelido.TabIndex = 27
        '
        'CBPrivacidade
        '
        Me.CBPrivacidade.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CBPrivacidade.DisplayMember = "DESCRICAO"
        Me.CBPrivacidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBPrivacidade.FormattingEnabled = True
        Me.CBPrivacidade.Location = New System.Drawing.Point(158, 149)
        Me.CBPrivacidade.MaxDropDownItems = 15
        Me.CBPrivacidade.Name = "CBPrivacidade"
        Me.CBPrivacidade.Size = New System.Drawing.Size(313, 21)
        Me.CBPrivacidade.TabIndex = 28
        Me.CBPrivacidade.ValueMember = "CODIGO"
        '
        'TxtFuncao
        '
        Me.TxtFuncao.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtFuncao.Location = New System.Drawing.Point(158, 176)
        Me.TxtFuncao.Name = "TxtFuncao"
        Me.TxtFuncao.Size = New System.Drawing.Size(313, 20)
        Me.TxtFuncao.TabIndex = 29
        Me.TxtFuncao.Tag = ""
        '
        'TxtDataCadastro
        '
        Me.TxtDataCadastro.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtDataCadastro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDataCadastro.Location = New System.Drawing.Point(157, 394)
        Me.TxtDataCadastro.Name = "TxtDataCadastro"
        Me.TxtDataCadastro.Size = New System.Drawing.Size(121, 20)
        Me.TxtDataCadastro.TabIndex = 33
        '
        'LblPortaSMTP
        '
        LblPortaSMTP.Anchor = System.Windows.Forms.AnchorStyles.None
        LblPortaSMTP.AutoSize = True
        LblPortaSMTP.Location = New System.Drawing.Point(367, 227)
        LblPortaSMTP.Name = "LblPortaSMTP"
        LblPortaSMTP.Size = New System.Drawing.Size(68, 13)
        LblPortaSMTP.TabIndex = 45
        LblPortaSMTP.Text = "Porta SMTP:"
        '
        'TxtPortaSMTP
        '
        Me.TxtPortaSMTP.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtPortaSMTP.Location = New System.Drawing.Point(439, 224)
        Me.TxtPortaSMTP.Name = "TxtPortaSMTP"
        Me.TxtPortaSMTP.Size = New System.Drawing.Size(68, 20)
        Me.TxtPortaSMTP.TabIndex = 38
        Me.TxtPortaSMTP.Tag = ""
        Me.TxtPortaSMTP.Text = "25"
        '
        'FormContatoChat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(525, 444)
        Me.Controls.Add(Me.PainelCadastro)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormContatoChat"
        Me.Text = "Cadastro de informações para chat"
        AddHandler Me.Load, AddressOf Me.FormContatoChat_Load
        AddHandler Me.FormClosing, AddressOf Me.FormContatoChat_FormClosing
        Me.PainelCadastro.ResumeLayout(False)
        Me.PainelCadastro.PerformLayout()
        Me.GrupoProxy.ResumeLayout(False)
        Me.GrupoProxy.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend PainelCadastro As System.Windows.Forms.Panel
    Friend TxtApelido As System.Windows.Forms.TextBox
    Friend CBPrivacidade As System.Windows.Forms.ComboBox
    Friend TxtFuncao As System.Windows.Forms.TextBox
    Friend TxtDataCadastro As System.Windows.Forms.Label
    Friend TxtEmail As System.Windows.Forms.TextBox
    Friend TxtSenhaEmail As System.Windows.Forms.TextBox
    Friend TxtUsuarioEmail As System.Windows.Forms.TextBox
    Private GrupoProxy As System.Windows.Forms.GroupBox
    Friend TxtPortaProxy As System.Windows.Forms.TextBox
    Friend TxtIPProxy As System.Windows.Forms.TextBox
    Friend TxtSenhaProxy As System.Windows.Forms.TextBox
    Friend TxtUsuarioProxy As System.Windows.Forms.TextBox
    Friend cbUtilizaSSL As System.Windows.Forms.ComboBox
    Friend TxtSMTP As System.Windows.Forms.TextBox
    Friend TxtPortaSMTP As System.Windows.Forms.TextBox
End Class
