<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTabelasEstoque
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTabelasEstoque))
        Dim BtRefreshTipo As C1.Win.C1InputPanel.InputButton
        Me.c1DockingTab1 = New C1.Win.C1Command.C1DockingTab
        Me.c1DockingTabPage2 = New C1.Win.C1Command.C1DockingTabPage
        Me.c1PainelGradeLocal = New C1.Win.C1InputPanel.C1InputPanel
        Me.painelLancaVariosLocais = New System.Windows.Forms.Panel
        Me.GrupoLocaisAutomatico = New System.Windows.Forms.GroupBox
        Me.btGerarLocais = New System.Windows.Forms.Button
        Me.LblDescricaoInicialLocal = New System.Windows.Forms.Label
        Me.TxtDescricaoInicial = New System.Windows.Forms.TextBox
        Me.TxtLocalFinal = New System.Windows.Forms.TextBox
        Me.TxtLocalInicial = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.LblLocalInicial = New System.Windows.Forms.Label
        Me.c1PainelLocalEstoque = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavEsto_pilha = New C1.Win.C1InputPanel.InputDataNavigator
        Me.btSalvarLocal = New C1.Win.C1InputPanel.InputButton
        Me.BtRefreshLocal = New C1.Win.C1InputPanel.InputButton
        Me.BtImprimirLocaisEstoque = New C1.Win.C1InputPanel.InputButton
        Me.c1DockingTabPage5 = New C1.Win.C1Command.C1DockingTabPage
        Me.c1painelGradeOperacao = New C1.Win.C1InputPanel.C1InputPanel
        Me.c1painelOperacao = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavEsto_operacao = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtGravarOperacao = New C1.Win.C1InputPanel.InputButton
        Me.BtRefreshOperacao = New C1.Win.C1InputPanel.InputButton
        Me.BtImprimirOperacoesEstoque = New C1.Win.C1InputPanel.InputButton
        Me.c1DockingTabPage10 = New C1.Win.C1Command.C1DockingTabPage
        Me.c1PainelGradePrateleira = New C1.Win.C1InputPanel.C1InputPanel
        Me.c1PainelPrateleiras = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavEsto_prateleira = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtGravarPrateleira = New C1.Win.C1InputPanel.InputButton
        Me.BtRefreshPrateleira = New C1.Win.C1InputPanel.InputButton
        Me.BtImprimirPrateleira = New C1.Win.C1InputPanel.InputButton
        Me.c1DockingTabPage11 = New C1.Win.C1Command.C1DockingTabPage
        Me.c1PainelGradeTipo = New C1.Win.C1InputPanel.C1InputPanel
        Me.c1PainelTipoEstoque = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavEsto_tipo = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtGravarTipo = New C1.Win.C1InputPanel.InputButton
        Me.BtImprimirTipoEstoque = New C1.Win.C1InputPanel.InputButton
        Me.Dica = New System.Windows.Forms.ToolTip(Me.components)
        BtRefreshTipo = New C1.Win.C1InputPanel.InputButton
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1DockingTab1.SuspendLayout()
        Me.c1DockingTabPage2.SuspendLayout()
        CType(Me.c1PainelGradeLocal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelLancaVariosLocais.SuspendLayout()
        Me.GrupoLocaisAutomatico.SuspendLayout()
        CType(Me.c1PainelLocalEstoque, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1DockingTabPage5.SuspendLayout()
        CType(Me.c1painelGradeOperacao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1painelOperacao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1DockingTabPage10.SuspendLayout()
        CType(Me.c1PainelGradePrateleira, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelPrateleiras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1DockingTabPage11.SuspendLayout()
        CType(Me.c1PainelGradeTipo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelTipoEstoque, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtRefreshTipo
        '
        BtRefreshTipo.Break = C1.Win.C1InputPanel.BreakType.None
        BtRefreshTipo.Image = CType(resources.GetObject("BtRefreshTipo.Image"), System.Drawing.Image)
        BtRefreshTipo.Name = "BtRefreshTipo"
        BtRefreshTipo.Text = "Atualiza tela"
        AddHandler BtRefreshTipo.Click, AddressOf Me.BtRefresh_Click
        '
        'c1DockingTab1
        '
        Me.c1DockingTab1.Controls.Add(Me.c1DockingTabPage2)
        Me.c1DockingTab1.Controls.Add(Me.c1DockingTabPage5)
        Me.c1DockingTab1.Controls.Add(Me.c1DockingTabPage10)
        Me.c1DockingTab1.Controls.Add(Me.c1DockingTabPage11)
        Me.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1DockingTab1.Indent = 0
        Me.c1DockingTab1.Location = New System.Drawing.Point(0, 0)
        Me.c1DockingTab1.MultiLine = True
        Me.c1DockingTab1.Name = "c1DockingTab1"
        Me.c1DockingTab1.Size = New System.Drawing.Size(820, 434)
        Me.c1DockingTab1.TabIndex = 1
        Me.c1DockingTab1.TabsSpacing = 5
        Me.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.OfficeOutlook
        Me.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.OfficeXP
        Me.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.OfficeXP
        '
        'c1DockingTabPage2
        '
        Me.c1DockingTabPage2.Controls.Add(Me.c1PainelGradeLocal)
        Me.c1DockingTabPage2.Controls.Add(Me.painelLancaVariosLocais)
        Me.c1DockingTabPage2.Controls.Add(Me.c1PainelLocalEstoque)
        Me.c1DockingTabPage2.Location = New System.Drawing.Point(1, 24)
        Me.c1DockingTabPage2.Name = "c1DockingTabPage2"
        Me.c1DockingTabPage2.Size = New System.Drawing.Size(818, 409)
        Me.c1DockingTabPage2.TabIndex = 1
        Me.c1DockingTabPage2.Text = "Locais de estoque"
        '
        'c1PainelGradeLocal
        '
        Me.c1PainelGradeLocal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelGradeLocal.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelGradeLocal.Location = New System.Drawing.Point(0, 82)
        Me.c1PainelGradeLocal.Name = "c1PainelGradeLocal"
        Me.c1PainelGradeLocal.Size = New System.Drawing.Size(818, 327)
        Me.c1PainelGradeLocal.TabIndex = 20
        '
        'painelLancaVariosLocais
        '
        Me.painelLancaVariosLocais.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.painelLancaVariosLocais.BackColor = System.Drawing.Color.White
        Me.painelLancaVariosLocais.Controls.Add(Me.GrupoLocaisAutomatico)
        Me.painelLancaVariosLocais.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelLancaVariosLocais.Location = New System.Drawing.Point(0, 41)
        Me.painelLancaVariosLocais.Name = "painelLancaVariosLocais"
        Me.painelLancaVariosLocais.Size = New System.Drawing.Size(818, 41)
        Me.painelLancaVariosLocais.TabIndex = 23
        '
        'GrupoLocaisAutomatico
        '
        Me.GrupoLocaisAutomatico.Controls.Add(Me.btGerarLocais)
        Me.GrupoLocaisAutomatico.Controls.Add(Me.LblDescricaoInicialLocal)
        Me.GrupoLocaisAutomatico.Controls.Add(Me.TxtDescricaoInicial)
        Me.GrupoLocaisAutomatico.Controls.Add(Me.TxtLocalFinal)
        Me.GrupoLocaisAutomatico.Controls.Add(Me.TxtLocalInicial)
        Me.GrupoLocaisAutomatico.Controls.Add(Me.label1)
        Me.GrupoLocaisAutomatico.Controls.Add(Me.LblLocalInicial)
        Me.GrupoLocaisAutomatico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrupoLocaisAutomatico.Location = New System.Drawing.Point(0, 0)
        Me.GrupoLocaisAutomatico.Name = "GrupoLocaisAutomatico"
        Me.GrupoLocaisAutomatico.Size = New System.Drawing.Size(818, 41)
        Me.GrupoLocaisAutomatico.TabIndex = 0
        Me.GrupoLocaisAutomatico.TabStop = False
        Me.GrupoLocaisAutomatico.Text = "Lançar vários locais"
        '
        'btGerarLocais
        '
        Me.btGerarLocais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btGerarLocais.Location = New System.Drawing.Point(633, 12)
        Me.btGerarLocais.Name = "btGerarLocais"
        Me.btGerarLocais.Size = New System.Drawing.Size(88, 23)
        Me.btGerarLocais.TabIndex = 6
        Me.btGerarLocais.Text = "Gerar locais"
        Me.btGerarLocais.UseVisualStyleBackColor = True
        AddHandler Me.btGerarLocais.Click, AddressOf Me.btGerarLocais_Click
        '
        'LblDescricaoInicialLocal
        '
        Me.LblDescricaoInicialLocal.AutoSize = True
        Me.LblDescricaoInicialLocal.Location = New System.Drawing.Point(405, 16)
        Me.LblDescricaoInicialLocal.Name = "LblDescricaoInicialLocal"
        Me.LblDescricaoInicialLocal.Size = New System.Drawing.Size(128, 13)
        Me.LblDescricaoInicialLocal.TabIndex = 5
        Me.LblDescricaoInicialLocal.Text = "Descrição inicial do nome"
        Me.LblDescricaoInicialLocal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDescricaoInicial
        '
        Me.TxtDescricaoInicial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDescricaoInicial.Location = New System.Drawing.Point(537, 13)
        Me.TxtDescricaoInicial.MaxLength = 10
        Me.TxtDescricaoInicial.Name = "TxtDescricaoInicial"
        Me.TxtDescricaoInicial.Size = New System.Drawing.Size(90, 20)
        Me.TxtDescricaoInicial.TabIndex = 4
        Me.Dica.SetToolTip(Me.TxtDescricaoInicial, "Neste campo você informa a descrição inicial para assumir nos locais a ser criado" & _
                "s. Ex: PAT. Será criado os locais iniciais e finais com a numeração junto a descr" & _
                "ição. PAT1, PAT2, ... PAT100")
        '
        'TxtLocalFinal
        '
        Me.TxtLocalFinal.Location = New System.Drawing.Point(263, 13)
        Me.TxtLocalFinal.MaxLength = 6
        Me.TxtLocalFinal.Name = "TxtLocalFinal"
        Me.TxtLocalFinal.Size = New System.Drawing.Size(90, 20)
        Me.TxtLocalFinal.TabIndex = 3
        Me.TxtLocalFinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtLocalInicial
        '
        Me.TxtLocalInicial.Location = New System.Drawing.Point(98, 13)
        Me.TxtLocalInicial.MaxLength = 6
        Me.TxtLocalInicial.Name = "TxtLocalInicial"
        Me.TxtLocalInicial.Size = New System.Drawing.Size(90, 20)
        Me.TxtLocalInicial.TabIndex = 2
        Me.TxtLocalInicial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(204, 17)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(55, 13)
        Me.label1.TabIndex = 1
        Me.label1.Text = "Local final"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLocalInicial
        '
        Me.LblLocalInicial.AutoSize = True
        Me.LblLocalInicial.Location = New System.Drawing.Point(32, 16)
        Me.LblLocalInicial.Name = "LblLocalInicial"
        Me.LblLocalInicial.Size = New System.Drawing.Size(62, 13)
        Me.LblLocalInicial.TabIndex = 0
        Me.LblLocalInicial.Text = "Local inicial"
        Me.LblLocalInicial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c1PainelLocalEstoque
        '
        Me.c1PainelLocalEstoque.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelLocalEstoque.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelLocalEstoque.Items.Add(Me.NavEsto_pilha)
        Me.c1PainelLocalEstoque.Items.Add(Me.btSalvarLocal)
        Me.c1PainelLocalEstoque.Items.Add(Me.BtRefreshLocal)
        Me.c1PainelLocalEstoque.Items.Add(Me.BtImprimirLocaisEstoque)
        Me.c1PainelLocalEstoque.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelLocalEstoque.Name = "c1PainelLocalEstoque"
        Me.c1PainelLocalEstoque.Size = New System.Drawing.Size(818, 41)
        Me.c1PainelLocalEstoque.TabIndex = 21
        Me.c1PainelLocalEstoque.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'NavEsto_pilha
        '
        Me.NavEsto_pilha.AddNewImage = CType(resources.GetObject("NavEsto_pilha.AddNewImage"), System.Drawing.Image)
        Me.NavEsto_pilha.AddNewToolTip = "Novo"
        Me.NavEsto_pilha.ApplyImage = CType(resources.GetObject("NavEsto_pilha.ApplyImage"), System.Drawing.Image)
        Me.NavEsto_pilha.ApplyToolTip = "Aplicar alterações"
        Me.NavEsto_pilha.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavEsto_pilha.CancelImage = CType(resources.GetObject("NavEsto_pilha.CancelImage"), System.Drawing.Image)
        Me.NavEsto_pilha.CancelToolTip = "Cancelar alterações"
        Me.NavEsto_pilha.CountLabelFormat = "de {0}"
        Me.NavEsto_pilha.DeleteImage = CType(resources.GetObject("NavEsto_pilha.DeleteImage"), System.Drawing.Image)
        Me.NavEsto_pilha.DeleteToolTip = "Excluir"
        Me.NavEsto_pilha.Height = 35
        Me.NavEsto_pilha.MoveFirstImage = CType(resources.GetObject("NavEsto_pilha.MoveFirstImage"), System.Drawing.Image)
        Me.NavEsto_pilha.MoveFirstToolTip = "Primeiro"
        Me.NavEsto_pilha.MoveLastImage = CType(resources.GetObject("NavEsto_pilha.MoveLastImage"), System.Drawing.Image)
        Me.NavEsto_pilha.MoveLastToolTip = "Último"
        Me.NavEsto_pilha.MoveNextImage = CType(resources.GetObject("NavEsto_pilha.MoveNextImage"), System.Drawing.Image)
        Me.NavEsto_pilha.MoveNextToolTip = "Próximo"
        Me.NavEsto_pilha.MovePreviousImage = CType(resources.GetObject("NavEsto_pilha.MovePreviousImage"), System.Drawing.Image)
        Me.NavEsto_pilha.MovePreviousToolTip = "Anterior"
        Me.NavEsto_pilha.Name = "NavEsto_pilha"
        Me.NavEsto_pilha.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavEsto_pilha.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'btSalvarLocal
        '
        Me.btSalvarLocal.Break = C1.Win.C1InputPanel.BreakType.None
        Me.btSalvarLocal.Image = CType(resources.GetObject("btSalvarLocal.Image"), System.Drawing.Image)
        Me.btSalvarLocal.Name = "btSalvarLocal"
        Me.btSalvarLocal.Text = "Gravar"
        AddHandler Me.btSalvarLocal.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefreshLocal
        '
        Me.BtRefreshLocal.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtRefreshLocal.Image = CType(resources.GetObject("BtRefreshLocal.Image"), System.Drawing.Image)
        Me.BtRefreshLocal.Name = "BtRefreshLocal"
        Me.BtRefreshLocal.Text = "Atualiza tela"
        AddHandler Me.BtRefreshLocal.Click, AddressOf Me.BtRefresh_Click
        '
        'BtImprimirLocaisEstoque
        '
        Me.BtImprimirLocaisEstoque.Image = Global.Belvebex.My.Resources.Resources.printer
        Me.BtImprimirLocaisEstoque.Name = "BtImprimirLocaisEstoque"
        Me.BtImprimirLocaisEstoque.Text = "Imprimir"
        AddHandler Me.BtImprimirLocaisEstoque.Click, AddressOf Me.BtImprimirLocaisEstoque_Click
        '
        'c1DockingTabPage5
        '
        Me.c1DockingTabPage5.Controls.Add(Me.c1painelGradeOperacao)
        Me.c1DockingTabPage5.Controls.Add(Me.c1painelOperacao)
        Me.c1DockingTabPage5.Location = New System.Drawing.Point(1, 24)
        Me.c1DockingTabPage5.Name = "c1DockingTabPage5"
        Me.c1DockingTabPage5.Size = New System.Drawing.Size(818, 409)
        Me.c1DockingTabPage5.TabIndex = 4
        Me.c1DockingTabPage5.Text = "Operação de estoque"
        '
        'c1painelGradeOperacao
        '
        Me.c1painelGradeOperacao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1painelGradeOperacao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1painelGradeOperacao.Location = New System.Drawing.Point(0, 41)
        Me.c1painelGradeOperacao.Name = "c1painelGradeOperacao"
        Me.c1painelGradeOperacao.Size = New System.Drawing.Size(818, 368)
        Me.c1painelGradeOperacao.TabIndex = 33
        '
        'c1painelOperacao
        '
        Me.c1painelOperacao.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1painelOperacao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1painelOperacao.Items.Add(Me.NavEsto_operacao)
        Me.c1painelOperacao.Items.Add(Me.BtGravarOperacao)
        Me.c1painelOperacao.Items.Add(Me.BtRefreshOperacao)
        Me.c1painelOperacao.Items.Add(Me.BtImprimirOperacoesEstoque)
        Me.c1painelOperacao.Location = New System.Drawing.Point(0, 0)
        Me.c1painelOperacao.Name = "c1painelOperacao"
        Me.c1painelOperacao.Size = New System.Drawing.Size(818, 41)
        Me.c1painelOperacao.TabIndex = 32
        Me.c1painelOperacao.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'NavEsto_operacao
        '
        Me.NavEsto_operacao.AddNewImage = CType(resources.GetObject("NavEsto_operacao.AddNewImage"), System.Drawing.Image)
        Me.NavEsto_operacao.AddNewToolTip = "Novo"
        Me.NavEsto_operacao.ApplyImage = CType(resources.GetObject("NavEsto_operacao.ApplyImage"), System.Drawing.Image)
        Me.NavEsto_operacao.ApplyToolTip = "Aplicar alterações"
        Me.NavEsto_operacao.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavEsto_operacao.CancelImage = CType(resources.GetObject("NavEsto_operacao.CancelImage"), System.Drawing.Image)
        Me.NavEsto_operacao.CancelToolTip = "Cancelar alterações"
        Me.NavEsto_operacao.CountLabelFormat = "de {0}"
        Me.NavEsto_operacao.DeleteImage = CType(resources.GetObject("NavEsto_operacao.DeleteImage"), System.Drawing.Image)
        Me.NavEsto_operacao.DeleteToolTip = "Excluir"
        Me.NavEsto_operacao.Height = 35
        Me.NavEsto_operacao.MoveFirstImage = CType(resources.GetObject("NavEsto_operacao.MoveFirstImage"), System.Drawing.Image)
        Me.NavEsto_operacao.MoveFirstToolTip = "Primeiro"
        Me.NavEsto_operacao.MoveLastImage = CType(resources.GetObject("NavEsto_operacao.MoveLastImage"), System.Drawing.Image)
        Me.NavEsto_operacao.MoveLastToolTip = "Último"
        Me.NavEsto_operacao.MoveNextImage = CType(resources.GetObject("NavEsto_operacao.MoveNextImage"), System.Drawing.Image)
        Me.NavEsto_operacao.MoveNextToolTip = "Próximo"
        Me.NavEsto_operacao.MovePreviousImage = CType(resources.GetObject("NavEsto_operacao.MovePreviousImage"), System.Drawing.Image)
        Me.NavEsto_operacao.MovePreviousToolTip = "Anterior"
        Me.NavEsto_operacao.Name = "NavEsto_operacao"
        Me.NavEsto_operacao.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavEsto_operacao.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarOperacao
        '
        Me.BtGravarOperacao.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarOperacao.Image = CType(resources.GetObject("BtGravarOperacao.Image"), System.Drawing.Image)
        Me.BtGravarOperacao.Name = "BtGravarOperacao"
        Me.BtGravarOperacao.Text = "Gravar"
        AddHandler Me.BtGravarOperacao.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefreshOperacao
        '
        Me.BtRefreshOperacao.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtRefreshOperacao.Image = CType(resources.GetObject("BtRefreshOperacao.Image"), System.Drawing.Image)
        Me.BtRefreshOperacao.Name = "BtRefreshOperacao"
        Me.BtRefreshOperacao.Text = "Atualiza tela"
        AddHandler Me.BtRefreshOperacao.Click, AddressOf Me.BtRefresh_Click
        '
        'BtImprimirOperacoesEstoque
        '
        Me.BtImprimirOperacoesEstoque.Image = Global.Belvebex.My.Resources.Resources.printer
        Me.BtImprimirOperacoesEstoque.Name = "BtImprimirOperacoesEstoque"
        Me.BtImprimirOperacoesEstoque.Text = "Imprimir"
        AddHandler Me.BtImprimirOperacoesEstoque.Click, AddressOf Me.BtImprimirOperacoesEstoque_Click
        '
        'c1DockingTabPage10
        '
        Me.c1DockingTabPage10.Controls.Add(Me.c1PainelGradePrateleira)
        Me.c1DockingTabPage10.Controls.Add(Me.c1PainelPrateleiras)
        Me.c1DockingTabPage10.Location = New System.Drawing.Point(1, 24)
        Me.c1DockingTabPage10.Name = "c1DockingTabPage10"
        Me.c1DockingTabPage10.Size = New System.Drawing.Size(818, 409)
        Me.c1DockingTabPage10.TabIndex = 9
        Me.c1DockingTabPage10.Text = "Prateleiras"
        '
        'c1PainelGradePrateleira
        '
        Me.c1PainelGradePrateleira.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelGradePrateleira.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelGradePrateleira.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelGradePrateleira.Name = "c1PainelGradePrateleira"
        Me.c1PainelGradePrateleira.Size = New System.Drawing.Size(818, 368)
        Me.c1PainelGradePrateleira.TabIndex = 20
        '
        'c1PainelPrateleiras
        '
        Me.c1PainelPrateleiras.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelPrateleiras.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelPrateleiras.Items.Add(Me.NavEsto_prateleira)
        Me.c1PainelPrateleiras.Items.Add(Me.BtGravarPrateleira)
        Me.c1PainelPrateleiras.Items.Add(Me.BtRefreshPrateleira)
        Me.c1PainelPrateleiras.Items.Add(Me.BtImprimirPrateleira)
        Me.c1PainelPrateleiras.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelPrateleiras.Name = "c1PainelPrateleiras"
        Me.c1PainelPrateleiras.Size = New System.Drawing.Size(818, 41)
        Me.c1PainelPrateleiras.TabIndex = 21
        Me.c1PainelPrateleiras.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'NavEsto_prateleira
        '
        Me.NavEsto_prateleira.AddNewImage = CType(resources.GetObject("NavEsto_prateleira.AddNewImage"), System.Drawing.Image)
        Me.NavEsto_prateleira.AddNewToolTip = "Novo"
        Me.NavEsto_prateleira.ApplyImage = CType(resources.GetObject("NavEsto_prateleira.ApplyImage"), System.Drawing.Image)
        Me.NavEsto_prateleira.ApplyToolTip = "Aplicar alterações"
        Me.NavEsto_prateleira.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavEsto_prateleira.CancelImage = CType(resources.GetObject("NavEsto_prateleira.CancelImage"), System.Drawing.Image)
        Me.NavEsto_prateleira.CancelToolTip = "Cancelar alterações"
        Me.NavEsto_prateleira.CountLabelFormat = "de {0}"
        Me.NavEsto_prateleira.DeleteImage = CType(resources.GetObject("NavEsto_prateleira.DeleteImage"), System.Drawing.Image)
        Me.NavEsto_prateleira.DeleteToolTip = "Excluir"
        Me.NavEsto_prateleira.Height = 35
        Me.NavEsto_prateleira.MoveFirstImage = CType(resources.GetObject("NavEsto_prateleira.MoveFirstImage"), System.Drawing.Image)
        Me.NavEsto_prateleira.MoveFirstToolTip = "Primeiro"
        Me.NavEsto_prateleira.MoveLastImage = CType(resources.GetObject("NavEsto_prateleira.MoveLastImage"), System.Drawing.Image)
        Me.NavEsto_prateleira.MoveLastToolTip = "Último"
        Me.NavEsto_prateleira.MoveNextImage = CType(resources.GetObject("NavEsto_prateleira.MoveNextImage"), System.Drawing.Image)
        Me.NavEsto_prateleira.MoveNextToolTip = "Próximo"
        Me.NavEsto_prateleira.MovePreviousImage = CType(resources.GetObject("NavEsto_prateleira.MovePreviousImage"), System.Drawing.Image)
        Me.NavEsto_prateleira.MovePreviousToolTip = "Anterior"
        Me.NavEsto_prateleira.Name = "NavEsto_prateleira"
        Me.NavEsto_prateleira.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavEsto_prateleira.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarPrateleira
        '
        Me.BtGravarPrateleira.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarPrateleira.Image = CType(resources.GetObject("BtGravarPrateleira.Image"), System.Drawing.Image)
        Me.BtGravarPrateleira.Name = "BtGravarPrateleira"
        Me.BtGravarPrateleira.Text = "Gravar"
        AddHandler Me.BtGravarPrateleira.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefreshPrateleira
        '
        Me.BtRefreshPrateleira.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtRefreshPrateleira.Image = CType(resources.GetObject("BtRefreshPrateleira.Image"), System.Drawing.Image)
        Me.BtRefreshPrateleira.Name = "BtRefreshPrateleira"
        Me.BtRefreshPrateleira.Text = "Atualiza Tela"
        AddHandler Me.BtRefreshPrateleira.Click, AddressOf Me.BtRefresh_Click
        '
        'BtImprimirPrateleira
        '
        Me.BtImprimirPrateleira.Image = Global.Belvebex.My.Resources.Resources.printer
        Me.BtImprimirPrateleira.Name = "BtImprimirPrateleira"
        Me.BtImprimirPrateleira.Text = "Imprimir"
        AddHandler Me.BtImprimirPrateleira.Click, AddressOf Me.BtImprimirPrateleira_Click
        '
        'c1DockingTabPage11
        '
        Me.c1DockingTabPage11.Controls.Add(Me.c1PainelGradeTipo)
        Me.c1DockingTabPage11.Controls.Add(Me.c1PainelTipoEstoque)
        Me.c1DockingTabPage11.Location = New System.Drawing.Point(1, 24)
        Me.c1DockingTabPage11.Name = "c1DockingTabPage11"
        Me.c1DockingTabPage11.Size = New System.Drawing.Size(818, 409)
        Me.c1DockingTabPage11.TabIndex = 10
        Me.c1DockingTabPage11.Text = "Tipo de estoque"
        '
        'c1PainelGradeTipo
        '
        Me.c1PainelGradeTipo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1PainelGradeTipo.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelGradeTipo.Location = New System.Drawing.Point(0, 41)
        Me.c1PainelGradeTipo.Name = "c1PainelGradeTipo"
        Me.c1PainelGradeTipo.Size = New System.Drawing.Size(818, 368)
        Me.c1PainelGradeTipo.TabIndex = 25
        '
        'c1PainelTipoEstoque
        '
        Me.c1PainelTipoEstoque.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelTipoEstoque.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelTipoEstoque.Items.Add(Me.NavEsto_tipo)
        Me.c1PainelTipoEstoque.Items.Add(Me.BtGravarTipo)
        Me.c1PainelTipoEstoque.Items.Add(BtRefreshTipo)
        Me.c1PainelTipoEstoque.Items.Add(Me.BtImprimirTipoEstoque)
        Me.c1PainelTipoEstoque.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelTipoEstoque.Name = "c1PainelTipoEstoque"
        Me.c1PainelTipoEstoque.Size = New System.Drawing.Size(818, 41)
        Me.c1PainelTipoEstoque.TabIndex = 24
        Me.c1PainelTipoEstoque.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black
        '
        'NavEsto_tipo
        '
        Me.NavEsto_tipo.AddNewImage = CType(resources.GetObject("NavEsto_tipo.AddNewImage"), System.Drawing.Image)
        Me.NavEsto_tipo.AddNewToolTip = "Novo"
        Me.NavEsto_tipo.ApplyImage = CType(resources.GetObject("NavEsto_tipo.ApplyImage"), System.Drawing.Image)
        Me.NavEsto_tipo.ApplyToolTip = "Aplicar alterações"
        Me.NavEsto_tipo.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavEsto_tipo.CancelImage = CType(resources.GetObject("NavEsto_tipo.CancelImage"), System.Drawing.Image)
        Me.NavEsto_tipo.CancelToolTip = "Cancelar alterações"
        Me.NavEsto_tipo.CountLabelFormat = "de {0}"
        Me.NavEsto_tipo.DeleteImage = CType(resources.GetObject("NavEsto_tipo.DeleteImage"), System.Drawing.Image)
        Me.NavEsto_tipo.DeleteToolTip = "Excluir"
        Me.NavEsto_tipo.Height = 35
        Me.NavEsto_tipo.MoveFirstImage = CType(resources.GetObject("NavEsto_tipo.MoveFirstImage"), System.Drawing.Image)
        Me.NavEsto_tipo.MoveFirstToolTip = "Primeiro"
        Me.NavEsto_tipo.MoveLastImage = CType(resources.GetObject("NavEsto_tipo.MoveLastImage"), System.Drawing.Image)
        Me.NavEsto_tipo.MoveLastToolTip = "Último"
        Me.NavEsto_tipo.MoveNextImage = CType(resources.GetObject("NavEsto_tipo.MoveNextImage"), System.Drawing.Image)
        Me.NavEsto_tipo.MoveNextToolTip = "Próximo"
        Me.NavEsto_tipo.MovePreviousImage = CType(resources.GetObject("NavEsto_tipo.MovePreviousImage"), System.Drawing.Image)
        Me.NavEsto_tipo.MovePreviousToolTip = "Anterior"
        Me.NavEsto_tipo.Name = "NavEsto_tipo"
        Me.NavEsto_tipo.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavEsto_tipo.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarTipo
        '
        Me.BtGravarTipo.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarTipo.Image = CType(resources.GetObject("BtGravarTipo.Image"), System.Drawing.Image)
        Me.BtGravarTipo.Name = "BtGravarTipo"
        Me.BtGravarTipo.Text = "Gravar"
        AddHandler Me.BtGravarTipo.Click, AddressOf Me.BtGravar_Click
        '
        'BtImprimirTipoEstoque
        '
        Me.BtImprimirTipoEstoque.Image = Global.Belvebex.My.Resources.Resources.printer
        Me.BtImprimirTipoEstoque.Name = "BtImprimirTipoEstoque"
        Me.BtImprimirTipoEstoque.Text = "Imprimir"
        AddHandler Me.BtImprimirTipoEstoque.Click, AddressOf Me.BtImprimirTipoEstoque_Click
        '
        'Dica
        '
        Me.Dica.AutomaticDelay = 1000
        Me.Dica.ShowAlways = True
        '
        'FormTabelasEstoque
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 434)
        Me.Controls.Add(Me.c1DockingTab1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormTabelasEstoque"
        Me.Text = "Tabelas do estoque"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.FormTabelasEstoque_Load
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1DockingTab1.ResumeLayout(False)
        Me.c1DockingTabPage2.ResumeLayout(False)
        CType(Me.c1PainelGradeLocal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelLancaVariosLocais.ResumeLayout(False)
        Me.GrupoLocaisAutomatico.ResumeLayout(False)
        Me.GrupoLocaisAutomatico.PerformLayout()
        CType(Me.c1PainelLocalEstoque, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1DockingTabPage5.ResumeLayout(False)
        CType(Me.c1painelGradeOperacao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1painelOperacao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1DockingTabPage10.ResumeLayout(False)
        CType(Me.c1PainelGradePrateleira, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelPrateleiras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1DockingTabPage11.ResumeLayout(False)
        CType(Me.c1PainelGradeTipo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelTipoEstoque, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private c1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Private c1DockingTabPage5 As C1.Win.C1Command.C1DockingTabPage
    Private c1painelGradeOperacao As C1.Win.C1InputPanel.C1InputPanel
    Private c1painelOperacao As C1.Win.C1InputPanel.C1InputPanel
    Private NavEsto_operacao As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarOperacao As C1.Win.C1InputPanel.InputButton
    Private c1DockingTabPage10 As C1.Win.C1Command.C1DockingTabPage
    Private c1PainelGradePrateleira As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelPrateleiras As C1.Win.C1InputPanel.C1InputPanel
    Private NavEsto_prateleira As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarPrateleira As C1.Win.C1InputPanel.InputButton
    Private BtRefreshPrateleira As C1.Win.C1InputPanel.InputButton
    Private c1DockingTabPage11 As C1.Win.C1Command.C1DockingTabPage
    Private c1PainelGradeTipo As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelTipoEstoque As C1.Win.C1InputPanel.C1InputPanel
    Private NavEsto_tipo As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravarTipo As C1.Win.C1InputPanel.InputButton
    Private c1DockingTabPage2 As C1.Win.C1Command.C1DockingTabPage
    Private c1PainelGradeLocal As C1.Win.C1InputPanel.C1InputPanel
    Private c1PainelLocalEstoque As C1.Win.C1InputPanel.C1InputPanel
    Private NavEsto_pilha As C1.Win.C1InputPanel.InputDataNavigator
    Private btSalvarLocal As C1.Win.C1InputPanel.InputButton
    Private BtRefreshLocal As C1.Win.C1InputPanel.InputButton
    Public BtRefreshOperacao As C1.Win.C1InputPanel.InputButton
    Private BtImprimirLocaisEstoque As C1.Win.C1InputPanel.InputButton
    Private BtImprimirOperacoesEstoque As C1.Win.C1InputPanel.InputButton
    Private BtImprimirPrateleira As C1.Win.C1InputPanel.InputButton
    Private BtImprimirTipoEstoque As C1.Win.C1InputPanel.InputButton
    Private painelLancaVariosLocais As System.Windows.Forms.Panel
    Private GrupoLocaisAutomatico As System.Windows.Forms.GroupBox
    Private TxtLocalInicial As System.Windows.Forms.TextBox
    Private label1 As System.Windows.Forms.Label
    Private LblLocalInicial As System.Windows.Forms.Label
    Private LblDescricaoInicialLocal As System.Windows.Forms.Label
    Private TxtDescricaoInicial As System.Windows.Forms.TextBox
    Private TxtLocalFinal As System.Windows.Forms.TextBox
    Friend Dica As System.Windows.Forms.ToolTip
    Private btGerarLocais As System.Windows.Forms.Button
End Class
