<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormParametrosIso
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormParametrosIso))
        Me.c1PainelGradeAplicacao = New C1.Win.C1InputPanel.C1InputPanel()
        Me.c1PainelIso = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavAdmm_qualidade_iso = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravar = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefresh = New C1.Win.C1InputPanel.InputButton()
        CType(Me.c1PainelGradeAplicacao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelIso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'c1PainelGradeAplicacao
        '
        Me.c1PainelGradeAplicacao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelGradeAplicacao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelGradeAplicacao.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelGradeAplicacao.Name = "c1PainelGradeAplicacao"
        Me.c1PainelGradeAplicacao.Size = New System.Drawing.Size(483, 350)
        Me.c1PainelGradeAplicacao.TabIndex = 20
        '
        'c1PainelIso
        '
        Me.c1PainelIso.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelIso.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelIso.Items.Add(Me.NavAdmm_qualidade_iso)
        Me.c1PainelIso.Items.Add(Me.BtGravar)
        Me.c1PainelIso.Items.Add(Me.BtRefresh)
        Me.c1PainelIso.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelIso.Name = "c1PainelIso"
        Me.c1PainelIso.Size = New System.Drawing.Size(483, 41)
        Me.c1PainelIso.TabIndex = 21
        Me.c1PainelIso.VisualStyle = C1.Win.C1InputPanel.VisualStyle.System
        '
        'NavAdmm_qualidade_iso
        '
        Me.NavAdmm_qualidade_iso.AddNewImage = CType(resources.GetObject("NavAdmm_qualidade_iso.AddNewImage"), System.Drawing.Image)
        Me.NavAdmm_qualidade_iso.AddNewToolTip = "Novo"
        Me.NavAdmm_qualidade_iso.ApplyImage = CType(resources.GetObject("NavAdmm_qualidade_iso.ApplyImage"), System.Drawing.Image)
        Me.NavAdmm_qualidade_iso.ApplyToolTip = "Aplicar alterações"
        Me.NavAdmm_qualidade_iso.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavAdmm_qualidade_iso.CancelImage = CType(resources.GetObject("NavAdmm_qualidade_iso.CancelImage"), System.Drawing.Image)
        Me.NavAdmm_qualidade_iso.CancelToolTip = "Cancelar alterações"
        Me.NavAdmm_qualidade_iso.CountLabelFormat = "de {0}"
        Me.NavAdmm_qualidade_iso.DeleteImage = CType(resources.GetObject("NavAdmm_qualidade_iso.DeleteImage"), System.Drawing.Image)
        Me.NavAdmm_qualidade_iso.DeleteToolTip = "Excluir"
        Me.NavAdmm_qualidade_iso.Height = 35
        Me.NavAdmm_qualidade_iso.MoveFirstImage = CType(resources.GetObject("NavAdmm_qualidade_iso.MoveFirstImage"), System.Drawing.Image)
        Me.NavAdmm_qualidade_iso.MoveFirstToolTip = "Primeiro"
        Me.NavAdmm_qualidade_iso.MoveLastImage = CType(resources.GetObject("NavAdmm_qualidade_iso.MoveLastImage"), System.Drawing.Image)
        Me.NavAdmm_qualidade_iso.MoveLastToolTip = "Último"
        Me.NavAdmm_qualidade_iso.MoveNextImage = CType(resources.GetObject("NavAdmm_qualidade_iso.MoveNextImage"), System.Drawing.Image)
        Me.NavAdmm_qualidade_iso.MoveNextToolTip = "Próximo"
        Me.NavAdmm_qualidade_iso.MovePreviousImage = CType(resources.GetObject("NavAdmm_qualidade_iso.MovePreviousImage"), System.Drawing.Image)
        Me.NavAdmm_qualidade_iso.MovePreviousToolTip = "Anterior"
        Me.NavAdmm_qualidade_iso.Name = "NavAdmm_qualidade_iso"
        Me.NavAdmm_qualidade_iso.NavigatorItems = CType(255, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavAdmm_qualidade_iso.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravar
        '
        Me.BtGravar.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravar.Image = CType(resources.GetObject("BtGravar.Image"), System.Drawing.Image)
        Me.BtGravar.Name = "BtGravar"
        Me.BtGravar.Text = "Gravar"
        '
        'BtRefresh
        '
        Me.BtRefresh.Image = CType(resources.GetObject("BtRefresh.Image"), System.Drawing.Image)
        Me.BtRefresh.Name = "BtRefresh"
        Me.BtRefresh.Text = "Refresh"
        '
        'FormParametrosIso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(483, 391)
        Me.Controls.Add(Me.c1PainelGradeAplicacao)
        Me.Controls.Add(Me.c1PainelIso)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormParametrosIso"
        Me.Text = "Belvebex"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.c1PainelGradeAplicacao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelIso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents c1PainelGradeAplicacao As C1.Win.C1InputPanel.C1InputPanel
    Private WithEvents c1PainelIso As C1.Win.C1InputPanel.C1InputPanel
    Private WithEvents NavAdmm_qualidade_iso As C1.Win.C1InputPanel.InputDataNavigator
    Private WithEvents BtGravar As C1.Win.C1InputPanel.InputButton
    Private WithEvents BtRefresh As C1.Win.C1InputPanel.InputButton
End Class
