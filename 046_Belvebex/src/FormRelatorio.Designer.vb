<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRelatorio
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
    Private c1Painel As C1.Win.C1InputPanel.C1InputPanel
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRelatorio))
        Me.c1Painel = New C1.Win.C1InputPanel.C1InputPanel()
        CType(Me.c1Painel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'c1Painel
        '
        Me.c1Painel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1Painel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1Painel.Location = New System.Drawing.Point(0, 0)
        Me.c1Painel.Name = "c1Painel"
        Me.c1Painel.Size = New System.Drawing.Size(547, 241)
        Me.c1Painel.TabIndex = 0
        Me.c1Painel.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Custom
        '
        'FormRelatorio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(547, 241)
        Me.Controls.Add(Me.c1Painel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormRelatorio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parâmetros do relatório"
        AddHandler Me.Load, AddressOf Me.FormRelatorio_Load
        AddHandler Me.FormClosed, AddressOf Me.FormRelatorio_FormClosed
        CType(Me.c1Painel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
