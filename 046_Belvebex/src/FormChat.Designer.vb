<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormChat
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
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RTBMensagem As System.Windows.Forms.RichTextBox
    Friend WithEvents RTBCaixaGeral As System.Windows.Forms.RichTextBox
    Friend WithEvents TimerPiscar As System.Windows.Forms.Timer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormChat))
        Me.RTBMensagem = New System.Windows.Forms.RichTextBox()
        Me.RTBCaixaGeral = New System.Windows.Forms.RichTextBox()
        Me.TimerPiscar = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'RTBMensagem
        '
        Me.RTBMensagem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RTBMensagem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RTBMensagem.Location = New System.Drawing.Point(0, 245)
        Me.RTBMensagem.Name = "RTBMensagem"
        Me.RTBMensagem.ShowSelectionMargin = True
        Me.RTBMensagem.Size = New System.Drawing.Size(754, 197)
        Me.RTBMensagem.TabIndex = 0
        Me.RTBMensagem.Text = ""
        '
        'RTBCaixaGeral
        '
        Me.RTBCaixaGeral.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RTBCaixaGeral.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RTBCaixaGeral.Location = New System.Drawing.Point(0, 2)
        Me.RTBCaixaGeral.Name = "RTBCaixaGeral"
        Me.RTBCaixaGeral.ReadOnly = True
        Me.RTBCaixaGeral.Size = New System.Drawing.Size(754, 237)
        Me.RTBCaixaGeral.TabIndex = 19
        Me.RTBCaixaGeral.Text = ""
        '
        'TimerPiscar
        '
        Me.TimerPiscar.Interval = 500
        '
        'FormChat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(754, 439)
        Me.Controls.Add(Me.RTBCaixaGeral)
        Me.Controls.Add(Me.RTBMensagem)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormChat"
        Me.Text = "Chat"
        Me.ResumeLayout(False)

    End Sub

End Class
