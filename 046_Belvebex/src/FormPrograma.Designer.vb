<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPrograma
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPrograma))
        Me.c1DockingTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.TabProgramas = New C1.Win.C1Command.C1DockingTabPage()
        Me.c1PainelProgramas = New C1.Win.C1InputPanel.C1InputPanel()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.c1InputPanel2 = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavSist_programas_campos = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.c1Painel = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavSIST_PROGRAMAS_RELATORIO = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.painelRodapePrograma = New System.Windows.Forms.Panel()
        Me.c1Button1 = New C1.Win.C1Input.C1Button()
        Me.c1Button3 = New C1.Win.C1Input.C1Button()
        Me.painelProgramasCampos = New C1.Win.C1InputPanel.C1InputPanel()
        Me.c1PainelParametrosRelatorio = New C1.Win.C1InputPanel.C1InputPanel()
        Me.c1PainelNavProgramas = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavSIST_PROGRAMAS = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarProgramas = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefreshProgramas = New C1.Win.C1InputPanel.InputButton()
        Me.TabModulos = New C1.Win.C1Command.C1DockingTabPage()
        Me.TabTipoNegocio = New C1.Win.C1Command.C1DockingTabPage()
        Me.TabParametrosUsuario = New C1.Win.C1Command.C1DockingTabPage()
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1DockingTab1.SuspendLayout()
        Me.TabProgramas.SuspendLayout()
        CType(Me.c1PainelProgramas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel1.SuspendLayout()
        CType(Me.c1InputPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1Painel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelRodapePrograma.SuspendLayout()
        CType(Me.painelProgramasCampos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelParametrosRelatorio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelNavProgramas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'c1DockingTab1
        '
        Me.c1DockingTab1.Controls.Add(Me.TabProgramas)
        Me.c1DockingTab1.Controls.Add(Me.TabModulos)
        Me.c1DockingTab1.Controls.Add(Me.TabTipoNegocio)
        Me.c1DockingTab1.Controls.Add(Me.TabParametrosUsuario)
        Me.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1DockingTab1.Indent = 1
        Me.c1DockingTab1.Location = New System.Drawing.Point(0, 0)
        Me.c1DockingTab1.Name = "c1DockingTab1"
        Me.c1DockingTab1.SelectedTabBold = True
        Me.c1DockingTab1.Size = New System.Drawing.Size(983, 708)
        Me.c1DockingTab1.TabIndex = 0
        Me.c1DockingTab1.TabsSpacing = 5
        Me.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.VS2005
        Me.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'TabProgramas
        '
        Me.TabProgramas.Controls.Add(Me.c1PainelProgramas)
        Me.TabProgramas.Controls.Add(Me.panel1)
        Me.TabProgramas.Controls.Add(Me.painelRodapePrograma)
        Me.TabProgramas.Controls.Add(Me.c1PainelNavProgramas)
        Me.TabProgramas.Location = New System.Drawing.Point(1, 24)
        Me.TabProgramas.Name = "TabProgramas"
        Me.TabProgramas.Size = New System.Drawing.Size(981, 683)
        Me.TabProgramas.TabIndex = 0
        Me.TabProgramas.Text = "Programas"
        '
        'c1PainelProgramas
        '
        Me.c1PainelProgramas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelProgramas.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelProgramas.Location = New System.Drawing.Point(0, 39)
        Me.c1PainelProgramas.Name = "c1PainelProgramas"
        Me.c1PainelProgramas.Size = New System.Drawing.Size(981, 353)
        Me.c1PainelProgramas.TabIndex = 101
        '
        'panel1
        '
        Me.panel1.Controls.Add(Me.c1InputPanel2)
        Me.panel1.Controls.Add(Me.c1Painel)
        Me.panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panel1.Location = New System.Drawing.Point(0, 392)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(981, 36)
        Me.panel1.TabIndex = 103
        '
        'c1InputPanel2
        '
        Me.c1InputPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c1InputPanel2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1InputPanel2.Items.Add(Me.NavSist_programas_campos)
        Me.c1InputPanel2.Location = New System.Drawing.Point(529, 1)
        Me.c1InputPanel2.Name = "c1InputPanel2"
        Me.c1InputPanel2.Size = New System.Drawing.Size(452, 33)
        Me.c1InputPanel2.TabIndex = 109
        '
        'NavSist_programas_campos
        '
        Me.NavSist_programas_campos.AddNewImage = CType(resources.GetObject("NavSist_programas_campos.AddNewImage"), System.Drawing.Image)
        Me.NavSist_programas_campos.AddNewToolTip = "Novo"
        Me.NavSist_programas_campos.ApplyImage = CType(resources.GetObject("NavSist_programas_campos.ApplyImage"), System.Drawing.Image)
        Me.NavSist_programas_campos.ApplyToolTip = "Aplicar alterações"
        Me.NavSist_programas_campos.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavSist_programas_campos.CancelImage = CType(resources.GetObject("NavSist_programas_campos.CancelImage"), System.Drawing.Image)
        Me.NavSist_programas_campos.CancelToolTip = "Cancelar alterações"
        Me.NavSist_programas_campos.CountLabelFormat = "de {0}"
        Me.NavSist_programas_campos.DeleteImage = CType(resources.GetObject("NavSist_programas_campos.DeleteImage"), System.Drawing.Image)
        Me.NavSist_programas_campos.DeleteToolTip = "Excluir"
        Me.NavSist_programas_campos.Height = 29
        Me.NavSist_programas_campos.MoveFirstImage = CType(resources.GetObject("NavSist_programas_campos.MoveFirstImage"), System.Drawing.Image)
        Me.NavSist_programas_campos.MoveFirstToolTip = "Primeiro"
        Me.NavSist_programas_campos.MoveLastImage = CType(resources.GetObject("NavSist_programas_campos.MoveLastImage"), System.Drawing.Image)
        Me.NavSist_programas_campos.MoveLastToolTip = "Último"
        Me.NavSist_programas_campos.MoveNextImage = CType(resources.GetObject("NavSist_programas_campos.MoveNextImage"), System.Drawing.Image)
        Me.NavSist_programas_campos.MoveNextToolTip = "Próximo"
        Me.NavSist_programas_campos.MovePreviousImage = CType(resources.GetObject("NavSist_programas_campos.MovePreviousImage"), System.Drawing.Image)
        Me.NavSist_programas_campos.MovePreviousToolTip = "Anterior"
        Me.NavSist_programas_campos.Name = "NavSist_programas_campos"
        Me.NavSist_programas_campos.NavigatorItems = C1.Win.C1InputPanel.InputNavigatorItems.Position Or C1.Win.C1InputPanel.InputNavigatorItems.Details Or C1.Win.C1InputPanel.InputNavigatorItems.MoveFirst Or C1.Win.C1InputPanel.InputNavigatorItems.MovePrevious Or C1.Win.C1InputPanel.InputNavigatorItems.MoveNext Or C1.Win.C1InputPanel.InputNavigatorItems.MoveLast
        Me.NavSist_programas_campos.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'c1Painel
        '
        Me.c1Painel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c1Painel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1Painel.Items.Add(Me.NavSIST_PROGRAMAS_RELATORIO)
        Me.c1Painel.Location = New System.Drawing.Point(0, 1)
        Me.c1Painel.Name = "c1Painel"
        Me.c1Painel.Size = New System.Drawing.Size(530, 33)
        Me.c1Painel.TabIndex = 108
        '
        'NavSIST_PROGRAMAS_RELATORIO
        '
        Me.NavSIST_PROGRAMAS_RELATORIO.AddNewImage = CType(resources.GetObject("NavSIST_PROGRAMAS_RELATORIO.AddNewImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS_RELATORIO.AddNewToolTip = "Novo"
        Me.NavSIST_PROGRAMAS_RELATORIO.ApplyImage = CType(resources.GetObject("NavSIST_PROGRAMAS_RELATORIO.ApplyImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS_RELATORIO.ApplyToolTip = "Aplicar alterações"
        Me.NavSIST_PROGRAMAS_RELATORIO.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavSIST_PROGRAMAS_RELATORIO.CancelImage = CType(resources.GetObject("NavSIST_PROGRAMAS_RELATORIO.CancelImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS_RELATORIO.CancelToolTip = "Cancelar alterações"
        Me.NavSIST_PROGRAMAS_RELATORIO.CountLabelFormat = "de {0}"
        Me.NavSIST_PROGRAMAS_RELATORIO.DeleteImage = CType(resources.GetObject("NavSIST_PROGRAMAS_RELATORIO.DeleteImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS_RELATORIO.DeleteToolTip = "Excluir"
        Me.NavSIST_PROGRAMAS_RELATORIO.Height = 29
        Me.NavSIST_PROGRAMAS_RELATORIO.MoveFirstImage = CType(resources.GetObject("NavSIST_PROGRAMAS_RELATORIO.MoveFirstImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS_RELATORIO.MoveFirstToolTip = "Primeiro"
        Me.NavSIST_PROGRAMAS_RELATORIO.MoveLastImage = CType(resources.GetObject("NavSIST_PROGRAMAS_RELATORIO.MoveLastImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS_RELATORIO.MoveLastToolTip = "Último"
        Me.NavSIST_PROGRAMAS_RELATORIO.MoveNextImage = CType(resources.GetObject("NavSIST_PROGRAMAS_RELATORIO.MoveNextImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS_RELATORIO.MoveNextToolTip = "Próximo"
        Me.NavSIST_PROGRAMAS_RELATORIO.MovePreviousImage = CType(resources.GetObject("NavSIST_PROGRAMAS_RELATORIO.MovePreviousImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS_RELATORIO.MovePreviousToolTip = "Anterior"
        Me.NavSIST_PROGRAMAS_RELATORIO.Name = "NavSIST_PROGRAMAS_RELATORIO"
        Me.NavSIST_PROGRAMAS_RELATORIO.NavigatorItems = C1.Win.C1InputPanel.InputNavigatorItems.Position Or C1.Win.C1InputPanel.InputNavigatorItems.Details Or C1.Win.C1InputPanel.InputNavigatorItems.MoveFirst Or C1.Win.C1InputPanel.InputNavigatorItems.MovePrevious Or C1.Win.C1InputPanel.InputNavigatorItems.MoveNext Or C1.Win.C1InputPanel.InputNavigatorItems.MoveLast Or C1.Win.C1InputPanel.InputNavigatorItems.Add
        Me.NavSIST_PROGRAMAS_RELATORIO.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'painelRodapePrograma
        '
        Me.painelRodapePrograma.Controls.Add(Me.c1Button1)
        Me.painelRodapePrograma.Controls.Add(Me.c1Button3)
        Me.painelRodapePrograma.Controls.Add(Me.painelProgramasCampos)
        Me.painelRodapePrograma.Controls.Add(Me.c1PainelParametrosRelatorio)
        Me.painelRodapePrograma.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.painelRodapePrograma.Location = New System.Drawing.Point(0, 428)
        Me.painelRodapePrograma.Name = "painelRodapePrograma"
        Me.painelRodapePrograma.Size = New System.Drawing.Size(981, 255)
        Me.painelRodapePrograma.TabIndex = 102
        '
        'c1Button1
        '
        Me.c1Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c1Button1.Enabled = False
        Me.c1Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c1Button1.Location = New System.Drawing.Point(529, 0)
        Me.c1Button1.Name = "c1Button1"
        Me.c1Button1.Size = New System.Drawing.Size(452, 20)
        Me.c1Button1.TabIndex = 122
        Me.c1Button1.Text = "Visualizações de campos em tela"
        Me.c1Button1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.c1Button1.UseVisualStyleBackColor = False
        Me.c1Button1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007
        '
        'c1Button3
        '
        Me.c1Button3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c1Button3.Enabled = False
        Me.c1Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c1Button3.Location = New System.Drawing.Point(0, 0)
        Me.c1Button3.Name = "c1Button3"
        Me.c1Button3.Size = New System.Drawing.Size(530, 20)
        Me.c1Button3.TabIndex = 121
        Me.c1Button3.Text = "Parâmetros do Relatório"
        Me.c1Button3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.c1Button3.UseVisualStyleBackColor = False
        Me.c1Button3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007
        '
        'painelProgramasCampos
        '
        Me.painelProgramasCampos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.painelProgramasCampos.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelProgramasCampos.Location = New System.Drawing.Point(529, 20)
        Me.painelProgramasCampos.Name = "painelProgramasCampos"
        Me.painelProgramasCampos.Size = New System.Drawing.Size(452, 236)
        Me.painelProgramasCampos.TabIndex = 105
        '
        'c1PainelParametrosRelatorio
        '
        Me.c1PainelParametrosRelatorio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c1PainelParametrosRelatorio.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelParametrosRelatorio.Location = New System.Drawing.Point(0, 20)
        Me.c1PainelParametrosRelatorio.Name = "c1PainelParametrosRelatorio"
        Me.c1PainelParametrosRelatorio.Size = New System.Drawing.Size(530, 236)
        Me.c1PainelParametrosRelatorio.TabIndex = 104
        '
        'c1PainelNavProgramas
        '
        Me.c1PainelNavProgramas.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelNavProgramas.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelNavProgramas.Items.Add(Me.NavSIST_PROGRAMAS)
        Me.c1PainelNavProgramas.Items.Add(Me.BtGravarProgramas)
        Me.c1PainelNavProgramas.Items.Add(Me.BtRefreshProgramas)
        Me.c1PainelNavProgramas.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelNavProgramas.Name = "c1PainelNavProgramas"
        Me.c1PainelNavProgramas.Size = New System.Drawing.Size(981, 39)
        Me.c1PainelNavProgramas.TabIndex = 100
        Me.c1PainelNavProgramas.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007
        '
        'NavSIST_PROGRAMAS
        '
        Me.NavSIST_PROGRAMAS.AddNewImage = CType(resources.GetObject("NavSIST_PROGRAMAS.AddNewImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS.AddNewToolTip = "Novo"
        Me.NavSIST_PROGRAMAS.ApplyImage = CType(resources.GetObject("NavSIST_PROGRAMAS.ApplyImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS.ApplyToolTip = "Aplicar alterações"
        Me.NavSIST_PROGRAMAS.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavSIST_PROGRAMAS.CancelImage = CType(resources.GetObject("NavSIST_PROGRAMAS.CancelImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS.CancelToolTip = "Cancelar alterações"
        Me.NavSIST_PROGRAMAS.CountLabelFormat = "de {0}"
        Me.NavSIST_PROGRAMAS.DeleteImage = CType(resources.GetObject("NavSIST_PROGRAMAS.DeleteImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS.DeleteToolTip = "Excluir"
        Me.NavSIST_PROGRAMAS.Height = 35
        Me.NavSIST_PROGRAMAS.MoveFirstImage = CType(resources.GetObject("NavSIST_PROGRAMAS.MoveFirstImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS.MoveFirstToolTip = "Primeiro"
        Me.NavSIST_PROGRAMAS.MoveLastImage = CType(resources.GetObject("NavSIST_PROGRAMAS.MoveLastImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS.MoveLastToolTip = "Último"
        Me.NavSIST_PROGRAMAS.MoveNextImage = CType(resources.GetObject("NavSIST_PROGRAMAS.MoveNextImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS.MoveNextToolTip = "Próximo"
        Me.NavSIST_PROGRAMAS.MovePreviousImage = CType(resources.GetObject("NavSIST_PROGRAMAS.MovePreviousImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS.MovePreviousToolTip = "Anterior"
        Me.NavSIST_PROGRAMAS.Name = "NavSIST_PROGRAMAS"
        Me.NavSIST_PROGRAMAS.NavigatorItems = C1.Win.C1InputPanel.InputNavigatorItems.Position Or C1.Win.C1InputPanel.InputNavigatorItems.Details Or C1.Win.C1InputPanel.InputNavigatorItems.MoveFirst Or C1.Win.C1InputPanel.InputNavigatorItems.MovePrevious Or C1.Win.C1InputPanel.InputNavigatorItems.MoveNext Or C1.Win.C1InputPanel.InputNavigatorItems.MoveLast Or C1.Win.C1InputPanel.InputNavigatorItems.Add Or C1.Win.C1InputPanel.InputNavigatorItems.Delete
        Me.NavSIST_PROGRAMAS.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarProgramas
        '
        Me.BtGravarProgramas.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarProgramas.Image = CType(resources.GetObject("BtGravarProgramas.Image"), System.Drawing.Image)
        Me.BtGravarProgramas.Name = "BtGravarProgramas"
        Me.BtGravarProgramas.Text = "Gravar"
        AddHandler Me.BtGravarProgramas.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefreshProgramas
        '
        Me.BtRefreshProgramas.Image = CType(resources.GetObject("BtRefreshProgramas.Image"), System.Drawing.Image)
        Me.BtRefreshProgramas.Name = "BtRefreshProgramas"
        Me.BtRefreshProgramas.Text = "Refresh"
        AddHandler Me.BtRefreshProgramas.Click, AddressOf Me.BtRefresh_Click
        '
        'TabModulos
        '
        Me.TabModulos.Location = New System.Drawing.Point(1, 24)
        Me.TabModulos.Name = "TabModulos"
        Me.TabModulos.Size = New System.Drawing.Size(981, 683)
        Me.TabModulos.TabIndex = 1
        Me.TabModulos.Text = "Módulos"
        '
        'TabTipoNegocio
        '
        Me.TabTipoNegocio.Location = New System.Drawing.Point(1, 24)
        Me.TabTipoNegocio.Name = "TabTipoNegocio"
        Me.TabTipoNegocio.Size = New System.Drawing.Size(981, 683)
        Me.TabTipoNegocio.TabIndex = 2
        Me.TabTipoNegocio.Text = "Tipos de negócio"
        '
        'TabParametrosUsuario
        '
        Me.TabParametrosUsuario.Location = New System.Drawing.Point(1, 24)
        Me.TabParametrosUsuario.Name = "TabParametrosUsuario"
        Me.TabParametrosUsuario.Size = New System.Drawing.Size(981, 683)
        Me.TabParametrosUsuario.TabIndex = 0
        Me.TabParametrosUsuario.Text = "Parâmetros Usuário"
        '
        'FormPrograma
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(983, 708)
        Me.Controls.Add(Me.c1DockingTab1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormPrograma"
        Me.Text = "Parâmetros dos programas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.FormPrograma_Load
        AddHandler Me.FormClosed, AddressOf Me.FormPrograma_FormClosed
        AddHandler Me.FormClosing, AddressOf Me.FormPrograma_FormClosing
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1DockingTab1.ResumeLayout(False)
        Me.TabProgramas.ResumeLayout(False)
        CType(Me.c1PainelProgramas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel1.ResumeLayout(False)
        CType(Me.c1InputPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1Painel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelRodapePrograma.ResumeLayout(False)
        CType(Me.painelProgramasCampos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelParametrosRelatorio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelNavProgramas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private c1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Private TabProgramas As C1.Win.C1Command.C1DockingTabPage
    Private TabModulos As C1.Win.C1Command.C1DockingTabPage
    Private TabTipoNegocio As C1.Win.C1Command.C1DockingTabPage
    Private TabParametrosUsuario As C1.Win.C1Command.C1DockingTabPage
    Private c1PainelNavProgramas As C1.Win.C1InputPanel.C1InputPanel
    Private NavSIST_PROGRAMAS As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarProgramas As C1.Win.C1InputPanel.InputButton
    Private BtRefreshProgramas As C1.Win.C1InputPanel.InputButton
    Private c1PainelProgramas As C1.Win.C1InputPanel.C1InputPanel
    Private painelRodapePrograma As System.Windows.Forms.Panel
    Private painelProgramasCampos As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelParametrosRelatorio As C1.Win.C1InputPanel.C1InputPanel
    Private panel1 As System.Windows.Forms.Panel
    Private c1InputPanel2 As C1.Win.C1InputPanel.C1InputPanel
    Private NavSist_programas_campos As C1.Win.C1InputPanel.InputDataNavigator
    Private c1Painel As C1.Win.C1InputPanel.C1InputPanel
    Private NavSIST_PROGRAMAS_RELATORIO As C1.Win.C1InputPanel.InputDataNavigator
    Private c1Button1 As C1.Win.C1Input.C1Button
    Private c1Button3 As C1.Win.C1Input.C1Button

End Class
