Partial Class Form1585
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

    'Não é necessário para funcionar.
    'Pode ser modificado usando o Windows Form Designer.
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1585))
        Me.PainelCadastro = New System.Windows.Forms.Panel()
        Me.txtdata = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtDataCadastro = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CbUsuario = New System.Windows.Forms.ComboBox()
        Me.CBHora = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCompromisso = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblCodigo = New System.Windows.Forms.Label()
        Me.TxtAgendadoPor = New System.Windows.Forms.TextBox()
        Me.PainelCadastro.SuspendLayout()
        Me.SuspendLayout()
        '
        'PainelCadastro
        '
        Me.PainelCadastro.Controls.Add(Me.txtdata)
        Me.PainelCadastro.Controls.Add(Me.Label5)
        Me.PainelCadastro.Controls.Add(Me.TxtDataCadastro)
        Me.PainelCadastro.Controls.Add(Me.Label4)
        Me.PainelCadastro.Controls.Add(Me.CbUsuario)
        Me.PainelCadastro.Controls.Add(Me.CBHora)
        Me.PainelCadastro.Controls.Add(Me.Label3)
        Me.PainelCadastro.Controls.Add(Me.Label2)
        Me.PainelCadastro.Controls.Add(Me.TxtCompromisso)
        Me.PainelCadastro.Controls.Add(Me.Label1)
        Me.PainelCadastro.Controls.Add(Me.LblCodigo)
        Me.PainelCadastro.Controls.Add(Me.TxtAgendadoPor)
        Me.PainelCadastro.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PainelCadastro.Location = New System.Drawing.Point(0, 187)
        Me.PainelCadastro.Name = "PainelCadastro"
        Me.PainelCadastro.Size = New System.Drawing.Size(552, 154)
        Me.PainelCadastro.TabIndex = 1
        '
        'txtdata
        '
        Me.txtdata.CalendarFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdata.Location = New System.Drawing.Point(114, 31)
        Me.txtdata.Name = "txtdata"
        Me.txtdata.Size = New System.Drawing.Size(271, 20)
        Me.txtdata.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(37, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Data Cadastro"
        '
        'TxtDataCadastro
        '
        Me.TxtDataCadastro.Location = New System.Drawing.Point(114, 124)
        Me.TxtDataCadastro.Name = "TxtDataCadastro"
        Me.TxtDataCadastro.ReadOnly = True
        Me.TxtDataCadastro.Size = New System.Drawing.Size(131, 20)
        Me.TxtDataCadastro.TabIndex = 23
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(68, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Usuário"
        '
        'CbUsuario
        '
        Me.CbUsuario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbUsuario.FormattingEnabled = True
        Me.CbUsuario.Location = New System.Drawing.Point(114, 8)
        Me.CbUsuario.Name = "CbUsuario"
        Me.CbUsuario.Size = New System.Drawing.Size(271, 21)
        Me.CbUsuario.TabIndex = 18
        '
        'CBHora
        '
        Me.CBHora.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBHora.FormattingEnabled = True
        Me.CBHora.Items.AddRange(New Object() {"08:00", "08:30", "09:00", "09:30", "10:00", "10:30", "11:00", "11:30", "12:00", "12:30", "13:00", "13:30", "14:00", "14:30", "15:00", "15:30", "16:00", "16:30", "17:00", "17:30", "18:00", "18:30", "19:00", "19:30", "20:00"})
        Me.CBHora.Location = New System.Drawing.Point(114, 54)
        Me.CBHora.Name = "CBHora"
        Me.CBHora.Size = New System.Drawing.Size(67, 21)
        Me.CBHora.TabIndex = 20
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(81, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Hora"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(42, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Compromisso"
        '
        'TxtCompromisso
        '
        Me.TxtCompromisso.Location = New System.Drawing.Point(114, 78)
        Me.TxtCompromisso.MaxLength = 30
        Me.TxtCompromisso.Name = "TxtCompromisso"
        Me.TxtCompromisso.Size = New System.Drawing.Size(409, 20)
        Me.TxtCompromisso.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(78, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Data"
        '
        'LblCodigo
        '
        Me.LblCodigo.AutoSize = True
        Me.LblCodigo.Location = New System.Drawing.Point(37, 101)
        Me.LblCodigo.Name = "LblCodigo"
        Me.LblCodigo.Size = New System.Drawing.Size(74, 13)
        Me.LblCodigo.TabIndex = 11
        Me.LblCodigo.Text = "Agendado por"
        '
        'TxtAgendadoPor
        '
        Me.TxtAgendadoPor.Location = New System.Drawing.Point(114, 101)
        Me.TxtAgendadoPor.Name = "TxtAgendadoPor"
        Me.TxtAgendadoPor.ReadOnly = True
        Me.TxtAgendadoPor.Size = New System.Drawing.Size(182, 20)
        Me.TxtAgendadoPor.TabIndex = 22
        '
        'Form1585
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(552, 341)
        Me.Controls.Add(Me.PainelCadastro)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1585"
        Me.Text = "Agenda Corporativa"
        AddHandler Me.Load, AddressOf Me.Form_Load
        AddHandler Me.FormClosed, AddressOf Me.Form_FormClosed
        AddHandler Me.FormClosing, AddressOf Me.Form1585_FormClosing
        Me.PainelCadastro.ResumeLayout(False)
        Me.PainelCadastro.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend PainelCadastro As System.Windows.Forms.Panel
    Friend Label4 As System.Windows.Forms.Label
    Friend CbUsuario As System.Windows.Forms.ComboBox
    Friend CBHora As System.Windows.Forms.ComboBox
    Friend Label3 As System.Windows.Forms.Label
    Friend Label2 As System.Windows.Forms.Label
    Friend TxtCompromisso As System.Windows.Forms.TextBox
    Friend Label1 As System.Windows.Forms.Label
    Friend LblCodigo As System.Windows.Forms.Label
    Friend TxtAgendadoPor As System.Windows.Forms.TextBox
    Friend Label5 As System.Windows.Forms.Label
    Friend TxtDataCadastro As System.Windows.Forms.TextBox
    Friend txtdata As System.Windows.Forms.DateTimePicker
End Class
