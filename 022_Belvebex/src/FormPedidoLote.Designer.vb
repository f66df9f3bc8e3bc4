<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPedidoLote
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPedidoLote))
        Me.btnPesquisa = New System.Windows.Forms.Button
        Me.tbPedido = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.btOk = New System.Windows.Forms.Button
        Me.button1 = New System.Windows.Forms.Button
        Me.button2 = New System.Windows.Forms.Button
        Me.painelCabecalho = New System.Windows.Forms.Panel
        Me.tbCB = New System.Windows.Forms.TextBox
        Me.label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnPesquisa
        '
        Me.btnPesquisa.Location = New System.Drawing.Point(154, 4)
        Me.btnPesquisa.Name = "btnPesquisa"
        Me.btnPesquisa.Size = New System.Drawing.Size(66, 23)
        Me.btnPesquisa.TabIndex = 2
        Me.btnPesquisa.Text = "Pesquisar"
        Me.btnPesquisa.UseVisualStyleBackColor = True
        AddHandler Me.btnPesquisa.Click, AddressOf Me.btnPesquisa_Click
        '
        'tbPedido
        '
        Me.tbPedido.Location = New System.Drawing.Point(50, 6)
        Me.tbPedido.Name = "tbPedido"
        Me.tbPedido.Size = New System.Drawing.Size(96, 20)
        Me.tbPedido.TabIndex = 3
        AddHandler Me.tbPedido.Leave, AddressOf Me.btnPesquisa_Click
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(3, 6)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(40, 13)
        Me.label1.TabIndex = 8
        Me.label1.Text = "Pedido"
        '
        'btOk
        '
        Me.btOk.Location = New System.Drawing.Point(3, 239)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(68, 23)
        Me.btOk.TabIndex = 4
        Me.btOk.Text = "Gravar"
        Me.btOk.UseVisualStyleBackColor = True
        AddHandler Me.btOk.Click, AddressOf Me.btOk_Click
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(154, 239)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(66, 23)
        Me.button1.TabIndex = 6
        Me.button1.Text = "Cancelar"
        Me.button1.UseVisualStyleBackColor = True
        AddHandler Me.button1.Click, AddressOf Me.button1_Click
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(80, 239)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(66, 23)
        Me.button2.TabIndex = 5
        Me.button2.Text = "Limpar"
        Me.button2.UseVisualStyleBackColor = True
        AddHandler Me.button2.Click, AddressOf Me.button2_Click
        '
        'painelCabecalho
        '
        Me.painelCabecalho.Location = New System.Drawing.Point(6, 58)
        Me.painelCabecalho.Name = "painelCabecalho"
        Me.painelCabecalho.Size = New System.Drawing.Size(214, 175)
        Me.painelCabecalho.TabIndex = 17
        '
        'tbCB
        '
        Me.tbCB.Location = New System.Drawing.Point(50, 32)
        Me.tbCB.Name = "tbCB"
        Me.tbCB.Size = New System.Drawing.Size(170, 20)
        Me.tbCB.TabIndex = 1
        AddHandler Me.tbCB.TextChanged, AddressOf Me.tbCB_TextChanged
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(3, 35)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(42, 13)
        Me.label2.TabIndex = 19
        Me.label2.Text = "CodBar"
        '
        'FormPedidoLote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(224, 263)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.tbCB)
        Me.Controls.Add(Me.painelCabecalho)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.btOk)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.btnPesquisa)
        Me.Controls.Add(Me.tbPedido)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormPedidoLote"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lotes"
        AddHandler Load, AddressOf Me.FormPedidoLote_Load
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private btnPesquisa As System.Windows.Forms.Button
    Private tbPedido As System.Windows.Forms.TextBox
    Private label1 As System.Windows.Forms.Label
    Private btOk As System.Windows.Forms.Button
    Private button1 As System.Windows.Forms.Button
    Private button2 As System.Windows.Forms.Button
    Private painelCabecalho As System.Windows.Forms.Panel
    Private tbCB As System.Windows.Forms.TextBox
    Private label2 As System.Windows.Forms.Label
End Class
