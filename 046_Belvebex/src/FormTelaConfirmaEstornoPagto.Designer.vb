<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTelaConfirmaEstornoPagto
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTelaConfirmaEstornoPagto))
        Me.painelEstorno = New System.Windows.Forms.Panel()
        Me.BtCancelar = New C1.Win.C1Input.C1Button()
        Me.BtConfirmar = New C1.Win.C1Input.C1Button()
        Me.LblDataEstorno = New System.Windows.Forms.Label()
        Me.dataEstornar = New System.Windows.Forms.DateTimePicker()
        Me.painelEstorno.SuspendLayout()
        Me.SuspendLayout()
        '
        'painelEstorno
        '
        Me.painelEstorno.BackColor = System.Drawing.Color.White
        Me.painelEstorno.Controls.Add(Me.BtCancelar)
        Me.painelEstorno.Controls.Add(Me.BtConfirmar)
        Me.painelEstorno.Controls.Add(Me.LblDataEstorno)
        Me.painelEstorno.Controls.Add(Me.dataEstornar)
        Me.painelEstorno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelEstorno.Location = New System.Drawing.Point(0, 0)
        Me.painelEstorno.Name = "painelEstorno"
        Me.painelEstorno.Size = New System.Drawing.Size(297, 144)
        Me.painelEstorno.TabIndex = 0
        '
        'BtCancelar
        '
        Me.BtCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtCancelar.Location = New System.Drawing.Point(151, 76)
        Me.BtCancelar.Name = "BtCancelar"
        Me.BtCancelar.Size = New System.Drawing.Size(111, 23)
        Me.BtCancelar.TabIndex = 146
        Me.BtCancelar.Text = "Cancelar"
        Me.BtCancelar.UseVisualStyleBackColor = True
        Me.BtCancelar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtConfirmar
        '
        Me.BtConfirmar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtConfirmar.Location = New System.Drawing.Point(34, 76)
        Me.BtConfirmar.Name = "BtConfirmar"
        Me.BtConfirmar.Size = New System.Drawing.Size(111, 23)
        Me.BtConfirmar.TabIndex = 145
        Me.BtConfirmar.Text = "Confirmar estorno"
        Me.BtConfirmar.UseVisualStyleBackColor = True
        Me.BtConfirmar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblDataEstorno
        '
        Me.LblDataEstorno.AutoSize = True
        Me.LblDataEstorno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDataEstorno.Location = New System.Drawing.Point(48, 33)
        Me.LblDataEstorno.Name = "LblDataEstorno"
        Me.LblDataEstorno.Size = New System.Drawing.Size(83, 13)
        Me.LblDataEstorno.TabIndex = 144
        Me.LblDataEstorno.Text = "Data do estorno"
        '
        'dataEstornar
        '
        Me.dataEstornar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dataEstornar.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dataEstornar.Location = New System.Drawing.Point(137, 33)
        Me.dataEstornar.Name = "dataEstornar"
        Me.dataEstornar.Size = New System.Drawing.Size(104, 20)
        Me.dataEstornar.TabIndex = 143
        '
        'FormTelaConfirmaEstornoPagto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(297, 144)
        Me.Controls.Add(Me.painelEstorno)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormTelaConfirmaEstornoPagto"
        Me.Text = "Estorno de pagamento"
        Me.painelEstorno.ResumeLayout(False)
        Me.painelEstorno.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents painelEstorno As System.Windows.Forms.Panel
    Friend WithEvents LblDataEstorno As System.Windows.Forms.Label
    Friend WithEvents dataEstornar As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtCancelar As C1.Win.C1Input.C1Button
    Friend WithEvents BtConfirmar As C1.Win.C1Input.C1Button
End Class
