<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormControleCartao
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormControleCartao))
        Me.painelCadastro = New System.Windows.Forms.Panel
        Me.painelControle = New System.Windows.Forms.Panel
        Me.bt_atualizar_tela = New C1.Win.C1Input.C1Button
        Me.bt_gravar = New C1.Win.C1Input.C1Button
        Me.painelRodape = New System.Windows.Forms.Panel
        Me.LblTotal = New System.Windows.Forms.Label
        Me.TxtValorVendas = New System.Windows.Forms.TextBox
        Me.LblValorVendas = New System.Windows.Forms.Label
        Me.LblValorTaxa = New System.Windows.Forms.Label
        Me.TxtValorTaxas = New System.Windows.Forms.TextBox
        Me.LblValorReceber = New System.Windows.Forms.Label
        Me.TxtValorReceber = New System.Windows.Forms.TextBox
        Me.painelControle.SuspendLayout()
        Me.painelRodape.SuspendLayout()
        Me.SuspendLayout()
        '
        'painelCadastro
        '
        Me.painelCadastro.BackColor = System.Drawing.Color.White
        Me.painelCadastro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelCadastro.Location = New System.Drawing.Point(0, 36)
        Me.painelCadastro.Name = "painelCadastro"
        Me.painelCadastro.Size = New System.Drawing.Size(799, 373)
        Me.painelCadastro.TabIndex = 1
        '
        'painelControle
        '
        Me.painelControle.BackColor = System.Drawing.Color.White
        Me.painelControle.Controls.Add(Me.bt_atualizar_tela)
        Me.painelControle.Controls.Add(Me.bt_gravar)
        Me.painelControle.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelControle.Location = New System.Drawing.Point(0, 0)
        Me.painelControle.Name = "painelControle"
        Me.painelControle.Size = New System.Drawing.Size(799, 36)
        Me.painelControle.TabIndex = 2
        '
        'bt_atualizar_tela
        '
        Me.bt_atualizar_tela.Location = New System.Drawing.Point(5, 6)
        Me.bt_atualizar_tela.Name = "bt_atualizar_tela"
        Me.bt_atualizar_tela.Size = New System.Drawing.Size(99, 23)
        Me.bt_atualizar_tela.TabIndex = 2
        Me.bt_atualizar_tela.Text = "Atualizar tela"
        Me.bt_atualizar_tela.UseVisualStyleBackColor = True
        Me.bt_atualizar_tela.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.bt_atualizar_tela.Click, AddressOf Me.bt_atualizar_tela_Click
        '
        'bt_gravar
        '
        Me.bt_gravar.Location = New System.Drawing.Point(107, 6)
        Me.bt_gravar.Name = "bt_gravar"
        Me.bt_gravar.Size = New System.Drawing.Size(99, 23)
        Me.bt_gravar.TabIndex = 1
        Me.bt_gravar.Text = "Gravar"
        Me.bt_gravar.UseVisualStyleBackColor = True
        Me.bt_gravar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.bt_gravar.Click, AddressOf Me.bt_gravar_Click
        '
        'painelRodape
        '
        Me.painelRodape.BackColor = System.Drawing.Color.White
        Me.painelRodape.Controls.Add(Me.LblValorReceber)
        Me.painelRodape.Controls.Add(Me.TxtValorReceber)
        Me.painelRodape.Controls.Add(Me.LblValorTaxa)
        Me.painelRodape.Controls.Add(Me.TxtValorTaxas)
        Me.painelRodape.Controls.Add(Me.LblValorVendas)
        Me.painelRodape.Controls.Add(Me.TxtValorVendas)
        Me.painelRodape.Controls.Add(Me.LblTotal)
        Me.painelRodape.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.painelRodape.Location = New System.Drawing.Point(0, 409)
        Me.painelRodape.Name = "painelRodape"
        Me.painelRodape.Size = New System.Drawing.Size(799, 34)
        Me.painelRodape.TabIndex = 3
        '
        'LblTotal
        '
        Me.LblTotal.AutoSize = True
        Me.LblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotal.Location = New System.Drawing.Point(28, 12)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(54, 13)
        Me.LblTotal.TabIndex = 0
        Me.LblTotal.Text = "Total =>"
        '
        'TxtValorVendas
        '
        Me.TxtValorVendas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtValorVendas.Location = New System.Drawing.Point(191, 9)
        Me.TxtValorVendas.Name = "TxtValorVendas"
        Me.TxtValorVendas.Size = New System.Drawing.Size(100, 20)
        Me.TxtValorVendas.TabIndex = 1
        Me.TxtValorVendas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblValorVendas
        '
        Me.LblValorVendas.AutoSize = True
        Me.LblValorVendas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblValorVendas.Location = New System.Drawing.Point(104, 12)
        Me.LblValorVendas.Name = "LblValorVendas"
        Me.LblValorVendas.Size = New System.Drawing.Size(81, 13)
        Me.LblValorVendas.TabIndex = 2
        Me.LblValorVendas.Text = "Valor vendas"
        '
        'LblValorTaxa
        '
        Me.LblValorTaxa.AutoSize = True
        Me.LblValorTaxa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblValorTaxa.Location = New System.Drawing.Point(306, 12)
        Me.LblValorTaxa.Name = "LblValorTaxa"
        Me.LblValorTaxa.Size = New System.Drawing.Size(70, 13)
        Me.LblValorTaxa.TabIndex = 4
        Me.LblValorTaxa.Text = "Valor taxas"
        '
        'TxtValorTaxas
        '
        Me.TxtValorTaxas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtValorTaxas.Location = New System.Drawing.Point(382, 9)
        Me.TxtValorTaxas.Name = "TxtValorTaxas"
        Me.TxtValorTaxas.Size = New System.Drawing.Size(100, 20)
        Me.TxtValorTaxas.TabIndex = 3
        Me.TxtValorTaxas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblValorReceber
        '
        Me.LblValorReceber.AutoSize = True
        Me.LblValorReceber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblValorReceber.Location = New System.Drawing.Point(505, 12)
        Me.LblValorReceber.Name = "LblValorReceber"
        Me.LblValorReceber.Size = New System.Drawing.Size(83, 13)
        Me.LblValorReceber.TabIndex = 6
        Me.LblValorReceber.Text = "Valor receber"
        '
        'TxtValorReceber
        '
        Me.TxtValorReceber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtValorReceber.Location = New System.Drawing.Point(592, 9)
        Me.TxtValorReceber.Name = "TxtValorReceber"
        Me.TxtValorReceber.Size = New System.Drawing.Size(100, 20)
        Me.TxtValorReceber.TabIndex = 5
        Me.TxtValorReceber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FormControleCartao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(799, 443)
        Me.Controls.Add(Me.painelCadastro)
        Me.Controls.Add(Me.painelRodape)
        Me.Controls.Add(Me.painelControle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormControleCartao"
        Me.Text = "Controle de recebimentos cartão crédito/débito"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.FormControleCartao_Load
        AddHandler Me.FormClosed, AddressOf Me.FormControleCartao_FormClosed
        AddHandler Me.FormClosing, AddressOf Me.FormControleCartao_FormClosing
        Me.painelControle.ResumeLayout(False)
        Me.painelRodape.ResumeLayout(False)
        Me.painelRodape.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private painelCadastro As System.Windows.Forms.Panel
    Private painelControle As System.Windows.Forms.Panel
    Private bt_atualizar_tela As C1.Win.C1Input.C1Button
    Private bt_gravar As C1.Win.C1Input.C1Button
    Private painelRodape As System.Windows.Forms.Panel
    Private LblValorReceber As System.Windows.Forms.Label
    Private TxtValorReceber As System.Windows.Forms.TextBox
    Private LblValorTaxa As System.Windows.Forms.Label
    Private TxtValorTaxas As System.Windows.Forms.TextBox
    Private LblValorVendas As System.Windows.Forms.Label
    Private TxtValorVendas As System.Windows.Forms.TextBox
    Private LblTotal As System.Windows.Forms.Label
End Class
