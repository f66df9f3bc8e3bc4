<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGrade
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormGrade))
        Me.painelGrade = New System.Windows.Forms.Panel
        Me.painelRodape = New System.Windows.Forms.Panel
        Me.LblEscolhido = New System.Windows.Forms.Label
        Me.LblSelecao = New System.Windows.Forms.Label
        Me.BtCancelar = New C1.Win.C1Input.C1Button
        Me.BtConfirmar = New C1.Win.C1Input.C1Button
        Me.painelRodape.SuspendLayout()
        Me.SuspendLayout()
        '
        'painelGrade
        '
        Me.painelGrade.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGrade.Location = New System.Drawing.Point(0, 0)
        Me.painelGrade.Name = "painelGrade"
        Me.painelGrade.Size = New System.Drawing.Size(540, 245)
        Me.painelGrade.TabIndex = 0
        '
        'painelRodape
        '
        Me.painelRodape.Controls.Add(Me.LblEscolhido)
        Me.painelRodape.Controls.Add(Me.LblSelecao)
        Me.painelRodape.Controls.Add(Me.BtCancelar)
        Me.painelRodape.Controls.Add(Me.BtConfirmar)
        Me.painelRodape.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.painelRodape.Location = New System.Drawing.Point(0, 245)
        Me.painelRodape.Name = "painelRodape"
        Me.painelRodape.Size = New System.Drawing.Size(540, 27)
        Me.painelRodape.TabIndex = 1
        '
        'LblEscolhido
        '
        Me.LblEscolhido.AutoSize = True
        Me.LblEscolhido.Location = New System.Drawing.Point(3, 7)
        Me.LblEscolhido.Name = "LblEscolhido"
        Me.LblEscolhido.Size = New System.Drawing.Size(49, 13)
        Me.LblEscolhido.TabIndex = 3
        Me.LblEscolhido.Text = "Seleção:"
        '
        'LblSelecao
        '
        Me.LblSelecao.AutoSize = True
        Me.LblSelecao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSelecao.ForeColor = System.Drawing.Color.Red
        Me.LblSelecao.Location = New System.Drawing.Point(53, 7)
        Me.LblSelecao.Name = "LblSelecao"
        Me.LblSelecao.Size = New System.Drawing.Size(53, 13)
        Me.LblSelecao.TabIndex = 2
        Me.LblSelecao.Text = "Selecao"
        Me.LblSelecao.Visible = False
        '
        'BtCancelar
        '
        Me.BtCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtCancelar.Location = New System.Drawing.Point(475, 2)
        Me.BtCancelar.Name = "BtCancelar"
        Me.BtCancelar.Size = New System.Drawing.Size(60, 23)
        Me.BtCancelar.TabIndex = 1
        Me.BtCancelar.Text = "Cancelar"
        Me.BtCancelar.UseVisualStyleBackColor = True
        Me.BtCancelar.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtCancelar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtConfirmar
        '
        Me.BtConfirmar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtConfirmar.Location = New System.Drawing.Point(406, 2)
        Me.BtConfirmar.Name = "BtConfirmar"
        Me.BtConfirmar.Size = New System.Drawing.Size(65, 23)
        Me.BtConfirmar.TabIndex = 0
        Me.BtConfirmar.Text = "Confirmar"
        Me.BtConfirmar.UseVisualStyleBackColor = True
        Me.BtConfirmar.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtConfirmar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'FormGrade
        '
        Me.AcceptButton = Me.BtConfirmar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtCancelar
        Me.ClientSize = New System.Drawing.Size(540, 272)
        Me.Controls.Add(Me.painelGrade)
        Me.Controls.Add(Me.painelRodape)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormGrade"
        Me.Text = "FormGrade"
        Me.painelRodape.ResumeLayout(False)
        Me.painelRodape.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private painelGrade As System.Windows.Forms.Panel
    Private painelRodape As System.Windows.Forms.Panel
    Private WithEvents BtCancelar As C1.Win.C1Input.C1Button
    Private WithEvents BtConfirmar As C1.Win.C1Input.C1Button
    Private LblSelecao As System.Windows.Forms.Label
    Private LblEscolhido As System.Windows.Forms.Label

End Class
