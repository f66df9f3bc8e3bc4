<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormImpPedido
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormImpPedido))
        Me.button1 = New System.Windows.Forms.Button
        Me.btOk = New System.Windows.Forms.Button
        Me.tbPedido = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.button2 = New System.Windows.Forms.Button
        Me.painelCabecalho = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(164, 252)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(75, 23)
        Me.button1.TabIndex = 4
        Me.button1.Text = "&Cancelar"
        Me.button1.UseVisualStyleBackColor = True
        '
        'btOk
        '
        Me.btOk.Location = New System.Drawing.Point(12, 252)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(75, 23)
        Me.btOk.TabIndex = 3
        Me.btOk.Text = "&Imprimir"
        Me.btOk.UseVisualStyleBackColor = True
        '
        'tbPedido
        '
        Me.tbPedido.Location = New System.Drawing.Point(12, 25)
        Me.tbPedido.Name = "tbPedido"
        Me.tbPedido.Size = New System.Drawing.Size(134, 20)
        Me.tbPedido.TabIndex = 1
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(12, 9)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(89, 13)
        Me.label1.TabIndex = 5
        Me.label1.Text = "Código da Venda"
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(164, 25)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(75, 23)
        Me.button2.TabIndex = 2
        Me.button2.Text = "&Pesquisar"
        Me.button2.UseVisualStyleBackColor = True
        '
        'painelCabecalho
        '
        Me.painelCabecalho.Location = New System.Drawing.Point(12, 9)
        Me.painelCabecalho.Name = "painelCabecalho"
        Me.painelCabecalho.Size = New System.Drawing.Size(410, 237)
        Me.painelCabecalho.TabIndex = 6
        '
        'FormImpPedido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 287)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.btOk)
        Me.Controls.Add(Me.tbPedido)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.painelCabecalho)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormImpPedido"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reimpressão Venda"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents button1 As System.Windows.Forms.Button
    Private WithEvents btOk As System.Windows.Forms.Button
    Private tbPedido As System.Windows.Forms.TextBox
    Private label1 As System.Windows.Forms.Label
    Private WithEvents button2 As System.Windows.Forms.Button
    Private painelCabecalho As System.Windows.Forms.Panel

End Class
