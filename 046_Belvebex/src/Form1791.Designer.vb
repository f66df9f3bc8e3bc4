Partial Class Form1791
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.Container

    Friend PainelCadastro As System.Windows.Forms.Panel
    Friend Label4 As System.Windows.Forms.Label
    Friend CbCidade As System.Windows.Forms.ComboBox
    Friend CBTipo As System.Windows.Forms.ComboBox
    Friend Label3 As System.Windows.Forms.Label
    Friend Label2 As System.Windows.Forms.Label
    Friend TxtTitulo As System.Windows.Forms.TextBox
    Friend Label1 As System.Windows.Forms.Label
    Friend TxtData As System.Windows.Forms.MaskedTextBox
    Friend LblCodigo As System.Windows.Forms.Label
    Friend TxtCodigo As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1791))
        Me.PainelCadastro = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CbCidade = New System.Windows.Forms.ComboBox()
        Me.CBTipo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtTitulo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtData = New System.Windows.Forms.MaskedTextBox()
        Me.LblCodigo = New System.Windows.Forms.Label()
        Me.TxtCodigo = New System.Windows.Forms.TextBox()
        Me.PainelCadastro.SuspendLayout()
        Me.SuspendLayout()
        '
        'PainelCadastro
        '
        Me.PainelCadastro.Controls.Add(Me.Label4)
        Me.PainelCadastro.Controls.Add(Me.CbCidade)
        Me.PainelCadastro.Controls.Add(Me.CBTipo)
        Me.PainelCadastro.Controls.Add(Me.Label3)
        Me.PainelCadastro.Controls.Add(Me.Label2)
        Me.PainelCadastro.Controls.Add(Me.TxtTitulo)
        Me.PainelCadastro.Controls.Add(Me.Label1)
        Me.PainelCadastro.Controls.Add(Me.TxtData)
        Me.PainelCadastro.Controls.Add(Me.LblCodigo)
        Me.PainelCadastro.Controls.Add(Me.TxtCodigo)
        Me.PainelCadastro.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PainelCadastro.Location = New System.Drawing.Point(0, 255)
        Me.PainelCadastro.Name = "PainelCadastro"
        Me.PainelCadastro.Size = New System.Drawing.Size(583, 138)
        Me.PainelCadastro.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(77, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Cidade"
        '
        'CbCidade
        '
        Me.CbCidade.FormattingEnabled = True
        Me.CbCidade.Location = New System.Drawing.Point(123, 109)
        Me.CbCidade.Name = "CbCidade"
        Me.CbCidade.Size = New System.Drawing.Size(409, 21)
        Me.CbCidade.TabIndex = 18
        '
        'CBTipo
        '
        Me.CBTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBTipo.FormattingEnabled = True
        Me.CBTipo.Items.AddRange(New Object() {"Unico", "Anual"})
        Me.CBTipo.Location = New System.Drawing.Point(123, 85)
        Me.CBTipo.Name = "CBTipo"
        Me.CBTipo.Size = New System.Drawing.Size(75, 21)
        Me.CBTipo.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(51, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Tipo Feriado"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(82, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Título"
        '
        'TxtTitulo
        '
        Me.TxtTitulo.Location = New System.Drawing.Point(123, 62)
        Me.TxtTitulo.MaxLength = 30
        Me.TxtTitulo.Name = "TxtTitulo"
        Me.TxtTitulo.Size = New System.Drawing.Size(409, 20)
        Me.TxtTitulo.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(87, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Data"
        '
        'TxtData
        '
        Me.TxtData.Location = New System.Drawing.Point(123, 39)
        Me.TxtData.Mask = "00/00/0000"
        Me.TxtData.Name = "TxtData"
        Me.TxtData.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtData.Size = New System.Drawing.Size(67, 20)
        Me.TxtData.TabIndex = 12
        '
        'LblCodigo
        '
        Me.LblCodigo.AutoSize = True
        Me.LblCodigo.Location = New System.Drawing.Point(78, 19)
        Me.LblCodigo.Name = "LblCodigo"
        Me.LblCodigo.Size = New System.Drawing.Size(40, 13)
        Me.LblCodigo.TabIndex = 11
        Me.LblCodigo.Text = "Código"
        '
        'TxtCodigo
        '
        Me.TxtCodigo.Location = New System.Drawing.Point(123, 16)
        Me.TxtCodigo.Name = "TxtCodigo"
        Me.TxtCodigo.ReadOnly = True
        Me.TxtCodigo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TxtCodigo.Size = New System.Drawing.Size(67, 20)
        Me.TxtCodigo.TabIndex = 10
        '
        'Form1791
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(583, 393)
        Me.Controls.Add(Me.PainelCadastro)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1791"
        Me.Text = "Cadastro de feriados para o calendário"
        AddHandler Me.Load, AddressOf Me.Form_Load
        AddHandler Me.FormClosed, AddressOf Me.Form_FormClosed
        AddHandler Me.FormClosing, AddressOf Me.Form1791_FormClosing
        Me.PainelCadastro.ResumeLayout(False)
        Me.PainelCadastro.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
