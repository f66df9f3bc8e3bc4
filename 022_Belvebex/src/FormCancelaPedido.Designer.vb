<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCancelaPedido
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCancelaPedido))
        Me.button1 = New System.Windows.Forms.Button()
        Me.btOk = New System.Windows.Forms.Button()
        Me.tbPedido = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.tbMotivo = New System.Windows.Forms.RichTextBox()
        Me.btnPesquisa = New System.Windows.Forms.Button()
        Me.painelCabecalho = New System.Windows.Forms.Panel()
        Me.painelCabecalho.SuspendLayout()
        Me.SuspendLayout()
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(242, 231)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(75, 23)
        Me.button1.TabIndex = 4
        Me.button1.Text = "Cancelar"
        Me.button1.UseVisualStyleBackColor = True
        '
        'btOk
        '
        Me.btOk.Location = New System.Drawing.Point(12, 231)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(75, 23)
        Me.btOk.TabIndex = 3
        Me.btOk.Text = "Ok"
        Me.btOk.UseVisualStyleBackColor = True
        '
        'tbPedido
        '
        Me.tbPedido.Location = New System.Drawing.Point(12, 23)
        Me.tbPedido.Name = "tbPedido"
        Me.tbPedido.Size = New System.Drawing.Size(221, 20)
        Me.tbPedido.TabIndex = 1
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(12, 7)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(89, 13)
        Me.label1.TabIndex = 9
        Me.label1.Text = "Código da Venda"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(12, 53)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(125, 13)
        Me.label2.TabIndex = 13
        Me.label2.Text = "Motivo do Cancelamento"
        '
        'tbMotivo
        '
        Me.tbMotivo.Location = New System.Drawing.Point(10, 62)
        Me.tbMotivo.Name = "tbMotivo"
        Me.tbMotivo.Size = New System.Drawing.Size(302, 156)
        Me.tbMotivo.TabIndex = 2
        Me.tbMotivo.Text = ""
        '
        'btnPesquisa
        '
        Me.btnPesquisa.Location = New System.Drawing.Point(237, 14)
        Me.btnPesquisa.Name = "btnPesquisa"
        Me.btnPesquisa.Size = New System.Drawing.Size(75, 23)
        Me.btnPesquisa.TabIndex = 5
        Me.btnPesquisa.Text = "Pesquisar"
        Me.btnPesquisa.UseVisualStyleBackColor = True
        '
        'painelCabecalho
        '
        Me.painelCabecalho.Controls.Add(Me.btnPesquisa)
        Me.painelCabecalho.Controls.Add(Me.tbMotivo)
        Me.painelCabecalho.Location = New System.Drawing.Point(2, 7)
        Me.painelCabecalho.Name = "painelCabecalho"
        Me.painelCabecalho.Size = New System.Drawing.Size(540, 264)
        Me.painelCabecalho.TabIndex = 16
        '
        'FormCancelaPedido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(554, 274)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.btOk)
        Me.Controls.Add(Me.tbPedido)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.painelCabecalho)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormCancelaPedido"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cancelamento de Venda"
        Me.painelCabecalho.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents button1 As System.Windows.Forms.Button
    Private WithEvents btOk As System.Windows.Forms.Button
    Private WithEvents tbPedido As System.Windows.Forms.TextBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents tbMotivo As System.Windows.Forms.RichTextBox
    Private WithEvents btnPesquisa As System.Windows.Forms.Button
    Private WithEvents painelCabecalho As System.Windows.Forms.Panel
End Class
