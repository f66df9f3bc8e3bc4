<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form0001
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

    Friend WithEvents ArvoreProgramas As System.Windows.Forms.TreeView
    Private c1PainelPerfilEmpresas As C1.Win.C1InputPanel.C1InputPanel
    Private NavSist_empresas As C1.Win.C1InputPanel.InputDataNavigator
    Private c1PainelPerfilParametros As C1.Win.C1InputPanel.C1InputPanel
    Private navSistPerfilParametros As C1.Win.C1InputPanel.InputDataNavigator
    Private c1PainelPerfilProgramas As C1.Win.C1InputPanel.C1InputPanel
    Private NavSist_programas As C1.Win.C1InputPanel.InputDataNavigator
    Private c1InputPanel2 As C1.Win.C1InputPanel.C1InputPanel
    Private NavSist_perfil As C1.Win.C1InputPanel.InputDataNavigator
    Private WithEvents BtGravar As C1.Win.C1InputPanel.InputButton
    Private WithEvents BtRefresh As C1.Win.C1InputPanel.InputButton
    Private c1PainelUsuario As C1.Win.C1InputPanel.C1InputPanel
    Private NavSist_Usuario As C1.Win.C1InputPanel.InputDataNavigator
    Private WithEvents BtGravarUsuario As C1.Win.C1InputPanel.InputButton
    Private WithEvents BtRefreshUsuario As C1.Win.C1InputPanel.InputButton
    Private c1GuiaGeral As C1.Win.C1Command.C1DockingTab
    Private c1GuiaGeralUsuario As C1.Win.C1Command.C1DockingTabPage
    Private c1GuiaGeralPerfil As C1.Win.C1Command.C1DockingTabPage
    Private panel1 As System.Windows.Forms.Panel
    Private c1GuiaPerfilItens As C1.Win.C1Command.C1DockingTab
    Private c1GuiaPerfilItensArvore As C1.Win.C1Command.C1DockingTabPage
    Private c1GuiaPerfilItensEmpresas As C1.Win.C1Command.C1DockingTabPage
    Private c1GuiaPerfilItensParametros As C1.Win.C1Command.C1DockingTabPage
    Private c1GuiaPerfilItensProgramas As C1.Win.C1Command.C1DockingTabPage
    Private c1PainelGradeUsuario As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelPerfil As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelEmpresas As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelParametros As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelProgramas As C1.Win.C1InputPanel.C1InputPanel
    Private WithEvents CheckListaInativos As C1.Win.C1InputPanel.InputCheckBox
    Private WithEvents BtImprimirUsuario As C1.Win.C1InputPanel.InputButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form0001))
        Me.ArvoreProgramas = New System.Windows.Forms.TreeView
        Me.c1PainelPerfilEmpresas = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavSist_empresas = New C1.Win.C1InputPanel.InputDataNavigator
        Me.c1PainelPerfilParametros = New C1.Win.C1InputPanel.C1InputPanel
        Me.navSistPerfilParametros = New C1.Win.C1InputPanel.InputDataNavigator
        Me.c1PainelPerfilProgramas = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavSist_programas = New C1.Win.C1InputPanel.InputDataNavigator
        Me.c1InputPanel2 = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavSist_perfil = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtGravar = New C1.Win.C1InputPanel.InputButton
        Me.BtRefresh = New C1.Win.C1InputPanel.InputButton
        Me.c1PainelUsuario = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavSist_Usuario = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtGravarUsuario = New C1.Win.C1InputPanel.InputButton
        Me.BtRefreshUsuario = New C1.Win.C1InputPanel.InputButton
        Me.BtImprimirUsuario = New C1.Win.C1InputPanel.InputButton
        Me.CheckListaInativos = New C1.Win.C1InputPanel.InputCheckBox
        Me.c1GuiaGeral = New C1.Win.C1Command.C1DockingTab
        Me.c1GuiaGeralUsuario = New C1.Win.C1Command.C1DockingTabPage
        Me.c1PainelGradeUsuario = New C1.Win.C1InputPanel.C1InputPanel
        Me.c1GuiaGeralPerfil = New C1.Win.C1Command.C1DockingTabPage
        Me.c1GuiaPerfilItens = New C1.Win.C1Command.C1DockingTab
        Me.c1GuiaPerfilItensArvore = New C1.Win.C1Command.C1DockingTabPage
        Me.c1GuiaPerfilItensEmpresas = New C1.Win.C1Command.C1DockingTabPage
        Me.c1PainelEmpresas = New C1.Win.C1InputPanel.C1InputPanel
        Me.c1GuiaPerfilItensParametros = New C1.Win.C1Command.C1DockingTabPage
        Me.c1PainelParametros = New C1.Win.C1InputPanel.C1InputPanel
        Me.c1GuiaPerfilItensProgramas = New C1.Win.C1Command.C1DockingTabPage
        Me.c1PainelProgramas = New C1.Win.C1InputPanel.C1InputPanel
        Me.panel1 = New System.Windows.Forms.Panel
        Me.c1PainelPerfil = New C1.Win.C1InputPanel.C1InputPanel
        CType(Me.c1PainelPerfilEmpresas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelPerfilParametros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelPerfilProgramas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1InputPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1GuiaGeral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1GuiaGeral.SuspendLayout()
        Me.c1GuiaGeralUsuario.SuspendLayout()
        CType(Me.c1PainelGradeUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1GuiaGeralPerfil.SuspendLayout()
        CType(Me.c1GuiaPerfilItens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1GuiaPerfilItens.SuspendLayout()
        Me.c1GuiaPerfilItensArvore.SuspendLayout()
        Me.c1GuiaPerfilItensEmpresas.SuspendLayout()
        CType(Me.c1PainelEmpresas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1GuiaPerfilItensParametros.SuspendLayout()
        CType(Me.c1PainelParametros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1GuiaPerfilItensProgramas.SuspendLayout()
        CType(Me.c1PainelProgramas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel1.SuspendLayout()
        CType(Me.c1PainelPerfil, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ArvoreProgramas
        '
        Me.ArvoreProgramas.CausesValidation = False
        Me.ArvoreProgramas.CheckBoxes = True
        Me.ArvoreProgramas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ArvoreProgramas.Location = New System.Drawing.Point(0, 0)
        Me.ArvoreProgramas.Name = "ArvoreProgramas"
        Me.ArvoreProgramas.ShowLines = False
        Me.ArvoreProgramas.Size = New System.Drawing.Size(989, 448)
        Me.ArvoreProgramas.TabIndex = 0
        '
        'c1PainelPerfilEmpresas
        '
        Me.c1PainelPerfilEmpresas.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelPerfilEmpresas.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelPerfilEmpresas.Items.Add(Me.NavSist_empresas)
        Me.c1PainelPerfilEmpresas.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelPerfilEmpresas.Name = "c1PainelPerfilEmpresas"
        Me.c1PainelPerfilEmpresas.Size = New System.Drawing.Size(989, 41)
        Me.c1PainelPerfilEmpresas.TabIndex = 32
        '
        'NavSist_empresas
        '
        Me.NavSist_empresas.AddNewImage = CType(resources.GetObject("NavSist_empresas.AddNewImage"), System.Drawing.Image)
        Me.NavSist_empresas.AddNewToolTip = "Novo"
        Me.NavSist_empresas.ApplyImage = CType(resources.GetObject("NavSist_empresas.ApplyImage"), System.Drawing.Image)
        Me.NavSist_empresas.ApplyToolTip = "Aplicar alterações"
        Me.NavSist_empresas.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavSist_empresas.CancelImage = CType(resources.GetObject("NavSist_empresas.CancelImage"), System.Drawing.Image)
        Me.NavSist_empresas.CancelToolTip = "Cancelar alterações"
        Me.NavSist_empresas.CountLabelFormat = "de {0}"
        Me.NavSist_empresas.DeleteImage = CType(resources.GetObject("NavSist_empresas.DeleteImage"), System.Drawing.Image)
        Me.NavSist_empresas.DeleteToolTip = "Excluir"
        Me.NavSist_empresas.Height = 35
        Me.NavSist_empresas.MoveFirstImage = CType(resources.GetObject("NavSist_empresas.MoveFirstImage"), System.Drawing.Image)
        Me.NavSist_empresas.MoveFirstToolTip = "Primeiro"
        Me.NavSist_empresas.MoveLastImage = CType(resources.GetObject("NavSist_empresas.MoveLastImage"), System.Drawing.Image)
        Me.NavSist_empresas.MoveLastToolTip = "Último"
        Me.NavSist_empresas.MoveNextImage = CType(resources.GetObject("NavSist_empresas.MoveNextImage"), System.Drawing.Image)
        Me.NavSist_empresas.MoveNextToolTip = "Próximo"
        Me.NavSist_empresas.MovePreviousImage = CType(resources.GetObject("NavSist_empresas.MovePreviousImage"), System.Drawing.Image)
        Me.NavSist_empresas.MovePreviousToolTip = "Anterior"
        Me.NavSist_empresas.Name = "NavSist_empresas"
        Me.NavSist_empresas.NavigatorItems = CType(959, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavSist_empresas.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'c1PainelPerfilParametros
        '
        Me.c1PainelPerfilParametros.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelPerfilParametros.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelPerfilParametros.Items.Add(Me.navSistPerfilParametros)
        Me.c1PainelPerfilParametros.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelPerfilParametros.Name = "c1PainelPerfilParametros"
        Me.c1PainelPerfilParametros.Size = New System.Drawing.Size(989, 41)
        Me.c1PainelPerfilParametros.TabIndex = 32
        '
        'navSistPerfilParametros
        '
        Me.navSistPerfilParametros.AddNewImage = CType(resources.GetObject("navSistPerfilParametros.AddNewImage"), System.Drawing.Image)
        Me.navSistPerfilParametros.AddNewToolTip = "Novo"
        Me.navSistPerfilParametros.ApplyImage = CType(resources.GetObject("navSistPerfilParametros.ApplyImage"), System.Drawing.Image)
        Me.navSistPerfilParametros.ApplyToolTip = "Aplicar alterações"
        Me.navSistPerfilParametros.Break = C1.Win.C1InputPanel.BreakType.None
        Me.navSistPerfilParametros.CancelImage = CType(resources.GetObject("navSistPerfilParametros.CancelImage"), System.Drawing.Image)
        Me.navSistPerfilParametros.CancelToolTip = "Cancelar alterações"
        Me.navSistPerfilParametros.CountLabelFormat = "de {0}"
        Me.navSistPerfilParametros.DeleteImage = CType(resources.GetObject("navSistPerfilParametros.DeleteImage"), System.Drawing.Image)
        Me.navSistPerfilParametros.DeleteToolTip = "Excluir"
        Me.navSistPerfilParametros.Height = 35
        Me.navSistPerfilParametros.MoveFirstImage = CType(resources.GetObject("navSistPerfilParametros.MoveFirstImage"), System.Drawing.Image)
        Me.navSistPerfilParametros.MoveFirstToolTip = "Primeiro"
        Me.navSistPerfilParametros.MoveLastImage = CType(resources.GetObject("navSistPerfilParametros.MoveLastImage"), System.Drawing.Image)
        Me.navSistPerfilParametros.MoveLastToolTip = "Último"
        Me.navSistPerfilParametros.MoveNextImage = CType(resources.GetObject("navSistPerfilParametros.MoveNextImage"), System.Drawing.Image)
        Me.navSistPerfilParametros.MoveNextToolTip = "Próximo"
        Me.navSistPerfilParametros.MovePreviousImage = CType(resources.GetObject("navSistPerfilParametros.MovePreviousImage"), System.Drawing.Image)
        Me.navSistPerfilParametros.MovePreviousToolTip = "Anterior"
        Me.navSistPerfilParametros.Name = "navSistPerfilParametros"
        Me.navSistPerfilParametros.NavigatorItems = CType(959, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.navSistPerfilParametros.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'c1PainelPerfilProgramas
        '
        Me.c1PainelPerfilProgramas.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelPerfilProgramas.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelPerfilProgramas.Items.Add(Me.NavSist_programas)
        Me.c1PainelPerfilProgramas.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelPerfilProgramas.Name = "c1PainelPerfilProgramas"
        Me.c1PainelPerfilProgramas.Size = New System.Drawing.Size(989, 41)
        Me.c1PainelPerfilProgramas.TabIndex = 31
        Me.c1PainelPerfilProgramas.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'NavSist_programas
        '
        Me.NavSist_programas.AddNewImage = CType(resources.GetObject("NavSist_programas.AddNewImage"), System.Drawing.Image)
        Me.NavSist_programas.AddNewToolTip = "Novo"
        Me.NavSist_programas.ApplyImage = CType(resources.GetObject("NavSist_programas.ApplyImage"), System.Drawing.Image)
        Me.NavSist_programas.ApplyToolTip = "Aplicar alterações"
        Me.NavSist_programas.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavSist_programas.CancelImage = CType(resources.GetObject("NavSist_programas.CancelImage"), System.Drawing.Image)
        Me.NavSist_programas.CancelToolTip = "Cancelar alterações"
        Me.NavSist_programas.CountLabelFormat = "de {0}"
        Me.NavSist_programas.DeleteImage = CType(resources.GetObject("NavSist_programas.DeleteImage"), System.Drawing.Image)
        Me.NavSist_programas.DeleteToolTip = "Excluir"
        Me.NavSist_programas.Height = 35
        Me.NavSist_programas.MoveFirstImage = CType(resources.GetObject("NavSist_programas.MoveFirstImage"), System.Drawing.Image)
        Me.NavSist_programas.MoveFirstToolTip = "Primeiro"
        Me.NavSist_programas.MoveLastImage = CType(resources.GetObject("NavSist_programas.MoveLastImage"), System.Drawing.Image)
        Me.NavSist_programas.MoveLastToolTip = "Último"
        Me.NavSist_programas.MoveNextImage = CType(resources.GetObject("NavSist_programas.MoveNextImage"), System.Drawing.Image)
        Me.NavSist_programas.MoveNextToolTip = "Próximo"
        Me.NavSist_programas.MovePreviousImage = CType(resources.GetObject("NavSist_programas.MovePreviousImage"), System.Drawing.Image)
        Me.NavSist_programas.MovePreviousToolTip = "Anterior"
        Me.NavSist_programas.Name = "NavSist_programas"
        Me.NavSist_programas.NavigatorItems = CType(959, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavSist_programas.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'c1InputPanel2
        '
        Me.c1InputPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1InputPanel2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1InputPanel2.Items.Add(Me.NavSist_perfil)
        Me.c1InputPanel2.Items.Add(Me.BtGravar)
        Me.c1InputPanel2.Items.Add(Me.BtRefresh)
        Me.c1InputPanel2.Location = New System.Drawing.Point(0, 0)
        Me.c1InputPanel2.Name = "c1InputPanel2"
        Me.c1InputPanel2.Size = New System.Drawing.Size(991, 41)
        Me.c1InputPanel2.TabIndex = 10
        Me.c1InputPanel2.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'NavSist_perfil
        '
        Me.NavSist_perfil.AddNewImage = CType(resources.GetObject("NavSist_perfil.AddNewImage"), System.Drawing.Image)
        Me.NavSist_perfil.AddNewToolTip = "Novo"
        Me.NavSist_perfil.ApplyImage = CType(resources.GetObject("NavSist_perfil.ApplyImage"), System.Drawing.Image)
        Me.NavSist_perfil.ApplyToolTip = "Aplicar alterações"
        Me.NavSist_perfil.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavSist_perfil.CancelImage = CType(resources.GetObject("NavSist_perfil.CancelImage"), System.Drawing.Image)
        Me.NavSist_perfil.CancelToolTip = "Cancelar alterações"
        Me.NavSist_perfil.CountLabelFormat = "de {0}"
        Me.NavSist_perfil.DeleteImage = CType(resources.GetObject("NavSist_perfil.DeleteImage"), System.Drawing.Image)
        Me.NavSist_perfil.DeleteToolTip = "Excluir"
        Me.NavSist_perfil.Height = 35
        Me.NavSist_perfil.MoveFirstImage = CType(resources.GetObject("NavSist_perfil.MoveFirstImage"), System.Drawing.Image)
        Me.NavSist_perfil.MoveFirstToolTip = "Primeiro"
        Me.NavSist_perfil.MoveLastImage = CType(resources.GetObject("NavSist_perfil.MoveLastImage"), System.Drawing.Image)
        Me.NavSist_perfil.MoveLastToolTip = "Último"
        Me.NavSist_perfil.MoveNextImage = CType(resources.GetObject("NavSist_perfil.MoveNextImage"), System.Drawing.Image)
        Me.NavSist_perfil.MoveNextToolTip = "Próximo"
        Me.NavSist_perfil.MovePreviousImage = CType(resources.GetObject("NavSist_perfil.MovePreviousImage"), System.Drawing.Image)
        Me.NavSist_perfil.MovePreviousToolTip = "Anterior"
        Me.NavSist_perfil.Name = "NavSist_perfil"
        Me.NavSist_perfil.NavigatorItems = CType(831, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavSist_perfil.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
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
        'c1PainelUsuario
        '
        Me.c1PainelUsuario.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelUsuario.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelUsuario.Items.Add(Me.NavSist_Usuario)
        Me.c1PainelUsuario.Items.Add(Me.BtGravarUsuario)
        Me.c1PainelUsuario.Items.Add(Me.BtRefreshUsuario)
        Me.c1PainelUsuario.Items.Add(Me.BtImprimirUsuario)
        Me.c1PainelUsuario.Items.Add(Me.CheckListaInativos)
        Me.c1PainelUsuario.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelUsuario.Name = "c1PainelUsuario"
        Me.c1PainelUsuario.Size = New System.Drawing.Size(991, 41)
        Me.c1PainelUsuario.TabIndex = 12
        Me.c1PainelUsuario.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Blue
        '
        'NavSist_Usuario
        '
        Me.NavSist_Usuario.AddNewImage = CType(resources.GetObject("NavSist_Usuario.AddNewImage"), System.Drawing.Image)
        Me.NavSist_Usuario.AddNewToolTip = "Novo"
        Me.NavSist_Usuario.ApplyImage = CType(resources.GetObject("NavSist_Usuario.ApplyImage"), System.Drawing.Image)
        Me.NavSist_Usuario.ApplyToolTip = "Aplicar alterações"
        Me.NavSist_Usuario.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavSist_Usuario.CancelImage = CType(resources.GetObject("NavSist_Usuario.CancelImage"), System.Drawing.Image)
        Me.NavSist_Usuario.CancelToolTip = "Cancelar alterações"
        Me.NavSist_Usuario.CountLabelFormat = "de {0}"
        Me.NavSist_Usuario.DeleteImage = CType(resources.GetObject("NavSist_Usuario.DeleteImage"), System.Drawing.Image)
        Me.NavSist_Usuario.DeleteToolTip = "Excluir"
        Me.NavSist_Usuario.Height = 35
        Me.NavSist_Usuario.MoveFirstImage = CType(resources.GetObject("NavSist_Usuario.MoveFirstImage"), System.Drawing.Image)
        Me.NavSist_Usuario.MoveFirstToolTip = "Primeiro"
        Me.NavSist_Usuario.MoveLastImage = CType(resources.GetObject("NavSist_Usuario.MoveLastImage"), System.Drawing.Image)
        Me.NavSist_Usuario.MoveLastToolTip = "Último"
        Me.NavSist_Usuario.MoveNextImage = CType(resources.GetObject("NavSist_Usuario.MoveNextImage"), System.Drawing.Image)
        Me.NavSist_Usuario.MoveNextToolTip = "Próximo"
        Me.NavSist_Usuario.MovePreviousImage = CType(resources.GetObject("NavSist_Usuario.MovePreviousImage"), System.Drawing.Image)
        Me.NavSist_Usuario.MovePreviousToolTip = "Anterior"
        Me.NavSist_Usuario.Name = "NavSist_Usuario"
        Me.NavSist_Usuario.NavigatorItems = CType(831, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavSist_Usuario.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarUsuario
        '
        Me.BtGravarUsuario.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarUsuario.Image = CType(resources.GetObject("BtGravarUsuario.Image"), System.Drawing.Image)
        Me.BtGravarUsuario.Name = "BtGravarUsuario"
        Me.BtGravarUsuario.Text = "Gravar"
        '
        'BtRefreshUsuario
        '
        Me.BtRefreshUsuario.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtRefreshUsuario.Image = CType(resources.GetObject("BtRefreshUsuario.Image"), System.Drawing.Image)
        Me.BtRefreshUsuario.Name = "BtRefreshUsuario"
        Me.BtRefreshUsuario.Text = "Atualizar tela"
        '
        'BtImprimirUsuario
        '
        Me.BtImprimirUsuario.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtImprimirUsuario.Image = Global.Belvebex.My.Resources.Resources.printer
        Me.BtImprimirUsuario.Name = "BtImprimirUsuario"
        Me.BtImprimirUsuario.Text = "Imprimir"
        '
        'CheckListaInativos
        '
        Me.CheckListaInativos.Break = C1.Win.C1InputPanel.BreakType.None
        Me.CheckListaInativos.CheckAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CheckListaInativos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckListaInativos.HorizontalAlignment = C1.Win.C1InputPanel.ContentAlignment.Near
        Me.CheckListaInativos.Name = "CheckListaInativos"
        Me.CheckListaInativos.Text = "Lista inativos"
        Me.CheckListaInativos.Width = 101
        '
        'c1GuiaGeral
        '
        Me.c1GuiaGeral.Controls.Add(Me.c1GuiaGeralUsuario)
        Me.c1GuiaGeral.Controls.Add(Me.c1GuiaGeralPerfil)
        Me.c1GuiaGeral.Cursor = System.Windows.Forms.Cursors.Default
        Me.c1GuiaGeral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1GuiaGeral.Indent = 1
        Me.c1GuiaGeral.Location = New System.Drawing.Point(0, 0)
        Me.c1GuiaGeral.Name = "c1GuiaGeral"
        Me.c1GuiaGeral.SelectedTabBold = True
        Me.c1GuiaGeral.Size = New System.Drawing.Size(993, 687)
        Me.c1GuiaGeral.TabIndex = 14
        Me.c1GuiaGeral.TabsSpacing = 5
        Me.c1GuiaGeral.TabStyle = C1.Win.C1Command.TabStyleEnum.VisualStudio
        Me.c1GuiaGeral.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.c1GuiaGeral.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'c1GuiaGeralUsuario
        '
        Me.c1GuiaGeralUsuario.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.c1GuiaGeralUsuario.Controls.Add(Me.c1PainelGradeUsuario)
        Me.c1GuiaGeralUsuario.Controls.Add(Me.c1PainelUsuario)
        Me.c1GuiaGeralUsuario.Cursor = System.Windows.Forms.Cursors.Default
        Me.c1GuiaGeralUsuario.Location = New System.Drawing.Point(1, 24)
        Me.c1GuiaGeralUsuario.Name = "c1GuiaGeralUsuario"
        Me.c1GuiaGeralUsuario.Size = New System.Drawing.Size(991, 662)
        Me.c1GuiaGeralUsuario.TabIndex = 0
        Me.c1GuiaGeralUsuario.Text = "Usuário"
        '
        'c1PainelGradeUsuario
        '
        Me.c1PainelGradeUsuario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelGradeUsuario.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelGradeUsuario.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelGradeUsuario.Name = "c1PainelGradeUsuario"
        Me.c1PainelGradeUsuario.Size = New System.Drawing.Size(991, 621)
        Me.c1PainelGradeUsuario.TabIndex = 13
        '
        'c1GuiaGeralPerfil
        '
        Me.c1GuiaGeralPerfil.Controls.Add(Me.c1GuiaPerfilItens)
        Me.c1GuiaGeralPerfil.Controls.Add(Me.panel1)
        Me.c1GuiaGeralPerfil.Cursor = System.Windows.Forms.Cursors.Default
        Me.c1GuiaGeralPerfil.Location = New System.Drawing.Point(1, 24)
        Me.c1GuiaGeralPerfil.Name = "c1GuiaGeralPerfil"
        Me.c1GuiaGeralPerfil.Size = New System.Drawing.Size(991, 662)
        Me.c1GuiaGeralPerfil.TabIndex = 1
        Me.c1GuiaGeralPerfil.Text = "Perfil"
        '
        'c1GuiaPerfilItens
        '
        Me.c1GuiaPerfilItens.Controls.Add(Me.c1GuiaPerfilItensArvore)
        Me.c1GuiaPerfilItens.Controls.Add(Me.c1GuiaPerfilItensEmpresas)
        Me.c1GuiaPerfilItens.Controls.Add(Me.c1GuiaPerfilItensParametros)
        Me.c1GuiaPerfilItens.Controls.Add(Me.c1GuiaPerfilItensProgramas)
        Me.c1GuiaPerfilItens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1GuiaPerfilItens.Indent = 1
        Me.c1GuiaPerfilItens.Location = New System.Drawing.Point(0, 189)
        Me.c1GuiaPerfilItens.Name = "c1GuiaPerfilItens"
        Me.c1GuiaPerfilItens.SelectedTabBold = True
        Me.c1GuiaPerfilItens.Size = New System.Drawing.Size(991, 473)
        Me.c1GuiaPerfilItens.TabIndex = 12
        Me.c1GuiaPerfilItens.TabsSpacing = 5
        Me.c1GuiaPerfilItens.TabStyle = C1.Win.C1Command.TabStyleEnum.VisualStudio
        Me.c1GuiaPerfilItens.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Black
        Me.c1GuiaPerfilItens.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Black
        '
        'c1GuiaPerfilItensArvore
        '
        Me.c1GuiaPerfilItensArvore.Controls.Add(Me.ArvoreProgramas)
        Me.c1GuiaPerfilItensArvore.Cursor = System.Windows.Forms.Cursors.Default
        Me.c1GuiaPerfilItensArvore.Location = New System.Drawing.Point(1, 24)
        Me.c1GuiaPerfilItensArvore.Name = "c1GuiaPerfilItensArvore"
        Me.c1GuiaPerfilItensArvore.Size = New System.Drawing.Size(989, 448)
        Me.c1GuiaPerfilItensArvore.TabIndex = 0
        Me.c1GuiaPerfilItensArvore.Text = "Árvore de Programas"
        '
        'c1GuiaPerfilItensEmpresas
        '
        Me.c1GuiaPerfilItensEmpresas.Controls.Add(Me.c1PainelEmpresas)
        Me.c1GuiaPerfilItensEmpresas.Controls.Add(Me.c1PainelPerfilEmpresas)
        Me.c1GuiaPerfilItensEmpresas.Cursor = System.Windows.Forms.Cursors.Default
        Me.c1GuiaPerfilItensEmpresas.Location = New System.Drawing.Point(1, 24)
        Me.c1GuiaPerfilItensEmpresas.Name = "c1GuiaPerfilItensEmpresas"
        Me.c1GuiaPerfilItensEmpresas.Size = New System.Drawing.Size(989, 448)
        Me.c1GuiaPerfilItensEmpresas.TabIndex = 1
        Me.c1GuiaPerfilItensEmpresas.Text = "Empresas"
        '
        'c1PainelEmpresas
        '
        Me.c1PainelEmpresas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelEmpresas.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelEmpresas.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelEmpresas.Name = "c1PainelEmpresas"
        Me.c1PainelEmpresas.Size = New System.Drawing.Size(989, 407)
        Me.c1PainelEmpresas.TabIndex = 33
        '
        'c1GuiaPerfilItensParametros
        '
        Me.c1GuiaPerfilItensParametros.Controls.Add(Me.c1PainelParametros)
        Me.c1GuiaPerfilItensParametros.Controls.Add(Me.c1PainelPerfilParametros)
        Me.c1GuiaPerfilItensParametros.Cursor = System.Windows.Forms.Cursors.Default
        Me.c1GuiaPerfilItensParametros.Location = New System.Drawing.Point(1, 24)
        Me.c1GuiaPerfilItensParametros.Name = "c1GuiaPerfilItensParametros"
        Me.c1GuiaPerfilItensParametros.Size = New System.Drawing.Size(989, 448)
        Me.c1GuiaPerfilItensParametros.TabIndex = 2
        Me.c1GuiaPerfilItensParametros.Text = "Parâmetros"
        '
        'c1PainelParametros
        '
        Me.c1PainelParametros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelParametros.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelParametros.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelParametros.Name = "c1PainelParametros"
        Me.c1PainelParametros.Size = New System.Drawing.Size(989, 407)
        Me.c1PainelParametros.TabIndex = 33
        '
        'c1GuiaPerfilItensProgramas
        '
        Me.c1GuiaPerfilItensProgramas.Controls.Add(Me.c1PainelProgramas)
        Me.c1GuiaPerfilItensProgramas.Controls.Add(Me.c1PainelPerfilProgramas)
        Me.c1GuiaPerfilItensProgramas.Cursor = System.Windows.Forms.Cursors.Default
        Me.c1GuiaPerfilItensProgramas.Location = New System.Drawing.Point(1, 24)
        Me.c1GuiaPerfilItensProgramas.Name = "c1GuiaPerfilItensProgramas"
        Me.c1GuiaPerfilItensProgramas.Size = New System.Drawing.Size(989, 448)
        Me.c1GuiaPerfilItensProgramas.TabIndex = 3
        Me.c1GuiaPerfilItensProgramas.Text = "Programas"
        '
        'c1PainelProgramas
        '
        Me.c1PainelProgramas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelProgramas.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelProgramas.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelProgramas.Name = "c1PainelProgramas"
        Me.c1PainelProgramas.Size = New System.Drawing.Size(989, 407)
        Me.c1PainelProgramas.TabIndex = 32
        '
        'panel1
        '
        Me.panel1.Controls.Add(Me.c1PainelPerfil)
        Me.panel1.Controls.Add(Me.c1InputPanel2)
        Me.panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel1.Location = New System.Drawing.Point(0, 0)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(991, 189)
        Me.panel1.TabIndex = 11
        '
        'c1PainelPerfil
        '
        Me.c1PainelPerfil.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelPerfil.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelPerfil.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelPerfil.Name = "c1PainelPerfil"
        Me.c1PainelPerfil.Size = New System.Drawing.Size(991, 148)
        Me.c1PainelPerfil.TabIndex = 11
        '
        'Form0001
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(993, 687)
        Me.Controls.Add(Me.c1GuiaGeral)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form0001"
        Me.Text = "Cadastro de perfil de acesso"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.c1PainelPerfilEmpresas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelPerfilParametros, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelPerfilProgramas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1InputPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1GuiaGeral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1GuiaGeral.ResumeLayout(False)
        Me.c1GuiaGeralUsuario.ResumeLayout(False)
        CType(Me.c1PainelGradeUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1GuiaGeralPerfil.ResumeLayout(False)
        CType(Me.c1GuiaPerfilItens, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1GuiaPerfilItens.ResumeLayout(False)
        Me.c1GuiaPerfilItensArvore.ResumeLayout(False)
        Me.c1GuiaPerfilItensEmpresas.ResumeLayout(False)
        CType(Me.c1PainelEmpresas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1GuiaPerfilItensParametros.ResumeLayout(False)
        CType(Me.c1PainelParametros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1GuiaPerfilItensProgramas.ResumeLayout(False)
        CType(Me.c1PainelProgramas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel1.ResumeLayout(False)
        CType(Me.c1PainelPerfil, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
