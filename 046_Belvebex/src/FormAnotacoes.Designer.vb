<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAnotacoes
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container

    Friend WithEvents PainelGrade As System.Windows.Forms.Panel
    Friend WithEvents PainelPesquisa As System.Windows.Forms.Panel
    Friend WithEvents PainelCadastro As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents TxtBlocoNotas As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDataCadastro As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuNovoRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuExcluirRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSair As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAjuda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSalvar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuAlterar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents BotaoNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents BotaoExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents BotaoSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents BotaoAjuda As System.Windows.Forms.ToolStripButton
    Friend WithEvents BotaoSalvar As System.Windows.Forms.ToolStripButton
    Public WithEvents BotaoAlterar As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblProcura As System.Windows.Forms.Label
    Friend WithEvents TxtProcura As System.Windows.Forms.TextBox
    Friend WithEvents BtProcura As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAnotacoes))
        Me.PainelGrade = New System.Windows.Forms.Panel
        Me.PainelPesquisa = New System.Windows.Forms.Panel
        Me.PainelCadastro = New System.Windows.Forms.Panel
        Me.txtDataCadastro = New System.Windows.Forms.MaskedTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtCodigo = New System.Windows.Forms.TextBox
        Me.TxtBlocoNotas = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtTitulo = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PainelCadastro.SuspendLayout()
        Me.SuspendLayout()
        '
        'PainelGrade
        '
        Me.PainelGrade.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PainelGrade.Location = New System.Drawing.Point(0, 29)
        Me.PainelGrade.Name = "PainelGrade"
        Me.PainelGrade.Size = New System.Drawing.Size(675, 205)
        Me.PainelGrade.TabIndex = 3
        '
        'PainelPesquisa
        '
        Me.PainelPesquisa.Dock = System.Windows.Forms.DockStyle.Top
        Me.PainelPesquisa.Location = New System.Drawing.Point(0, 0)
        Me.PainelPesquisa.Name = "PainelPesquisa"
        Me.PainelPesquisa.Size = New System.Drawing.Size(675, 29)
        Me.PainelPesquisa.TabIndex = 5
        '
        'PainelCadastro
        '
        Me.PainelCadastro.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PainelCadastro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PainelCadastro.Controls.Add(Me.txtDataCadastro)
        Me.PainelCadastro.Controls.Add(Me.Label3)
        Me.PainelCadastro.Controls.Add(Me.Label8)
        Me.PainelCadastro.Controls.Add(Me.TxtCodigo)
        Me.PainelCadastro.Controls.Add(Me.TxtBlocoNotas)
        Me.PainelCadastro.Controls.Add(Me.Label2)
        Me.PainelCadastro.Controls.Add(Me.TxtTitulo)
        Me.PainelCadastro.Controls.Add(Me.Label1)
        Me.PainelCadastro.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PainelCadastro.Enabled = False
        Me.PainelCadastro.Location = New System.Drawing.Point(0, 234)
        Me.PainelCadastro.Name = "PainelCadastro"
        Me.PainelCadastro.Size = New System.Drawing.Size(675, 311)
        Me.PainelCadastro.TabIndex = 4
        '
        'txtDataCadastro
        '
        Me.txtDataCadastro.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtDataCadastro.Location = New System.Drawing.Point(554, 35)
        Me.txtDataCadastro.Mask = "00/00/0000 00:00:00"
        Me.txtDataCadastro.Name = "txtDataCadastro"
        Me.txtDataCadastro.Size = New System.Drawing.Size(112, 20)
        Me.txtDataCadastro.TabIndex = 25
        Me.txtDataCadastro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(473, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Data Cadastro"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(520, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Código"
        '
        'TxtCodigo
        '
        Me.TxtCodigo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtCodigo.Location = New System.Drawing.Point(566, 9)
        Me.TxtCodigo.Name = "TxtCodigo"
        Me.TxtCodigo.ReadOnly = True
        Me.TxtCodigo.Size = New System.Drawing.Size(100, 20)
        Me.TxtCodigo.TabIndex = 21
        Me.TxtCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBlocoNotas
        '
        Me.TxtBlocoNotas.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtBlocoNotas.Location = New System.Drawing.Point(7, 61)
        Me.TxtBlocoNotas.Multiline = True
        Me.TxtBlocoNotas.Name = "TxtBlocoNotas"
        Me.TxtBlocoNotas.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtBlocoNotas.Size = New System.Drawing.Size(659, 238)
        Me.TxtBlocoNotas.TabIndex = 20
        Me.TxtBlocoNotas.WordWrap = False
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Anotações"
        '
        'TxtTitulo
        '
        Me.TxtTitulo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TxtTitulo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTitulo.Location = New System.Drawing.Point(7, 22)
        Me.TxtTitulo.Name = "TxtTitulo"
        Me.TxtTitulo.Size = New System.Drawing.Size(408, 20)
        Me.TxtTitulo.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Título"
        '
        'FormAnotacoes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(675, 545)
        Me.Controls.Add(Me.PainelGrade)
        Me.Controls.Add(Me.PainelPesquisa)
        Me.Controls.Add(Me.PainelCadastro)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormAnotacoes"
        Me.Text = "Bloco de Notas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PainelCadastro.ResumeLayout(False)
        Me.PainelCadastro.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
