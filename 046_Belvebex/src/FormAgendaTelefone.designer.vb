Partial Class FormAgendaTelefone
    Inherits System.Windows.Forms.Form

    Private Shared defaultInstance As FormAgendaTelefone

    Public Sub New()
        InitializeComponent()
        If defaultInstance Is Nothing Then
            defaultInstance = Me
            AddHandler Me.FormClosed, AddressOf defaultInstance_FormClosed
        End If
    End Sub

    Public Shared ReadOnly Property [Default]() As FormAgendaTelefone
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New FormAgendaTelefone()
            End If

            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

    'Descarta substituições de formulário para limpar a lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private c1InputPanel3 As C1.Win.C1InputPanel.C1InputPanel
    Private NavAGEN_TELEFONE As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarTelefone As C1.Win.C1InputPanel.InputButton
    Private BtRefreshTelefone As C1.Win.C1InputPanel.InputButton
    Private PainelAgenda As System.Windows.Forms.Panel


    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAgendaTelefone))
        Me.c1InputPanel3 = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavAGEN_TELEFONE = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarTelefone = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefreshTelefone = New C1.Win.C1InputPanel.InputButton()
        Me.PainelAgenda = New System.Windows.Forms.Panel()
        CType(Me.c1InputPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'c1InputPanel3
        '
        Me.c1InputPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1InputPanel3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1InputPanel3.Items.Add(Me.NavAGEN_TELEFONE)
        Me.c1InputPanel3.Items.Add(Me.BtGravarTelefone)
        Me.c1InputPanel3.Items.Add(Me.BtRefreshTelefone)
        Me.c1InputPanel3.Location = New System.Drawing.Point(0, 0)
        Me.c1InputPanel3.Name = "c1InputPanel3"
        Me.c1InputPanel3.Size = New System.Drawing.Size(632, 41)
        Me.c1InputPanel3.TabIndex = 5
        '
        'NavAGEN_TELEFONE
        '
        Me.NavAGEN_TELEFONE.AddNewImage = CType(resources.GetObject("NavAGEN_TELEFONE.AddNewImage"), System.Drawing.Image)
        Me.NavAGEN_TELEFONE.AddNewToolTip = "Novo"
        Me.NavAGEN_TELEFONE.ApplyImage = CType(resources.GetObject("NavAGEN_TELEFONE.ApplyImage"), System.Drawing.Image)
        Me.NavAGEN_TELEFONE.ApplyToolTip = "Aplicar alterações"
        Me.NavAGEN_TELEFONE.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavAGEN_TELEFONE.CancelImage = CType(resources.GetObject("NavAGEN_TELEFONE.CancelImage"), System.Drawing.Image)
        Me.NavAGEN_TELEFONE.CancelToolTip = "Cancelar alterações"
        Me.NavAGEN_TELEFONE.CountLabelFormat = "de {0}"
        Me.NavAGEN_TELEFONE.DeleteImage = CType(resources.GetObject("NavAGEN_TELEFONE.DeleteImage"), System.Drawing.Image)
        Me.NavAGEN_TELEFONE.DeleteToolTip = "Excluir"
        Me.NavAGEN_TELEFONE.Height = 35
        Me.NavAGEN_TELEFONE.MoveFirstImage = CType(resources.GetObject("NavAGEN_TELEFONE.MoveFirstImage"), System.Drawing.Image)
        Me.NavAGEN_TELEFONE.MoveFirstToolTip = "Primeiro"
        Me.NavAGEN_TELEFONE.MoveLastImage = CType(resources.GetObject("NavAGEN_TELEFONE.MoveLastImage"), System.Drawing.Image)
        Me.NavAGEN_TELEFONE.MoveLastToolTip = "Último"
        Me.NavAGEN_TELEFONE.MoveNextImage = CType(resources.GetObject("NavAGEN_TELEFONE.MoveNextImage"), System.Drawing.Image)
        Me.NavAGEN_TELEFONE.MoveNextToolTip = "Próximo"
        Me.NavAGEN_TELEFONE.MovePreviousImage = CType(resources.GetObject("NavAGEN_TELEFONE.MovePreviousImage"), System.Drawing.Image)
        Me.NavAGEN_TELEFONE.MovePreviousToolTip = "Anterior"
        Me.NavAGEN_TELEFONE.Name = "NavAGEN_TELEFONE"
        Me.NavAGEN_TELEFONE.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarTelefone
        '
        Me.BtGravarTelefone.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarTelefone.Image = CType(resources.GetObject("BtGravarTelefone.Image"), System.Drawing.Image)
        Me.BtGravarTelefone.Name = "BtGravarTelefone"
        Me.BtGravarTelefone.Text = "Gravar"
        AddHandler Me.BtGravarTelefone.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefreshTelefone
        '
        Me.BtRefreshTelefone.Image = CType(resources.GetObject("BtRefreshTelefone.Image"), System.Drawing.Image)
        Me.BtRefreshTelefone.Name = "BtRefreshTelefone"
        Me.BtRefreshTelefone.Text = "Refresh"
        AddHandler Me.BtRefreshTelefone.Click, AddressOf Me.BtRefresh_Click
        '
        'PainelAgenda
        '
        Me.PainelAgenda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PainelAgenda.Location = New System.Drawing.Point(0, 41)
        Me.PainelAgenda.Name = "PainelAgenda"
        Me.PainelAgenda.Size = New System.Drawing.Size(632, 320)
        Me.PainelAgenda.TabIndex = 6
        '
        'FormAgendaTelefone
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 361)
        Me.Controls.Add(Me.PainelAgenda)
        Me.Controls.Add(Me.c1InputPanel3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormAgendaTelefone"
        Me.Text = "Agenda de telefones"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.FormAgendaTelefone_Load
        AddHandler Me.FormClosed, AddressOf Me.FormAgendaTelefone_FormClosed
        AddHandler Me.FormClosing, AddressOf Me.FormAgendaTelefone_FormClosing
        CType(Me.c1InputPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
