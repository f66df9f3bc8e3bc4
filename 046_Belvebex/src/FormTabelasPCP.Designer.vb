<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTabelasPCP
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTabelasPCP))
        Me.c1DockingTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.GuiaAplicacao = New C1.Win.C1Command.C1DockingTabPage()
        Me.c1PainelGradeAplicacao = New C1.Win.C1InputPanel.C1InputPanel()
        Me.c1PainelAplicacao = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavEnge_aplicacao = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarAplicacao = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefreshAplicacao = New C1.Win.C1InputPanel.InputButton()
        Me.GuiaProtecaoProduto = New C1.Win.C1Command.C1DockingTabPage()
        Me.c1PainelGradeTipoProtecao = New C1.Win.C1InputPanel.C1InputPanel()
        Me.c1PainelProtecaoProduto = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavEnge_tipo_protecao = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarProtecao_produto = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefreshProtecaoProduto = New C1.Win.C1InputPanel.InputButton()
        Me.GuiaSituacaoOP = New C1.Win.C1Command.C1DockingTabPage()
        Me.c1PainelGradeSituacaoOp = New C1.Win.C1InputPanel.C1InputPanel()
        Me.c1PainelSituacaoOp = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavEnge_op_situacao = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarSituacaoOp = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefreshSituacaoOp = New C1.Win.C1InputPanel.InputButton()
        Me.GuiaLaudoInspecao = New C1.Win.C1Command.C1DockingTabPage()
        Me.c1PainelGradeLaudoInspecao = New C1.Win.C1InputPanel.C1InputPanel()
        Me.c1PainelLaudoInspecao = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavEnge_laudo_inspecao = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarLaudo = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefresh = New C1.Win.C1InputPanel.InputButton()
        Me.GuiaMedidas = New C1.Win.C1Command.C1DockingTabPage()
        Me.c1PainelGradeMedidas = New C1.Win.C1InputPanel.C1InputPanel()
        Me.c1PainelMedidas = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavEnge_medidas = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarMedidas = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefreshMedidas = New C1.Win.C1InputPanel.InputButton()
        Me.GuiaNaoConformidade = New C1.Win.C1Command.C1DockingTabPage()
        Me.c1PainelGradeNaoConformidade = New C1.Win.C1InputPanel.C1InputPanel()
        Me.c1PainelNaoConformidade = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavEnge_nao_conformidade = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarNaoConformidade = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefreshNaoConformidade = New C1.Win.C1InputPanel.InputButton()
        Me.GuiaMotivosParada = New C1.Win.C1Command.C1DockingTabPage()
        Me.c1PainelGradeMotivoParada = New C1.Win.C1InputPanel.C1InputPanel()
        Me.c1PainelMotivoParada = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavEnge_parada_motivo = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarMotivoParada = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefreshMotivoParada = New C1.Win.C1InputPanel.InputButton()
        Me.GuiaDefeito = New C1.Win.C1Command.C1DockingTabPage()
        Me.c1PainelGradeDefeito = New C1.Win.C1InputPanel.C1InputPanel()
        Me.C1PainelDefeito = New C1.Win.C1InputPanel.C1InputPanel()
        Me.Nav_enge_defeito = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarDefeito = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefreshDefeito = New C1.Win.C1InputPanel.InputButton()
        Me.GuiaSolucao = New C1.Win.C1Command.C1DockingTabPage()
        Me.c1PainelGradeSolucao = New C1.Win.C1InputPanel.C1InputPanel()
        Me.c1PainelSolucao = New C1.Win.C1InputPanel.C1InputPanel()
        Me.Nav_enge_solucao = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarSolucao = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefreshSolucao = New C1.Win.C1InputPanel.InputButton()
        Me.GuiaAcaoPreventiva = New C1.Win.C1Command.C1DockingTabPage()
        Me.c1PainelGradeAcaoPreventiva = New C1.Win.C1InputPanel.C1InputPanel()
        Me.c1PainelAcaoPreventiva = New C1.Win.C1InputPanel.C1InputPanel()
        Me.Nav_enge_acao_preventiva = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarAcaoPreventiva = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefreshAcaoPreventiva = New C1.Win.C1InputPanel.InputButton()
        Me.GuiaDesenhista = New C1.Win.C1Command.C1DockingTabPage()
        Me.c1PainelGradeDesenhista = New C1.Win.C1InputPanel.C1InputPanel()
        Me.c1PainelDesenhista = New C1.Win.C1InputPanel.C1InputPanel()
        Me.Nav_enge_desenhista = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarDesenhista = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefreshDesenhista = New C1.Win.C1InputPanel.InputButton()
        Me.GuiaDisposicao = New C1.Win.C1Command.C1DockingTabPage()
        Me.c1PainelGradeDisposicao = New C1.Win.C1InputPanel.C1InputPanel()
        Me.c1PainelDisposicao = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavEnge_disposicao = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarDisposicao = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefreshDisposicao = New C1.Win.C1InputPanel.InputButton()
        Me.GuiaMaterial = New C1.Win.C1Command.C1DockingTabPage()
        Me.c1PainelGradeMaterial = New C1.Win.C1InputPanel.C1InputPanel()
        Me.c1PainelMaterial = New C1.Win.C1InputPanel.C1InputPanel()
        Me.Nav_enge_material_tipo = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarMaterial = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefreshMaterial = New C1.Win.C1InputPanel.InputButton()
        Me.GuiaGrauDificuldade = New C1.Win.C1Command.C1DockingTabPage()
        Me.c1painelGradeGrauDificuldade = New C1.Win.C1InputPanel.C1InputPanel()
        Me.c1painelGrauDificuldade = New C1.Win.C1InputPanel.C1InputPanel()
        Me.Nav_enge_grau_dificuldade = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarGrauDificuldade = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefreshGrauDificuldade = New C1.Win.C1InputPanel.InputButton()
        Me.GuiaAmbientes = New C1.Win.C1Command.C1DockingTabPage()
        Me.painelGradeComlAmbientes = New C1.Win.C1InputPanel.C1InputPanel()
        Me.painelComlAmbientes = New C1.Win.C1InputPanel.C1InputPanel()
        Me.Nav_coml_ambientes = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarAmbiente = New C1.Win.C1InputPanel.InputButton()
        Me.BtGrefreshAmbiente = New C1.Win.C1InputPanel.InputButton()
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1DockingTab1.SuspendLayout()
        Me.GuiaAplicacao.SuspendLayout()
        CType(Me.c1PainelGradeAplicacao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelAplicacao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaProtecaoProduto.SuspendLayout()
        CType(Me.c1PainelGradeTipoProtecao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelProtecaoProduto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaSituacaoOP.SuspendLayout()
        CType(Me.c1PainelGradeSituacaoOp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelSituacaoOp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaLaudoInspecao.SuspendLayout()
        CType(Me.c1PainelGradeLaudoInspecao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelLaudoInspecao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaMedidas.SuspendLayout()
        CType(Me.c1PainelGradeMedidas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelMedidas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaNaoConformidade.SuspendLayout()
        CType(Me.c1PainelGradeNaoConformidade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelNaoConformidade, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaMotivosParada.SuspendLayout()
        CType(Me.c1PainelGradeMotivoParada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelMotivoParada, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaDefeito.SuspendLayout()
        CType(Me.c1PainelGradeDefeito, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PainelDefeito, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaSolucao.SuspendLayout()
        CType(Me.c1PainelGradeSolucao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelSolucao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaAcaoPreventiva.SuspendLayout()
        CType(Me.c1PainelGradeAcaoPreventiva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelAcaoPreventiva, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaDesenhista.SuspendLayout()
        CType(Me.c1PainelGradeDesenhista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelDesenhista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaDisposicao.SuspendLayout()
        CType(Me.c1PainelGradeDisposicao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelDisposicao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaMaterial.SuspendLayout()
        CType(Me.c1PainelGradeMaterial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelMaterial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaGrauDificuldade.SuspendLayout()
        CType(Me.c1painelGradeGrauDificuldade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1painelGrauDificuldade, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaAmbientes.SuspendLayout()
        CType(Me.painelGradeComlAmbientes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.painelComlAmbientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'c1DockingTab1
        '
        Me.c1DockingTab1.Controls.Add(Me.GuiaAplicacao)
        Me.c1DockingTab1.Controls.Add(Me.GuiaProtecaoProduto)
        Me.c1DockingTab1.Controls.Add(Me.GuiaSituacaoOP)
        Me.c1DockingTab1.Controls.Add(Me.GuiaLaudoInspecao)
        Me.c1DockingTab1.Controls.Add(Me.GuiaMedidas)
        Me.c1DockingTab1.Controls.Add(Me.GuiaNaoConformidade)
        Me.c1DockingTab1.Controls.Add(Me.GuiaMotivosParada)
        Me.c1DockingTab1.Controls.Add(Me.GuiaDefeito)
        Me.c1DockingTab1.Controls.Add(Me.GuiaSolucao)
        Me.c1DockingTab1.Controls.Add(Me.GuiaAcaoPreventiva)
        Me.c1DockingTab1.Controls.Add(Me.GuiaDesenhista)
        Me.c1DockingTab1.Controls.Add(Me.GuiaDisposicao)
        Me.c1DockingTab1.Controls.Add(Me.GuiaMaterial)
        Me.c1DockingTab1.Controls.Add(Me.GuiaGrauDificuldade)
        Me.c1DockingTab1.Controls.Add(Me.GuiaAmbientes)
        Me.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1DockingTab1.Indent = 0
        Me.c1DockingTab1.Location = New System.Drawing.Point(0, 0)
        Me.c1DockingTab1.MultiLine = True
        Me.c1DockingTab1.Name = "c1DockingTab1"
        Me.c1DockingTab1.Size = New System.Drawing.Size(814, 344)
        Me.c1DockingTab1.TabIndex = 0
        Me.c1DockingTab1.TabsSpacing = 5
        Me.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Black
        Me.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Black
        '
        'GuiaAplicacao
        '
        Me.GuiaAplicacao.Controls.Add(Me.c1PainelGradeAplicacao)
        Me.GuiaAplicacao.Controls.Add(Me.c1PainelAplicacao)
        Me.GuiaAplicacao.Location = New System.Drawing.Point(1, 45)
        Me.GuiaAplicacao.Name = "GuiaAplicacao"
        Me.GuiaAplicacao.Size = New System.Drawing.Size(812, 298)
        Me.GuiaAplicacao.TabIndex = 0
        Me.GuiaAplicacao.Text = "Aplicação"
        '
        'c1PainelGradeAplicacao
        '
        Me.c1PainelGradeAplicacao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelGradeAplicacao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelGradeAplicacao.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelGradeAplicacao.Name = "c1PainelGradeAplicacao"
        Me.c1PainelGradeAplicacao.Size = New System.Drawing.Size(812, 257)
        Me.c1PainelGradeAplicacao.TabIndex = 18
        '
        'c1PainelAplicacao
        '
        Me.c1PainelAplicacao.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelAplicacao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelAplicacao.Items.Add(Me.NavEnge_aplicacao)
        Me.c1PainelAplicacao.Items.Add(Me.BtGravarAplicacao)
        Me.c1PainelAplicacao.Items.Add(Me.BtRefreshAplicacao)
        Me.c1PainelAplicacao.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelAplicacao.Name = "c1PainelAplicacao"
        Me.c1PainelAplicacao.Size = New System.Drawing.Size(812, 41)
        Me.c1PainelAplicacao.TabIndex = 19
        Me.c1PainelAplicacao.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'NavEnge_aplicacao
        '
        Me.NavEnge_aplicacao.AddNewImage = CType(resources.GetObject("NavEnge_aplicacao.AddNewImage"), System.Drawing.Image)
        Me.NavEnge_aplicacao.AddNewToolTip = "Novo"
        Me.NavEnge_aplicacao.ApplyImage = CType(resources.GetObject("NavEnge_aplicacao.ApplyImage"), System.Drawing.Image)
        Me.NavEnge_aplicacao.ApplyToolTip = "Aplicar alterações"
        Me.NavEnge_aplicacao.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavEnge_aplicacao.CancelImage = CType(resources.GetObject("NavEnge_aplicacao.CancelImage"), System.Drawing.Image)
        Me.NavEnge_aplicacao.CancelToolTip = "Cancelar alterações"
        Me.NavEnge_aplicacao.CountLabelFormat = "de {0}"
        Me.NavEnge_aplicacao.DeleteImage = CType(resources.GetObject("NavEnge_aplicacao.DeleteImage"), System.Drawing.Image)
        Me.NavEnge_aplicacao.DeleteToolTip = "Excluir"
        Me.NavEnge_aplicacao.Height = 35
        Me.NavEnge_aplicacao.MoveFirstImage = CType(resources.GetObject("NavEnge_aplicacao.MoveFirstImage"), System.Drawing.Image)
        Me.NavEnge_aplicacao.MoveFirstToolTip = "Primeiro"
        Me.NavEnge_aplicacao.MoveLastImage = CType(resources.GetObject("NavEnge_aplicacao.MoveLastImage"), System.Drawing.Image)
        Me.NavEnge_aplicacao.MoveLastToolTip = "Último"
        Me.NavEnge_aplicacao.MoveNextImage = CType(resources.GetObject("NavEnge_aplicacao.MoveNextImage"), System.Drawing.Image)
        Me.NavEnge_aplicacao.MoveNextToolTip = "Próximo"
        Me.NavEnge_aplicacao.MovePreviousImage = CType(resources.GetObject("NavEnge_aplicacao.MovePreviousImage"), System.Drawing.Image)
        Me.NavEnge_aplicacao.MovePreviousToolTip = "Anterior"
        Me.NavEnge_aplicacao.Name = "NavEnge_aplicacao"
        Me.NavEnge_aplicacao.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavEnge_aplicacao.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarAplicacao
        '
        Me.BtGravarAplicacao.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarAplicacao.Image = CType(resources.GetObject("BtGravarAplicacao.Image"), System.Drawing.Image)
        Me.BtGravarAplicacao.Name = "BtGravarAplicacao"
        Me.BtGravarAplicacao.Text = "Gravar"
        AddHandler Me.BtGravarAplicacao.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefreshAplicacao
        '
        Me.BtRefreshAplicacao.Image = CType(resources.GetObject("BtRefreshAplicacao.Image"), System.Drawing.Image)
        Me.BtRefreshAplicacao.Name = "BtRefreshAplicacao"
        Me.BtRefreshAplicacao.Text = "Refresh"
        AddHandler Me.BtRefreshAplicacao.Click, AddressOf Me.BtRefresh_Click
        '
        'GuiaProtecaoProduto
        '
        Me.GuiaProtecaoProduto.Controls.Add(Me.c1PainelGradeTipoProtecao)
        Me.GuiaProtecaoProduto.Controls.Add(Me.c1PainelProtecaoProduto)
        Me.GuiaProtecaoProduto.Location = New System.Drawing.Point(1, 45)
        Me.GuiaProtecaoProduto.Name = "GuiaProtecaoProduto"
        Me.GuiaProtecaoProduto.Size = New System.Drawing.Size(812, 298)
        Me.GuiaProtecaoProduto.TabIndex = 2
        Me.GuiaProtecaoProduto.Text = "Proteção do produto"
        '
        'c1PainelGradeTipoProtecao
        '
        Me.c1PainelGradeTipoProtecao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelGradeTipoProtecao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelGradeTipoProtecao.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelGradeTipoProtecao.Name = "c1PainelGradeTipoProtecao"
        Me.c1PainelGradeTipoProtecao.Size = New System.Drawing.Size(812, 257)
        Me.c1PainelGradeTipoProtecao.TabIndex = 20
        '
        'c1PainelProtecaoProduto
        '
        Me.c1PainelProtecaoProduto.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelProtecaoProduto.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelProtecaoProduto.Items.Add(Me.NavEnge_tipo_protecao)
        Me.c1PainelProtecaoProduto.Items.Add(Me.BtGravarProtecao_produto)
        Me.c1PainelProtecaoProduto.Items.Add(Me.BtRefreshProtecaoProduto)
        Me.c1PainelProtecaoProduto.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelProtecaoProduto.Name = "c1PainelProtecaoProduto"
        Me.c1PainelProtecaoProduto.Size = New System.Drawing.Size(812, 41)
        Me.c1PainelProtecaoProduto.TabIndex = 21
        Me.c1PainelProtecaoProduto.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'NavEnge_tipo_protecao
        '
        Me.NavEnge_tipo_protecao.AddNewImage = CType(resources.GetObject("NavEnge_tipo_protecao.AddNewImage"), System.Drawing.Image)
        Me.NavEnge_tipo_protecao.AddNewToolTip = "Novo"
        Me.NavEnge_tipo_protecao.ApplyImage = CType(resources.GetObject("NavEnge_tipo_protecao.ApplyImage"), System.Drawing.Image)
        Me.NavEnge_tipo_protecao.ApplyToolTip = "Aplicar alterações"
        Me.NavEnge_tipo_protecao.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavEnge_tipo_protecao.CancelImage = CType(resources.GetObject("NavEnge_tipo_protecao.CancelImage"), System.Drawing.Image)
        Me.NavEnge_tipo_protecao.CancelToolTip = "Cancelar alterações"
        Me.NavEnge_tipo_protecao.CountLabelFormat = "de {0}"
        Me.NavEnge_tipo_protecao.DeleteImage = CType(resources.GetObject("NavEnge_tipo_protecao.DeleteImage"), System.Drawing.Image)
        Me.NavEnge_tipo_protecao.DeleteToolTip = "Excluir"
        Me.NavEnge_tipo_protecao.Height = 35
        Me.NavEnge_tipo_protecao.MoveFirstImage = CType(resources.GetObject("NavEnge_tipo_protecao.MoveFirstImage"), System.Drawing.Image)
        Me.NavEnge_tipo_protecao.MoveFirstToolTip = "Primeiro"
        Me.NavEnge_tipo_protecao.MoveLastImage = CType(resources.GetObject("NavEnge_tipo_protecao.MoveLastImage"), System.Drawing.Image)
        Me.NavEnge_tipo_protecao.MoveLastToolTip = "Último"
        Me.NavEnge_tipo_protecao.MoveNextImage = CType(resources.GetObject("NavEnge_tipo_protecao.MoveNextImage"), System.Drawing.Image)
        Me.NavEnge_tipo_protecao.MoveNextToolTip = "Próximo"
        Me.NavEnge_tipo_protecao.MovePreviousImage = CType(resources.GetObject("NavEnge_tipo_protecao.MovePreviousImage"), System.Drawing.Image)
        Me.NavEnge_tipo_protecao.MovePreviousToolTip = "Anterior"
        Me.NavEnge_tipo_protecao.Name = "NavEnge_tipo_protecao"
        Me.NavEnge_tipo_protecao.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavEnge_tipo_protecao.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarProtecao_produto
        '
        Me.BtGravarProtecao_produto.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarProtecao_produto.Image = CType(resources.GetObject("BtGravarProtecao_produto.Image"), System.Drawing.Image)
        Me.BtGravarProtecao_produto.Name = "BtGravarProtecao_produto"
        Me.BtGravarProtecao_produto.Text = "Gravar"
        AddHandler Me.BtGravarProtecao_produto.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefreshProtecaoProduto
        '
        Me.BtRefreshProtecaoProduto.Image = CType(resources.GetObject("BtRefreshProtecaoProduto.Image"), System.Drawing.Image)
        Me.BtRefreshProtecaoProduto.Name = "BtRefreshProtecaoProduto"
        Me.BtRefreshProtecaoProduto.Text = "Refresh"
        AddHandler Me.BtRefreshProtecaoProduto.Click, AddressOf Me.BtRefresh_Click
        '
        'GuiaSituacaoOP
        '
        Me.GuiaSituacaoOP.Controls.Add(Me.c1PainelGradeSituacaoOp)
        Me.GuiaSituacaoOP.Controls.Add(Me.c1PainelSituacaoOp)
        Me.GuiaSituacaoOP.Location = New System.Drawing.Point(1, 45)
        Me.GuiaSituacaoOP.Name = "GuiaSituacaoOP"
        Me.GuiaSituacaoOP.Size = New System.Drawing.Size(812, 298)
        Me.GuiaSituacaoOP.TabIndex = 11
        Me.GuiaSituacaoOP.Text = "Situação da OP"
        '
        'c1PainelGradeSituacaoOp
        '
        Me.c1PainelGradeSituacaoOp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelGradeSituacaoOp.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelGradeSituacaoOp.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelGradeSituacaoOp.Name = "c1PainelGradeSituacaoOp"
        Me.c1PainelGradeSituacaoOp.Size = New System.Drawing.Size(812, 257)
        Me.c1PainelGradeSituacaoOp.TabIndex = 20
        '
        'c1PainelSituacaoOp
        '
        Me.c1PainelSituacaoOp.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelSituacaoOp.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelSituacaoOp.Items.Add(Me.NavEnge_op_situacao)
        Me.c1PainelSituacaoOp.Items.Add(Me.BtGravarSituacaoOp)
        Me.c1PainelSituacaoOp.Items.Add(Me.BtRefreshSituacaoOp)
        Me.c1PainelSituacaoOp.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelSituacaoOp.Name = "c1PainelSituacaoOp"
        Me.c1PainelSituacaoOp.Size = New System.Drawing.Size(812, 41)
        Me.c1PainelSituacaoOp.TabIndex = 21
        Me.c1PainelSituacaoOp.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'NavEnge_op_situacao
        '
        Me.NavEnge_op_situacao.AddNewImage = CType(resources.GetObject("NavEnge_op_situacao.AddNewImage"), System.Drawing.Image)
        Me.NavEnge_op_situacao.AddNewToolTip = "Novo"
        Me.NavEnge_op_situacao.ApplyImage = CType(resources.GetObject("NavEnge_op_situacao.ApplyImage"), System.Drawing.Image)
        Me.NavEnge_op_situacao.ApplyToolTip = "Aplicar alterações"
        Me.NavEnge_op_situacao.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavEnge_op_situacao.CancelImage = CType(resources.GetObject("NavEnge_op_situacao.CancelImage"), System.Drawing.Image)
        Me.NavEnge_op_situacao.CancelToolTip = "Cancelar alterações"
        Me.NavEnge_op_situacao.CountLabelFormat = "de {0}"
        Me.NavEnge_op_situacao.DeleteImage = CType(resources.GetObject("NavEnge_op_situacao.DeleteImage"), System.Drawing.Image)
        Me.NavEnge_op_situacao.DeleteToolTip = "Excluir"
        Me.NavEnge_op_situacao.Height = 35
        Me.NavEnge_op_situacao.MoveFirstImage = CType(resources.GetObject("NavEnge_op_situacao.MoveFirstImage"), System.Drawing.Image)
        Me.NavEnge_op_situacao.MoveFirstToolTip = "Primeiro"
        Me.NavEnge_op_situacao.MoveLastImage = CType(resources.GetObject("NavEnge_op_situacao.MoveLastImage"), System.Drawing.Image)
        Me.NavEnge_op_situacao.MoveLastToolTip = "Último"
        Me.NavEnge_op_situacao.MoveNextImage = CType(resources.GetObject("NavEnge_op_situacao.MoveNextImage"), System.Drawing.Image)
        Me.NavEnge_op_situacao.MoveNextToolTip = "Próximo"
        Me.NavEnge_op_situacao.MovePreviousImage = CType(resources.GetObject("NavEnge_op_situacao.MovePreviousImage"), System.Drawing.Image)
        Me.NavEnge_op_situacao.MovePreviousToolTip = "Anterior"
        Me.NavEnge_op_situacao.Name = "NavEnge_op_situacao"
        Me.NavEnge_op_situacao.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavEnge_op_situacao.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarSituacaoOp
        '
        Me.BtGravarSituacaoOp.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarSituacaoOp.Image = CType(resources.GetObject("BtGravarSituacaoOp.Image"), System.Drawing.Image)
        Me.BtGravarSituacaoOp.Name = "BtGravarSituacaoOp"
        Me.BtGravarSituacaoOp.Text = "Gravar"
        AddHandler Me.BtGravarSituacaoOp.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefreshSituacaoOp
        '
        Me.BtRefreshSituacaoOp.Image = CType(resources.GetObject("BtRefreshSituacaoOp.Image"), System.Drawing.Image)
        Me.BtRefreshSituacaoOp.Name = "BtRefreshSituacaoOp"
        Me.BtRefreshSituacaoOp.Text = "Refresh"
        AddHandler Me.BtRefreshSituacaoOp.Click, AddressOf Me.BtRefresh_Click
        '
        'GuiaLaudoInspecao
        '
        Me.GuiaLaudoInspecao.Controls.Add(Me.c1PainelGradeLaudoInspecao)
        Me.GuiaLaudoInspecao.Controls.Add(Me.c1PainelLaudoInspecao)
        Me.GuiaLaudoInspecao.Location = New System.Drawing.Point(1, 45)
        Me.GuiaLaudoInspecao.Name = "GuiaLaudoInspecao"
        Me.GuiaLaudoInspecao.Size = New System.Drawing.Size(812, 298)
        Me.GuiaLaudoInspecao.TabIndex = 6
        Me.GuiaLaudoInspecao.Text = "Laudo inspeção"
        '
        'c1PainelGradeLaudoInspecao
        '
        Me.c1PainelGradeLaudoInspecao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelGradeLaudoInspecao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelGradeLaudoInspecao.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelGradeLaudoInspecao.Name = "c1PainelGradeLaudoInspecao"
        Me.c1PainelGradeLaudoInspecao.Size = New System.Drawing.Size(812, 257)
        Me.c1PainelGradeLaudoInspecao.TabIndex = 20
        '
        'c1PainelLaudoInspecao
        '
        Me.c1PainelLaudoInspecao.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelLaudoInspecao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelLaudoInspecao.Items.Add(Me.NavEnge_laudo_inspecao)
        Me.c1PainelLaudoInspecao.Items.Add(Me.BtGravarLaudo)
        Me.c1PainelLaudoInspecao.Items.Add(Me.BtRefresh)
        Me.c1PainelLaudoInspecao.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelLaudoInspecao.Name = "c1PainelLaudoInspecao"
        Me.c1PainelLaudoInspecao.Size = New System.Drawing.Size(812, 41)
        Me.c1PainelLaudoInspecao.TabIndex = 21
        Me.c1PainelLaudoInspecao.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'NavEnge_laudo_inspecao
        '
        Me.NavEnge_laudo_inspecao.AddNewImage = CType(resources.GetObject("NavEnge_laudo_inspecao.AddNewImage"), System.Drawing.Image)
        Me.NavEnge_laudo_inspecao.AddNewToolTip = "Novo"
        Me.NavEnge_laudo_inspecao.ApplyImage = CType(resources.GetObject("NavEnge_laudo_inspecao.ApplyImage"), System.Drawing.Image)
        Me.NavEnge_laudo_inspecao.ApplyToolTip = "Aplicar alterações"
        Me.NavEnge_laudo_inspecao.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavEnge_laudo_inspecao.CancelImage = CType(resources.GetObject("NavEnge_laudo_inspecao.CancelImage"), System.Drawing.Image)
        Me.NavEnge_laudo_inspecao.CancelToolTip = "Cancelar alterações"
        Me.NavEnge_laudo_inspecao.CountLabelFormat = "de {0}"
        Me.NavEnge_laudo_inspecao.DeleteImage = CType(resources.GetObject("NavEnge_laudo_inspecao.DeleteImage"), System.Drawing.Image)
        Me.NavEnge_laudo_inspecao.DeleteToolTip = "Excluir"
        Me.NavEnge_laudo_inspecao.Height = 35
        Me.NavEnge_laudo_inspecao.MoveFirstImage = CType(resources.GetObject("NavEnge_laudo_inspecao.MoveFirstImage"), System.Drawing.Image)
        Me.NavEnge_laudo_inspecao.MoveFirstToolTip = "Primeiro"
        Me.NavEnge_laudo_inspecao.MoveLastImage = CType(resources.GetObject("NavEnge_laudo_inspecao.MoveLastImage"), System.Drawing.Image)
        Me.NavEnge_laudo_inspecao.MoveLastToolTip = "Último"
        Me.NavEnge_laudo_inspecao.MoveNextImage = CType(resources.GetObject("NavEnge_laudo_inspecao.MoveNextImage"), System.Drawing.Image)
        Me.NavEnge_laudo_inspecao.MoveNextToolTip = "Próximo"
        Me.NavEnge_laudo_inspecao.MovePreviousImage = CType(resources.GetObject("NavEnge_laudo_inspecao.MovePreviousImage"), System.Drawing.Image)
        Me.NavEnge_laudo_inspecao.MovePreviousToolTip = "Anterior"
        Me.NavEnge_laudo_inspecao.Name = "NavEnge_laudo_inspecao"
        Me.NavEnge_laudo_inspecao.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavEnge_laudo_inspecao.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarLaudo
        '
        Me.BtGravarLaudo.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarLaudo.Image = CType(resources.GetObject("BtGravarLaudo.Image"), System.Drawing.Image)
        Me.BtGravarLaudo.Name = "BtGravarLaudo"
        Me.BtGravarLaudo.Text = "Gravar"
        AddHandler Me.BtGravarLaudo.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefresh
        '
        Me.BtRefresh.Image = CType(resources.GetObject("BtRefresh.Image"), System.Drawing.Image)
        Me.BtRefresh.Name = "BtRefresh"
        Me.BtRefresh.Text = "Refresh"
        AddHandler Me.BtRefresh.Click, AddressOf Me.BtRefresh_Click
        '
        'GuiaMedidas
        '
        Me.GuiaMedidas.Controls.Add(Me.c1PainelGradeMedidas)
        Me.GuiaMedidas.Controls.Add(Me.c1PainelMedidas)
        Me.GuiaMedidas.Location = New System.Drawing.Point(1, 45)
        Me.GuiaMedidas.Name = "GuiaMedidas"
        Me.GuiaMedidas.Size = New System.Drawing.Size(812, 298)
        Me.GuiaMedidas.TabIndex = 8
        Me.GuiaMedidas.Text = "Medidas"
        '
        'c1PainelGradeMedidas
        '
        Me.c1PainelGradeMedidas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelGradeMedidas.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelGradeMedidas.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelGradeMedidas.Name = "c1PainelGradeMedidas"
        Me.c1PainelGradeMedidas.Size = New System.Drawing.Size(812, 257)
        Me.c1PainelGradeMedidas.TabIndex = 20
        '
        'c1PainelMedidas
        '
        Me.c1PainelMedidas.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelMedidas.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelMedidas.Items.Add(Me.NavEnge_medidas)
        Me.c1PainelMedidas.Items.Add(Me.BtGravarMedidas)
        Me.c1PainelMedidas.Items.Add(Me.BtRefreshMedidas)
        Me.c1PainelMedidas.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelMedidas.Name = "c1PainelMedidas"
        Me.c1PainelMedidas.Size = New System.Drawing.Size(812, 41)
        Me.c1PainelMedidas.TabIndex = 21
        Me.c1PainelMedidas.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'NavEnge_medidas
        '
        Me.NavEnge_medidas.AddNewImage = CType(resources.GetObject("NavEnge_medidas.AddNewImage"), System.Drawing.Image)
        Me.NavEnge_medidas.AddNewToolTip = "Novo"
        Me.NavEnge_medidas.ApplyImage = CType(resources.GetObject("NavEnge_medidas.ApplyImage"), System.Drawing.Image)
        Me.NavEnge_medidas.ApplyToolTip = "Aplicar alterações"
        Me.NavEnge_medidas.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavEnge_medidas.CancelImage = CType(resources.GetObject("NavEnge_medidas.CancelImage"), System.Drawing.Image)
        Me.NavEnge_medidas.CancelToolTip = "Cancelar alterações"
        Me.NavEnge_medidas.CountLabelFormat = "de {0}"
        Me.NavEnge_medidas.DeleteImage = CType(resources.GetObject("NavEnge_medidas.DeleteImage"), System.Drawing.Image)
        Me.NavEnge_medidas.DeleteToolTip = "Excluir"
        Me.NavEnge_medidas.Height = 35
        Me.NavEnge_medidas.MoveFirstImage = CType(resources.GetObject("NavEnge_medidas.MoveFirstImage"), System.Drawing.Image)
        Me.NavEnge_medidas.MoveFirstToolTip = "Primeiro"
        Me.NavEnge_medidas.MoveLastImage = CType(resources.GetObject("NavEnge_medidas.MoveLastImage"), System.Drawing.Image)
        Me.NavEnge_medidas.MoveLastToolTip = "Último"
        Me.NavEnge_medidas.MoveNextImage = CType(resources.GetObject("NavEnge_medidas.MoveNextImage"), System.Drawing.Image)
        Me.NavEnge_medidas.MoveNextToolTip = "Próximo"
        Me.NavEnge_medidas.MovePreviousImage = CType(resources.GetObject("NavEnge_medidas.MovePreviousImage"), System.Drawing.Image)
        Me.NavEnge_medidas.MovePreviousToolTip = "Anterior"
        Me.NavEnge_medidas.Name = "NavEnge_medidas"
        Me.NavEnge_medidas.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavEnge_medidas.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarMedidas
        '
        Me.BtGravarMedidas.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarMedidas.Image = CType(resources.GetObject("BtGravarMedidas.Image"), System.Drawing.Image)
        Me.BtGravarMedidas.Name = "BtGravarMedidas"
        Me.BtGravarMedidas.Text = "Gravar"
        AddHandler Me.BtGravarMedidas.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefreshMedidas
        '
        Me.BtRefreshMedidas.Image = CType(resources.GetObject("BtRefreshMedidas.Image"), System.Drawing.Image)
        Me.BtRefreshMedidas.Name = "BtRefreshMedidas"
        Me.BtRefreshMedidas.Text = "Refresh"
        AddHandler Me.BtRefreshMedidas.Click, AddressOf Me.BtRefresh_Click
        '
        'GuiaNaoConformidade
        '
        Me.GuiaNaoConformidade.Controls.Add(Me.c1PainelGradeNaoConformidade)
        Me.GuiaNaoConformidade.Controls.Add(Me.c1PainelNaoConformidade)
        Me.GuiaNaoConformidade.Location = New System.Drawing.Point(1, 45)
        Me.GuiaNaoConformidade.Name = "GuiaNaoConformidade"
        Me.GuiaNaoConformidade.Size = New System.Drawing.Size(812, 298)
        Me.GuiaNaoConformidade.TabIndex = 12
        Me.GuiaNaoConformidade.Text = "Não conformidade"
        '
        'c1PainelGradeNaoConformidade
        '
        Me.c1PainelGradeNaoConformidade.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelGradeNaoConformidade.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelGradeNaoConformidade.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelGradeNaoConformidade.Name = "c1PainelGradeNaoConformidade"
        Me.c1PainelGradeNaoConformidade.Size = New System.Drawing.Size(812, 257)
        Me.c1PainelGradeNaoConformidade.TabIndex = 20
        '
        'c1PainelNaoConformidade
        '
        Me.c1PainelNaoConformidade.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelNaoConformidade.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelNaoConformidade.Items.Add(Me.NavEnge_nao_conformidade)
        Me.c1PainelNaoConformidade.Items.Add(Me.BtGravarNaoConformidade)
        Me.c1PainelNaoConformidade.Items.Add(Me.BtRefreshNaoConformidade)
        Me.c1PainelNaoConformidade.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelNaoConformidade.Name = "c1PainelNaoConformidade"
        Me.c1PainelNaoConformidade.Size = New System.Drawing.Size(812, 41)
        Me.c1PainelNaoConformidade.TabIndex = 21
        Me.c1PainelNaoConformidade.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'NavEnge_nao_conformidade
        '
        Me.NavEnge_nao_conformidade.AddNewImage = CType(resources.GetObject("NavEnge_nao_conformidade.AddNewImage"), System.Drawing.Image)
        Me.NavEnge_nao_conformidade.AddNewToolTip = "Novo"
        Me.NavEnge_nao_conformidade.ApplyImage = CType(resources.GetObject("NavEnge_nao_conformidade.ApplyImage"), System.Drawing.Image)
        Me.NavEnge_nao_conformidade.ApplyToolTip = "Aplicar alterações"
        Me.NavEnge_nao_conformidade.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavEnge_nao_conformidade.CancelImage = CType(resources.GetObject("NavEnge_nao_conformidade.CancelImage"), System.Drawing.Image)
        Me.NavEnge_nao_conformidade.CancelToolTip = "Cancelar alterações"
        Me.NavEnge_nao_conformidade.CountLabelFormat = "de {0}"
        Me.NavEnge_nao_conformidade.DeleteImage = CType(resources.GetObject("NavEnge_nao_conformidade.DeleteImage"), System.Drawing.Image)
        Me.NavEnge_nao_conformidade.DeleteToolTip = "Excluir"
        Me.NavEnge_nao_conformidade.Height = 35
        Me.NavEnge_nao_conformidade.MoveFirstImage = CType(resources.GetObject("NavEnge_nao_conformidade.MoveFirstImage"), System.Drawing.Image)
        Me.NavEnge_nao_conformidade.MoveFirstToolTip = "Primeiro"
        Me.NavEnge_nao_conformidade.MoveLastImage = CType(resources.GetObject("NavEnge_nao_conformidade.MoveLastImage"), System.Drawing.Image)
        Me.NavEnge_nao_conformidade.MoveLastToolTip = "Último"
        Me.NavEnge_nao_conformidade.MoveNextImage = CType(resources.GetObject("NavEnge_nao_conformidade.MoveNextImage"), System.Drawing.Image)
        Me.NavEnge_nao_conformidade.MoveNextToolTip = "Próximo"
        Me.NavEnge_nao_conformidade.MovePreviousImage = CType(resources.GetObject("NavEnge_nao_conformidade.MovePreviousImage"), System.Drawing.Image)
        Me.NavEnge_nao_conformidade.MovePreviousToolTip = "Anterior"
        Me.NavEnge_nao_conformidade.Name = "NavEnge_nao_conformidade"
        Me.NavEnge_nao_conformidade.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavEnge_nao_conformidade.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarNaoConformidade
        '
        Me.BtGravarNaoConformidade.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarNaoConformidade.Image = CType(resources.GetObject("BtGravarNaoConformidade.Image"), System.Drawing.Image)
        Me.BtGravarNaoConformidade.Name = "BtGravarNaoConformidade"
        Me.BtGravarNaoConformidade.Text = "Gravar"
        AddHandler Me.BtGravarNaoConformidade.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefreshNaoConformidade
        '
        Me.BtRefreshNaoConformidade.Image = CType(resources.GetObject("BtRefreshNaoConformidade.Image"), System.Drawing.Image)
        Me.BtRefreshNaoConformidade.Name = "BtRefreshNaoConformidade"
        Me.BtRefreshNaoConformidade.Text = "Refresh"
        AddHandler Me.BtRefreshNaoConformidade.Click, AddressOf Me.BtRefresh_Click
        '
        'GuiaMotivosParada
        '
        Me.GuiaMotivosParada.Controls.Add(Me.c1PainelGradeMotivoParada)
        Me.GuiaMotivosParada.Controls.Add(Me.c1PainelMotivoParada)
        Me.GuiaMotivosParada.Location = New System.Drawing.Point(1, 45)
        Me.GuiaMotivosParada.Name = "GuiaMotivosParada"
        Me.GuiaMotivosParada.Size = New System.Drawing.Size(812, 298)
        Me.GuiaMotivosParada.TabIndex = 13
        Me.GuiaMotivosParada.Text = "Motivos de parada"
        '
        'c1PainelGradeMotivoParada
        '
        Me.c1PainelGradeMotivoParada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelGradeMotivoParada.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelGradeMotivoParada.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelGradeMotivoParada.Name = "c1PainelGradeMotivoParada"
        Me.c1PainelGradeMotivoParada.Size = New System.Drawing.Size(812, 257)
        Me.c1PainelGradeMotivoParada.TabIndex = 20
        '
        'c1PainelMotivoParada
        '
        Me.c1PainelMotivoParada.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelMotivoParada.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelMotivoParada.Items.Add(Me.NavEnge_parada_motivo)
        Me.c1PainelMotivoParada.Items.Add(Me.BtGravarMotivoParada)
        Me.c1PainelMotivoParada.Items.Add(Me.BtRefreshMotivoParada)
        Me.c1PainelMotivoParada.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelMotivoParada.Name = "c1PainelMotivoParada"
        Me.c1PainelMotivoParada.Size = New System.Drawing.Size(812, 41)
        Me.c1PainelMotivoParada.TabIndex = 21
        Me.c1PainelMotivoParada.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'NavEnge_parada_motivo
        '
        Me.NavEnge_parada_motivo.AddNewImage = CType(resources.GetObject("NavEnge_parada_motivo.AddNewImage"), System.Drawing.Image)
        Me.NavEnge_parada_motivo.AddNewToolTip = "Novo"
        Me.NavEnge_parada_motivo.ApplyImage = CType(resources.GetObject("NavEnge_parada_motivo.ApplyImage"), System.Drawing.Image)
        Me.NavEnge_parada_motivo.ApplyToolTip = "Aplicar alterações"
        Me.NavEnge_parada_motivo.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavEnge_parada_motivo.CancelImage = CType(resources.GetObject("NavEnge_parada_motivo.CancelImage"), System.Drawing.Image)
        Me.NavEnge_parada_motivo.CancelToolTip = "Cancelar alterações"
        Me.NavEnge_parada_motivo.CountLabelFormat = "de {0}"
        Me.NavEnge_parada_motivo.DeleteImage = CType(resources.GetObject("NavEnge_parada_motivo.DeleteImage"), System.Drawing.Image)
        Me.NavEnge_parada_motivo.DeleteToolTip = "Excluir"
        Me.NavEnge_parada_motivo.Height = 35
        Me.NavEnge_parada_motivo.MoveFirstImage = CType(resources.GetObject("NavEnge_parada_motivo.MoveFirstImage"), System.Drawing.Image)
        Me.NavEnge_parada_motivo.MoveFirstToolTip = "Primeiro"
        Me.NavEnge_parada_motivo.MoveLastImage = CType(resources.GetObject("NavEnge_parada_motivo.MoveLastImage"), System.Drawing.Image)
        Me.NavEnge_parada_motivo.MoveLastToolTip = "Último"
        Me.NavEnge_parada_motivo.MoveNextImage = CType(resources.GetObject("NavEnge_parada_motivo.MoveNextImage"), System.Drawing.Image)
        Me.NavEnge_parada_motivo.MoveNextToolTip = "Próximo"
        Me.NavEnge_parada_motivo.MovePreviousImage = CType(resources.GetObject("NavEnge_parada_motivo.MovePreviousImage"), System.Drawing.Image)
        Me.NavEnge_parada_motivo.MovePreviousToolTip = "Anterior"
        Me.NavEnge_parada_motivo.Name = "NavEnge_parada_motivo"
        Me.NavEnge_parada_motivo.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavEnge_parada_motivo.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarMotivoParada
        '
        Me.BtGravarMotivoParada.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarMotivoParada.Image = CType(resources.GetObject("BtGravarMotivoParada.Image"), System.Drawing.Image)
        Me.BtGravarMotivoParada.Name = "BtGravarMotivoParada"
        Me.BtGravarMotivoParada.Text = "Gravar"
        AddHandler Me.BtGravarMotivoParada.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefreshMotivoParada
        '
        Me.BtRefreshMotivoParada.Image = CType(resources.GetObject("BtRefreshMotivoParada.Image"), System.Drawing.Image)
        Me.BtRefreshMotivoParada.Name = "BtRefreshMotivoParada"
        Me.BtRefreshMotivoParada.Text = "Refresh"
        AddHandler Me.BtRefreshMotivoParada.Click, AddressOf Me.BtRefresh_Click
        '
        'GuiaDefeito
        '
        Me.GuiaDefeito.CaptionText = "Defeitos"
        Me.GuiaDefeito.Controls.Add(Me.c1PainelGradeDefeito)
        Me.GuiaDefeito.Controls.Add(Me.C1PainelDefeito)
        Me.GuiaDefeito.Location = New System.Drawing.Point(1, 45)
        Me.GuiaDefeito.Name = "GuiaDefeito"
        Me.GuiaDefeito.Size = New System.Drawing.Size(812, 298)
        Me.GuiaDefeito.TabIndex = 14
        Me.GuiaDefeito.Text = "Defeitos"
        '
        'c1PainelGradeDefeito
        '
        Me.c1PainelGradeDefeito.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelGradeDefeito.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelGradeDefeito.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelGradeDefeito.Name = "c1PainelGradeDefeito"
        Me.c1PainelGradeDefeito.Size = New System.Drawing.Size(812, 257)
        Me.c1PainelGradeDefeito.TabIndex = 22
        '
        'C1PainelDefeito
        '
        Me.C1PainelDefeito.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1PainelDefeito.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.C1PainelDefeito.Items.Add(Me.Nav_enge_defeito)
        Me.C1PainelDefeito.Items.Add(Me.BtGravarDefeito)
        Me.C1PainelDefeito.Items.Add(Me.BtRefreshDefeito)
        Me.C1PainelDefeito.Location = New System.Drawing.Point(0, 0)
        Me.C1PainelDefeito.Name = "C1PainelDefeito"
        Me.C1PainelDefeito.Size = New System.Drawing.Size(812, 41)
        Me.C1PainelDefeito.TabIndex = 23
        Me.C1PainelDefeito.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'Nav_enge_defeito
        '
        Me.Nav_enge_defeito.AddNewImage = CType(resources.GetObject("Nav_enge_defeito.AddNewImage"), System.Drawing.Image)
        Me.Nav_enge_defeito.AddNewToolTip = "Novo"
        Me.Nav_enge_defeito.ApplyImage = CType(resources.GetObject("Nav_enge_defeito.ApplyImage"), System.Drawing.Image)
        Me.Nav_enge_defeito.ApplyToolTip = "Aplicar alterações"
        Me.Nav_enge_defeito.Break = C1.Win.C1InputPanel.BreakType.None
        Me.Nav_enge_defeito.CancelImage = CType(resources.GetObject("Nav_enge_defeito.CancelImage"), System.Drawing.Image)
        Me.Nav_enge_defeito.CancelToolTip = "Cancelar alterações"
        Me.Nav_enge_defeito.CountLabelFormat = "de {0}"
        Me.Nav_enge_defeito.DeleteImage = CType(resources.GetObject("Nav_enge_defeito.DeleteImage"), System.Drawing.Image)
        Me.Nav_enge_defeito.DeleteToolTip = "Excluir"
        Me.Nav_enge_defeito.Height = 35
        Me.Nav_enge_defeito.MoveFirstImage = CType(resources.GetObject("Nav_enge_defeito.MoveFirstImage"), System.Drawing.Image)
        Me.Nav_enge_defeito.MoveFirstToolTip = "Primeiro"
        Me.Nav_enge_defeito.MoveLastImage = CType(resources.GetObject("Nav_enge_defeito.MoveLastImage"), System.Drawing.Image)
        Me.Nav_enge_defeito.MoveLastToolTip = "Último"
        Me.Nav_enge_defeito.MoveNextImage = CType(resources.GetObject("Nav_enge_defeito.MoveNextImage"), System.Drawing.Image)
        Me.Nav_enge_defeito.MoveNextToolTip = "Próximo"
        Me.Nav_enge_defeito.MovePreviousImage = CType(resources.GetObject("Nav_enge_defeito.MovePreviousImage"), System.Drawing.Image)
        Me.Nav_enge_defeito.MovePreviousToolTip = "Anterior"
        Me.Nav_enge_defeito.Name = "Nav_enge_defeito"
        Me.Nav_enge_defeito.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.Nav_enge_defeito.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarDefeito
        '
        Me.BtGravarDefeito.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarDefeito.Image = CType(resources.GetObject("BtGravarDefeito.Image"), System.Drawing.Image)
        Me.BtGravarDefeito.Name = "BtGravarDefeito"
        Me.BtGravarDefeito.Text = "Gravar"
        AddHandler Me.BtGravarDefeito.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefreshDefeito
        '
        Me.BtRefreshDefeito.Image = CType(resources.GetObject("BtRefreshDefeito.Image"), System.Drawing.Image)
        Me.BtRefreshDefeito.Name = "BtRefreshDefeito"
        Me.BtRefreshDefeito.Text = "Refresh"
        AddHandler Me.BtRefreshDefeito.Click, AddressOf Me.BtRefresh_Click
        '
        'GuiaSolucao
        '
        Me.GuiaSolucao.CaptionText = "Solução"
        Me.GuiaSolucao.Controls.Add(Me.c1PainelGradeSolucao)
        Me.GuiaSolucao.Controls.Add(Me.c1PainelSolucao)
        Me.GuiaSolucao.Location = New System.Drawing.Point(1, 45)
        Me.GuiaSolucao.Name = "GuiaSolucao"
        Me.GuiaSolucao.Size = New System.Drawing.Size(812, 298)
        Me.GuiaSolucao.TabIndex = 16
        Me.GuiaSolucao.Text = "Solução"
        '
        'c1PainelGradeSolucao
        '
        Me.c1PainelGradeSolucao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelGradeSolucao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelGradeSolucao.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelGradeSolucao.Name = "c1PainelGradeSolucao"
        Me.c1PainelGradeSolucao.Size = New System.Drawing.Size(812, 257)
        Me.c1PainelGradeSolucao.TabIndex = 22
        '
        'c1PainelSolucao
        '
        Me.c1PainelSolucao.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelSolucao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelSolucao.Items.Add(Me.Nav_enge_solucao)
        Me.c1PainelSolucao.Items.Add(Me.BtGravarSolucao)
        Me.c1PainelSolucao.Items.Add(Me.BtRefreshSolucao)
        Me.c1PainelSolucao.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelSolucao.Name = "c1PainelSolucao"
        Me.c1PainelSolucao.Size = New System.Drawing.Size(812, 41)
        Me.c1PainelSolucao.TabIndex = 23
        Me.c1PainelSolucao.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'Nav_enge_solucao
        '
        Me.Nav_enge_solucao.AddNewImage = CType(resources.GetObject("Nav_enge_solucao.AddNewImage"), System.Drawing.Image)
        Me.Nav_enge_solucao.AddNewToolTip = "Novo"
        Me.Nav_enge_solucao.ApplyImage = CType(resources.GetObject("Nav_enge_solucao.ApplyImage"), System.Drawing.Image)
        Me.Nav_enge_solucao.ApplyToolTip = "Aplicar alterações"
        Me.Nav_enge_solucao.Break = C1.Win.C1InputPanel.BreakType.None
        Me.Nav_enge_solucao.CancelImage = CType(resources.GetObject("Nav_enge_solucao.CancelImage"), System.Drawing.Image)
        Me.Nav_enge_solucao.CancelToolTip = "Cancelar alterações"
        Me.Nav_enge_solucao.CountLabelFormat = "de {0}"
        Me.Nav_enge_solucao.DeleteImage = CType(resources.GetObject("Nav_enge_solucao.DeleteImage"), System.Drawing.Image)
        Me.Nav_enge_solucao.DeleteToolTip = "Excluir"
        Me.Nav_enge_solucao.Height = 35
        Me.Nav_enge_solucao.MoveFirstImage = CType(resources.GetObject("Nav_enge_solucao.MoveFirstImage"), System.Drawing.Image)
        Me.Nav_enge_solucao.MoveFirstToolTip = "Primeiro"
        Me.Nav_enge_solucao.MoveLastImage = CType(resources.GetObject("Nav_enge_solucao.MoveLastImage"), System.Drawing.Image)
        Me.Nav_enge_solucao.MoveLastToolTip = "Último"
        Me.Nav_enge_solucao.MoveNextImage = CType(resources.GetObject("Nav_enge_solucao.MoveNextImage"), System.Drawing.Image)
        Me.Nav_enge_solucao.MoveNextToolTip = "Próximo"
        Me.Nav_enge_solucao.MovePreviousImage = CType(resources.GetObject("Nav_enge_solucao.MovePreviousImage"), System.Drawing.Image)
        Me.Nav_enge_solucao.MovePreviousToolTip = "Anterior"
        Me.Nav_enge_solucao.Name = "Nav_enge_solucao"
        Me.Nav_enge_solucao.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.Nav_enge_solucao.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarSolucao
        '
        Me.BtGravarSolucao.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarSolucao.Image = CType(resources.GetObject("BtGravarSolucao.Image"), System.Drawing.Image)
        Me.BtGravarSolucao.Name = "BtGravarSolucao"
        Me.BtGravarSolucao.Text = "Gravar"
        AddHandler Me.BtGravarSolucao.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefreshSolucao
        '
        Me.BtRefreshSolucao.Image = CType(resources.GetObject("BtRefreshSolucao.Image"), System.Drawing.Image)
        Me.BtRefreshSolucao.Name = "BtRefreshSolucao"
        Me.BtRefreshSolucao.Text = "Refresh"
        AddHandler Me.BtRefreshSolucao.Click, AddressOf Me.BtRefresh_Click
        '
        'GuiaAcaoPreventiva
        '
        Me.GuiaAcaoPreventiva.Controls.Add(Me.c1PainelGradeAcaoPreventiva)
        Me.GuiaAcaoPreventiva.Controls.Add(Me.c1PainelAcaoPreventiva)
        Me.GuiaAcaoPreventiva.Location = New System.Drawing.Point(1, 45)
        Me.GuiaAcaoPreventiva.Name = "GuiaAcaoPreventiva"
        Me.GuiaAcaoPreventiva.Size = New System.Drawing.Size(812, 298)
        Me.GuiaAcaoPreventiva.TabIndex = 18
        Me.GuiaAcaoPreventiva.Text = "Ação preventiva"
        '
        'c1PainelGradeAcaoPreventiva
        '
        Me.c1PainelGradeAcaoPreventiva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelGradeAcaoPreventiva.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelGradeAcaoPreventiva.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelGradeAcaoPreventiva.Name = "c1PainelGradeAcaoPreventiva"
        Me.c1PainelGradeAcaoPreventiva.Size = New System.Drawing.Size(812, 257)
        Me.c1PainelGradeAcaoPreventiva.TabIndex = 22
        '
        'c1PainelAcaoPreventiva
        '
        Me.c1PainelAcaoPreventiva.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelAcaoPreventiva.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelAcaoPreventiva.Items.Add(Me.Nav_enge_acao_preventiva)
        Me.c1PainelAcaoPreventiva.Items.Add(Me.BtGravarAcaoPreventiva)
        Me.c1PainelAcaoPreventiva.Items.Add(Me.BtRefreshAcaoPreventiva)
        Me.c1PainelAcaoPreventiva.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelAcaoPreventiva.Name = "c1PainelAcaoPreventiva"
        Me.c1PainelAcaoPreventiva.Size = New System.Drawing.Size(812, 41)
        Me.c1PainelAcaoPreventiva.TabIndex = 23
        Me.c1PainelAcaoPreventiva.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'Nav_enge_acao_preventiva
        '
        Me.Nav_enge_acao_preventiva.AddNewImage = CType(resources.GetObject("Nav_enge_acao_preventiva.AddNewImage"), System.Drawing.Image)
        Me.Nav_enge_acao_preventiva.AddNewToolTip = "Novo"
        Me.Nav_enge_acao_preventiva.ApplyImage = CType(resources.GetObject("Nav_enge_acao_preventiva.ApplyImage"), System.Drawing.Image)
        Me.Nav_enge_acao_preventiva.ApplyToolTip = "Aplicar alterações"
        Me.Nav_enge_acao_preventiva.Break = C1.Win.C1InputPanel.BreakType.None
        Me.Nav_enge_acao_preventiva.CancelImage = CType(resources.GetObject("Nav_enge_acao_preventiva.CancelImage"), System.Drawing.Image)
        Me.Nav_enge_acao_preventiva.CancelToolTip = "Cancelar alterações"
        Me.Nav_enge_acao_preventiva.CountLabelFormat = "de {0}"
        Me.Nav_enge_acao_preventiva.DeleteImage = CType(resources.GetObject("Nav_enge_acao_preventiva.DeleteImage"), System.Drawing.Image)
        Me.Nav_enge_acao_preventiva.DeleteToolTip = "Excluir"
        Me.Nav_enge_acao_preventiva.Height = 35
        Me.Nav_enge_acao_preventiva.MoveFirstImage = CType(resources.GetObject("Nav_enge_acao_preventiva.MoveFirstImage"), System.Drawing.Image)
        Me.Nav_enge_acao_preventiva.MoveFirstToolTip = "Primeiro"
        Me.Nav_enge_acao_preventiva.MoveLastImage = CType(resources.GetObject("Nav_enge_acao_preventiva.MoveLastImage"), System.Drawing.Image)
        Me.Nav_enge_acao_preventiva.MoveLastToolTip = "Último"
        Me.Nav_enge_acao_preventiva.MoveNextImage = CType(resources.GetObject("Nav_enge_acao_preventiva.MoveNextImage"), System.Drawing.Image)
        Me.Nav_enge_acao_preventiva.MoveNextToolTip = "Próximo"
        Me.Nav_enge_acao_preventiva.MovePreviousImage = CType(resources.GetObject("Nav_enge_acao_preventiva.MovePreviousImage"), System.Drawing.Image)
        Me.Nav_enge_acao_preventiva.MovePreviousToolTip = "Anterior"
        Me.Nav_enge_acao_preventiva.Name = "Nav_enge_acao_preventiva"
        Me.Nav_enge_acao_preventiva.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.Nav_enge_acao_preventiva.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarAcaoPreventiva
        '
        Me.BtGravarAcaoPreventiva.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarAcaoPreventiva.Image = CType(resources.GetObject("BtGravarAcaoPreventiva.Image"), System.Drawing.Image)
        Me.BtGravarAcaoPreventiva.Name = "BtGravarAcaoPreventiva"
        Me.BtGravarAcaoPreventiva.Text = "Gravar"
        AddHandler Me.BtGravarAcaoPreventiva.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefreshAcaoPreventiva
        '
        Me.BtRefreshAcaoPreventiva.Image = CType(resources.GetObject("BtRefreshAcaoPreventiva.Image"), System.Drawing.Image)
        Me.BtRefreshAcaoPreventiva.Name = "BtRefreshAcaoPreventiva"
        Me.BtRefreshAcaoPreventiva.Text = "Refresh"
        AddHandler Me.BtRefreshAcaoPreventiva.Click, AddressOf Me.BtRefresh_Click
        '
        'GuiaDesenhista
        '
        Me.GuiaDesenhista.Controls.Add(Me.c1PainelGradeDesenhista)
        Me.GuiaDesenhista.Controls.Add(Me.c1PainelDesenhista)
        Me.GuiaDesenhista.Location = New System.Drawing.Point(1, 45)
        Me.GuiaDesenhista.Name = "GuiaDesenhista"
        Me.GuiaDesenhista.Size = New System.Drawing.Size(812, 298)
        Me.GuiaDesenhista.TabIndex = 19
        Me.GuiaDesenhista.Text = "Desenhista"
        '
        'c1PainelGradeDesenhista
        '
        Me.c1PainelGradeDesenhista.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelGradeDesenhista.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelGradeDesenhista.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelGradeDesenhista.Name = "c1PainelGradeDesenhista"
        Me.c1PainelGradeDesenhista.Size = New System.Drawing.Size(812, 257)
        Me.c1PainelGradeDesenhista.TabIndex = 22
        '
        'c1PainelDesenhista
        '
        Me.c1PainelDesenhista.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelDesenhista.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelDesenhista.Items.Add(Me.Nav_enge_desenhista)
        Me.c1PainelDesenhista.Items.Add(Me.BtGravarDesenhista)
        Me.c1PainelDesenhista.Items.Add(Me.BtRefreshDesenhista)
        Me.c1PainelDesenhista.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelDesenhista.Name = "c1PainelDesenhista"
        Me.c1PainelDesenhista.Size = New System.Drawing.Size(812, 41)
        Me.c1PainelDesenhista.TabIndex = 23
        Me.c1PainelDesenhista.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'Nav_enge_desenhista
        '
        Me.Nav_enge_desenhista.AddNewImage = CType(resources.GetObject("Nav_enge_desenhista.AddNewImage"), System.Drawing.Image)
        Me.Nav_enge_desenhista.AddNewToolTip = "Novo"
        Me.Nav_enge_desenhista.ApplyImage = CType(resources.GetObject("Nav_enge_desenhista.ApplyImage"), System.Drawing.Image)
        Me.Nav_enge_desenhista.ApplyToolTip = "Aplicar alterações"
        Me.Nav_enge_desenhista.Break = C1.Win.C1InputPanel.BreakType.None
        Me.Nav_enge_desenhista.CancelImage = CType(resources.GetObject("Nav_enge_desenhista.CancelImage"), System.Drawing.Image)
        Me.Nav_enge_desenhista.CancelToolTip = "Cancelar alterações"
        Me.Nav_enge_desenhista.CountLabelFormat = "de {0}"
        Me.Nav_enge_desenhista.DeleteImage = CType(resources.GetObject("Nav_enge_desenhista.DeleteImage"), System.Drawing.Image)
        Me.Nav_enge_desenhista.DeleteToolTip = "Excluir"
        Me.Nav_enge_desenhista.Height = 35
        Me.Nav_enge_desenhista.MoveFirstImage = CType(resources.GetObject("Nav_enge_desenhista.MoveFirstImage"), System.Drawing.Image)
        Me.Nav_enge_desenhista.MoveFirstToolTip = "Primeiro"
        Me.Nav_enge_desenhista.MoveLastImage = CType(resources.GetObject("Nav_enge_desenhista.MoveLastImage"), System.Drawing.Image)
        Me.Nav_enge_desenhista.MoveLastToolTip = "Último"
        Me.Nav_enge_desenhista.MoveNextImage = CType(resources.GetObject("Nav_enge_desenhista.MoveNextImage"), System.Drawing.Image)
        Me.Nav_enge_desenhista.MoveNextToolTip = "Próximo"
        Me.Nav_enge_desenhista.MovePreviousImage = CType(resources.GetObject("Nav_enge_desenhista.MovePreviousImage"), System.Drawing.Image)
        Me.Nav_enge_desenhista.MovePreviousToolTip = "Anterior"
        Me.Nav_enge_desenhista.Name = "Nav_enge_desenhista"
        Me.Nav_enge_desenhista.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.Nav_enge_desenhista.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarDesenhista
        '
        Me.BtGravarDesenhista.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarDesenhista.Image = CType(resources.GetObject("BtGravarDesenhista.Image"), System.Drawing.Image)
        Me.BtGravarDesenhista.Name = "BtGravarDesenhista"
        Me.BtGravarDesenhista.Text = "Gravar"
        AddHandler Me.BtGravarDesenhista.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefreshDesenhista
        '
        Me.BtRefreshDesenhista.Image = CType(resources.GetObject("BtRefreshDesenhista.Image"), System.Drawing.Image)
        Me.BtRefreshDesenhista.Name = "BtRefreshDesenhista"
        Me.BtRefreshDesenhista.Text = "Refresh"
        AddHandler Me.BtRefreshDesenhista.Click, AddressOf Me.BtRefresh_Click
        '
        'GuiaDisposicao
        '
        Me.GuiaDisposicao.Controls.Add(Me.c1PainelGradeDisposicao)
        Me.GuiaDisposicao.Controls.Add(Me.c1PainelDisposicao)
        Me.GuiaDisposicao.Location = New System.Drawing.Point(1, 45)
        Me.GuiaDisposicao.Name = "GuiaDisposicao"
        Me.GuiaDisposicao.Size = New System.Drawing.Size(812, 298)
        Me.GuiaDisposicao.TabIndex = 20
        Me.GuiaDisposicao.Text = "Disposição"
        '
        'c1PainelGradeDisposicao
        '
        Me.c1PainelGradeDisposicao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelGradeDisposicao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelGradeDisposicao.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelGradeDisposicao.Name = "c1PainelGradeDisposicao"
        Me.c1PainelGradeDisposicao.Size = New System.Drawing.Size(812, 257)
        Me.c1PainelGradeDisposicao.TabIndex = 22
        '
        'c1PainelDisposicao
        '
        Me.c1PainelDisposicao.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelDisposicao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelDisposicao.Items.Add(Me.NavEnge_disposicao)
        Me.c1PainelDisposicao.Items.Add(Me.BtGravarDisposicao)
        Me.c1PainelDisposicao.Items.Add(Me.BtRefreshDisposicao)
        Me.c1PainelDisposicao.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelDisposicao.Name = "c1PainelDisposicao"
        Me.c1PainelDisposicao.Size = New System.Drawing.Size(812, 41)
        Me.c1PainelDisposicao.TabIndex = 23
        Me.c1PainelDisposicao.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'NavEnge_disposicao
        '
        Me.NavEnge_disposicao.AddNewImage = CType(resources.GetObject("NavEnge_disposicao.AddNewImage"), System.Drawing.Image)
        Me.NavEnge_disposicao.AddNewToolTip = "Novo"
        Me.NavEnge_disposicao.ApplyImage = CType(resources.GetObject("NavEnge_disposicao.ApplyImage"), System.Drawing.Image)
        Me.NavEnge_disposicao.ApplyToolTip = "Aplicar alterações"
        Me.NavEnge_disposicao.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavEnge_disposicao.CancelImage = CType(resources.GetObject("NavEnge_disposicao.CancelImage"), System.Drawing.Image)
        Me.NavEnge_disposicao.CancelToolTip = "Cancelar alterações"
        Me.NavEnge_disposicao.CountLabelFormat = "de {0}"
        Me.NavEnge_disposicao.DeleteImage = CType(resources.GetObject("NavEnge_disposicao.DeleteImage"), System.Drawing.Image)
        Me.NavEnge_disposicao.DeleteToolTip = "Excluir"
        Me.NavEnge_disposicao.Height = 35
        Me.NavEnge_disposicao.MoveFirstImage = CType(resources.GetObject("NavEnge_disposicao.MoveFirstImage"), System.Drawing.Image)
        Me.NavEnge_disposicao.MoveFirstToolTip = "Primeiro"
        Me.NavEnge_disposicao.MoveLastImage = CType(resources.GetObject("NavEnge_disposicao.MoveLastImage"), System.Drawing.Image)
        Me.NavEnge_disposicao.MoveLastToolTip = "Último"
        Me.NavEnge_disposicao.MoveNextImage = CType(resources.GetObject("NavEnge_disposicao.MoveNextImage"), System.Drawing.Image)
        Me.NavEnge_disposicao.MoveNextToolTip = "Próximo"
        Me.NavEnge_disposicao.MovePreviousImage = CType(resources.GetObject("NavEnge_disposicao.MovePreviousImage"), System.Drawing.Image)
        Me.NavEnge_disposicao.MovePreviousToolTip = "Anterior"
        Me.NavEnge_disposicao.Name = "NavEnge_disposicao"
        Me.NavEnge_disposicao.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavEnge_disposicao.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarDisposicao
        '
        Me.BtGravarDisposicao.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarDisposicao.Image = CType(resources.GetObject("BtGravarDisposicao.Image"), System.Drawing.Image)
        Me.BtGravarDisposicao.Name = "BtGravarDisposicao"
        Me.BtGravarDisposicao.Text = "Gravar"
        AddHandler Me.BtGravarDisposicao.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefreshDisposicao
        '
        Me.BtRefreshDisposicao.Image = CType(resources.GetObject("BtRefreshDisposicao.Image"), System.Drawing.Image)
        Me.BtRefreshDisposicao.Name = "BtRefreshDisposicao"
        Me.BtRefreshDisposicao.Text = "Refresh"
        AddHandler Me.BtRefreshDisposicao.Click, AddressOf Me.BtRefresh_Click
        '
        'GuiaMaterial
        '
        Me.GuiaMaterial.Controls.Add(Me.c1PainelGradeMaterial)
        Me.GuiaMaterial.Controls.Add(Me.c1PainelMaterial)
        Me.GuiaMaterial.Location = New System.Drawing.Point(1, 45)
        Me.GuiaMaterial.Name = "GuiaMaterial"
        Me.GuiaMaterial.Size = New System.Drawing.Size(812, 298)
        Me.GuiaMaterial.TabIndex = 21
        Me.GuiaMaterial.Text = "Material"
        '
        'c1PainelGradeMaterial
        '
        Me.c1PainelGradeMaterial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelGradeMaterial.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelGradeMaterial.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelGradeMaterial.Name = "c1PainelGradeMaterial"
        Me.c1PainelGradeMaterial.Size = New System.Drawing.Size(812, 257)
        Me.c1PainelGradeMaterial.TabIndex = 24
        '
        'c1PainelMaterial
        '
        Me.c1PainelMaterial.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelMaterial.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelMaterial.Items.Add(Me.Nav_enge_material_tipo)
        Me.c1PainelMaterial.Items.Add(Me.BtGravarMaterial)
        Me.c1PainelMaterial.Items.Add(Me.BtRefreshMaterial)
        Me.c1PainelMaterial.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelMaterial.Name = "c1PainelMaterial"
        Me.c1PainelMaterial.Size = New System.Drawing.Size(812, 41)
        Me.c1PainelMaterial.TabIndex = 25
        Me.c1PainelMaterial.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'Nav_enge_material_tipo
        '
        Me.Nav_enge_material_tipo.AddNewImage = CType(resources.GetObject("Nav_enge_material_tipo.AddNewImage"), System.Drawing.Image)
        Me.Nav_enge_material_tipo.AddNewToolTip = "Novo"
        Me.Nav_enge_material_tipo.ApplyImage = CType(resources.GetObject("Nav_enge_material_tipo.ApplyImage"), System.Drawing.Image)
        Me.Nav_enge_material_tipo.ApplyToolTip = "Aplicar alterações"
        Me.Nav_enge_material_tipo.Break = C1.Win.C1InputPanel.BreakType.None
        Me.Nav_enge_material_tipo.CancelImage = CType(resources.GetObject("Nav_enge_material_tipo.CancelImage"), System.Drawing.Image)
        Me.Nav_enge_material_tipo.CancelToolTip = "Cancelar alterações"
        Me.Nav_enge_material_tipo.CountLabelFormat = "de {0}"
        Me.Nav_enge_material_tipo.DeleteImage = CType(resources.GetObject("Nav_enge_material_tipo.DeleteImage"), System.Drawing.Image)
        Me.Nav_enge_material_tipo.DeleteToolTip = "Excluir"
        Me.Nav_enge_material_tipo.Height = 35
        Me.Nav_enge_material_tipo.MoveFirstImage = CType(resources.GetObject("Nav_enge_material_tipo.MoveFirstImage"), System.Drawing.Image)
        Me.Nav_enge_material_tipo.MoveFirstToolTip = "Primeiro"
        Me.Nav_enge_material_tipo.MoveLastImage = CType(resources.GetObject("Nav_enge_material_tipo.MoveLastImage"), System.Drawing.Image)
        Me.Nav_enge_material_tipo.MoveLastToolTip = "Último"
        Me.Nav_enge_material_tipo.MoveNextImage = CType(resources.GetObject("Nav_enge_material_tipo.MoveNextImage"), System.Drawing.Image)
        Me.Nav_enge_material_tipo.MoveNextToolTip = "Próximo"
        Me.Nav_enge_material_tipo.MovePreviousImage = CType(resources.GetObject("Nav_enge_material_tipo.MovePreviousImage"), System.Drawing.Image)
        Me.Nav_enge_material_tipo.MovePreviousToolTip = "Anterior"
        Me.Nav_enge_material_tipo.Name = "Nav_enge_material_tipo"
        Me.Nav_enge_material_tipo.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.Nav_enge_material_tipo.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarMaterial
        '
        Me.BtGravarMaterial.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarMaterial.Image = CType(resources.GetObject("BtGravarMaterial.Image"), System.Drawing.Image)
        Me.BtGravarMaterial.Name = "BtGravarMaterial"
        Me.BtGravarMaterial.Text = "Gravar"
        AddHandler Me.BtGravarMaterial.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefreshMaterial
        '
        Me.BtRefreshMaterial.Image = CType(resources.GetObject("BtRefreshMaterial.Image"), System.Drawing.Image)
        Me.BtRefreshMaterial.Name = "BtRefreshMaterial"
        Me.BtRefreshMaterial.Text = "Refresh"
        AddHandler Me.BtRefreshMaterial.Click, AddressOf Me.BtRefresh_Click
        '
        'GuiaGrauDificuldade
        '
        Me.GuiaGrauDificuldade.Controls.Add(Me.c1painelGradeGrauDificuldade)
        Me.GuiaGrauDificuldade.Controls.Add(Me.c1painelGrauDificuldade)
        Me.GuiaGrauDificuldade.Location = New System.Drawing.Point(1, 45)
        Me.GuiaGrauDificuldade.Name = "GuiaGrauDificuldade"
        Me.GuiaGrauDificuldade.Size = New System.Drawing.Size(812, 298)
        Me.GuiaGrauDificuldade.TabIndex = 22
        Me.GuiaGrauDificuldade.Text = "Grau Dificuldade"
        '
        'c1painelGradeGrauDificuldade
        '
        Me.c1painelGradeGrauDificuldade.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1painelGradeGrauDificuldade.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1painelGradeGrauDificuldade.Location = New System.Drawing.Point(0, 41)
        Me.c1painelGradeGrauDificuldade.Name = "c1painelGradeGrauDificuldade"
        Me.c1painelGradeGrauDificuldade.Size = New System.Drawing.Size(812, 257)
        Me.c1painelGradeGrauDificuldade.TabIndex = 26
        '
        'c1painelGrauDificuldade
        '
        Me.c1painelGrauDificuldade.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1painelGrauDificuldade.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1painelGrauDificuldade.Items.Add(Me.Nav_enge_grau_dificuldade)
        Me.c1painelGrauDificuldade.Items.Add(Me.BtGravarGrauDificuldade)
        Me.c1painelGrauDificuldade.Items.Add(Me.BtRefreshGrauDificuldade)
        Me.c1painelGrauDificuldade.Location = New System.Drawing.Point(0, 0)
        Me.c1painelGrauDificuldade.Name = "c1painelGrauDificuldade"
        Me.c1painelGrauDificuldade.Size = New System.Drawing.Size(812, 41)
        Me.c1painelGrauDificuldade.TabIndex = 27
        Me.c1painelGrauDificuldade.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'Nav_enge_grau_dificuldade
        '
        Me.Nav_enge_grau_dificuldade.AddNewImage = CType(resources.GetObject("Nav_enge_grau_dificuldade.AddNewImage"), System.Drawing.Image)
        Me.Nav_enge_grau_dificuldade.AddNewToolTip = "Novo"
        Me.Nav_enge_grau_dificuldade.ApplyImage = CType(resources.GetObject("Nav_enge_grau_dificuldade.ApplyImage"), System.Drawing.Image)
        Me.Nav_enge_grau_dificuldade.ApplyToolTip = "Aplicar alterações"
        Me.Nav_enge_grau_dificuldade.Break = C1.Win.C1InputPanel.BreakType.None
        Me.Nav_enge_grau_dificuldade.CancelImage = CType(resources.GetObject("Nav_enge_grau_dificuldade.CancelImage"), System.Drawing.Image)
        Me.Nav_enge_grau_dificuldade.CancelToolTip = "Cancelar alterações"
        Me.Nav_enge_grau_dificuldade.CountLabelFormat = "de {0}"
        Me.Nav_enge_grau_dificuldade.DeleteImage = CType(resources.GetObject("Nav_enge_grau_dificuldade.DeleteImage"), System.Drawing.Image)
        Me.Nav_enge_grau_dificuldade.DeleteToolTip = "Excluir"
        Me.Nav_enge_grau_dificuldade.Height = 35
        Me.Nav_enge_grau_dificuldade.MoveFirstImage = CType(resources.GetObject("Nav_enge_grau_dificuldade.MoveFirstImage"), System.Drawing.Image)
        Me.Nav_enge_grau_dificuldade.MoveFirstToolTip = "Primeiro"
        Me.Nav_enge_grau_dificuldade.MoveLastImage = CType(resources.GetObject("Nav_enge_grau_dificuldade.MoveLastImage"), System.Drawing.Image)
        Me.Nav_enge_grau_dificuldade.MoveLastToolTip = "Último"
        Me.Nav_enge_grau_dificuldade.MoveNextImage = CType(resources.GetObject("Nav_enge_grau_dificuldade.MoveNextImage"), System.Drawing.Image)
        Me.Nav_enge_grau_dificuldade.MoveNextToolTip = "Próximo"
        Me.Nav_enge_grau_dificuldade.MovePreviousImage = CType(resources.GetObject("Nav_enge_grau_dificuldade.MovePreviousImage"), System.Drawing.Image)
        Me.Nav_enge_grau_dificuldade.MovePreviousToolTip = "Anterior"
        Me.Nav_enge_grau_dificuldade.Name = "Nav_enge_grau_dificuldade"
        Me.Nav_enge_grau_dificuldade.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.Nav_enge_grau_dificuldade.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarGrauDificuldade
        '
        Me.BtGravarGrauDificuldade.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarGrauDificuldade.Image = CType(resources.GetObject("BtGravarGrauDificuldade.Image"), System.Drawing.Image)
        Me.BtGravarGrauDificuldade.Name = "BtGravarGrauDificuldade"
        Me.BtGravarGrauDificuldade.Text = "Gravar"
        AddHandler Me.BtGravarGrauDificuldade.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefreshGrauDificuldade
        '
        Me.BtRefreshGrauDificuldade.Image = CType(resources.GetObject("BtRefreshGrauDificuldade.Image"), System.Drawing.Image)
        Me.BtRefreshGrauDificuldade.Name = "BtRefreshGrauDificuldade"
        Me.BtRefreshGrauDificuldade.Text = "Refresh"
        AddHandler Me.BtRefreshGrauDificuldade.Click, AddressOf Me.BtRefresh_Click
        '
        'GuiaAmbientes
        '
        Me.GuiaAmbientes.Controls.Add(Me.painelGradeComlAmbientes)
        Me.GuiaAmbientes.Controls.Add(Me.painelComlAmbientes)
        Me.GuiaAmbientes.Location = New System.Drawing.Point(1, 45)
        Me.GuiaAmbientes.Name = "GuiaAmbientes"
        Me.GuiaAmbientes.Size = New System.Drawing.Size(812, 298)
        Me.GuiaAmbientes.TabIndex = 23
        Me.GuiaAmbientes.Text = "Ambientes"
        '
        'painelGradeComlAmbientes
        '
        Me.painelGradeComlAmbientes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGradeComlAmbientes.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelGradeComlAmbientes.Location = New System.Drawing.Point(0, 41)
        Me.painelGradeComlAmbientes.Name = "painelGradeComlAmbientes"
        Me.painelGradeComlAmbientes.Size = New System.Drawing.Size(812, 257)
        Me.painelGradeComlAmbientes.TabIndex = 28
        '
        'painelComlAmbientes
        '
        Me.painelComlAmbientes.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelComlAmbientes.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelComlAmbientes.Items.Add(Me.Nav_coml_ambientes)
        Me.painelComlAmbientes.Items.Add(Me.BtGravarAmbiente)
        Me.painelComlAmbientes.Items.Add(Me.BtGrefreshAmbiente)
        Me.painelComlAmbientes.Location = New System.Drawing.Point(0, 0)
        Me.painelComlAmbientes.Name = "painelComlAmbientes"
        Me.painelComlAmbientes.Size = New System.Drawing.Size(812, 41)
        Me.painelComlAmbientes.TabIndex = 29
        Me.painelComlAmbientes.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'Nav_coml_ambientes
        '
        Me.Nav_coml_ambientes.AddNewImage = CType(resources.GetObject("Nav_coml_ambientes.AddNewImage"), System.Drawing.Image)
        Me.Nav_coml_ambientes.AddNewToolTip = "Novo"
        Me.Nav_coml_ambientes.ApplyImage = CType(resources.GetObject("Nav_coml_ambientes.ApplyImage"), System.Drawing.Image)
        Me.Nav_coml_ambientes.ApplyToolTip = "Aplicar alterações"
        Me.Nav_coml_ambientes.Break = C1.Win.C1InputPanel.BreakType.None
        Me.Nav_coml_ambientes.CancelImage = CType(resources.GetObject("Nav_coml_ambientes.CancelImage"), System.Drawing.Image)
        Me.Nav_coml_ambientes.CancelToolTip = "Cancelar alterações"
        Me.Nav_coml_ambientes.CountLabelFormat = "de {0}"
        Me.Nav_coml_ambientes.DeleteImage = CType(resources.GetObject("Nav_coml_ambientes.DeleteImage"), System.Drawing.Image)
        Me.Nav_coml_ambientes.DeleteToolTip = "Excluir"
        Me.Nav_coml_ambientes.Height = 35
        Me.Nav_coml_ambientes.MoveFirstImage = CType(resources.GetObject("Nav_coml_ambientes.MoveFirstImage"), System.Drawing.Image)
        Me.Nav_coml_ambientes.MoveFirstToolTip = "Primeiro"
        Me.Nav_coml_ambientes.MoveLastImage = CType(resources.GetObject("Nav_coml_ambientes.MoveLastImage"), System.Drawing.Image)
        Me.Nav_coml_ambientes.MoveLastToolTip = "Último"
        Me.Nav_coml_ambientes.MoveNextImage = CType(resources.GetObject("Nav_coml_ambientes.MoveNextImage"), System.Drawing.Image)
        Me.Nav_coml_ambientes.MoveNextToolTip = "Próximo"
        Me.Nav_coml_ambientes.MovePreviousImage = CType(resources.GetObject("Nav_coml_ambientes.MovePreviousImage"), System.Drawing.Image)
        Me.Nav_coml_ambientes.MovePreviousToolTip = "Anterior"
        Me.Nav_coml_ambientes.Name = "Nav_coml_ambientes"
        Me.Nav_coml_ambientes.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.Nav_coml_ambientes.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarAmbiente
        '
        Me.BtGravarAmbiente.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarAmbiente.Image = CType(resources.GetObject("BtGravarAmbiente.Image"), System.Drawing.Image)
        Me.BtGravarAmbiente.Name = "BtGravarAmbiente"
        Me.BtGravarAmbiente.Text = "Gravar"
        AddHandler Me.BtGravarAmbiente.Click, AddressOf Me.BtGravar_Click
        '
        'BtGrefreshAmbiente
        '
        Me.BtGrefreshAmbiente.Image = CType(resources.GetObject("BtGrefreshAmbiente.Image"), System.Drawing.Image)
        Me.BtGrefreshAmbiente.Name = "BtGrefreshAmbiente"
        Me.BtGrefreshAmbiente.Text = "Refresh"
        AddHandler Me.BtGrefreshAmbiente.Click, AddressOf Me.BtRefresh_Click
        '
        'FormTabelasPCP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(814, 344)
        Me.Controls.Add(Me.c1DockingTab1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormTabelasPCP"
        Me.Text = "Tabelas do PCP"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.FormTabelasPCP_Load
        AddHandler Me.FormClosed, AddressOf Me.FormTabelasPCP_FormClosed
        AddHandler Me.FormClosing, AddressOf Me.FormTabelasPCP_FormClosing
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1DockingTab1.ResumeLayout(False)
        Me.GuiaAplicacao.ResumeLayout(False)
        CType(Me.c1PainelGradeAplicacao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelAplicacao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaProtecaoProduto.ResumeLayout(False)
        CType(Me.c1PainelGradeTipoProtecao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelProtecaoProduto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaSituacaoOP.ResumeLayout(False)
        CType(Me.c1PainelGradeSituacaoOp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelSituacaoOp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaLaudoInspecao.ResumeLayout(False)
        CType(Me.c1PainelGradeLaudoInspecao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelLaudoInspecao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaMedidas.ResumeLayout(False)
        CType(Me.c1PainelGradeMedidas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelMedidas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaNaoConformidade.ResumeLayout(False)
        CType(Me.c1PainelGradeNaoConformidade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelNaoConformidade, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaMotivosParada.ResumeLayout(False)
        CType(Me.c1PainelGradeMotivoParada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelMotivoParada, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaDefeito.ResumeLayout(False)
        CType(Me.c1PainelGradeDefeito, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PainelDefeito, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaSolucao.ResumeLayout(False)
        CType(Me.c1PainelGradeSolucao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelSolucao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaAcaoPreventiva.ResumeLayout(False)
        CType(Me.c1PainelGradeAcaoPreventiva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelAcaoPreventiva, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaDesenhista.ResumeLayout(False)
        CType(Me.c1PainelGradeDesenhista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelDesenhista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaDisposicao.ResumeLayout(False)
        CType(Me.c1PainelGradeDisposicao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelDisposicao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaMaterial.ResumeLayout(False)
        CType(Me.c1PainelGradeMaterial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelMaterial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaGrauDificuldade.ResumeLayout(False)
        CType(Me.c1painelGradeGrauDificuldade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1painelGrauDificuldade, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaAmbientes.ResumeLayout(False)
        CType(Me.painelGradeComlAmbientes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.painelComlAmbientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private c1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Private GuiaAplicacao As C1.Win.C1Command.C1DockingTabPage
    Private c1PainelGradeAplicacao As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelAplicacao As C1.Win.C1InputPanel.C1InputPanel
    Private NavEnge_aplicacao As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarAplicacao As C1.Win.C1InputPanel.InputButton
    Private BtRefreshAplicacao As C1.Win.C1InputPanel.InputButton

    Private GuiaProtecaoProduto As C1.Win.C1Command.C1DockingTabPage
    Private c1PainelGradeTipoProtecao As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelProtecaoProduto As C1.Win.C1InputPanel.C1InputPanel
    Private NavEnge_tipo_protecao As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarProtecao_produto As C1.Win.C1InputPanel.InputButton
    Private BtRefreshProtecaoProduto As C1.Win.C1InputPanel.InputButton
    Private GuiaLaudoInspecao As C1.Win.C1Command.C1DockingTabPage
    Private GuiaMedidas As C1.Win.C1Command.C1DockingTabPage
    Private GuiaSituacaoOP As C1.Win.C1Command.C1DockingTabPage
    Private GuiaNaoConformidade As C1.Win.C1Command.C1DockingTabPage
    Private GuiaMotivosParada As C1.Win.C1Command.C1DockingTabPage
    Private GuiaDefeito As C1.Win.C1Command.C1DockingTabPage
    Private GuiaSolucao As C1.Win.C1Command.C1DockingTabPage
    Private c1PainelGradeLaudoInspecao As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelLaudoInspecao As C1.Win.C1InputPanel.C1InputPanel
    Private NavEnge_laudo_inspecao As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarLaudo As C1.Win.C1InputPanel.InputButton
    Private BtRefresh As C1.Win.C1InputPanel.InputButton
    Private c1PainelGradeMedidas As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelMedidas As C1.Win.C1InputPanel.C1InputPanel
    Private NavEnge_medidas As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarMedidas As C1.Win.C1InputPanel.InputButton
    Private BtRefreshMedidas As C1.Win.C1InputPanel.InputButton
    Private c1PainelGradeNaoConformidade As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelNaoConformidade As C1.Win.C1InputPanel.C1InputPanel
    Private NavEnge_nao_conformidade As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarNaoConformidade As C1.Win.C1InputPanel.InputButton
    Private BtRefreshNaoConformidade As C1.Win.C1InputPanel.InputButton
    Private c1PainelGradeSituacaoOp As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelSituacaoOp As C1.Win.C1InputPanel.C1InputPanel
    Private NavEnge_op_situacao As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarSituacaoOp As C1.Win.C1InputPanel.InputButton
    Private BtRefreshSituacaoOp As C1.Win.C1InputPanel.InputButton
    Private c1PainelGradeMotivoParada As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelMotivoParada As C1.Win.C1InputPanel.C1InputPanel
    Private NavEnge_parada_motivo As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarMotivoParada As C1.Win.C1InputPanel.InputButton
    Private BtRefreshMotivoParada As C1.Win.C1InputPanel.InputButton
    Private GuiaAcaoPreventiva As C1.Win.C1Command.C1DockingTabPage
    Private GuiaDesenhista As C1.Win.C1Command.C1DockingTabPage
    Private GuiaDisposicao As C1.Win.C1Command.C1DockingTabPage
    Private c1PainelGradeDefeito As C1.Win.C1InputPanel.C1InputPanel
    Private C1PainelDefeito As C1.Win.C1InputPanel.C1InputPanel
    Private Nav_enge_defeito As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarDefeito As C1.Win.C1InputPanel.InputButton
    Private BtRefreshDefeito As C1.Win.C1InputPanel.InputButton
    Private c1PainelGradeSolucao As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelSolucao As C1.Win.C1InputPanel.C1InputPanel
    Private Nav_enge_solucao As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarSolucao As C1.Win.C1InputPanel.InputButton
    Private BtRefreshSolucao As C1.Win.C1InputPanel.InputButton
    Private c1PainelGradeAcaoPreventiva As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelAcaoPreventiva As C1.Win.C1InputPanel.C1InputPanel
    Private Nav_enge_acao_preventiva As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarAcaoPreventiva As C1.Win.C1InputPanel.InputButton
    Private BtRefreshAcaoPreventiva As C1.Win.C1InputPanel.InputButton
    Private c1PainelGradeDesenhista As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelDesenhista As C1.Win.C1InputPanel.C1InputPanel
    Private Nav_enge_desenhista As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarDesenhista As C1.Win.C1InputPanel.InputButton
    Private BtRefreshDesenhista As C1.Win.C1InputPanel.InputButton
    Private c1PainelGradeDisposicao As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelDisposicao As C1.Win.C1InputPanel.C1InputPanel
    Private NavEnge_disposicao As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarDisposicao As C1.Win.C1InputPanel.InputButton
    Private BtRefreshDisposicao As C1.Win.C1InputPanel.InputButton
    Private GuiaMaterial As C1.Win.C1Command.C1DockingTabPage
    Private c1PainelGradeMaterial As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelMaterial As C1.Win.C1InputPanel.C1InputPanel
    Private Nav_enge_material_tipo As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarMaterial As C1.Win.C1InputPanel.InputButton
    Private BtRefreshMaterial As C1.Win.C1InputPanel.InputButton
    Private GuiaGrauDificuldade As C1.Win.C1Command.C1DockingTabPage
    Private c1painelGradeGrauDificuldade As C1.Win.C1InputPanel.C1InputPanel
    Private c1painelGrauDificuldade As C1.Win.C1InputPanel.C1InputPanel
    Private Nav_enge_grau_dificuldade As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarGrauDificuldade As C1.Win.C1InputPanel.InputButton
    Private BtRefreshGrauDificuldade As C1.Win.C1InputPanel.InputButton
    Private GuiaAmbientes As C1.Win.C1Command.C1DockingTabPage
    Private painelGradeComlAmbientes As C1.Win.C1InputPanel.C1InputPanel
    Private painelComlAmbientes As C1.Win.C1InputPanel.C1InputPanel
    Private Nav_coml_ambientes As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarAmbiente As C1.Win.C1InputPanel.InputButton
    Private BtGrefreshAmbiente As C1.Win.C1InputPanel.InputButton
End Class
