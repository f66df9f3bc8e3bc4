<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBarraProgresso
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PainelBarra = New System.Windows.Forms.Panel
        Me.LblPercentual = New System.Windows.Forms.Label
        Me.LblBarraProgresso = New System.Windows.Forms.Label
        Me.BarraProgresso = New System.Windows.Forms.ProgressBar
        Me.PainelBarra.SuspendLayout()
        Me.SuspendLayout()
        '
        'PainelBarra
        '
        Me.PainelBarra.BackColor = System.Drawing.Color.Lavender
        Me.PainelBarra.Controls.Add(Me.LblPercentual)
        Me.PainelBarra.Controls.Add(Me.LblBarraProgresso)
        Me.PainelBarra.Controls.Add(Me.BarraProgresso)
        Me.PainelBarra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PainelBarra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PainelBarra.Location = New System.Drawing.Point(0, 0)
        Me.PainelBarra.Name = "PainelBarra"
        Me.PainelBarra.Size = New System.Drawing.Size(348, 99)
        Me.PainelBarra.TabIndex = 0
        '
        'LblPercentual
        '
        Me.LblPercentual.AllowDrop = True
        Me.LblPercentual.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.LblPercentual.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblPercentual.Location = New System.Drawing.Point(274, 71)
        Me.LblPercentual.Name = "LblPercentual"
        Me.LblPercentual.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LblPercentual.Size = New System.Drawing.Size(70, 20)
        Me.LblPercentual.TabIndex = 2
        Me.LblPercentual.Text = "(%)"
        '
        'LblBarraProgresso
        '
        Me.LblBarraProgresso.AutoSize = True
        Me.LblBarraProgresso.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBarraProgresso.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblBarraProgresso.Location = New System.Drawing.Point(11, 8)
        Me.LblBarraProgresso.Name = "LblBarraProgresso"
        Me.LblBarraProgresso.Size = New System.Drawing.Size(74, 14)
        Me.LblBarraProgresso.TabIndex = 1
        Me.LblBarraProgresso.Text = "Aguarde..."
        '
        'BarraProgresso
        '
        Me.BarraProgresso.Location = New System.Drawing.Point(0, 33)
        Me.BarraProgresso.Name = "BarraProgresso"
        Me.BarraProgresso.Size = New System.Drawing.Size(346, 29)
        Me.BarraProgresso.TabIndex = 0
        '
        'FormBarraProgresso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(348, 99)
        Me.ControlBox = False
        Me.Controls.Add(Me.PainelBarra)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormBarraProgresso"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        AddHandler Me.Load, AddressOf Me.FormBarraProgresso_Load
        Me.PainelBarra.ResumeLayout(False)
        Me.PainelBarra.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend PainelBarra As System.Windows.Forms.Panel
    Public LblBarraProgresso As System.Windows.Forms.Label
    Public BarraProgresso As System.Windows.Forms.ProgressBar
    Public LblPercentual As System.Windows.Forms.Label
End Class
