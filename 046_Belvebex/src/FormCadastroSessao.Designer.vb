<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCadastroSessao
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCadastroSessao))
        Me.PainelCadastro = New System.Windows.Forms.Panel
        Me.lblPosicao = New System.Windows.Forms.Label
        Me.btnAnterior = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtPastaObjetos = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtRepetirSenha = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TxtSenhaBanco = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TxtUsuarioBanco = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtTnsnames = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtSID = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtPorta = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CBProtocolo = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtEnderecoIP = New System.Windows.Forms.TextBox
        Me.LblNome = New System.Windows.Forms.Label
        Me.TxtNome = New System.Windows.Forms.TextBox
        Me.btnProximo = New System.Windows.Forms.Button
        Me.txtSenhaGravar = New System.Windows.Forms.TextBox
        Me.btnPrimeiro = New System.Windows.Forms.Button
        Me.btnUltimo = New System.Windows.Forms.Button
        Me.PainelCadastro.SuspendLayout()
        Me.SuspendLayout()
        '
        'PainelCadastro
        '
        Me.PainelCadastro.Controls.Add(Me.btnUltimo)
        Me.PainelCadastro.Controls.Add(Me.btnPrimeiro)
        Me.PainelCadastro.Controls.Add(Me.lblPosicao)
        Me.PainelCadastro.Controls.Add(Me.btnAnterior)
        Me.PainelCadastro.Controls.Add(Me.Label9)
        Me.PainelCadastro.Controls.Add(Me.txtPastaObjetos)
        Me.PainelCadastro.Controls.Add(Me.Label8)
        Me.PainelCadastro.Controls.Add(Me.TxtRepetirSenha)
        Me.PainelCadastro.Controls.Add(Me.Label7)
        Me.PainelCadastro.Controls.Add(Me.TxtSenhaBanco)
        Me.PainelCadastro.Controls.Add(Me.Label6)
        Me.PainelCadastro.Controls.Add(Me.TxtUsuarioBanco)
        Me.PainelCadastro.Controls.Add(Me.Label5)
        Me.PainelCadastro.Controls.Add(Me.TxtTnsnames)
        Me.PainelCadastro.Controls.Add(Me.Label4)
        Me.PainelCadastro.Controls.Add(Me.TxtSID)
        Me.PainelCadastro.Controls.Add(Me.Label3)
        Me.PainelCadastro.Controls.Add(Me.TxtPorta)
        Me.PainelCadastro.Controls.Add(Me.Label2)
        Me.PainelCadastro.Controls.Add(Me.CBProtocolo)
        Me.PainelCadastro.Controls.Add(Me.Label1)
        Me.PainelCadastro.Controls.Add(Me.TxtEnderecoIP)
        Me.PainelCadastro.Controls.Add(Me.LblNome)
        Me.PainelCadastro.Controls.Add(Me.TxtNome)
        Me.PainelCadastro.Controls.Add(Me.btnProximo)
        Me.PainelCadastro.Controls.Add(Me.txtSenhaGravar)
        Me.PainelCadastro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PainelCadastro.Location = New System.Drawing.Point(0, 0)
        Me.PainelCadastro.Name = "PainelCadastro"
        Me.PainelCadastro.Size = New System.Drawing.Size(498, 278)
        Me.PainelCadastro.TabIndex = 4
        '
        'lblPosicao
        '
        Me.lblPosicao.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPosicao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPosicao.Location = New System.Drawing.Point(192, 227)
        Me.lblPosicao.Name = "lblPosicao"
        Me.lblPosicao.Size = New System.Drawing.Size(181, 24)
        Me.lblPosicao.TabIndex = 22
        Me.lblPosicao.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAnterior
        '
        Me.btnAnterior.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAnterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnterior.Location = New System.Drawing.Point(160, 227)
        Me.btnAnterior.Name = "btnAnterior"
        Me.btnAnterior.Size = New System.Drawing.Size(32, 24)
        Me.btnAnterior.TabIndex = 20
        Me.btnAnterior.Text = "<"
        AddHandler Me.btnAnterior.Click, AddressOf Me.btnAnterior_Click
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(49, 206)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label9.Size = New System.Drawing.Size(73, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Pasta Objetos"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPastaObjetos
        '
        Me.txtPastaObjetos.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPastaObjetos.Location = New System.Drawing.Point(128, 203)
        Me.txtPastaObjetos.Name = "txtPastaObjetos"
        Me.txtPastaObjetos.Size = New System.Drawing.Size(310, 20)
        Me.txtPastaObjetos.TabIndex = 18
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(48, 181)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label8.Size = New System.Drawing.Size(75, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Repetir Senha"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRepetirSenha
        '
        Me.TxtRepetirSenha.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtRepetirSenha.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRepetirSenha.Location = New System.Drawing.Point(128, 178)
        Me.TxtRepetirSenha.Name = "TxtRepetirSenha"
        Me.TxtRepetirSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtRepetirSenha.Size = New System.Drawing.Size(189, 20)
        Me.TxtRepetirSenha.TabIndex = 8
        AddHandler Me.TxtRepetirSenha.Validated, AddressOf Me.TxtRepetirSenha_Validated
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(51, 157)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label7.Size = New System.Drawing.Size(72, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Senha Banco"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSenhaBanco
        '
        Me.TxtSenhaBanco.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtSenhaBanco.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSenhaBanco.Location = New System.Drawing.Point(128, 154)
        Me.TxtSenhaBanco.Name = "TxtSenhaBanco"
        Me.TxtSenhaBanco.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtSenhaBanco.Size = New System.Drawing.Size(189, 20)
        Me.TxtSenhaBanco.TabIndex = 7
        AddHandler Me.TxtSenhaBanco.Validated, AddressOf Me.TxtSenhaBanco_Validated
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(45, 133)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(77, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Usuário Banco"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUsuarioBanco
        '
        Me.TxtUsuarioBanco.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtUsuarioBanco.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUsuarioBanco.Location = New System.Drawing.Point(128, 130)
        Me.TxtUsuarioBanco.Name = "TxtUsuarioBanco"
        Me.TxtUsuarioBanco.Size = New System.Drawing.Size(189, 20)
        Me.TxtUsuarioBanco.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(29, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(94, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Apelido Tnsnames"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtTnsnames
        '
        Me.TxtTnsnames.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtTnsnames.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTnsnames.Location = New System.Drawing.Point(128, 106)
        Me.TxtTnsnames.Name = "TxtTnsnames"
        Me.TxtTnsnames.Size = New System.Drawing.Size(189, 20)
        Me.TxtTnsnames.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(332, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "SID"
        '
        'TxtSID
        '
        Me.TxtSID.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtSID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSID.Location = New System.Drawing.Point(369, 59)
        Me.TxtSID.Name = "TxtSID"
        Me.TxtSID.Size = New System.Drawing.Size(69, 20)
        Me.TxtSID.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(211, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Porta"
        '
        'TxtPorta
        '
        Me.TxtPorta.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtPorta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPorta.Location = New System.Drawing.Point(248, 59)
        Me.TxtPorta.Name = "TxtPorta"
        Me.TxtPorta.Size = New System.Drawing.Size(69, 20)
        Me.TxtPorta.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(71, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Protocolo"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBProtocolo
        '
        Me.CBProtocolo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CBProtocolo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBProtocolo.FormattingEnabled = True
        Me.CBProtocolo.Items.AddRange(New Object() {"TCP", "UDP"})
        Me.CBProtocolo.Location = New System.Drawing.Point(128, 57)
        Me.CBProtocolo.Name = "CBProtocolo"
        Me.CBProtocolo.Size = New System.Drawing.Size(61, 21)
        Me.CBProtocolo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Endereço IP/Host"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEnderecoIP
        '
        Me.TxtEnderecoIP.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtEnderecoIP.Location = New System.Drawing.Point(128, 82)
        Me.TxtEnderecoIP.Name = "TxtEnderecoIP"
        Me.TxtEnderecoIP.Size = New System.Drawing.Size(310, 20)
        Me.TxtEnderecoIP.TabIndex = 4
        '
        'LblNome
        '
        Me.LblNome.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblNome.AutoSize = True
        Me.LblNome.Location = New System.Drawing.Point(39, 36)
        Me.LblNome.Name = "LblNome"
        Me.LblNome.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblNome.Size = New System.Drawing.Size(86, 13)
        Me.LblNome.TabIndex = 1
        Me.LblNome.Text = "Nome da sessão"
        Me.LblNome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNome
        '
        Me.TxtNome.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtNome.Location = New System.Drawing.Point(128, 33)
        Me.TxtNome.Name = "TxtNome"
        Me.TxtNome.Size = New System.Drawing.Size(310, 20)
        Me.TxtNome.TabIndex = 0
        '
        'btnProximo
        '
        Me.btnProximo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnProximo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProximo.Location = New System.Drawing.Point(374, 227)
        Me.btnProximo.Name = "btnProximo"
        Me.btnProximo.Size = New System.Drawing.Size(32, 24)
        Me.btnProximo.TabIndex = 21
        Me.btnProximo.Text = ">"
        AddHandler Me.btnProximo.Click, AddressOf Me.btnProximo_Click
        '
        'txtSenhaGravar
        '
        Me.txtSenhaGravar.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtSenhaGravar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSenhaGravar.Enabled = False
        Me.txtSenhaGravar.Location = New System.Drawing.Point(419, 229)
        Me.txtSenhaGravar.Name = "txtSenhaGravar"
        Me.txtSenhaGravar.Size = New System.Drawing.Size(19, 20)
        Me.txtSenhaGravar.TabIndex = 23
        '
        'btnPrimeiro
        '
        Me.btnPrimeiro.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPrimeiro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrimeiro.Location = New System.Drawing.Point(128, 227)
        Me.btnPrimeiro.Name = "btnPrimeiro"
        Me.btnPrimeiro.Size = New System.Drawing.Size(32, 24)
        Me.btnPrimeiro.TabIndex = 24
        Me.btnPrimeiro.Text = "<<"
        AddHandler Me.btnPrimeiro.Click, AddressOf Me.btnPrimeiro_Click
        '
        'btnUltimo
        '
        Me.btnUltimo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnUltimo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUltimo.Location = New System.Drawing.Point(406, 227)
        Me.btnUltimo.Name = "btnUltimo"
        Me.btnUltimo.Size = New System.Drawing.Size(32, 24)
        Me.btnUltimo.TabIndex = 25
        Me.btnUltimo.Text = ">>"
        AddHandler Me.btnUltimo.Click, AddressOf Me.btnUltimo_Click
        '
        'FormCadastroSessao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(498, 278)
        Me.Controls.Add(Me.PainelCadastro)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormCadastroSessao"
        Me.Text = "Cadastro de Sessões"
        AddHandler Me.Load, AddressOf Me.FormCadastroSessao_Load
        AddHandler Me.FormClosing, AddressOf Me.FormCadastroSessao_FormClosing
        Me.PainelCadastro.ResumeLayout(False)
        Me.PainelCadastro.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend PainelCadastro As System.Windows.Forms.Panel
    Friend Label1 As System.Windows.Forms.Label
    Friend LblNome As System.Windows.Forms.Label
    Friend Label3 As System.Windows.Forms.Label
    Friend Label2 As System.Windows.Forms.Label
    Friend Label4 As System.Windows.Forms.Label
    Friend Label8 As System.Windows.Forms.Label
    Friend Label7 As System.Windows.Forms.Label
    Friend Label6 As System.Windows.Forms.Label
    Friend Label5 As System.Windows.Forms.Label
    Friend Label9 As System.Windows.Forms.Label
    Friend lblPosicao As System.Windows.Forms.Label
    Friend txtSenhaGravar As System.Windows.Forms.TextBox
    Public TxtEnderecoIP As System.Windows.Forms.TextBox
    Public TxtNome As System.Windows.Forms.TextBox
    Public TxtPorta As System.Windows.Forms.TextBox
    Public CBProtocolo As System.Windows.Forms.ComboBox
    Public TxtSID As System.Windows.Forms.TextBox
    Public TxtRepetirSenha As System.Windows.Forms.TextBox
    Public TxtSenhaBanco As System.Windows.Forms.TextBox
    Public TxtUsuarioBanco As System.Windows.Forms.TextBox
    Public TxtTnsnames As System.Windows.Forms.TextBox
    Public txtPastaObjetos As System.Windows.Forms.TextBox
    Public btnProximo As System.Windows.Forms.Button
    Public btnAnterior As System.Windows.Forms.Button
    Public btnPrimeiro As System.Windows.Forms.Button
    Public btnUltimo As System.Windows.Forms.Button
End Class
