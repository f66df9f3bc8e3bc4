Partial Class FormConsultaTituloPagar
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormConsultaTituloPagar))
        Me.painelForm = New System.Windows.Forms.Panel
        Me.painelTitulosNavega = New System.Windows.Forms.Panel
        Me.painelTitulos = New System.Windows.Forms.Panel
        Me.painelNavegacaoTitulos = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavTitulos = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtGravar = New C1.Win.C1InputPanel.InputButton
        Me.painelObs = New System.Windows.Forms.Panel
        Me.LblTotalizadores = New System.Windows.Forms.Label
        Me.LblTotNota = New System.Windows.Forms.Label
        Me.LblTotSaldo = New System.Windows.Forms.Label
        Me.LblTotValor = New System.Windows.Forms.Label
        Me.TxtTotNota = New C1.Win.C1Input.C1TextBox
        Me.TxtTotSaldo = New C1.Win.C1Input.C1TextBox
        Me.TxtTotValor = New C1.Win.C1Input.C1TextBox
        Me.c1InputPanel1 = New C1.Win.C1InputPanel.C1InputPanel
        Me.BtReativar = New C1.Win.C1Input.C1Button
        Me.BtCancelar = New C1.Win.C1Input.C1Button
        Me.LblObs = New System.Windows.Forms.Label
        Me.TxtMotivoCancto = New System.Windows.Forms.TextBox
        Me.TxtObs = New System.Windows.Forms.TextBox
        Me.TxtDataCancto = New System.Windows.Forms.TextBox
        Me.LblDataCancto = New System.Windows.Forms.Label
        Me.LblMotivoCancto = New System.Windows.Forms.Label
        Me.painelGuias = New System.Windows.Forms.Panel
        Me.c1DockingTab1 = New C1.Win.C1Command.C1DockingTab
        Me.GuiaPagamentos = New C1.Win.C1Command.C1DockingTabPage
        Me.painelPagtos = New System.Windows.Forms.Panel
        Me.GuiaCustos = New C1.Win.C1Command.C1DockingTabPage
        Me.painelCustos = New System.Windows.Forms.Panel
        Me.painelRateioCusto = New System.Windows.Forms.Panel
        Me.BtInserirContas = New C1.Win.C1Input.C1Button
        Me.cbRateioCusto = New C1.Win.C1List.C1Combo
        Me.LblRateioCusto = New System.Windows.Forms.Label
        Me.c1PainelUsuario = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavContaCustos = New C1.Win.C1InputPanel.InputDataNavigator
        Me.PainelTotalCustos = New System.Windows.Forms.Panel
        Me.TxtSomaPercentualCusto = New System.Windows.Forms.TextBox
        Me.TxtSomaValorCusto = New System.Windows.Forms.TextBox
        Me.LblSomaPercentual = New System.Windows.Forms.Label
        Me.LblSomaValor = New System.Windows.Forms.Label
        Me.GuiaContabeis = New C1.Win.C1Command.C1DockingTabPage
        Me.painelInformacoesContabeis = New System.Windows.Forms.Panel
        Me.GrupoRateioCustosContabeis = New System.Windows.Forms.GroupBox
        Me.painelRateioContabil = New System.Windows.Forms.Panel
        Me.grupoAreaFuncional = New System.Windows.Forms.GroupBox
        Me.LblLoteContabil = New System.Windows.Forms.Label
        Me.TxtLoteAreaFuncional = New C1.Win.C1Input.C1TextBox
        Me.TxtDescContaAreaFuncional = New C1.Win.C1Input.C1TextBox
        Me.TxtContaAreaFuncional = New C1.Win.C1Input.C1TextBox
        Me.LblContaAreaFuncional = New System.Windows.Forms.Label
        Me.TxtDescAreaFuncional = New C1.Win.C1Input.C1TextBox
        Me.TxtAreaFuncional = New C1.Win.C1Input.C1TextBox
        Me.LblAreaFuncional = New System.Windows.Forms.Label
        Me.grupoTributario = New System.Windows.Forms.GroupBox
        Me.TxtCCustoCSLL = New C1.Win.C1Input.C1TextBox
        Me.LblCcustoCSLL = New System.Windows.Forms.Label
        Me.TxtCCustoCOFINS = New C1.Win.C1Input.C1TextBox
        Me.LblCcustoCofins = New System.Windows.Forms.Label
        Me.TxtCCustoPIS = New C1.Win.C1Input.C1TextBox
        Me.LblCcustoPIS = New System.Windows.Forms.Label
        Me.TxtCCustoISS = New C1.Win.C1Input.C1TextBox
        Me.LblCcustoISS = New System.Windows.Forms.Label
        Me.TxtCCustoIRRF = New C1.Win.C1Input.C1TextBox
        Me.LblCcustoIRRF = New System.Windows.Forms.Label
        Me.TxtCCustoINSS = New C1.Win.C1Input.C1TextBox
        Me.LblCcustoINSS = New System.Windows.Forms.Label
        Me.TxtCContabilCSLL = New C1.Win.C1Input.C1TextBox
        Me.LblCcontabilCSLL = New System.Windows.Forms.Label
        Me.TxtCContabilCOFINS = New C1.Win.C1Input.C1TextBox
        Me.LblCcontabilCofins = New System.Windows.Forms.Label
        Me.TxtCContabilPIS = New C1.Win.C1Input.C1TextBox
        Me.LblCcontabilPIS = New System.Windows.Forms.Label
        Me.TxtCContabilISS = New C1.Win.C1Input.C1TextBox
        Me.LblCcontabilISS = New System.Windows.Forms.Label
        Me.TxtCContabilIRRF = New C1.Win.C1Input.C1TextBox
        Me.LblCContabilIRRF = New System.Windows.Forms.Label
        Me.TxtCContabilINSS = New C1.Win.C1Input.C1TextBox
        Me.LblCContabilINSS = New System.Windows.Forms.Label
        Me.TxtBaseImpostos = New C1.Win.C1Input.C1TextBox
        Me.LblBaseImpostos = New System.Windows.Forms.Label
        Me.cbCalculaIR = New C1.Win.C1List.C1Combo
        Me.LblIR = New System.Windows.Forms.Label
        Me.cbCalculaCSLL = New C1.Win.C1List.C1Combo
        Me.LblCSLL = New System.Windows.Forms.Label
        Me.cbCalculaCOFINS = New C1.Win.C1List.C1Combo
        Me.LblCofins = New System.Windows.Forms.Label
        Me.cbCalculaPIS = New C1.Win.C1List.C1Combo
        Me.LblPis = New System.Windows.Forms.Label
        Me.GuiaCheques = New C1.Win.C1Command.C1DockingTabPage
        Me.painelCheque = New System.Windows.Forms.Panel
        Me.GuiaMovimentacao = New C1.Win.C1Command.C1DockingTabPage
        Me.PainelMovimentacao = New System.Windows.Forms.Panel
        Me.painelFiltro = New System.Windows.Forms.Panel
        Me.grupoFiltro = New System.Windows.Forms.GroupBox
        Me.EscolhaBaixa = New System.Windows.Forms.RadioButton
        Me.EscolhaEmissao = New System.Windows.Forms.RadioButton
        Me.EscolhaVencto = New System.Windows.Forms.RadioButton
        Me.label2 = New System.Windows.Forms.Label
        Me.LblEmissao = New System.Windows.Forms.Label
        Me.EmissaoFinal = New System.Windows.Forms.DateTimePicker
        Me.EmissaoInicial = New System.Windows.Forms.DateTimePicker
        Me.TxtCodigoFornecedor = New C1.Win.C1Input.C1TextBox
        Me.LblPartedoNome = New System.Windows.Forms.Label
        Me.TxtParteNome = New C1.Win.C1Input.C1TextBox
        Me.cbFilial = New C1.Win.C1List.C1Combo
        Me.TxtFiltroTitulo = New C1.Win.C1Input.C1TextBox
        Me.LblTitulo = New System.Windows.Forms.Label
        Me.BtConsultar = New C1.Win.C1Input.C1Button
        Me.LblFiltroCondicao = New System.Windows.Forms.Label
        Me.cbCondicao = New C1.Win.C1List.C1Combo
        Me.LblFornecedor = New System.Windows.Forms.Label
        Me.cbFornecedor = New C1.Win.C1List.C1Combo
        Me.label1 = New System.Windows.Forms.Label
        Me.LblFiltroBaixa = New System.Windows.Forms.Label
        Me.BaixaFinal = New System.Windows.Forms.DateTimePicker
        Me.BaixaInicial = New System.Windows.Forms.DateTimePicker
        Me.LblFiltroVenctoFinal = New System.Windows.Forms.Label
        Me.LblVencto = New System.Windows.Forms.Label
        Me.VenctoFinal = New System.Windows.Forms.DateTimePicker
        Me.VenctoInicial = New System.Windows.Forms.DateTimePicker
        Me.LblSituacao = New System.Windows.Forms.Label
        Me.cbSituacao = New C1.Win.C1List.C1Combo
        Me.TxtFiltroSerie = New C1.Win.C1Input.C1TextBox
        Me.TxtFiltroNota = New C1.Win.C1Input.C1TextBox
        Me.LblNotaSerie = New System.Windows.Forms.Label
        Me.LblFilial = New System.Windows.Forms.Label
        Me.Dica = New System.Windows.Forms.ToolTip(Me.components)
        Me.painelForm.SuspendLayout()
        Me.painelTitulosNavega.SuspendLayout()
        CType(Me.painelNavegacaoTitulos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelObs.SuspendLayout()
        CType(Me.TxtTotNota, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotSaldo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotValor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1InputPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelGuias.SuspendLayout()
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1DockingTab1.SuspendLayout()
        Me.GuiaPagamentos.SuspendLayout()
        Me.GuiaCustos.SuspendLayout()
        Me.painelRateioCusto.SuspendLayout()
        CType(Me.cbRateioCusto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PainelTotalCustos.SuspendLayout()
        Me.GuiaContabeis.SuspendLayout()
        Me.painelInformacoesContabeis.SuspendLayout()
        Me.GrupoRateioCustosContabeis.SuspendLayout()
        Me.grupoAreaFuncional.SuspendLayout()
        CType(Me.TxtLoteAreaFuncional, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDescContaAreaFuncional, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtContaAreaFuncional, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDescAreaFuncional, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAreaFuncional, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grupoTributario.SuspendLayout()
        CType(Me.TxtCCustoCSLL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCCustoCOFINS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCCustoPIS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCCustoISS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCCustoIRRF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCCustoINSS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCContabilCSLL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCContabilCOFINS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCContabilPIS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCContabilISS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCContabilIRRF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCContabilINSS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBaseImpostos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCalculaIR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCalculaCSLL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCalculaCOFINS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCalculaPIS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaCheques.SuspendLayout()
        Me.GuiaMovimentacao.SuspendLayout()
        Me.painelFiltro.SuspendLayout()
        Me.grupoFiltro.SuspendLayout()
        CType(Me.TxtCodigoFornecedor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtParteNome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFilial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtFiltroTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCondicao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFornecedor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSituacao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtFiltroSerie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtFiltroNota, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'painelForm
        '
        Me.painelForm.BackColor = System.Drawing.Color.White
        Me.painelForm.Controls.Add(Me.painelTitulosNavega)
        Me.painelForm.Controls.Add(Me.painelObs)
        Me.painelForm.Controls.Add(Me.painelGuias)
        Me.painelForm.Controls.Add(Me.painelFiltro)
        Me.painelForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelForm.Location = New System.Drawing.Point(0, 0)
        Me.painelForm.Name = "painelForm"
        Me.painelForm.Size = New System.Drawing.Size(854, 652)
        Me.painelForm.TabIndex = 0
        '
        'painelTitulosNavega
        '
        Me.painelTitulosNavega.Controls.Add(Me.painelTitulos)
        Me.painelTitulosNavega.Controls.Add(Me.painelNavegacaoTitulos)
        Me.painelTitulosNavega.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelTitulosNavega.Location = New System.Drawing.Point(0, 124)
        Me.painelTitulosNavega.Name = "painelTitulosNavega"
        Me.painelTitulosNavega.Size = New System.Drawing.Size(854, 189)
        Me.painelTitulosNavega.TabIndex = 4
        '
        'painelTitulos
        '
        Me.painelTitulos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelTitulos.Location = New System.Drawing.Point(0, 39)
        Me.painelTitulos.Name = "painelTitulos"
        Me.painelTitulos.Size = New System.Drawing.Size(854, 150)
        Me.painelTitulos.TabIndex = 13
        '
        'painelNavegacaoTitulos
        '
        Me.painelNavegacaoTitulos.BackColor = System.Drawing.Color.White
        Me.painelNavegacaoTitulos.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelNavegacaoTitulos.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelNavegacaoTitulos.Items.Add(Me.NavTitulos)
        Me.painelNavegacaoTitulos.Items.Add(Me.BtGravar)
        Me.painelNavegacaoTitulos.Location = New System.Drawing.Point(0, 0)
        Me.painelNavegacaoTitulos.Name = "painelNavegacaoTitulos"
        Me.painelNavegacaoTitulos.Size = New System.Drawing.Size(854, 39)
        Me.painelNavegacaoTitulos.TabIndex = 12
        '
        'NavTitulos
        '
        Me.NavTitulos.AddNewImage = CType(resources.GetObject("NavTitulos.AddNewImage"), System.Drawing.Image)
        Me.NavTitulos.AddNewToolTip = "Novo"
        Me.NavTitulos.ApplyImage = CType(resources.GetObject("NavTitulos.ApplyImage"), System.Drawing.Image)
        Me.NavTitulos.ApplyToolTip = "Aplicar alterações"
        Me.NavTitulos.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavTitulos.CancelImage = CType(resources.GetObject("NavTitulos.CancelImage"), System.Drawing.Image)
        Me.NavTitulos.CancelToolTip = "Cancelar alterações"
        Me.NavTitulos.CountLabelFormat = "de {0}"
        Me.NavTitulos.DeleteImage = CType(resources.GetObject("NavTitulos.DeleteImage"), System.Drawing.Image)
        Me.NavTitulos.DeleteToolTip = "Excluir"
        Me.NavTitulos.Height = 35
        Me.NavTitulos.MoveFirstImage = CType(resources.GetObject("NavTitulos.MoveFirstImage"), System.Drawing.Image)
        Me.NavTitulos.MoveFirstToolTip = "Primeiro"
        Me.NavTitulos.MoveLastImage = CType(resources.GetObject("NavTitulos.MoveLastImage"), System.Drawing.Image)
        Me.NavTitulos.MoveLastToolTip = "Último"
        Me.NavTitulos.MoveNextImage = CType(resources.GetObject("NavTitulos.MoveNextImage"), System.Drawing.Image)
        Me.NavTitulos.MoveNextToolTip = "Próximo"
        Me.NavTitulos.MovePreviousImage = CType(resources.GetObject("NavTitulos.MovePreviousImage"), System.Drawing.Image)
        Me.NavTitulos.MovePreviousToolTip = "Anterior"
        Me.NavTitulos.Name = "NavTitulos"
        Me.NavTitulos.NavigatorItems = CType(63, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavTitulos.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravar
        '
        Me.BtGravar.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravar.Image = CType(resources.GetObject("BtGravar.Image"), System.Drawing.Image)
        Me.BtGravar.Name = "BtGravar"
        AddHandler Me.BtGravar.Click, AddressOf BtGravar_Click
        Me.BtGravar.Text = "Gravar"
        '
        'painelObs
        '
        Me.painelObs.Controls.Add(Me.LblTotalizadores)
        Me.painelObs.Controls.Add(Me.LblTotNota)
        Me.painelObs.Controls.Add(Me.LblTotSaldo)
        Me.painelObs.Controls.Add(Me.LblTotValor)
        Me.painelObs.Controls.Add(Me.TxtTotNota)
        Me.painelObs.Controls.Add(Me.TxtTotSaldo)
        Me.painelObs.Controls.Add(Me.TxtTotValor)
        Me.painelObs.Controls.Add(Me.c1InputPanel1)
        Me.painelObs.Controls.Add(Me.BtReativar)
        Me.painelObs.Controls.Add(Me.BtCancelar)
        Me.painelObs.Controls.Add(Me.LblObs)
        Me.painelObs.Controls.Add(Me.TxtMotivoCancto)
        Me.painelObs.Controls.Add(Me.TxtObs)
        Me.painelObs.Controls.Add(Me.TxtDataCancto)
        Me.painelObs.Controls.Add(Me.LblDataCancto)
        Me.painelObs.Controls.Add(Me.LblMotivoCancto)
        Me.painelObs.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.painelObs.Location = New System.Drawing.Point(0, 313)
        Me.painelObs.Name = "painelObs"
        Me.painelObs.Size = New System.Drawing.Size(854, 133)
        Me.painelObs.TabIndex = 3
        '
        'LblTotalizadores
        '
        Me.LblTotalizadores.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTotalizadores.AutoSize = True
        Me.LblTotalizadores.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblTotalizadores.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotalizadores.Location = New System.Drawing.Point(287, 6)
        Me.LblTotalizadores.Name = "LblTotalizadores"
        Me.LblTotalizadores.Size = New System.Drawing.Size(104, 16)
        Me.LblTotalizadores.TabIndex = 168
        Me.LblTotalizadores.Text = "Totalizadores"
        '
        'LblTotNota
        '
        Me.LblTotNota.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTotNota.AutoSize = True
        Me.LblTotNota.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblTotNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotNota.Location = New System.Drawing.Point(714, 6)
        Me.LblTotNota.Name = "LblTotNota"
        Me.LblTotNota.Size = New System.Drawing.Size(33, 13)
        Me.LblTotNota.TabIndex = 167
        Me.LblTotNota.Text = "Nota:"
        '
        'LblTotSaldo
        '
        Me.LblTotSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTotSaldo.AutoSize = True
        Me.LblTotSaldo.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblTotSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotSaldo.Location = New System.Drawing.Point(560, 6)
        Me.LblTotSaldo.Name = "LblTotSaldo"
        Me.LblTotSaldo.Size = New System.Drawing.Size(37, 13)
        Me.LblTotSaldo.TabIndex = 166
        Me.LblTotSaldo.Text = "Saldo:"
        '
        'LblTotValor
        '
        Me.LblTotValor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTotValor.AutoSize = True
        Me.LblTotValor.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblTotValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotValor.Location = New System.Drawing.Point(406, 6)
        Me.LblTotValor.Name = "LblTotValor"
        Me.LblTotValor.Size = New System.Drawing.Size(34, 13)
        Me.LblTotValor.TabIndex = 165
        Me.LblTotValor.Text = "Valor:"
        '
        'TxtTotNota
        '
        Me.TxtTotNota.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtTotNota.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTotNota.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTotNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotNota.Location = New System.Drawing.Point(752, 4)
        Me.TxtTotNota.MaxLength = 20
        Me.TxtTotNota.Name = "TxtTotNota"
        Me.TxtTotNota.Size = New System.Drawing.Size(99, 18)
        Me.TxtTotNota.TabIndex = 164
        Me.TxtTotNota.Tag = Nothing
        Me.TxtTotNota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtTotNota.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtTotNota.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'TxtTotSaldo
        '
        Me.TxtTotSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtTotSaldo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTotSaldo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTotSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotSaldo.Location = New System.Drawing.Point(600, 4)
        Me.TxtTotSaldo.MaxLength = 20
        Me.TxtTotSaldo.Name = "TxtTotSaldo"
        Me.TxtTotSaldo.Size = New System.Drawing.Size(109, 18)
        Me.TxtTotSaldo.TabIndex = 162
        Me.TxtTotSaldo.Tag = Nothing
        Me.TxtTotSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtTotSaldo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtTotSaldo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'TxtTotValor
        '
        Me.TxtTotValor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtTotValor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTotValor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTotValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotValor.Location = New System.Drawing.Point(441, 4)
        Me.TxtTotValor.MaxLength = 20
        Me.TxtTotValor.Name = "TxtTotValor"
        Me.TxtTotValor.Size = New System.Drawing.Size(115, 18)
        Me.TxtTotValor.TabIndex = 160
        Me.TxtTotValor.Tag = Nothing
        Me.TxtTotValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtTotValor.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtTotValor.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'c1InputPanel1
        '
        Me.c1InputPanel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.c1InputPanel1.BorderThickness = 1
        Me.c1InputPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1InputPanel1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.c1InputPanel1.Location = New System.Drawing.Point(0, 0)
        Me.c1InputPanel1.Name = "c1InputPanel1"
        Me.c1InputPanel1.Size = New System.Drawing.Size(854, 27)
        Me.c1InputPanel1.TabIndex = 157
        Me.c1InputPanel1.VisualStyle = CType(1, C1.Win.C1InputPanel.VisualStyle)
        '
        'BtReativar
        '
        Me.BtReativar.Enabled = False
        Me.BtReativar.Location = New System.Drawing.Point(173, 101)
        Me.BtReativar.Name = "BtReativar"
        AddHandler Me.BtReativar.Click, AddressOf BtReativar_Click
        Me.BtReativar.Size = New System.Drawing.Size(93, 23)
        Me.BtReativar.TabIndex = 156
        Me.BtReativar.Text = "Reativar título"
        Me.BtReativar.UseVisualStyleBackColor = True
        Me.BtReativar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtCancelar
        '
        Me.BtCancelar.Enabled = False
        Me.BtCancelar.Location = New System.Drawing.Point(74, 101)
        Me.BtCancelar.Name = "BtCancelar"
        AddHandler Me.BtCancelar.Click, AddressOf BtCancelar_Click
        Me.BtCancelar.Size = New System.Drawing.Size(93, 23)
        Me.BtCancelar.TabIndex = 155
        Me.BtCancelar.Text = "Cancelar título"
        Me.BtCancelar.UseVisualStyleBackColor = True
        Me.BtCancelar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblObs
        '
        Me.LblObs.AutoSize = True
        Me.LblObs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblObs.Location = New System.Drawing.Point(44, 33)
        Me.LblObs.Name = "LblObs"
        Me.LblObs.Size = New System.Drawing.Size(26, 13)
        Me.LblObs.TabIndex = 148
        Me.LblObs.Text = "Obs"
        '
        'TxtMotivoCancto
        '
        Me.TxtMotivoCancto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMotivoCancto.Location = New System.Drawing.Point(307, 79)
        Me.TxtMotivoCancto.Multiline = True
        Me.TxtMotivoCancto.Name = "TxtMotivoCancto"
        Me.TxtMotivoCancto.ReadOnly = True
        Me.TxtMotivoCancto.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtMotivoCancto.Size = New System.Drawing.Size(546, 48)
        Me.TxtMotivoCancto.TabIndex = 153
        '
        'TxtObs
        '
        Me.TxtObs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtObs.Location = New System.Drawing.Point(74, 29)
        Me.TxtObs.Multiline = True
        Me.TxtObs.Name = "TxtObs"
        Me.TxtObs.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtObs.Size = New System.Drawing.Size(779, 47)
        Me.TxtObs.TabIndex = 149
        '
        'TxtDataCancto
        '
        Me.TxtDataCancto.Location = New System.Drawing.Point(74, 78)
        Me.TxtDataCancto.Name = "TxtDataCancto"
        Me.TxtDataCancto.ReadOnly = True
        Me.TxtDataCancto.Size = New System.Drawing.Size(147, 20)
        Me.TxtDataCancto.TabIndex = 152
        Me.Dica.SetToolTip(Me.TxtDataCancto, "Este campo será preenchido automaticamente, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "quando clicar no botão cancelar título.")
        '
        'LblDataCancto
        '
        Me.LblDataCancto.AutoSize = True
        Me.LblDataCancto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDataCancto.Location = New System.Drawing.Point(4, 81)
        Me.LblDataCancto.Name = "LblDataCancto"
        Me.LblDataCancto.Size = New System.Drawing.Size(67, 13)
        Me.LblDataCancto.TabIndex = 151
        Me.LblDataCancto.Text = "Data Cancto"
        '
        'LblMotivoCancto
        '
        Me.LblMotivoCancto.AutoSize = True
        Me.LblMotivoCancto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMotivoCancto.Location = New System.Drawing.Point(225, 82)
        Me.LblMotivoCancto.Name = "LblMotivoCancto"
        Me.LblMotivoCancto.Size = New System.Drawing.Size(76, 13)
        Me.LblMotivoCancto.TabIndex = 150
        Me.LblMotivoCancto.Text = "Motivo Cancto"
        '
        'painelGuias
        '
        Me.painelGuias.Controls.Add(Me.c1DockingTab1)
        Me.painelGuias.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.painelGuias.Location = New System.Drawing.Point(0, 446)
        Me.painelGuias.Name = "painelGuias"
        Me.painelGuias.Size = New System.Drawing.Size(854, 206)
        Me.painelGuias.TabIndex = 2
        '
        'c1DockingTab1
        '
        Me.c1DockingTab1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.c1DockingTab1.Controls.Add(Me.GuiaPagamentos)
        Me.c1DockingTab1.Controls.Add(Me.GuiaCustos)
        Me.c1DockingTab1.Controls.Add(Me.GuiaContabeis)
        Me.c1DockingTab1.Controls.Add(Me.GuiaCheques)
        Me.c1DockingTab1.Controls.Add(Me.GuiaMovimentacao)
        Me.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1DockingTab1.Location = New System.Drawing.Point(0, 0)
        Me.c1DockingTab1.Name = "c1DockingTab1"
        Me.c1DockingTab1.Size = New System.Drawing.Size(854, 206)
        Me.c1DockingTab1.TabIndex = 0
        Me.c1DockingTab1.TabsSpacing = 5
        Me.c1DockingTab1.TabStyle = CType(3, C1.Win.C1Command.TabStyleEnum)
        Me.c1DockingTab1.VisualStyle = CType(0, C1.Win.C1Command.VisualStyle)
        Me.c1DockingTab1.VisualStyleBase = CType(8, C1.Win.C1Command.VisualStyle)
        '
        'GuiaPagamentos
        '
        Me.GuiaPagamentos.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GuiaPagamentos.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GuiaPagamentos.Controls.Add(Me.painelPagtos)
        Me.GuiaPagamentos.Location = New System.Drawing.Point(1, 24)
        Me.GuiaPagamentos.Name = "GuiaPagamentos"
        Me.GuiaPagamentos.Size = New System.Drawing.Size(852, 181)
        Me.GuiaPagamentos.TabBackColor = System.Drawing.Color.LightSteelBlue
        Me.GuiaPagamentos.TabBackColorSelected = System.Drawing.Color.LightSteelBlue
        Me.GuiaPagamentos.TabIndex = 2
        Me.GuiaPagamentos.Text = "Pagamentos"
        '
        'painelPagtos
        '
        Me.painelPagtos.BackColor = System.Drawing.Color.White
        Me.painelPagtos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelPagtos.Location = New System.Drawing.Point(0, 0)
        Me.painelPagtos.Name = "painelPagtos"
        Me.painelPagtos.Size = New System.Drawing.Size(852, 181)
        Me.painelPagtos.TabIndex = 0
        '
        'GuiaCustos
        '
        Me.GuiaCustos.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GuiaCustos.Controls.Add(Me.painelCustos)
        Me.GuiaCustos.Controls.Add(Me.painelRateioCusto)
        Me.GuiaCustos.Controls.Add(Me.c1PainelUsuario)
        Me.GuiaCustos.Controls.Add(Me.PainelTotalCustos)
        Me.GuiaCustos.Location = New System.Drawing.Point(1, 24)
        Me.GuiaCustos.Name = "GuiaCustos"
        Me.GuiaCustos.Size = New System.Drawing.Size(852, 181)
        Me.GuiaCustos.TabBackColor = System.Drawing.Color.LightSteelBlue
        Me.GuiaCustos.TabBackColorSelected = System.Drawing.Color.LightSteelBlue
        Me.GuiaCustos.TabIndex = 1
        Me.GuiaCustos.Text = "Conta de custos"
        '
        'painelCustos
        '
        Me.painelCustos.BackColor = System.Drawing.Color.White
        Me.painelCustos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelCustos.Location = New System.Drawing.Point(0, 70)
        Me.painelCustos.Name = "painelCustos"
        Me.painelCustos.Size = New System.Drawing.Size(852, 85)
        Me.painelCustos.TabIndex = 0
        '
        'painelRateioCusto
        '
        Me.painelRateioCusto.BackColor = System.Drawing.Color.White
        Me.painelRateioCusto.Controls.Add(Me.BtInserirContas)
        Me.painelRateioCusto.Controls.Add(Me.cbRateioCusto)
        Me.painelRateioCusto.Controls.Add(Me.LblRateioCusto)
        Me.painelRateioCusto.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelRateioCusto.Location = New System.Drawing.Point(0, 41)
        Me.painelRateioCusto.Name = "painelRateioCusto"
        Me.painelRateioCusto.Size = New System.Drawing.Size(852, 29)
        Me.painelRateioCusto.TabIndex = 1
        '
        'BtInserirContas
        '
        Me.BtInserirContas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtInserirContas.Location = New System.Drawing.Point(530, 5)
        Me.BtInserirContas.Name = "BtInserirContas"
        AddHandler Me.BtInserirContas.Click, AddressOf BtInserirContas_Click
        Me.BtInserirContas.Size = New System.Drawing.Size(130, 18)
        Me.BtInserirContas.TabIndex = 157
        Me.BtInserirContas.Text = "Inserir Contas do rateio"
        Me.BtInserirContas.UseVisualStyleBackColor = True
        Me.BtInserirContas.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cbRateioCusto
        '
        Me.cbRateioCusto.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbRateioCusto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbRateioCusto.AutoCompletion = True
        Me.cbRateioCusto.AutoDropDown = True
        Me.cbRateioCusto.AutoSelect = True
        Me.cbRateioCusto.AutoSize = False
        Me.cbRateioCusto.Caption = ""
        Me.cbRateioCusto.CaptionHeight = 14
        Me.cbRateioCusto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbRateioCusto.ColumnCaptionHeight = 14
        Me.cbRateioCusto.ColumnFooterHeight = 14
        Me.cbRateioCusto.ContentHeight = 12
        Me.cbRateioCusto.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbRateioCusto.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbRateioCusto.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRateioCusto.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbRateioCusto.EditorHeight = 12
        Me.cbRateioCusto.Images.Add(CType(resources.GetObject("cbRateioCusto.Images"), System.Drawing.Image))
        Me.cbRateioCusto.ItemHeight = 15
        Me.cbRateioCusto.Location = New System.Drawing.Point(187, 5)
        Me.cbRateioCusto.MatchEntryTimeout = CType(2000, Long)
        Me.cbRateioCusto.MaxDropDownItems = CType(5, Short)
        Me.cbRateioCusto.MaxLength = 32767
        Me.cbRateioCusto.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbRateioCusto.Name = "cbRateioCusto"
        Me.cbRateioCusto.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbRateioCusto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbRateioCusto.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbRateioCusto.Size = New System.Drawing.Size(340, 18)
        Me.cbRateioCusto.TabIndex = 185
        Me.cbRateioCusto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbRateioCusto.PropBag = resources.GetString("cbRateioCusto.PropBag")
        '
        'LblRateioCusto
        '
        Me.LblRateioCusto.AutoSize = True
        Me.LblRateioCusto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRateioCusto.Location = New System.Drawing.Point(101, 7)
        Me.LblRateioCusto.Name = "LblRateioCusto"
        Me.LblRateioCusto.Size = New System.Drawing.Size(82, 13)
        Me.LblRateioCusto.TabIndex = 184
        Me.LblRateioCusto.Text = "Rateio de custo"
        '
        'c1PainelUsuario
        '
        Me.c1PainelUsuario.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelUsuario.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelUsuario.Items.Add(Me.NavContaCustos)
        Me.c1PainelUsuario.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelUsuario.Name = "c1PainelUsuario"
        Me.c1PainelUsuario.Size = New System.Drawing.Size(852, 41)
        Me.c1PainelUsuario.TabIndex = 13
        Me.c1PainelUsuario.VisualStyle = CType(1, C1.Win.C1InputPanel.VisualStyle)
        '
        'NavContaCustos
        '
        Me.NavContaCustos.AddNewImage = CType(resources.GetObject("NavContaCustos.AddNewImage"), System.Drawing.Image)
        Me.NavContaCustos.AddNewToolTip = "Novo"
        Me.NavContaCustos.ApplyImage = CType(resources.GetObject("NavContaCustos.ApplyImage"), System.Drawing.Image)
        Me.NavContaCustos.ApplyToolTip = "Aplicar alterações"
        Me.NavContaCustos.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavContaCustos.CancelImage = CType(resources.GetObject("NavContaCustos.CancelImage"), System.Drawing.Image)
        Me.NavContaCustos.CancelToolTip = "Cancelar alterações"
        Me.NavContaCustos.CountLabelFormat = "de {0}"
        Me.NavContaCustos.DeleteImage = CType(resources.GetObject("NavContaCustos.DeleteImage"), System.Drawing.Image)
        Me.NavContaCustos.DeleteToolTip = "Excluir"
        Me.NavContaCustos.Height = 30
        Me.NavContaCustos.MoveFirstImage = CType(resources.GetObject("NavContaCustos.MoveFirstImage"), System.Drawing.Image)
        Me.NavContaCustos.MoveFirstToolTip = "Primeiro"
        Me.NavContaCustos.MoveLastImage = CType(resources.GetObject("NavContaCustos.MoveLastImage"), System.Drawing.Image)
        Me.NavContaCustos.MoveLastToolTip = "Último"
        Me.NavContaCustos.MoveNextImage = CType(resources.GetObject("NavContaCustos.MoveNextImage"), System.Drawing.Image)
        Me.NavContaCustos.MoveNextToolTip = "Próximo"
        Me.NavContaCustos.MovePreviousImage = CType(resources.GetObject("NavContaCustos.MovePreviousImage"), System.Drawing.Image)
        Me.NavContaCustos.MovePreviousToolTip = "Anterior"
        Me.NavContaCustos.Name = "NavContaCustos"
        AddHandler Me.NavContaCustos.ButtonClick, AddressOf NavContaCustos_ButtonClick
        Me.NavContaCustos.NavigatorItems = CType(255, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavContaCustos.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'PainelTotalCustos
        '
        Me.PainelTotalCustos.BackColor = System.Drawing.Color.White
        Me.PainelTotalCustos.Controls.Add(Me.TxtSomaPercentualCusto)
        Me.PainelTotalCustos.Controls.Add(Me.TxtSomaValorCusto)
        Me.PainelTotalCustos.Controls.Add(Me.LblSomaPercentual)
        Me.PainelTotalCustos.Controls.Add(Me.LblSomaValor)
        Me.PainelTotalCustos.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PainelTotalCustos.Location = New System.Drawing.Point(0, 155)
        Me.PainelTotalCustos.Name = "PainelTotalCustos"
        Me.PainelTotalCustos.Size = New System.Drawing.Size(852, 26)
        Me.PainelTotalCustos.TabIndex = 2
        '
        'TxtSomaPercentualCusto
        '
        Me.TxtSomaPercentualCusto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtSomaPercentualCusto.ForeColor = System.Drawing.Color.SteelBlue
        Me.TxtSomaPercentualCusto.Location = New System.Drawing.Point(794, 4)
        Me.TxtSomaPercentualCusto.Name = "TxtSomaPercentualCusto"
        Me.TxtSomaPercentualCusto.ReadOnly = True
        Me.TxtSomaPercentualCusto.Size = New System.Drawing.Size(56, 20)
        Me.TxtSomaPercentualCusto.TabIndex = 190
        Me.TxtSomaPercentualCusto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtSomaValorCusto
        '
        Me.TxtSomaValorCusto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtSomaValorCusto.ForeColor = System.Drawing.Color.SteelBlue
        Me.TxtSomaValorCusto.Location = New System.Drawing.Point(591, 4)
        Me.TxtSomaValorCusto.Name = "TxtSomaValorCusto"
        Me.TxtSomaValorCusto.ReadOnly = True
        Me.TxtSomaValorCusto.Size = New System.Drawing.Size(94, 20)
        Me.TxtSomaValorCusto.TabIndex = 189
        Me.TxtSomaValorCusto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblSomaPercentual
        '
        Me.LblSomaPercentual.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblSomaPercentual.AutoSize = True
        Me.LblSomaPercentual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSomaPercentual.Location = New System.Drawing.Point(733, 8)
        Me.LblSomaPercentual.Name = "LblSomaPercentual"
        Me.LblSomaPercentual.Size = New System.Drawing.Size(58, 13)
        Me.LblSomaPercentual.TabIndex = 186
        Me.LblSomaPercentual.Text = "Percentual"
        '
        'LblSomaValor
        '
        Me.LblSomaValor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblSomaValor.AutoSize = True
        Me.LblSomaValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSomaValor.Location = New System.Drawing.Point(510, 7)
        Me.LblSomaValor.Name = "LblSomaValor"
        Me.LblSomaValor.Size = New System.Drawing.Size(75, 13)
        Me.LblSomaValor.TabIndex = 185
        Me.LblSomaValor.Text = "Soma do valor"
        '
        'GuiaContabeis
        '
        Me.GuiaContabeis.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GuiaContabeis.Controls.Add(Me.painelInformacoesContabeis)
        Me.GuiaContabeis.Location = New System.Drawing.Point(1, 24)
        Me.GuiaContabeis.Name = "GuiaContabeis"
        Me.GuiaContabeis.Size = New System.Drawing.Size(852, 181)
        Me.GuiaContabeis.TabIndex = 5
        Me.GuiaContabeis.Text = "Informações contábeis"
        '
        'painelInformacoesContabeis
        '
        Me.painelInformacoesContabeis.BackColor = System.Drawing.Color.White
        Me.painelInformacoesContabeis.Controls.Add(Me.GrupoRateioCustosContabeis)
        Me.painelInformacoesContabeis.Controls.Add(Me.grupoAreaFuncional)
        Me.painelInformacoesContabeis.Controls.Add(Me.grupoTributario)
        Me.painelInformacoesContabeis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelInformacoesContabeis.Location = New System.Drawing.Point(0, 0)
        Me.painelInformacoesContabeis.Name = "painelInformacoesContabeis"
        Me.painelInformacoesContabeis.Size = New System.Drawing.Size(852, 181)
        Me.painelInformacoesContabeis.TabIndex = 0
        '
        'GrupoRateioCustosContabeis
        '
        Me.GrupoRateioCustosContabeis.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrupoRateioCustosContabeis.Controls.Add(Me.painelRateioContabil)
        Me.GrupoRateioCustosContabeis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrupoRateioCustosContabeis.Location = New System.Drawing.Point(455, 154)
        Me.GrupoRateioCustosContabeis.Name = "GrupoRateioCustosContabeis"
        Me.GrupoRateioCustosContabeis.Size = New System.Drawing.Size(386, 24)
        Me.GrupoRateioCustosContabeis.TabIndex = 2
        Me.GrupoRateioCustosContabeis.TabStop = False
        Me.GrupoRateioCustosContabeis.Text = "Rateio de custos contábeis"
        '
        'painelRateioContabil
        '
        Me.painelRateioContabil.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelRateioContabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.painelRateioContabil.Location = New System.Drawing.Point(3, 16)
        Me.painelRateioContabil.Name = "painelRateioContabil"
        Me.painelRateioContabil.Size = New System.Drawing.Size(380, 5)
        Me.painelRateioContabil.TabIndex = 0
        '
        'grupoAreaFuncional
        '
        Me.grupoAreaFuncional.Controls.Add(Me.LblLoteContabil)
        Me.grupoAreaFuncional.Controls.Add(Me.TxtLoteAreaFuncional)
        Me.grupoAreaFuncional.Controls.Add(Me.TxtDescContaAreaFuncional)
        Me.grupoAreaFuncional.Controls.Add(Me.TxtContaAreaFuncional)
        Me.grupoAreaFuncional.Controls.Add(Me.LblContaAreaFuncional)
        Me.grupoAreaFuncional.Controls.Add(Me.TxtDescAreaFuncional)
        Me.grupoAreaFuncional.Controls.Add(Me.TxtAreaFuncional)
        Me.grupoAreaFuncional.Controls.Add(Me.LblAreaFuncional)
        Me.grupoAreaFuncional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grupoAreaFuncional.Location = New System.Drawing.Point(10, 154)
        Me.grupoAreaFuncional.Name = "grupoAreaFuncional"
        Me.grupoAreaFuncional.Size = New System.Drawing.Size(439, 90)
        Me.grupoAreaFuncional.TabIndex = 1
        Me.grupoAreaFuncional.TabStop = False
        Me.grupoAreaFuncional.Text = "Área funcional"
        '
        'LblLoteContabil
        '
        Me.LblLoteContabil.AutoSize = True
        Me.LblLoteContabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLoteContabil.Location = New System.Drawing.Point(10, 60)
        Me.LblLoteContabil.Name = "LblLoteContabil"
        Me.LblLoteContabil.Size = New System.Drawing.Size(68, 13)
        Me.LblLoteContabil.TabIndex = 186
        Me.LblLoteContabil.Text = "Lote contábil"
        '
        'TxtLoteAreaFuncional
        '
        Me.TxtLoteAreaFuncional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtLoteAreaFuncional.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLoteAreaFuncional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLoteAreaFuncional.Location = New System.Drawing.Point(87, 60)
        Me.TxtLoteAreaFuncional.MaxLength = 20
        Me.TxtLoteAreaFuncional.Name = "TxtLoteAreaFuncional"
        Me.TxtLoteAreaFuncional.ReadOnly = True
        Me.TxtLoteAreaFuncional.Size = New System.Drawing.Size(97, 18)
        Me.TxtLoteAreaFuncional.TabIndex = 185
        Me.TxtLoteAreaFuncional.Tag = Nothing
        Me.TxtLoteAreaFuncional.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtLoteAreaFuncional.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtLoteAreaFuncional.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'TxtDescContaAreaFuncional
        '
        Me.TxtDescContaAreaFuncional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDescContaAreaFuncional.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDescContaAreaFuncional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDescContaAreaFuncional.Location = New System.Drawing.Point(187, 40)
        Me.TxtDescContaAreaFuncional.MaxLength = 20
        Me.TxtDescContaAreaFuncional.Name = "TxtDescContaAreaFuncional"
        Me.TxtDescContaAreaFuncional.ReadOnly = True
        Me.TxtDescContaAreaFuncional.Size = New System.Drawing.Size(246, 18)
        Me.TxtDescContaAreaFuncional.TabIndex = 184
        Me.TxtDescContaAreaFuncional.Tag = Nothing
        Me.TxtDescContaAreaFuncional.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtDescContaAreaFuncional.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'TxtContaAreaFuncional
        '
        Me.TxtContaAreaFuncional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtContaAreaFuncional.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtContaAreaFuncional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtContaAreaFuncional.Location = New System.Drawing.Point(87, 40)
        Me.TxtContaAreaFuncional.MaxLength = 20
        Me.TxtContaAreaFuncional.Name = "TxtContaAreaFuncional"
        Me.TxtContaAreaFuncional.ReadOnly = True
        Me.TxtContaAreaFuncional.Size = New System.Drawing.Size(97, 18)
        Me.TxtContaAreaFuncional.TabIndex = 183
        Me.TxtContaAreaFuncional.Tag = Nothing
        Me.TxtContaAreaFuncional.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtContaAreaFuncional.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtContaAreaFuncional.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblContaAreaFuncional
        '
        Me.LblContaAreaFuncional.AutoSize = True
        Me.LblContaAreaFuncional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblContaAreaFuncional.Location = New System.Drawing.Point(10, 42)
        Me.LblContaAreaFuncional.Name = "LblContaAreaFuncional"
        Me.LblContaAreaFuncional.Size = New System.Drawing.Size(75, 13)
        Me.LblContaAreaFuncional.TabIndex = 182
        Me.LblContaAreaFuncional.Text = "Conta contábil"
        '
        'TxtDescAreaFuncional
        '
        Me.TxtDescAreaFuncional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDescAreaFuncional.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDescAreaFuncional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDescAreaFuncional.Location = New System.Drawing.Point(130, 19)
        Me.TxtDescAreaFuncional.MaxLength = 20
        Me.TxtDescAreaFuncional.Name = "TxtDescAreaFuncional"
        Me.TxtDescAreaFuncional.ReadOnly = True
        Me.TxtDescAreaFuncional.Size = New System.Drawing.Size(303, 18)
        Me.TxtDescAreaFuncional.TabIndex = 181
        Me.TxtDescAreaFuncional.Tag = Nothing
        Me.TxtDescAreaFuncional.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtDescAreaFuncional.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'TxtAreaFuncional
        '
        Me.TxtAreaFuncional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAreaFuncional.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtAreaFuncional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAreaFuncional.Location = New System.Drawing.Point(87, 19)
        Me.TxtAreaFuncional.MaxLength = 20
        Me.TxtAreaFuncional.Name = "TxtAreaFuncional"
        Me.TxtAreaFuncional.ReadOnly = True
        Me.TxtAreaFuncional.Size = New System.Drawing.Size(41, 18)
        Me.TxtAreaFuncional.TabIndex = 180
        Me.TxtAreaFuncional.Tag = Nothing
        Me.TxtAreaFuncional.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtAreaFuncional.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtAreaFuncional.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblAreaFuncional
        '
        Me.LblAreaFuncional.AutoSize = True
        Me.LblAreaFuncional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAreaFuncional.Location = New System.Drawing.Point(10, 21)
        Me.LblAreaFuncional.Name = "LblAreaFuncional"
        Me.LblAreaFuncional.Size = New System.Drawing.Size(75, 13)
        Me.LblAreaFuncional.TabIndex = 179
        Me.LblAreaFuncional.Text = "Área funcional"
        '
        'grupoTributario
        '
        Me.grupoTributario.Controls.Add(Me.TxtCCustoCSLL)
        Me.grupoTributario.Controls.Add(Me.LblCcustoCSLL)
        Me.grupoTributario.Controls.Add(Me.TxtCCustoCOFINS)
        Me.grupoTributario.Controls.Add(Me.LblCcustoCofins)
        Me.grupoTributario.Controls.Add(Me.TxtCCustoPIS)
        Me.grupoTributario.Controls.Add(Me.LblCcustoPIS)
        Me.grupoTributario.Controls.Add(Me.TxtCCustoISS)
        Me.grupoTributario.Controls.Add(Me.LblCcustoISS)
        Me.grupoTributario.Controls.Add(Me.TxtCCustoIRRF)
        Me.grupoTributario.Controls.Add(Me.LblCcustoIRRF)
        Me.grupoTributario.Controls.Add(Me.TxtCCustoINSS)
        Me.grupoTributario.Controls.Add(Me.LblCcustoINSS)
        Me.grupoTributario.Controls.Add(Me.TxtCContabilCSLL)
        Me.grupoTributario.Controls.Add(Me.LblCcontabilCSLL)
        Me.grupoTributario.Controls.Add(Me.TxtCContabilCOFINS)
        Me.grupoTributario.Controls.Add(Me.LblCcontabilCofins)
        Me.grupoTributario.Controls.Add(Me.TxtCContabilPIS)
        Me.grupoTributario.Controls.Add(Me.LblCcontabilPIS)
        Me.grupoTributario.Controls.Add(Me.TxtCContabilISS)
        Me.grupoTributario.Controls.Add(Me.LblCcontabilISS)
        Me.grupoTributario.Controls.Add(Me.TxtCContabilIRRF)
        Me.grupoTributario.Controls.Add(Me.LblCContabilIRRF)
        Me.grupoTributario.Controls.Add(Me.TxtCContabilINSS)
        Me.grupoTributario.Controls.Add(Me.LblCContabilINSS)
        Me.grupoTributario.Controls.Add(Me.TxtBaseImpostos)
        Me.grupoTributario.Controls.Add(Me.LblBaseImpostos)
        Me.grupoTributario.Controls.Add(Me.cbCalculaIR)
        Me.grupoTributario.Controls.Add(Me.LblIR)
        Me.grupoTributario.Controls.Add(Me.cbCalculaCSLL)
        Me.grupoTributario.Controls.Add(Me.LblCSLL)
        Me.grupoTributario.Controls.Add(Me.cbCalculaCOFINS)
        Me.grupoTributario.Controls.Add(Me.LblCofins)
        Me.grupoTributario.Controls.Add(Me.cbCalculaPIS)
        Me.grupoTributario.Controls.Add(Me.LblPis)
        Me.grupoTributario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grupoTributario.Location = New System.Drawing.Point(10, 6)
        Me.grupoTributario.Name = "grupoTributario"
        Me.grupoTributario.Size = New System.Drawing.Size(619, 144)
        Me.grupoTributario.TabIndex = 0
        Me.grupoTributario.TabStop = False
        Me.grupoTributario.Text = "Impostos"
        '
        'TxtCCustoCSLL
        '
        Me.TxtCCustoCSLL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCCustoCSLL.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCCustoCSLL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCCustoCSLL.Location = New System.Drawing.Point(504, 118)
        Me.TxtCCustoCSLL.MaxLength = 20
        Me.TxtCCustoCSLL.Name = "TxtCCustoCSLL"
        Me.TxtCCustoCSLL.ReadOnly = True
        Me.TxtCCustoCSLL.Size = New System.Drawing.Size(97, 18)
        Me.TxtCCustoCSLL.TabIndex = 178
        Me.TxtCCustoCSLL.Tag = Nothing
        Me.TxtCCustoCSLL.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCCustoCSLL.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblCcustoCSLL
        '
        Me.LblCcustoCSLL.AutoSize = True
        Me.LblCcustoCSLL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCcustoCSLL.Location = New System.Drawing.Point(428, 120)
        Me.LblCcustoCSLL.Name = "LblCcustoCSLL"
        Me.LblCcustoCSLL.Size = New System.Drawing.Size(72, 13)
        Me.LblCcustoCSLL.TabIndex = 177
        Me.LblCcustoCSLL.Text = "C.custo CSLL"
        '
        'TxtCCustoCOFINS
        '
        Me.TxtCCustoCOFINS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCCustoCOFINS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCCustoCOFINS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCCustoCOFINS.Location = New System.Drawing.Point(504, 98)
        Me.TxtCCustoCOFINS.MaxLength = 20
        Me.TxtCCustoCOFINS.Name = "TxtCCustoCOFINS"
        Me.TxtCCustoCOFINS.ReadOnly = True
        Me.TxtCCustoCOFINS.Size = New System.Drawing.Size(97, 18)
        Me.TxtCCustoCOFINS.TabIndex = 176
        Me.TxtCCustoCOFINS.Tag = Nothing
        Me.TxtCCustoCOFINS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCCustoCOFINS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblCcustoCofins
        '
        Me.LblCcustoCofins.AutoSize = True
        Me.LblCcustoCofins.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LblCcustoCofins.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCcustoCofins.Location = New System.Drawing.Point(416, 100)
        Me.LblCcustoCofins.Name = "LblCcustoCofins"
        Me.LblCcustoCofins.Size = New System.Drawing.Size(85, 13)
        Me.LblCcustoCofins.TabIndex = 175
        Me.LblCcustoCofins.Text = "C.custo COFINS"
        '
        'TxtCCustoPIS
        '
        Me.TxtCCustoPIS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCCustoPIS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCCustoPIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCCustoPIS.Location = New System.Drawing.Point(504, 78)
        Me.TxtCCustoPIS.MaxLength = 20
        Me.TxtCCustoPIS.Name = "TxtCCustoPIS"
        Me.TxtCCustoPIS.ReadOnly = True
        Me.TxtCCustoPIS.Size = New System.Drawing.Size(97, 18)
        Me.TxtCCustoPIS.TabIndex = 174
        Me.TxtCCustoPIS.Tag = Nothing
        Me.TxtCCustoPIS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCCustoPIS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblCcustoPIS
        '
        Me.LblCcustoPIS.AutoSize = True
        Me.LblCcustoPIS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LblCcustoPIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCcustoPIS.Location = New System.Drawing.Point(437, 80)
        Me.LblCcustoPIS.Name = "LblCcustoPIS"
        Me.LblCcustoPIS.Size = New System.Drawing.Size(63, 13)
        Me.LblCcustoPIS.TabIndex = 173
        Me.LblCcustoPIS.Text = "C.custo PIS"
        '
        'TxtCCustoISS
        '
        Me.TxtCCustoISS.AcceptsReturn = True
        Me.TxtCCustoISS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCCustoISS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCCustoISS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCCustoISS.Location = New System.Drawing.Point(504, 57)
        Me.TxtCCustoISS.MaxLength = 20
        Me.TxtCCustoISS.Name = "TxtCCustoISS"
        Me.TxtCCustoISS.ReadOnly = True
        Me.TxtCCustoISS.Size = New System.Drawing.Size(97, 18)
        Me.TxtCCustoISS.TabIndex = 172
        Me.TxtCCustoISS.Tag = Nothing
        Me.TxtCCustoISS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCCustoISS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblCcustoISS
        '
        Me.LblCcustoISS.AutoSize = True
        Me.LblCcustoISS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCcustoISS.Location = New System.Drawing.Point(437, 59)
        Me.LblCcustoISS.Name = "LblCcustoISS"
        Me.LblCcustoISS.Size = New System.Drawing.Size(63, 13)
        Me.LblCcustoISS.TabIndex = 171
        Me.LblCcustoISS.Text = "C.custo ISS"
        '
        'TxtCCustoIRRF
        '
        Me.TxtCCustoIRRF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCCustoIRRF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCCustoIRRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCCustoIRRF.Location = New System.Drawing.Point(504, 36)
        Me.TxtCCustoIRRF.MaxLength = 20
        Me.TxtCCustoIRRF.Name = "TxtCCustoIRRF"
        Me.TxtCCustoIRRF.ReadOnly = True
        Me.TxtCCustoIRRF.Size = New System.Drawing.Size(97, 18)
        Me.TxtCCustoIRRF.TabIndex = 170
        Me.TxtCCustoIRRF.Tag = Nothing
        Me.TxtCCustoIRRF.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCCustoIRRF.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblCcustoIRRF
        '
        Me.LblCcustoIRRF.AutoSize = True
        Me.LblCcustoIRRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCcustoIRRF.Location = New System.Drawing.Point(429, 38)
        Me.LblCcustoIRRF.Name = "LblCcustoIRRF"
        Me.LblCcustoIRRF.Size = New System.Drawing.Size(71, 13)
        Me.LblCcustoIRRF.TabIndex = 169
        Me.LblCcustoIRRF.Text = "C.custo IRRF"
        '
        'TxtCCustoINSS
        '
        Me.TxtCCustoINSS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCCustoINSS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCCustoINSS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCCustoINSS.Location = New System.Drawing.Point(504, 16)
        Me.TxtCCustoINSS.MaxLength = 20
        Me.TxtCCustoINSS.Name = "TxtCCustoINSS"
        Me.TxtCCustoINSS.ReadOnly = True
        Me.TxtCCustoINSS.Size = New System.Drawing.Size(97, 18)
        Me.TxtCCustoINSS.TabIndex = 168
        Me.TxtCCustoINSS.Tag = Nothing
        Me.TxtCCustoINSS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCCustoINSS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblCcustoINSS
        '
        Me.LblCcustoINSS.AutoSize = True
        Me.LblCcustoINSS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCcustoINSS.Location = New System.Drawing.Point(429, 18)
        Me.LblCcustoINSS.Name = "LblCcustoINSS"
        Me.LblCcustoINSS.Size = New System.Drawing.Size(71, 13)
        Me.LblCcustoINSS.TabIndex = 167
        Me.LblCcustoINSS.Text = "C.custo INSS"
        '
        'TxtCContabilCSLL
        '
        Me.TxtCContabilCSLL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCContabilCSLL.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCContabilCSLL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCContabilCSLL.Location = New System.Drawing.Point(296, 114)
        Me.TxtCContabilCSLL.MaxLength = 20
        Me.TxtCContabilCSLL.Name = "TxtCContabilCSLL"
        Me.TxtCContabilCSLL.ReadOnly = True
        Me.TxtCContabilCSLL.Size = New System.Drawing.Size(97, 18)
        Me.TxtCContabilCSLL.TabIndex = 166
        Me.TxtCContabilCSLL.Tag = Nothing
        Me.TxtCContabilCSLL.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCContabilCSLL.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblCcontabilCSLL
        '
        Me.LblCcontabilCSLL.AutoSize = True
        Me.LblCcontabilCSLL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCcontabilCSLL.Location = New System.Drawing.Point(210, 116)
        Me.LblCcontabilCSLL.Name = "LblCcontabilCSLL"
        Me.LblCcontabilCSLL.Size = New System.Drawing.Size(83, 13)
        Me.LblCcontabilCSLL.TabIndex = 165
        Me.LblCcontabilCSLL.Text = "C.contábil CSLL"
        '
        'TxtCContabilCOFINS
        '
        Me.TxtCContabilCOFINS.AcceptsReturn = True
        Me.TxtCContabilCOFINS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCContabilCOFINS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCContabilCOFINS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCContabilCOFINS.Location = New System.Drawing.Point(296, 95)
        Me.TxtCContabilCOFINS.MaxLength = 20
        Me.TxtCContabilCOFINS.Name = "TxtCContabilCOFINS"
        Me.TxtCContabilCOFINS.ReadOnly = True
        Me.TxtCContabilCOFINS.Size = New System.Drawing.Size(97, 18)
        Me.TxtCContabilCOFINS.TabIndex = 164
        Me.TxtCContabilCOFINS.Tag = Nothing
        Me.TxtCContabilCOFINS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCContabilCOFINS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblCcontabilCofins
        '
        Me.LblCcontabilCofins.AutoSize = True
        Me.LblCcontabilCofins.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCcontabilCofins.Location = New System.Drawing.Point(197, 97)
        Me.LblCcontabilCofins.Name = "LblCcontabilCofins"
        Me.LblCcontabilCofins.Size = New System.Drawing.Size(96, 13)
        Me.LblCcontabilCofins.TabIndex = 163
        Me.LblCcontabilCofins.Text = "C.contábil COFINS"
        '
        'TxtCContabilPIS
        '
        Me.TxtCContabilPIS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCContabilPIS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCContabilPIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCContabilPIS.Location = New System.Drawing.Point(296, 75)
        Me.TxtCContabilPIS.MaxLength = 20
        Me.TxtCContabilPIS.Name = "TxtCContabilPIS"
        Me.TxtCContabilPIS.ReadOnly = True
        Me.TxtCContabilPIS.Size = New System.Drawing.Size(97, 18)
        Me.TxtCContabilPIS.TabIndex = 162
        Me.TxtCContabilPIS.Tag = Nothing
        Me.TxtCContabilPIS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCContabilPIS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblCcontabilPIS
        '
        Me.LblCcontabilPIS.AutoSize = True
        Me.LblCcontabilPIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCcontabilPIS.Location = New System.Drawing.Point(219, 77)
        Me.LblCcontabilPIS.Name = "LblCcontabilPIS"
        Me.LblCcontabilPIS.Size = New System.Drawing.Size(74, 13)
        Me.LblCcontabilPIS.TabIndex = 161
        Me.LblCcontabilPIS.Text = "C.contábil PIS"
        '
        'TxtCContabilISS
        '
        Me.TxtCContabilISS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCContabilISS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCContabilISS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCContabilISS.Location = New System.Drawing.Point(296, 55)
        Me.TxtCContabilISS.MaxLength = 20
        Me.TxtCContabilISS.Name = "TxtCContabilISS"
        Me.TxtCContabilISS.ReadOnly = True
        Me.TxtCContabilISS.Size = New System.Drawing.Size(97, 18)
        Me.TxtCContabilISS.TabIndex = 160
        Me.TxtCContabilISS.Tag = Nothing
        Me.TxtCContabilISS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCContabilISS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblCcontabilISS
        '
        Me.LblCcontabilISS.AutoSize = True
        Me.LblCcontabilISS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCcontabilISS.Location = New System.Drawing.Point(219, 58)
        Me.LblCcontabilISS.Name = "LblCcontabilISS"
        Me.LblCcontabilISS.Size = New System.Drawing.Size(74, 13)
        Me.LblCcontabilISS.TabIndex = 159
        Me.LblCcontabilISS.Text = "C.contábil ISS"
        '
        'TxtCContabilIRRF
        '
        Me.TxtCContabilIRRF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCContabilIRRF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCContabilIRRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCContabilIRRF.Location = New System.Drawing.Point(296, 36)
        Me.TxtCContabilIRRF.MaxLength = 20
        Me.TxtCContabilIRRF.Name = "TxtCContabilIRRF"
        Me.TxtCContabilIRRF.ReadOnly = True
        Me.TxtCContabilIRRF.Size = New System.Drawing.Size(97, 18)
        Me.TxtCContabilIRRF.TabIndex = 158
        Me.TxtCContabilIRRF.Tag = Nothing
        Me.TxtCContabilIRRF.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCContabilIRRF.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblCContabilIRRF
        '
        Me.LblCContabilIRRF.AutoSize = True
        Me.LblCContabilIRRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCContabilIRRF.Location = New System.Drawing.Point(211, 39)
        Me.LblCContabilIRRF.Name = "LblCContabilIRRF"
        Me.LblCContabilIRRF.Size = New System.Drawing.Size(82, 13)
        Me.LblCContabilIRRF.TabIndex = 157
        Me.LblCContabilIRRF.Text = "C.contábil IRRF"
        '
        'TxtCContabilINSS
        '
        Me.TxtCContabilINSS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCContabilINSS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCContabilINSS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCContabilINSS.Location = New System.Drawing.Point(296, 16)
        Me.TxtCContabilINSS.MaxLength = 20
        Me.TxtCContabilINSS.Name = "TxtCContabilINSS"
        Me.TxtCContabilINSS.ReadOnly = True
        Me.TxtCContabilINSS.Size = New System.Drawing.Size(97, 18)
        Me.TxtCContabilINSS.TabIndex = 156
        Me.TxtCContabilINSS.Tag = Nothing
        Me.TxtCContabilINSS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCContabilINSS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblCContabilINSS
        '
        Me.LblCContabilINSS.AutoSize = True
        Me.LblCContabilINSS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCContabilINSS.Location = New System.Drawing.Point(211, 18)
        Me.LblCContabilINSS.Name = "LblCContabilINSS"
        Me.LblCContabilINSS.Size = New System.Drawing.Size(82, 13)
        Me.LblCContabilINSS.TabIndex = 155
        Me.LblCContabilINSS.Text = "C.contábil INSS"
        '
        'TxtBaseImpostos
        '
        Me.TxtBaseImpostos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBaseImpostos.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBaseImpostos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBaseImpostos.Location = New System.Drawing.Point(87, 103)
        Me.TxtBaseImpostos.MaxLength = 20
        Me.TxtBaseImpostos.Name = "TxtBaseImpostos"
        Me.TxtBaseImpostos.Size = New System.Drawing.Size(97, 18)
        Me.TxtBaseImpostos.TabIndex = 154
        Me.TxtBaseImpostos.Tag = Nothing
        Me.TxtBaseImpostos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtBaseImpostos.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtBaseImpostos.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblBaseImpostos
        '
        Me.LblBaseImpostos.AutoSize = True
        Me.LblBaseImpostos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBaseImpostos.Location = New System.Drawing.Point(9, 105)
        Me.LblBaseImpostos.Name = "LblBaseImpostos"
        Me.LblBaseImpostos.Size = New System.Drawing.Size(75, 13)
        Me.LblBaseImpostos.TabIndex = 153
        Me.LblBaseImpostos.Text = "Base impostos"
        '
        'cbCalculaIR
        '
        Me.cbCalculaIR.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbCalculaIR.AutoSize = False
        Me.cbCalculaIR.Caption = ""
        Me.cbCalculaIR.CaptionHeight = 14
        Me.cbCalculaIR.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbCalculaIR.ColumnCaptionHeight = 14
        Me.cbCalculaIR.ColumnFooterHeight = 14
        Me.cbCalculaIR.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.cbCalculaIR.ContentHeight = 12
        Me.cbCalculaIR.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbCalculaIR.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbCalculaIR.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCalculaIR.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCalculaIR.EditorHeight = 12
        Me.cbCalculaIR.Images.Add(CType(resources.GetObject("cbCalculaIR.Images"), System.Drawing.Image))
        Me.cbCalculaIR.ItemHeight = 15
        Me.cbCalculaIR.Location = New System.Drawing.Point(87, 82)
        Me.cbCalculaIR.MatchEntryTimeout = CType(2000, Long)
        Me.cbCalculaIR.MaxDropDownItems = CType(5, Short)
        Me.cbCalculaIR.MaxLength = 32767
        Me.cbCalculaIR.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbCalculaIR.Name = "cbCalculaIR"
        Me.cbCalculaIR.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbCalculaIR.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbCalculaIR.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbCalculaIR.Size = New System.Drawing.Size(54, 18)
        Me.cbCalculaIR.TabIndex = 151
        Me.cbCalculaIR.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbCalculaIR.PropBag = resources.GetString("cbCalculaIR.PropBag")
        '
        'LblIR
        '
        Me.LblIR.AutoSize = True
        Me.LblIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIR.Location = New System.Drawing.Point(9, 84)
        Me.LblIR.Name = "LblIR"
        Me.LblIR.Size = New System.Drawing.Size(18, 13)
        Me.LblIR.TabIndex = 152
        Me.LblIR.Text = "IR"
        '
        'cbCalculaCSLL
        '
        Me.cbCalculaCSLL.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbCalculaCSLL.AutoSize = False
        Me.cbCalculaCSLL.Caption = ""
        Me.cbCalculaCSLL.CaptionHeight = 14
        Me.cbCalculaCSLL.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbCalculaCSLL.ColumnCaptionHeight = 14
        Me.cbCalculaCSLL.ColumnFooterHeight = 14
        Me.cbCalculaCSLL.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.cbCalculaCSLL.ContentHeight = 12
        Me.cbCalculaCSLL.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbCalculaCSLL.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbCalculaCSLL.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCalculaCSLL.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCalculaCSLL.EditorHeight = 12
        Me.cbCalculaCSLL.Images.Add(CType(resources.GetObject("cbCalculaCSLL.Images"), System.Drawing.Image))
        Me.cbCalculaCSLL.ItemHeight = 15
        Me.cbCalculaCSLL.Location = New System.Drawing.Point(87, 61)
        Me.cbCalculaCSLL.MatchEntryTimeout = CType(2000, Long)
        Me.cbCalculaCSLL.MaxDropDownItems = CType(5, Short)
        Me.cbCalculaCSLL.MaxLength = 32767
        Me.cbCalculaCSLL.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbCalculaCSLL.Name = "cbCalculaCSLL"
        Me.cbCalculaCSLL.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbCalculaCSLL.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbCalculaCSLL.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbCalculaCSLL.Size = New System.Drawing.Size(54, 18)
        Me.cbCalculaCSLL.TabIndex = 149
        Me.cbCalculaCSLL.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbCalculaCSLL.PropBag = resources.GetString("cbCalculaCSLL.PropBag")
        '
        'LblCSLL
        '
        Me.LblCSLL.AutoSize = True
        Me.LblCSLL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCSLL.Location = New System.Drawing.Point(9, 63)
        Me.LblCSLL.Name = "LblCSLL"
        Me.LblCSLL.Size = New System.Drawing.Size(33, 13)
        Me.LblCSLL.TabIndex = 150
        Me.LblCSLL.Text = "CSLL"
        '
        'cbCalculaCOFINS
        '
        Me.cbCalculaCOFINS.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbCalculaCOFINS.AutoSize = False
        Me.cbCalculaCOFINS.Caption = ""
        Me.cbCalculaCOFINS.CaptionHeight = 14
        Me.cbCalculaCOFINS.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbCalculaCOFINS.ColumnCaptionHeight = 14
        Me.cbCalculaCOFINS.ColumnFooterHeight = 14
        Me.cbCalculaCOFINS.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.cbCalculaCOFINS.ContentHeight = 12
        Me.cbCalculaCOFINS.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbCalculaCOFINS.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbCalculaCOFINS.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCalculaCOFINS.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCalculaCOFINS.EditorHeight = 12
        Me.cbCalculaCOFINS.Images.Add(CType(resources.GetObject("cbCalculaCOFINS.Images"), System.Drawing.Image))
        Me.cbCalculaCOFINS.ItemHeight = 15
        Me.cbCalculaCOFINS.Location = New System.Drawing.Point(87, 40)
        Me.cbCalculaCOFINS.MatchEntryTimeout = CType(2000, Long)
        Me.cbCalculaCOFINS.MaxDropDownItems = CType(5, Short)
        Me.cbCalculaCOFINS.MaxLength = 32767
        Me.cbCalculaCOFINS.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbCalculaCOFINS.Name = "cbCalculaCOFINS"
        Me.cbCalculaCOFINS.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbCalculaCOFINS.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbCalculaCOFINS.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbCalculaCOFINS.Size = New System.Drawing.Size(54, 18)
        Me.cbCalculaCOFINS.TabIndex = 147
        Me.cbCalculaCOFINS.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbCalculaCOFINS.PropBag = resources.GetString("cbCalculaCOFINS.PropBag")
        '
        'LblCofins
        '
        Me.LblCofins.AutoSize = True
        Me.LblCofins.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCofins.Location = New System.Drawing.Point(9, 42)
        Me.LblCofins.Name = "LblCofins"
        Me.LblCofins.Size = New System.Drawing.Size(46, 13)
        Me.LblCofins.TabIndex = 148
        Me.LblCofins.Text = "COFINS"
        '
        'cbCalculaPIS
        '
        Me.cbCalculaPIS.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbCalculaPIS.AutoSize = False
        Me.cbCalculaPIS.Caption = ""
        Me.cbCalculaPIS.CaptionHeight = 14
        Me.cbCalculaPIS.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbCalculaPIS.ColumnCaptionHeight = 14
        Me.cbCalculaPIS.ColumnFooterHeight = 14
        Me.cbCalculaPIS.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.cbCalculaPIS.ContentHeight = 12
        Me.cbCalculaPIS.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbCalculaPIS.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbCalculaPIS.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCalculaPIS.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCalculaPIS.EditorHeight = 12
        Me.cbCalculaPIS.Images.Add(CType(resources.GetObject("cbCalculaPIS.Images"), System.Drawing.Image))
        Me.cbCalculaPIS.ItemHeight = 15
        Me.cbCalculaPIS.Location = New System.Drawing.Point(87, 19)
        Me.cbCalculaPIS.MatchEntryTimeout = CType(2000, Long)
        Me.cbCalculaPIS.MaxDropDownItems = CType(5, Short)
        Me.cbCalculaPIS.MaxLength = 32767
        Me.cbCalculaPIS.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbCalculaPIS.Name = "cbCalculaPIS"
        Me.cbCalculaPIS.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbCalculaPIS.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbCalculaPIS.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbCalculaPIS.Size = New System.Drawing.Size(54, 18)
        Me.cbCalculaPIS.TabIndex = 145
        Me.cbCalculaPIS.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbCalculaPIS.PropBag = resources.GetString("cbCalculaPIS.PropBag")
        '
        'LblPis
        '
        Me.LblPis.AutoSize = True
        Me.LblPis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPis.Location = New System.Drawing.Point(9, 21)
        Me.LblPis.Name = "LblPis"
        Me.LblPis.Size = New System.Drawing.Size(21, 13)
        Me.LblPis.TabIndex = 146
        Me.LblPis.Text = "Pis"
        '
        'GuiaCheques
        '
        Me.GuiaCheques.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GuiaCheques.Controls.Add(Me.painelCheque)
        Me.GuiaCheques.Location = New System.Drawing.Point(1, 24)
        Me.GuiaCheques.Name = "GuiaCheques"
        Me.GuiaCheques.Size = New System.Drawing.Size(852, 181)
        Me.GuiaCheques.TabIndex = 4
        Me.GuiaCheques.Text = "Cheques terceiros utilizados no pagto"
        '
        'painelCheque
        '
        Me.painelCheque.BackColor = System.Drawing.Color.White
        Me.painelCheque.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelCheque.Location = New System.Drawing.Point(0, 0)
        Me.painelCheque.Name = "painelCheque"
        Me.painelCheque.Size = New System.Drawing.Size(852, 181)
        Me.painelCheque.TabIndex = 0
        '
        'GuiaMovimentacao
        '
        Me.GuiaMovimentacao.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GuiaMovimentacao.Controls.Add(Me.PainelMovimentacao)
        Me.GuiaMovimentacao.Location = New System.Drawing.Point(1, 24)
        Me.GuiaMovimentacao.Name = "GuiaMovimentacao"
        Me.GuiaMovimentacao.Size = New System.Drawing.Size(852, 181)
        Me.GuiaMovimentacao.TabBackColor = System.Drawing.Color.LightSteelBlue
        Me.GuiaMovimentacao.TabBackColorSelected = System.Drawing.Color.LightSteelBlue
        Me.GuiaMovimentacao.TabIndex = 3
        Me.GuiaMovimentacao.Text = "Movimentação do título"
        '
        'PainelMovimentacao
        '
        Me.PainelMovimentacao.BackColor = System.Drawing.Color.White
        Me.PainelMovimentacao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PainelMovimentacao.Location = New System.Drawing.Point(0, 0)
        Me.PainelMovimentacao.Name = "PainelMovimentacao"
        Me.PainelMovimentacao.Size = New System.Drawing.Size(852, 181)
        Me.PainelMovimentacao.TabIndex = 0
        '
        'painelFiltro
        '
        Me.painelFiltro.Controls.Add(Me.grupoFiltro)
        Me.painelFiltro.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelFiltro.Location = New System.Drawing.Point(0, 0)
        Me.painelFiltro.Name = "painelFiltro"
        Me.painelFiltro.Size = New System.Drawing.Size(854, 124)
        Me.painelFiltro.TabIndex = 0
        '
        'grupoFiltro
        '
        Me.grupoFiltro.Controls.Add(Me.EscolhaBaixa)
        Me.grupoFiltro.Controls.Add(Me.EscolhaEmissao)
        Me.grupoFiltro.Controls.Add(Me.EscolhaVencto)
        Me.grupoFiltro.Controls.Add(Me.label2)
        Me.grupoFiltro.Controls.Add(Me.LblEmissao)
        Me.grupoFiltro.Controls.Add(Me.EmissaoFinal)
        Me.grupoFiltro.Controls.Add(Me.EmissaoInicial)
        Me.grupoFiltro.Controls.Add(Me.TxtCodigoFornecedor)
        Me.grupoFiltro.Controls.Add(Me.LblPartedoNome)
        Me.grupoFiltro.Controls.Add(Me.TxtParteNome)
        Me.grupoFiltro.Controls.Add(Me.cbFilial)
        Me.grupoFiltro.Controls.Add(Me.TxtFiltroTitulo)
        Me.grupoFiltro.Controls.Add(Me.LblTitulo)
        Me.grupoFiltro.Controls.Add(Me.BtConsultar)
        Me.grupoFiltro.Controls.Add(Me.LblFiltroCondicao)
        Me.grupoFiltro.Controls.Add(Me.cbCondicao)
        Me.grupoFiltro.Controls.Add(Me.LblFornecedor)
        Me.grupoFiltro.Controls.Add(Me.cbFornecedor)
        Me.grupoFiltro.Controls.Add(Me.label1)
        Me.grupoFiltro.Controls.Add(Me.LblFiltroBaixa)
        Me.grupoFiltro.Controls.Add(Me.BaixaFinal)
        Me.grupoFiltro.Controls.Add(Me.BaixaInicial)
        Me.grupoFiltro.Controls.Add(Me.LblFiltroVenctoFinal)
        Me.grupoFiltro.Controls.Add(Me.LblVencto)
        Me.grupoFiltro.Controls.Add(Me.VenctoFinal)
        Me.grupoFiltro.Controls.Add(Me.VenctoInicial)
        Me.grupoFiltro.Controls.Add(Me.LblSituacao)
        Me.grupoFiltro.Controls.Add(Me.cbSituacao)
        Me.grupoFiltro.Controls.Add(Me.TxtFiltroSerie)
        Me.grupoFiltro.Controls.Add(Me.TxtFiltroNota)
        Me.grupoFiltro.Controls.Add(Me.LblNotaSerie)
        Me.grupoFiltro.Controls.Add(Me.LblFilial)
        Me.grupoFiltro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grupoFiltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grupoFiltro.Location = New System.Drawing.Point(0, 0)
        Me.grupoFiltro.Name = "grupoFiltro"
        Me.grupoFiltro.Size = New System.Drawing.Size(854, 124)
        Me.grupoFiltro.TabIndex = 0
        Me.grupoFiltro.TabStop = False
        Me.grupoFiltro.Text = "Filtro da consulta"
        '
        'EscolhaBaixa
        '
        Me.EscolhaBaixa.AutoSize = True
        Me.EscolhaBaixa.Location = New System.Drawing.Point(7, 101)
        Me.EscolhaBaixa.Name = "EscolhaBaixa"
        AddHandler Me.EscolhaBaixa.CheckedChanged, AddressOf EscolhaBaixa_CheckedChanged
        Me.EscolhaBaixa.Size = New System.Drawing.Size(14, 13)
        Me.EscolhaBaixa.TabIndex = 174
        Me.EscolhaBaixa.UseVisualStyleBackColor = True
        '
        'EscolhaEmissao
        '
        Me.EscolhaEmissao.AutoSize = True
        Me.EscolhaEmissao.Location = New System.Drawing.Point(7, 80)
        Me.EscolhaEmissao.Name = "EscolhaEmissao"
        Me.EscolhaEmissao.Size = New System.Drawing.Size(14, 13)
        Me.EscolhaEmissao.TabIndex = 173
        Me.EscolhaEmissao.UseVisualStyleBackColor = True
        '
        'EscolhaVencto
        '
        Me.EscolhaVencto.AutoSize = True
        Me.EscolhaVencto.Checked = True
        Me.EscolhaVencto.Location = New System.Drawing.Point(7, 59)
        Me.EscolhaVencto.Name = "EscolhaVencto"
        Me.EscolhaVencto.Size = New System.Drawing.Size(14, 13)
        Me.EscolhaVencto.TabIndex = 172
        Me.EscolhaVencto.TabStop = True
        Me.EscolhaVencto.UseVisualStyleBackColor = True
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(182, 81)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(13, 13)
        Me.label2.TabIndex = 171
        Me.label2.Text = "à"
        '
        'LblEmissao
        '
        Me.LblEmissao.AutoSize = True
        Me.LblEmissao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEmissao.Location = New System.Drawing.Point(25, 80)
        Me.LblEmissao.Name = "LblEmissao"
        Me.LblEmissao.Size = New System.Drawing.Size(46, 13)
        Me.LblEmissao.TabIndex = 170
        Me.LblEmissao.Text = "Emissão"
        '
        'EmissaoFinal
        '
        Me.EmissaoFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmissaoFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.EmissaoFinal.Location = New System.Drawing.Point(198, 77)
        Me.EmissaoFinal.Name = "EmissaoFinal"
        Me.EmissaoFinal.Size = New System.Drawing.Size(104, 20)
        Me.EmissaoFinal.TabIndex = 169
        '
        'EmissaoInicial
        '
        Me.EmissaoInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmissaoInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.EmissaoInicial.Location = New System.Drawing.Point(74, 77)
        Me.EmissaoInicial.Name = "EmissaoInicial"
        Me.EmissaoInicial.Size = New System.Drawing.Size(104, 20)
        Me.EmissaoInicial.TabIndex = 168
        '
        'TxtCodigoFornecedor
        '
        Me.TxtCodigoFornecedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCodigoFornecedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCodigoFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCodigoFornecedor.Location = New System.Drawing.Point(456, 37)
        Me.TxtCodigoFornecedor.MaxLength = 10
        Me.TxtCodigoFornecedor.Name = "TxtCodigoFornecedor"
        AddHandler Me.TxtCodigoFornecedor.Validating, AddressOf TxtCodigoFornecedor_Validating
        Me.TxtCodigoFornecedor.Size = New System.Drawing.Size(64, 18)
        Me.TxtCodigoFornecedor.TabIndex = 9
        Me.TxtCodigoFornecedor.Tag = Nothing
        Me.TxtCodigoFornecedor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCodigoFornecedor.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCodigoFornecedor.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblPartedoNome
        '
        Me.LblPartedoNome.AutoSize = True
        Me.LblPartedoNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPartedoNome.Location = New System.Drawing.Point(308, 80)
        Me.LblPartedoNome.Name = "LblPartedoNome"
        Me.LblPartedoNome.Size = New System.Drawing.Size(145, 13)
        Me.LblPartedoNome.TabIndex = 167
        Me.LblPartedoNome.Text = "Parte do nome do fornecedor"
        '
        'TxtParteNome
        '
        Me.TxtParteNome.BackColor = System.Drawing.Color.White
        Me.TxtParteNome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtParteNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtParteNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtParteNome.Location = New System.Drawing.Point(456, 77)
        Me.TxtParteNome.MaxLength = 50
        Me.TxtParteNome.Name = "TxtParteNome"
        Me.TxtParteNome.Size = New System.Drawing.Size(229, 18)
        Me.TxtParteNome.TabIndex = 166
        Me.TxtParteNome.Tag = Nothing
        Me.TxtParteNome.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'cbFilial
        '
        Me.cbFilial.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbFilial.AutoCompletion = True
        Me.cbFilial.AutoDropDown = True
        Me.cbFilial.AutoSelect = True
        Me.cbFilial.AutoSize = False
        Me.cbFilial.Caption = ""
        Me.cbFilial.CaptionHeight = 14
        Me.cbFilial.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbFilial.ColumnCaptionHeight = 14
        Me.cbFilial.ColumnFooterHeight = 14
        Me.cbFilial.ContentHeight = 12
        Me.cbFilial.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbFilial.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbFilial.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbFilial.EditorHeight = 12
        Me.cbFilial.Images.Add(CType(resources.GetObject("cbFilial.Images"), System.Drawing.Image))
        Me.cbFilial.ItemHeight = 15
        Me.cbFilial.Location = New System.Drawing.Point(74, 36)
        Me.cbFilial.MatchEntryTimeout = CType(2000, Long)
        Me.cbFilial.MaxDropDownItems = CType(5, Short)
        Me.cbFilial.MaxLength = 32767
        Me.cbFilial.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbFilial.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbFilial.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbFilial.Size = New System.Drawing.Size(282, 18)
        Me.cbFilial.TabIndex = 154
        Me.cbFilial.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbFilial.PropBag = resources.GetString("cbFilial.PropBag")
        '
        'TxtFiltroTitulo
        '
        Me.TxtFiltroTitulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFiltroTitulo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltroTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltroTitulo.Location = New System.Drawing.Point(74, 16)
        Me.TxtFiltroTitulo.MaxLength = 20
        Me.TxtFiltroTitulo.Name = "TxtFiltroTitulo"
        Me.TxtFiltroTitulo.Size = New System.Drawing.Size(106, 18)
        Me.TxtFiltroTitulo.TabIndex = 0
        Me.TxtFiltroTitulo.Tag = Nothing
        Me.TxtFiltroTitulo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtFiltroTitulo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblTitulo
        '
        Me.LblTitulo.AutoSize = True
        Me.LblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitulo.Location = New System.Drawing.Point(36, 18)
        Me.LblTitulo.Name = "LblTitulo"
        Me.LblTitulo.Size = New System.Drawing.Size(35, 13)
        Me.LblTitulo.TabIndex = 153
        Me.LblTitulo.Text = "Título"
        '
        'BtConsultar
        '
        Me.BtConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtConsultar.Location = New System.Drawing.Point(707, 77)
        Me.BtConsultar.Name = "BtConsultar"
        AddHandler Me.BtConsultar.Click, AddressOf BtConsultar_Click
        Me.BtConsultar.Size = New System.Drawing.Size(89, 23)
        Me.BtConsultar.TabIndex = 11
        Me.BtConsultar.Text = "Consultar"
        Me.BtConsultar.UseVisualStyleBackColor = True
        Me.BtConsultar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblFiltroCondicao
        '
        Me.LblFiltroCondicao.AutoSize = True
        Me.LblFiltroCondicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFiltroCondicao.Location = New System.Drawing.Point(356, 59)
        Me.LblFiltroCondicao.Name = "LblFiltroCondicao"
        Me.LblFiltroCondicao.Size = New System.Drawing.Size(97, 13)
        Me.LblFiltroCondicao.TabIndex = 151
        Me.LblFiltroCondicao.Text = "Condição de pagto"
        '
        'cbCondicao
        '
        Me.cbCondicao.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbCondicao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCondicao.AutoCompletion = True
        Me.cbCondicao.AutoDropDown = True
        Me.cbCondicao.AutoSelect = True
        Me.cbCondicao.AutoSize = False
        Me.cbCondicao.Caption = ""
        Me.cbCondicao.CaptionHeight = 14
        Me.cbCondicao.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbCondicao.ColumnCaptionHeight = 14
        Me.cbCondicao.ColumnFooterHeight = 14
        Me.cbCondicao.ContentHeight = 12
        Me.cbCondicao.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbCondicao.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbCondicao.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCondicao.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCondicao.EditorHeight = 12
        Me.cbCondicao.Images.Add(CType(resources.GetObject("cbCondicao.Images"), System.Drawing.Image))
        Me.cbCondicao.ItemHeight = 15
        Me.cbCondicao.Location = New System.Drawing.Point(456, 57)
        Me.cbCondicao.MatchEntryTimeout = CType(2000, Long)
        Me.cbCondicao.MaxDropDownItems = CType(5, Short)
        Me.cbCondicao.MaxLength = 32767
        Me.cbCondicao.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbCondicao.Name = "cbCondicao"
        Me.cbCondicao.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbCondicao.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbCondicao.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbCondicao.Size = New System.Drawing.Size(340, 18)
        Me.cbCondicao.TabIndex = 10
        Me.cbCondicao.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbCondicao.PropBag = resources.GetString("cbCondicao.PropBag")
        '
        'LblFornecedor
        '
        Me.LblFornecedor.AutoSize = True
        Me.LblFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFornecedor.Location = New System.Drawing.Point(391, 39)
        Me.LblFornecedor.Name = "LblFornecedor"
        Me.LblFornecedor.Size = New System.Drawing.Size(61, 13)
        Me.LblFornecedor.TabIndex = 149
        Me.LblFornecedor.Text = "Fornecedor"
        '
        'cbFornecedor
        '
        Me.cbFornecedor.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbFornecedor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFornecedor.AutoCompletion = True
        Me.cbFornecedor.AutoDropDown = True
        Me.cbFornecedor.AutoSelect = True
        Me.cbFornecedor.AutoSize = False
        Me.cbFornecedor.Caption = ""
        Me.cbFornecedor.CaptionHeight = 14
        Me.cbFornecedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbFornecedor.ColumnCaptionHeight = 14
        Me.cbFornecedor.ColumnFooterHeight = 14
        Me.cbFornecedor.ContentHeight = 12
        Me.cbFornecedor.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbFornecedor.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbFornecedor.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFornecedor.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbFornecedor.EditorHeight = 12
        Me.cbFornecedor.Images.Add(CType(resources.GetObject("cbFornecedor.Images"), System.Drawing.Image))
        Me.cbFornecedor.ItemHeight = 15
        Me.cbFornecedor.Location = New System.Drawing.Point(523, 37)
        Me.cbFornecedor.MatchEntryTimeout = CType(2000, Long)
        Me.cbFornecedor.MaxDropDownItems = CType(5, Short)
        Me.cbFornecedor.MaxLength = 32767
        Me.cbFornecedor.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbFornecedor.Name = "cbFornecedor"
        AddHandler Me.cbFornecedor.Close, AddressOf cbFornecedor_Close
        AddHandler Me.cbFornecedor.BeforeOpen, AddressOf cbFornecedor_BeforeOpen
        Me.cbFornecedor.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbFornecedor.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbFornecedor.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbFornecedor.Size = New System.Drawing.Size(273, 18)
        Me.cbFornecedor.TabIndex = 9
        Me.cbFornecedor.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbFornecedor.PropBag = resources.GetString("cbFornecedor.PropBag")
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(182, 102)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(13, 13)
        Me.label1.TabIndex = 147
        Me.label1.Text = "à"
        '
        'LblFiltroBaixa
        '
        Me.LblFiltroBaixa.AutoSize = True
        Me.LblFiltroBaixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFiltroBaixa.Location = New System.Drawing.Point(37, 101)
        Me.LblFiltroBaixa.Name = "LblFiltroBaixa"
        Me.LblFiltroBaixa.Size = New System.Drawing.Size(33, 13)
        Me.LblFiltroBaixa.TabIndex = 146
        Me.LblFiltroBaixa.Text = "Baixa"
        '
        'BaixaFinal
        '
        Me.BaixaFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BaixaFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.BaixaFinal.Location = New System.Drawing.Point(198, 98)
        Me.BaixaFinal.Name = "BaixaFinal"
        Me.BaixaFinal.Size = New System.Drawing.Size(104, 20)
        Me.BaixaFinal.TabIndex = 7
        '
        'BaixaInicial
        '
        Me.BaixaInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BaixaInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.BaixaInicial.Location = New System.Drawing.Point(74, 98)
        Me.BaixaInicial.Name = "BaixaInicial"
        Me.BaixaInicial.Size = New System.Drawing.Size(104, 20)
        Me.BaixaInicial.TabIndex = 6
        '
        'LblFiltroVenctoFinal
        '
        Me.LblFiltroVenctoFinal.AutoSize = True
        Me.LblFiltroVenctoFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFiltroVenctoFinal.Location = New System.Drawing.Point(182, 60)
        Me.LblFiltroVenctoFinal.Name = "LblFiltroVenctoFinal"
        Me.LblFiltroVenctoFinal.Size = New System.Drawing.Size(13, 13)
        Me.LblFiltroVenctoFinal.TabIndex = 143
        Me.LblFiltroVenctoFinal.Text = "à"
        '
        'LblVencto
        '
        Me.LblVencto.AutoSize = True
        Me.LblVencto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVencto.Location = New System.Drawing.Point(30, 59)
        Me.LblVencto.Name = "LblVencto"
        Me.LblVencto.Size = New System.Drawing.Size(41, 13)
        Me.LblVencto.TabIndex = 142
        Me.LblVencto.Text = "Vencto"
        '
        'VenctoFinal
        '
        Me.VenctoFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VenctoFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.VenctoFinal.Location = New System.Drawing.Point(198, 56)
        Me.VenctoFinal.Name = "VenctoFinal"
        Me.VenctoFinal.Size = New System.Drawing.Size(104, 20)
        Me.VenctoFinal.TabIndex = 5
        '
        'VenctoInicial
        '
        Me.VenctoInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VenctoInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.VenctoInicial.Location = New System.Drawing.Point(74, 56)
        Me.VenctoInicial.Name = "VenctoInicial"
        Me.VenctoInicial.Size = New System.Drawing.Size(104, 20)
        Me.VenctoInicial.TabIndex = 4
        '
        'LblSituacao
        '
        Me.LblSituacao.AutoSize = True
        Me.LblSituacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSituacao.Location = New System.Drawing.Point(404, 20)
        Me.LblSituacao.Name = "LblSituacao"
        Me.LblSituacao.Size = New System.Drawing.Size(49, 13)
        Me.LblSituacao.TabIndex = 139
        Me.LblSituacao.Text = "Situação"
        '
        'cbSituacao
        '
        Me.cbSituacao.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbSituacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSituacao.AutoCompletion = True
        Me.cbSituacao.AutoDropDown = True
        Me.cbSituacao.AutoSelect = True
        Me.cbSituacao.AutoSize = False
        Me.cbSituacao.Caption = ""
        Me.cbSituacao.CaptionHeight = 14
        Me.cbSituacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbSituacao.ColumnCaptionHeight = 14
        Me.cbSituacao.ColumnFooterHeight = 14
        Me.cbSituacao.ContentHeight = 12
        Me.cbSituacao.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbSituacao.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbSituacao.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSituacao.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbSituacao.EditorHeight = 12
        Me.cbSituacao.Images.Add(CType(resources.GetObject("cbSituacao.Images"), System.Drawing.Image))
        Me.cbSituacao.ItemHeight = 15
        Me.cbSituacao.Location = New System.Drawing.Point(456, 17)
        Me.cbSituacao.MatchEntryTimeout = CType(2000, Long)
        Me.cbSituacao.MaxDropDownItems = CType(5, Short)
        Me.cbSituacao.MaxLength = 32767
        Me.cbSituacao.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbSituacao.Name = "cbSituacao"
        Me.cbSituacao.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbSituacao.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbSituacao.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbSituacao.Size = New System.Drawing.Size(340, 18)
        Me.cbSituacao.TabIndex = 8
        Me.cbSituacao.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbSituacao.PropBag = resources.GetString("cbSituacao.PropBag")
        '
        'TxtFiltroSerie
        '
        Me.TxtFiltroSerie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFiltroSerie.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltroSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltroSerie.Location = New System.Drawing.Point(331, 16)
        Me.TxtFiltroSerie.MaxLength = 2
        Me.TxtFiltroSerie.Name = "TxtFiltroSerie"
        Me.TxtFiltroSerie.Size = New System.Drawing.Size(25, 18)
        Me.TxtFiltroSerie.TabIndex = 2
        Me.TxtFiltroSerie.Tag = Nothing
        Me.TxtFiltroSerie.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtFiltroSerie.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'TxtFiltroNota
        '
        Me.TxtFiltroNota.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFiltroNota.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltroNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltroNota.Location = New System.Drawing.Point(249, 16)
        Me.TxtFiltroNota.MaxLength = 20
        Me.TxtFiltroNota.Name = "TxtFiltroNota"
        Me.TxtFiltroNota.Size = New System.Drawing.Size(80, 18)
        Me.TxtFiltroNota.TabIndex = 1
        Me.TxtFiltroNota.Tag = Nothing
        Me.TxtFiltroNota.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtFiltroNota.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblNotaSerie
        '
        Me.LblNotaSerie.AutoSize = True
        Me.LblNotaSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNotaSerie.Location = New System.Drawing.Point(185, 18)
        Me.LblNotaSerie.Name = "LblNotaSerie"
        Me.LblNotaSerie.Size = New System.Drawing.Size(59, 13)
        Me.LblNotaSerie.TabIndex = 135
        Me.LblNotaSerie.Text = "Nota/Série"
        '
        'LblFilial
        '
        Me.LblFilial.AutoSize = True
        Me.LblFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFilial.Location = New System.Drawing.Point(43, 39)
        Me.LblFilial.Name = "LblFilial"
        Me.LblFilial.Size = New System.Drawing.Size(27, 13)
        Me.LblFilial.TabIndex = 134
        Me.LblFilial.Text = "Filial"
        '
        'Dica
        '
        Me.Dica.AutomaticDelay = 1000
        Me.Dica.ShowAlways = True
        '
        'FormConsultaTituloPagar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(854, 652)
        Me.Controls.Add(Me.painelForm)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FormConsultaTituloPagar"
        AddHandler Me.Load, AddressOf FormConsultaTituloPagar_Load
        AddHandler Me.FormClosing, AddressOf FormConsultaTituloPagar_FormClosing
        AddHandler Me.KeyDown, AddressOf FormConsultaTituloPagar_KeyDown
        Me.Text = "Contas a pagar"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.painelForm.ResumeLayout(False)
        Me.painelTitulosNavega.ResumeLayout(False)
        CType(Me.painelNavegacaoTitulos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelObs.ResumeLayout(False)
        Me.painelObs.PerformLayout()
        CType(Me.TxtTotNota, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotSaldo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotValor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1InputPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelGuias.ResumeLayout(False)
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1DockingTab1.ResumeLayout(False)
        Me.GuiaPagamentos.ResumeLayout(False)
        Me.GuiaCustos.ResumeLayout(False)
        Me.painelRateioCusto.ResumeLayout(False)
        Me.painelRateioCusto.PerformLayout()
        CType(Me.cbRateioCusto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PainelTotalCustos.ResumeLayout(False)
        Me.PainelTotalCustos.PerformLayout()
        Me.GuiaContabeis.ResumeLayout(False)
        Me.painelInformacoesContabeis.ResumeLayout(False)
        Me.GrupoRateioCustosContabeis.ResumeLayout(False)
        Me.grupoAreaFuncional.ResumeLayout(False)
        Me.grupoAreaFuncional.PerformLayout()
        CType(Me.TxtLoteAreaFuncional, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDescContaAreaFuncional, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtContaAreaFuncional, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDescAreaFuncional, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAreaFuncional, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grupoTributario.ResumeLayout(False)
        Me.grupoTributario.PerformLayout()
        CType(Me.TxtCCustoCSLL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCCustoCOFINS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCCustoPIS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCCustoISS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCCustoIRRF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCCustoINSS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCContabilCSLL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCContabilCOFINS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCContabilPIS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCContabilISS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCContabilIRRF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCContabilINSS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBaseImpostos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCalculaIR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCalculaCSLL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCalculaCOFINS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCalculaPIS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaCheques.ResumeLayout(False)
        Me.GuiaMovimentacao.ResumeLayout(False)
        Me.painelFiltro.ResumeLayout(False)
        Me.grupoFiltro.ResumeLayout(False)
        Me.grupoFiltro.PerformLayout()
        CType(Me.TxtCodigoFornecedor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtParteNome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFilial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtFiltroTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCondicao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFornecedor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSituacao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtFiltroSerie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtFiltroNota, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
