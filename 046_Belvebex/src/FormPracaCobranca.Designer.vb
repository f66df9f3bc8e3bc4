<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPracaCobranca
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPracaCobranca))
        Me.painelGeral = New System.Windows.Forms.Panel()
        Me.painelGridPracaCobranca = New System.Windows.Forms.Panel()
        Me.c1PainelPracaCobranca = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavPracaCobranca = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarPracaCobranca = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefreshPracaCobranca = New C1.Win.C1InputPanel.InputButton()
        Me.painelGeral.SuspendLayout()
        CType(Me.c1PainelPracaCobranca, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'painelGeral
        '
        Me.painelGeral.BackColor = System.Drawing.Color.White
        Me.painelGeral.Controls.Add(Me.painelGridPracaCobranca)
        Me.painelGeral.Controls.Add(Me.c1PainelPracaCobranca)
        Me.painelGeral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGeral.Location = New System.Drawing.Point(0, 0)
        Me.painelGeral.Name = "painelGeral"
        Me.painelGeral.Size = New System.Drawing.Size(534, 298)
        Me.painelGeral.TabIndex = 0
        '
        'painelGridPracaCobranca
        '
        Me.painelGridPracaCobranca.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGridPracaCobranca.Location = New System.Drawing.Point(0, 40)
        Me.painelGridPracaCobranca.Name = "painelGridPracaCobranca"
        Me.painelGridPracaCobranca.Size = New System.Drawing.Size(534, 258)
        Me.painelGridPracaCobranca.TabIndex = 21
        '
        'c1PainelPracaCobranca
        '
        Me.c1PainelPracaCobranca.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelPracaCobranca.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelPracaCobranca.Items.Add(Me.NavPracaCobranca)
        Me.c1PainelPracaCobranca.Items.Add(Me.BtGravarPracaCobranca)
        Me.c1PainelPracaCobranca.Items.Add(Me.BtRefreshPracaCobranca)
        Me.c1PainelPracaCobranca.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelPracaCobranca.Name = "c1PainelPracaCobranca"
        Me.c1PainelPracaCobranca.Size = New System.Drawing.Size(534, 40)
        Me.c1PainelPracaCobranca.TabIndex = 20
        Me.c1PainelPracaCobranca.VisualStyle = C1.Win.C1InputPanel.VisualStyle.System
        '
        'NavPracaCobranca
        '
        Me.NavPracaCobranca.AddNewImage = CType(resources.GetObject("NavPracaCobranca.AddNewImage"), System.Drawing.Image)
        Me.NavPracaCobranca.AddNewToolTip = "Novo"
        Me.NavPracaCobranca.ApplyImage = CType(resources.GetObject("NavPracaCobranca.ApplyImage"), System.Drawing.Image)
        Me.NavPracaCobranca.ApplyToolTip = "Aplicar alterações"
        Me.NavPracaCobranca.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavPracaCobranca.CancelImage = CType(resources.GetObject("NavPracaCobranca.CancelImage"), System.Drawing.Image)
        Me.NavPracaCobranca.CancelToolTip = "Cancelar alterações"
        Me.NavPracaCobranca.CountLabelFormat = "de {0}"
        Me.NavPracaCobranca.DeleteImage = CType(resources.GetObject("NavPracaCobranca.DeleteImage"), System.Drawing.Image)
        Me.NavPracaCobranca.DeleteToolTip = "Excluir"
        Me.NavPracaCobranca.Height = 35
        Me.NavPracaCobranca.MoveFirstImage = CType(resources.GetObject("NavPracaCobranca.MoveFirstImage"), System.Drawing.Image)
        Me.NavPracaCobranca.MoveFirstToolTip = "Primeiro"
        Me.NavPracaCobranca.MoveLastImage = CType(resources.GetObject("NavPracaCobranca.MoveLastImage"), System.Drawing.Image)
        Me.NavPracaCobranca.MoveLastToolTip = "Último"
        Me.NavPracaCobranca.MoveNextImage = CType(resources.GetObject("NavPracaCobranca.MoveNextImage"), System.Drawing.Image)
        Me.NavPracaCobranca.MoveNextToolTip = "Próximo"
        Me.NavPracaCobranca.MovePreviousImage = CType(resources.GetObject("NavPracaCobranca.MovePreviousImage"), System.Drawing.Image)
        Me.NavPracaCobranca.MovePreviousToolTip = "Anterior"
        Me.NavPracaCobranca.Name = "NavPracaCobranca"
        Me.NavPracaCobranca.NavigatorItems = CType(255, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavPracaCobranca.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarPracaCobranca
        '
        Me.BtGravarPracaCobranca.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarPracaCobranca.Image = CType(resources.GetObject("BtGravarPracaCobranca.Image"), System.Drawing.Image)
        Me.BtGravarPracaCobranca.Name = "BtGravarPracaCobranca"
        Me.BtGravarPracaCobranca.Text = "Gravar"
        AddHandler Me.BtGravarPracaCobranca.Click, AddressOf Me.BtGravarPracaCobranca_Click
        '
        'BtRefreshPracaCobranca
        '
        Me.BtRefreshPracaCobranca.Image = CType(resources.GetObject("BtRefreshPracaCobranca.Image"), System.Drawing.Image)
        Me.BtRefreshPracaCobranca.Name = "BtRefreshPracaCobranca"
        Me.BtRefreshPracaCobranca.Text = "Atualizar tela"
        AddHandler Me.BtRefreshPracaCobranca.Click, AddressOf Me.BtRefreshPracaCobranca_Click
        '
        'FormPracaCobranca
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 298)
        Me.Controls.Add(Me.painelGeral)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormPracaCobranca"
        Me.Text = "FormPracaCobranca"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.FormPracaCobranca_Load
        Me.painelGeral.ResumeLayout(False)
        CType(Me.c1PainelPracaCobranca, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private painelGeral As System.Windows.Forms.Panel
    Private c1PainelPracaCobranca As C1.Win.C1InputPanel.C1InputPanel
    Private NavPracaCobranca As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarPracaCobranca As C1.Win.C1InputPanel.InputButton
    Private BtRefreshPracaCobranca As C1.Win.C1InputPanel.InputButton
    Private painelGridPracaCobranca As System.Windows.Forms.Panel

End Class
