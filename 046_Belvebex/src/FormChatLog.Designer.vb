<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormChatLog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormChatLog))
        Me.PainelPesquisa = New System.Windows.Forms.Panel
        Me.BtExcluirChat = New System.Windows.Forms.Button
        Me.btConsultar = New System.Windows.Forms.Button
        Me.TxtDataFinal = New System.Windows.Forms.MaskedTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtDataInicial = New System.Windows.Forms.MaskedTextBox
        Me.CBUsuario = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PainelChat = New System.Windows.Forms.Panel
        Me.RTBCaixaGeral = New System.Windows.Forms.RichTextBox
        Me.PainelPesquisa.SuspendLayout()
        Me.PainelChat.SuspendLayout()
        Me.SuspendLayout()
        '
        'PainelPesquisa
        '
        Me.PainelPesquisa.Controls.Add(Me.BtExcluirChat)
        Me.PainelPesquisa.Controls.Add(Me.btConsultar)
        Me.PainelPesquisa.Controls.Add(Me.TxtDataFinal)
        Me.PainelPesquisa.Controls.Add(Me.Label3)
        Me.PainelPesquisa.Controls.Add(Me.Label2)
        Me.PainelPesquisa.Controls.Add(Me.TxtDataInicial)
        Me.PainelPesquisa.Controls.Add(Me.CBUsuario)
        Me.PainelPesquisa.Controls.Add(Me.Label1)
        Me.PainelPesquisa.Dock = System.Windows.Forms.DockStyle.Top
        Me.PainelPesquisa.Location = New System.Drawing.Point(0, 0)
        Me.PainelPesquisa.Name = "PainelPesquisa"
        Me.PainelPesquisa.Size = New System.Drawing.Size(699, 59)
        Me.PainelPesquisa.TabIndex = 2
        '
        'BtExcluirChat
        '
        Me.BtExcluirChat.Location = New System.Drawing.Point(513, 3)
        Me.BtExcluirChat.Name = "BtExcluirChat"
        Me.BtExcluirChat.Size = New System.Drawing.Size(174, 43)
        Me.BtExcluirChat.TabIndex = 7
        Me.BtExcluirChat.Text = "Excluir o histórico desta pessoa"
        Me.BtExcluirChat.UseVisualStyleBackColor = True
        '
        'btConsultar
        '
        Me.btConsultar.Location = New System.Drawing.Point(428, 3)
        Me.btConsultar.Name = "btConsultar"
        Me.btConsultar.Size = New System.Drawing.Size(79, 43)
        Me.btConsultar.TabIndex = 6
        Me.btConsultar.Text = "Consultar"
        Me.btConsultar.UseVisualStyleBackColor = True
        '
        'TxtDataFinal
        '
        Me.TxtDataFinal.Location = New System.Drawing.Point(353, 26)
        Me.TxtDataFinal.Mask = "00/00/0000"
        Me.TxtDataFinal.Name = "TxtDataFinal"
        Me.TxtDataFinal.Size = New System.Drawing.Size(69, 20)
        Me.TxtDataFinal.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(287, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(61, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Data final"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(63, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Data inicial"
        '
        'TxtDataInicial
        '
        Me.TxtDataInicial.Location = New System.Drawing.Point(125, 26)
        Me.TxtDataInicial.Mask = "00/00/0000"
        Me.TxtDataInicial.Name = "TxtDataInicial"
        Me.TxtDataInicial.Size = New System.Drawing.Size(69, 20)
        Me.TxtDataInicial.TabIndex = 2
        '
        'CBUsuario
        '
        Me.CBUsuario.FormattingEnabled = True
        Me.CBUsuario.Location = New System.Drawing.Point(125, 3)
        Me.CBUsuario.Name = "CBUsuario"
        Me.CBUsuario.Size = New System.Drawing.Size(297, 21)
        Me.CBUsuario.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Histórico com a pessoa"
        '
        'PainelChat
        '
        Me.PainelChat.Controls.Add(Me.RTBCaixaGeral)
        Me.PainelChat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PainelChat.Location = New System.Drawing.Point(0, 59)
        Me.PainelChat.Name = "PainelChat"
        Me.PainelChat.Size = New System.Drawing.Size(699, 365)
        Me.PainelChat.TabIndex = 3
        '
        'RTBCaixaGeral
        '
        Me.RTBCaixaGeral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RTBCaixaGeral.Location = New System.Drawing.Point(0, 0)
        Me.RTBCaixaGeral.Name = "RTBCaixaGeral"
        Me.RTBCaixaGeral.ReadOnly = True
        Me.RTBCaixaGeral.Size = New System.Drawing.Size(699, 365)
        Me.RTBCaixaGeral.TabIndex = 0
        Me.RTBCaixaGeral.Text = ""
        '
        'FormChatLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(699, 424)
        Me.Controls.Add(Me.PainelChat)
        Me.Controls.Add(Me.PainelPesquisa)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormChatLog"
        Me.Text = "Consultar Histórico de chat"
        Me.PainelPesquisa.ResumeLayout(False)
        Me.PainelPesquisa.PerformLayout()
        Me.PainelChat.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PainelPesquisa As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtDataInicial As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CBUsuario As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtExcluirChat As System.Windows.Forms.Button
    Friend WithEvents btConsultar As System.Windows.Forms.Button
    Friend WithEvents TxtDataFinal As System.Windows.Forms.MaskedTextBox
    Friend WithEvents PainelChat As System.Windows.Forms.Panel
    Friend WithEvents RTBCaixaGeral As System.Windows.Forms.RichTextBox
End Class
