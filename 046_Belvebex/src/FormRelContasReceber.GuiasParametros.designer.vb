Partial Class FormRelContasReceber
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRelContasReceber))
        Me.c1DockingTab1 = New C1.Win.C1Command.C1DockingTab
        Me.GuiaVencto = New C1.Win.C1Command.C1DockingTabPage
        Me.painelVencto = New C1.Win.C1InputPanel.C1InputPanel
        Me.GuiaEmissao = New C1.Win.C1Command.C1DockingTabPage
        Me.painelEmissao = New C1.Win.C1InputPanel.C1InputPanel
        Me.GuiaContaBanco = New C1.Win.C1Command.C1DockingTabPage
        Me.painelContaBanco = New C1.Win.C1InputPanel.C1InputPanel
        Me.GuiaCliente = New C1.Win.C1Command.C1DockingTabPage
        Me.painelCliente = New System.Windows.Forms.Panel
        Me.GuiaRepresentante = New C1.Win.C1Command.C1DockingTabPage
        Me.painelRepresentante = New System.Windows.Forms.Panel
        Me.GuiaCidade = New C1.Win.C1Command.C1DockingTabPage
        Me.painelCidade = New System.Windows.Forms.Panel
        Me.GuiaCobranca = New C1.Win.C1Command.C1DockingTabPage
        Me.painelCobranca = New System.Windows.Forms.Panel
        Me.GuiaContaReceita = New C1.Win.C1Command.C1DockingTabPage
        Me.painelContaReceita = New C1.Win.C1InputPanel.C1InputPanel
        Me.painelParametros = New System.Windows.Forms.Panel
        Me.BtGrafico = New System.Windows.Forms.Button
        Me.LblPercent = New System.Windows.Forms.Label
        Me.LblTaxaJuros = New System.Windows.Forms.Label
        Me.TxtJuros = New System.Windows.Forms.TextBox
        Me.RBEmissao = New System.Windows.Forms.RadioButton
        Me.RBVencto = New System.Windows.Forms.RadioButton
        Me.LblCidade = New System.Windows.Forms.Label
        Me.cbCidade = New System.Windows.Forms.ComboBox
        Me.LblTipoData = New System.Windows.Forms.Label
        Me.TxtSerie = New System.Windows.Forms.TextBox
        Me.LblNotaFiscal = New System.Windows.Forms.Label
        Me.TxtNotaFiscal = New System.Windows.Forms.TextBox
        Me.LblGrupoEmpresa = New System.Windows.Forms.Label
        Me.cbGrupoEmpresas = New System.Windows.Forms.ComboBox
        Me.LblCliente = New System.Windows.Forms.Label
        Me.cbCliente = New System.Windows.Forms.ComboBox
        Me.LblConta = New System.Windows.Forms.Label
        Me.cbContaBanco = New System.Windows.Forms.ComboBox
        Me.LblCobranca = New System.Windows.Forms.Label
        Me.cbCobranca = New System.Windows.Forms.ComboBox
        Me.LblContaReceita = New System.Windows.Forms.Label
        Me.cbContaReceita = New System.Windows.Forms.ComboBox
        Me.cbRepres = New System.Windows.Forms.ComboBox
        Me.LblFornecedor = New System.Windows.Forms.Label
        Me.bt_retirarCores = New System.Windows.Forms.Button
        Me.label1 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.LblFiltroData = New System.Windows.Forms.Label
        Me.cbFilial = New System.Windows.Forms.ComboBox
        Me.data_final = New System.Windows.Forms.DateTimePicker
        Me.data_inicial = New System.Windows.Forms.DateTimePicker
        Me.bt_expandir = New System.Windows.Forms.Button
        Me.bt_contrair = New System.Windows.Forms.Button
        Me.BtImprimir_1 = New System.Windows.Forms.Button
        Me.BtExportarExcel_1 = New System.Windows.Forms.Button
        Me.BtGerarConsulta_1 = New System.Windows.Forms.Button
        Me.DicaRelatorio = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.DialogoBox = New System.Windows.Forms.SaveFileDialog
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1DockingTab1.SuspendLayout()
        Me.GuiaVencto.SuspendLayout()
        CType(Me.painelVencto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaEmissao.SuspendLayout()
        CType(Me.painelEmissao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaContaBanco.SuspendLayout()
        CType(Me.painelContaBanco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaCliente.SuspendLayout()
        Me.GuiaRepresentante.SuspendLayout()
        Me.GuiaCidade.SuspendLayout()
        Me.GuiaCobranca.SuspendLayout()
        Me.GuiaContaReceita.SuspendLayout()
        CType(Me.painelContaReceita, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelParametros.SuspendLayout()
        Me.SuspendLayout()
        '
        'c1DockingTab1
        '
        Me.c1DockingTab1.Controls.Add(Me.GuiaVencto)
        Me.c1DockingTab1.Controls.Add(Me.GuiaEmissao)
        Me.c1DockingTab1.Controls.Add(Me.GuiaContaBanco)
        Me.c1DockingTab1.Controls.Add(Me.GuiaCliente)
        Me.c1DockingTab1.Controls.Add(Me.GuiaRepresentante)
        Me.c1DockingTab1.Controls.Add(Me.GuiaCidade)
        Me.c1DockingTab1.Controls.Add(Me.GuiaCobranca)
        Me.c1DockingTab1.Controls.Add(Me.GuiaContaReceita)
        Me.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1DockingTab1.Indent = 0
        Me.c1DockingTab1.Location = New System.Drawing.Point(0, 126)
        Me.c1DockingTab1.MultiLine = True
        Me.c1DockingTab1.Name = "c1DockingTab1"
        Me.c1DockingTab1.Size = New System.Drawing.Size(944, 428)
        Me.c1DockingTab1.TabIndex = 24
        Me.c1DockingTab1.TabsSpacing = 5
        Me.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'GuiaVencto
        '
        Me.GuiaVencto.Controls.Add(Me.painelVencto)
        Me.GuiaVencto.Location = New System.Drawing.Point(1, 24)
        Me.GuiaVencto.Name = "GuiaVencto"
        Me.GuiaVencto.Size = New System.Drawing.Size(942, 403)
        Me.GuiaVencto.TabIndex = 36
        Me.GuiaVencto.Text = "Por Vencto"
        '
        'painelVencto
        '
        Me.painelVencto.BackColor = System.Drawing.Color.White
        Me.painelVencto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelVencto.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelVencto.Location = New System.Drawing.Point(0, 0)
        Me.painelVencto.Name = "painelVencto"
        Me.painelVencto.Size = New System.Drawing.Size(942, 403)
        Me.painelVencto.TabIndex = 30
        '
        'GuiaEmissao
        '
        Me.GuiaEmissao.Controls.Add(Me.painelEmissao)
        Me.GuiaEmissao.Location = New System.Drawing.Point(1, 24)
        Me.GuiaEmissao.Name = "GuiaEmissao"
        Me.GuiaEmissao.Size = New System.Drawing.Size(942, 403)
        Me.GuiaEmissao.TabIndex = 24
        Me.GuiaEmissao.Text = "Por emissão"
        '
        'painelEmissao
        '
        Me.painelEmissao.BackColor = System.Drawing.Color.White
        Me.painelEmissao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelEmissao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelEmissao.Location = New System.Drawing.Point(0, 0)
        Me.painelEmissao.Name = "painelEmissao"
        Me.painelEmissao.Size = New System.Drawing.Size(942, 403)
        Me.painelEmissao.TabIndex = 29
        '
        'GuiaContaBanco
        '
        Me.GuiaContaBanco.Controls.Add(Me.painelContaBanco)
        Me.GuiaContaBanco.Location = New System.Drawing.Point(1, 24)
        Me.GuiaContaBanco.Name = "GuiaContaBanco"
        Me.GuiaContaBanco.Size = New System.Drawing.Size(942, 403)
        Me.GuiaContaBanco.TabIndex = 32
        Me.GuiaContaBanco.Text = "Conta banco"
        '
        'painelContaBanco
        '
        Me.painelContaBanco.BackColor = System.Drawing.Color.White
        Me.painelContaBanco.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelContaBanco.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelContaBanco.Location = New System.Drawing.Point(0, 0)
        Me.painelContaBanco.Name = "painelContaBanco"
        Me.painelContaBanco.Size = New System.Drawing.Size(942, 403)
        Me.painelContaBanco.TabIndex = 30
        '
        'GuiaCliente
        '
        Me.GuiaCliente.Controls.Add(Me.painelCliente)
        Me.GuiaCliente.Location = New System.Drawing.Point(1, 24)
        Me.GuiaCliente.Name = "GuiaCliente"
        Me.GuiaCliente.Size = New System.Drawing.Size(942, 403)
        Me.GuiaCliente.TabIndex = 27
        Me.GuiaCliente.Text = "Por cliente"
        '
        'painelCliente
        '
        Me.painelCliente.BackColor = System.Drawing.Color.White
        Me.painelCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelCliente.Location = New System.Drawing.Point(0, 0)
        Me.painelCliente.Name = "painelCliente"
        Me.painelCliente.Size = New System.Drawing.Size(942, 403)
        Me.painelCliente.TabIndex = 24
        '
        'GuiaRepresentante
        '
        Me.GuiaRepresentante.Controls.Add(Me.painelRepresentante)
        Me.GuiaRepresentante.Location = New System.Drawing.Point(1, 24)
        Me.GuiaRepresentante.Name = "GuiaRepresentante"
        Me.GuiaRepresentante.Size = New System.Drawing.Size(942, 403)
        Me.GuiaRepresentante.TabIndex = 35
        Me.GuiaRepresentante.Text = "Por representante"
        '
        'painelRepresentante
        '
        Me.painelRepresentante.BackColor = System.Drawing.Color.White
        Me.painelRepresentante.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelRepresentante.Location = New System.Drawing.Point(0, 0)
        Me.painelRepresentante.Name = "painelRepresentante"
        Me.painelRepresentante.Size = New System.Drawing.Size(942, 403)
        Me.painelRepresentante.TabIndex = 25
        '
        'GuiaCidade
        '
        Me.GuiaCidade.Controls.Add(Me.painelCidade)
        Me.GuiaCidade.Location = New System.Drawing.Point(1, 24)
        Me.GuiaCidade.Name = "GuiaCidade"
        Me.GuiaCidade.Size = New System.Drawing.Size(942, 403)
        Me.GuiaCidade.TabIndex = 28
        Me.GuiaCidade.Text = "Por cidade"
        '
        'painelCidade
        '
        Me.painelCidade.BackColor = System.Drawing.Color.White
        Me.painelCidade.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelCidade.Location = New System.Drawing.Point(0, 0)
        Me.painelCidade.Name = "painelCidade"
        Me.painelCidade.Size = New System.Drawing.Size(942, 403)
        Me.painelCidade.TabIndex = 24
        '
        'GuiaCobranca
        '
        Me.GuiaCobranca.Controls.Add(Me.painelCobranca)
        Me.GuiaCobranca.Location = New System.Drawing.Point(1, 24)
        Me.GuiaCobranca.Name = "GuiaCobranca"
        Me.GuiaCobranca.Size = New System.Drawing.Size(942, 403)
        Me.GuiaCobranca.TabIndex = 29
        Me.GuiaCobranca.Text = "Por Cobrança"
        '
        'painelCobranca
        '
        Me.painelCobranca.BackColor = System.Drawing.Color.White
        Me.painelCobranca.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelCobranca.Location = New System.Drawing.Point(0, 0)
        Me.painelCobranca.Name = "painelCobranca"
        Me.painelCobranca.Size = New System.Drawing.Size(942, 403)
        Me.painelCobranca.TabIndex = 24
        '
        'GuiaContaReceita
        '
        Me.GuiaContaReceita.Controls.Add(Me.painelContaReceita)
        Me.GuiaContaReceita.Location = New System.Drawing.Point(1, 24)
        Me.GuiaContaReceita.Name = "GuiaContaReceita"
        Me.GuiaContaReceita.Size = New System.Drawing.Size(942, 403)
        Me.GuiaContaReceita.TabIndex = 34
        Me.GuiaContaReceita.Text = "Por conta receita"
        '
        'painelContaReceita
        '
        Me.painelContaReceita.BackColor = System.Drawing.Color.White
        Me.painelContaReceita.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelContaReceita.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelContaReceita.Location = New System.Drawing.Point(0, 0)
        Me.painelContaReceita.Name = "painelContaReceita"
        Me.painelContaReceita.Size = New System.Drawing.Size(942, 403)
        Me.painelContaReceita.TabIndex = 31
        '
        'painelParametros
        '
        Me.painelParametros.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.painelParametros.BackColor = System.Drawing.Color.White
        Me.painelParametros.Controls.Add(Me.BtGrafico)
        Me.painelParametros.Controls.Add(Me.LblPercent)
        Me.painelParametros.Controls.Add(Me.LblTaxaJuros)
        Me.painelParametros.Controls.Add(Me.TxtJuros)
        Me.painelParametros.Controls.Add(Me.RBEmissao)
        Me.painelParametros.Controls.Add(Me.RBVencto)
        Me.painelParametros.Controls.Add(Me.LblCidade)
        Me.painelParametros.Controls.Add(Me.cbCidade)
        Me.painelParametros.Controls.Add(Me.LblTipoData)
        Me.painelParametros.Controls.Add(Me.TxtSerie)
        Me.painelParametros.Controls.Add(Me.LblNotaFiscal)
        Me.painelParametros.Controls.Add(Me.TxtNotaFiscal)
        Me.painelParametros.Controls.Add(Me.LblGrupoEmpresa)
        Me.painelParametros.Controls.Add(Me.cbGrupoEmpresas)
        Me.painelParametros.Controls.Add(Me.LblCliente)
        Me.painelParametros.Controls.Add(Me.cbCliente)
        Me.painelParametros.Controls.Add(Me.LblConta)
        Me.painelParametros.Controls.Add(Me.cbContaBanco)
        Me.painelParametros.Controls.Add(Me.LblCobranca)
        Me.painelParametros.Controls.Add(Me.cbCobranca)
        Me.painelParametros.Controls.Add(Me.LblContaReceita)
        Me.painelParametros.Controls.Add(Me.cbContaReceita)
        Me.painelParametros.Controls.Add(Me.cbRepres)
        Me.painelParametros.Controls.Add(Me.LblFornecedor)
        Me.painelParametros.Controls.Add(Me.bt_retirarCores)
        Me.painelParametros.Controls.Add(Me.label1)
        Me.painelParametros.Controls.Add(Me.label2)
        Me.painelParametros.Controls.Add(Me.LblFiltroData)
        Me.painelParametros.Controls.Add(Me.cbFilial)
        Me.painelParametros.Controls.Add(Me.data_final)
        Me.painelParametros.Controls.Add(Me.data_inicial)
        Me.painelParametros.Controls.Add(Me.bt_expandir)
        Me.painelParametros.Controls.Add(Me.bt_contrair)
        Me.painelParametros.Controls.Add(Me.BtImprimir_1)
        Me.painelParametros.Controls.Add(Me.BtExportarExcel_1)
        Me.painelParametros.Controls.Add(Me.BtGerarConsulta_1)
        Me.painelParametros.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelParametros.Location = New System.Drawing.Point(0, 0)
        Me.painelParametros.Name = "painelParametros"
        Me.painelParametros.Size = New System.Drawing.Size(944, 126)
        Me.painelParametros.TabIndex = 25
        '
        'BtGrafico
        '
        Me.BtGrafico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtGrafico.Image = Global.Belvebex.My.Resources.Resources.Grafico32x32
        Me.BtGrafico.Location = New System.Drawing.Point(371, 91)
        Me.BtGrafico.Name = "BtGrafico"
        Me.BtGrafico.Size = New System.Drawing.Size(44, 29)
        Me.BtGrafico.TabIndex = 63
        Me.BtGrafico.UseVisualStyleBackColor = True
        AddHandler Me.BtGrafico.Click, AddressOf Me.BtGrafico_Click
        '
        'LblPercent
        '
        Me.LblPercent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblPercent.AutoSize = True
        Me.LblPercent.BackColor = System.Drawing.Color.White
        Me.LblPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPercent.Location = New System.Drawing.Point(578, 97)
        Me.LblPercent.Name = "LblPercent"
        Me.LblPercent.Size = New System.Drawing.Size(16, 13)
        Me.LblPercent.TabIndex = 62
        Me.LblPercent.Text = "%"
        '
        'LblTaxaJuros
        '
        Me.LblTaxaJuros.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTaxaJuros.AutoSize = True
        Me.LblTaxaJuros.BackColor = System.Drawing.Color.White
        Me.LblTaxaJuros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTaxaJuros.Location = New System.Drawing.Point(435, 96)
        Me.LblTaxaJuros.Name = "LblTaxaJuros"
        Me.LblTaxaJuros.Size = New System.Drawing.Size(94, 13)
        Me.LblTaxaJuros.TabIndex = 61
        Me.LblTaxaJuros.Text = "Taxa juros a.m."
        '
        'TxtJuros
        '
        Me.TxtJuros.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtJuros.Location = New System.Drawing.Point(532, 93)
        Me.TxtJuros.MaxLength = 12
        Me.TxtJuros.Name = "TxtJuros"
        Me.TxtJuros.Size = New System.Drawing.Size(43, 20)
        Me.TxtJuros.TabIndex = 60
        Me.DicaRelatorio.SetToolTip(Me.TxtJuros, "A taxa de juros vem do parâmetro 362. Você pode mudar o padrão por meio do programa 2")
        '
        'RBEmissao
        '
        Me.RBEmissao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RBEmissao.AutoSize = True
        Me.RBEmissao.Location = New System.Drawing.Point(875, 95)
        Me.RBEmissao.Name = "RBEmissao"
        Me.RBEmissao.Size = New System.Drawing.Size(64, 17)
        Me.RBEmissao.TabIndex = 59
        Me.RBEmissao.Text = "Emissão"
        Me.RBEmissao.UseVisualStyleBackColor = True
        '
        'RBVencto
        '
        Me.RBVencto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RBVencto.AutoSize = True
        Me.RBVencto.Checked = True
        Me.RBVencto.Location = New System.Drawing.Point(810, 95)
        Me.RBVencto.Name = "RBVencto"
        Me.RBVencto.Size = New System.Drawing.Size(59, 17)
        Me.RBVencto.TabIndex = 58
        Me.RBVencto.TabStop = True
        Me.RBVencto.Text = "Vencto"
        Me.RBVencto.UseVisualStyleBackColor = True
        '
        'LblCidade
        '
        Me.LblCidade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCidade.AutoSize = True
        Me.LblCidade.BackColor = System.Drawing.Color.White
        Me.LblCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCidade.Location = New System.Drawing.Point(41, 74)
        Me.LblCidade.Name = "LblCidade"
        Me.LblCidade.Size = New System.Drawing.Size(46, 13)
        Me.LblCidade.TabIndex = 57
        Me.LblCidade.Text = "Cidade"
        '
        'cbCidade
        '
        Me.cbCidade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCidade.FormattingEnabled = True
        Me.cbCidade.Location = New System.Drawing.Point(91, 70)
        Me.cbCidade.Name = "cbCidade"
        Me.cbCidade.Size = New System.Drawing.Size(324, 21)
        Me.cbCidade.TabIndex = 56
        '
        'LblTipoData
        '
        Me.LblTipoData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTipoData.AutoSize = True
        Me.LblTipoData.BackColor = System.Drawing.Color.White
        Me.LblTipoData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTipoData.Location = New System.Drawing.Point(708, 97)
        Me.LblTipoData.Name = "LblTipoData"
        Me.LblTipoData.Size = New System.Drawing.Size(98, 13)
        Me.LblTipoData.TabIndex = 55
        Me.LblTipoData.Text = "Tipo de período"
        '
        'TxtSerie
        '
        Me.TxtSerie.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtSerie.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSerie.Location = New System.Drawing.Point(623, 71)
        Me.TxtSerie.MaxLength = 3
        Me.TxtSerie.Name = "TxtSerie"
        Me.TxtSerie.Size = New System.Drawing.Size(30, 20)
        Me.TxtSerie.TabIndex = 53
        '
        'LblNotaFiscal
        '
        Me.LblNotaFiscal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblNotaFiscal.AutoSize = True
        Me.LblNotaFiscal.BackColor = System.Drawing.Color.White
        Me.LblNotaFiscal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNotaFiscal.Location = New System.Drawing.Point(425, 74)
        Me.LblNotaFiscal.Name = "LblNotaFiscal"
        Me.LblNotaFiscal.Size = New System.Drawing.Size(103, 13)
        Me.LblNotaFiscal.TabIndex = 52
        Me.LblNotaFiscal.Text = "Nota fiscal/Série"
        '
        'TxtNotaFiscal
        '
        Me.TxtNotaFiscal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtNotaFiscal.Location = New System.Drawing.Point(532, 71)
        Me.TxtNotaFiscal.MaxLength = 12
        Me.TxtNotaFiscal.Name = "TxtNotaFiscal"
        Me.TxtNotaFiscal.Size = New System.Drawing.Size(89, 20)
        Me.TxtNotaFiscal.TabIndex = 51
        '
        'LblGrupoEmpresa
        '
        Me.LblGrupoEmpresa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblGrupoEmpresa.AutoSize = True
        Me.LblGrupoEmpresa.BackColor = System.Drawing.Color.White
        Me.LblGrupoEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrupoEmpresa.Location = New System.Drawing.Point(581, 52)
        Me.LblGrupoEmpresa.Name = "LblGrupoEmpresa"
        Me.LblGrupoEmpresa.Size = New System.Drawing.Size(116, 13)
        Me.LblGrupoEmpresa.TabIndex = 50
        Me.LblGrupoEmpresa.Text = "Grupo de empresas"
        '
        'cbGrupoEmpresas
        '
        Me.cbGrupoEmpresas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbGrupoEmpresas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGrupoEmpresas.FormattingEnabled = True
        Me.cbGrupoEmpresas.Location = New System.Drawing.Point(701, 48)
        Me.cbGrupoEmpresas.Name = "cbGrupoEmpresas"
        Me.cbGrupoEmpresas.Size = New System.Drawing.Size(240, 21)
        Me.cbGrupoEmpresas.TabIndex = 49
        '
        'LblCliente
        '
        Me.LblCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCliente.AutoSize = True
        Me.LblCliente.BackColor = System.Drawing.Color.White
        Me.LblCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCliente.Location = New System.Drawing.Point(41, 8)
        Me.LblCliente.Name = "LblCliente"
        Me.LblCliente.Size = New System.Drawing.Size(46, 13)
        Me.LblCliente.TabIndex = 44
        Me.LblCliente.Text = "Cliente"
        '
        'cbCliente
        '
        Me.cbCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCliente.FormattingEnabled = True
        Me.cbCliente.Location = New System.Drawing.Point(91, 4)
        Me.cbCliente.Name = "cbCliente"
        Me.cbCliente.Size = New System.Drawing.Size(359, 21)
        Me.cbCliente.TabIndex = 43
        '
        'LblConta
        '
        Me.LblConta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblConta.AutoSize = True
        Me.LblConta.BackColor = System.Drawing.Color.White
        Me.LblConta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblConta.Location = New System.Drawing.Point(8, 30)
        Me.LblConta.Name = "LblConta"
        Me.LblConta.Size = New System.Drawing.Size(79, 13)
        Me.LblConta.TabIndex = 42
        Me.LblConta.Text = "Conta banco"
        '
        'cbContaBanco
        '
        Me.cbContaBanco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbContaBanco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbContaBanco.FormattingEnabled = True
        Me.cbContaBanco.Location = New System.Drawing.Point(91, 26)
        Me.cbContaBanco.Name = "cbContaBanco"
        Me.cbContaBanco.Size = New System.Drawing.Size(324, 21)
        Me.cbContaBanco.TabIndex = 41
        '
        'LblCobranca
        '
        Me.LblCobranca.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCobranca.AutoSize = True
        Me.LblCobranca.BackColor = System.Drawing.Color.White
        Me.LblCobranca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCobranca.Location = New System.Drawing.Point(417, 30)
        Me.LblCobranca.Name = "LblCobranca"
        Me.LblCobranca.Size = New System.Drawing.Size(61, 13)
        Me.LblCobranca.TabIndex = 40
        Me.LblCobranca.Text = "Cobrança"
        '
        'cbCobranca
        '
        Me.cbCobranca.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCobranca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCobranca.FormattingEnabled = True
        Me.cbCobranca.Location = New System.Drawing.Point(481, 26)
        Me.cbCobranca.Name = "cbCobranca"
        Me.cbCobranca.Size = New System.Drawing.Size(240, 21)
        Me.cbCobranca.TabIndex = 39
        '
        'LblContaReceita
        '
        Me.LblContaReceita.AutoSize = True
        Me.LblContaReceita.BackColor = System.Drawing.Color.White
        Me.LblContaReceita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblContaReceita.Location = New System.Drawing.Point(4, 52)
        Me.LblContaReceita.Name = "LblContaReceita"
        Me.LblContaReceita.Size = New System.Drawing.Size(83, 13)
        Me.LblContaReceita.TabIndex = 38
        Me.LblContaReceita.Text = "Conta receita"
        '
        'cbContaReceita
        '
        Me.cbContaReceita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbContaReceita.FormattingEnabled = True
        Me.cbContaReceita.Location = New System.Drawing.Point(91, 48)
        Me.cbContaReceita.Name = "cbContaReceita"
        Me.cbContaReceita.Size = New System.Drawing.Size(324, 21)
        Me.cbContaReceita.TabIndex = 37
        Me.DicaRelatorio.SetToolTip(Me.cbContaReceita, "Somente filtrará a conta de receita na guia ""Por conta receita""")
        '
        'cbRepres
        '
        Me.cbRepres.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbRepres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRepres.FormattingEnabled = True
        Me.cbRepres.Location = New System.Drawing.Point(581, 4)
        Me.cbRepres.Name = "cbRepres"
        Me.cbRepres.Size = New System.Drawing.Size(359, 21)
        Me.cbRepres.TabIndex = 36
        '
        'LblFornecedor
        '
        Me.LblFornecedor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblFornecedor.AutoSize = True
        Me.LblFornecedor.BackColor = System.Drawing.Color.White
        Me.LblFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFornecedor.Location = New System.Drawing.Point(487, 8)
        Me.LblFornecedor.Name = "LblFornecedor"
        Me.LblFornecedor.Size = New System.Drawing.Size(90, 13)
        Me.LblFornecedor.TabIndex = 35
        Me.LblFornecedor.Text = "Representante"
        '
        'bt_retirarCores
        '
        Me.bt_retirarCores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_retirarCores.Location = New System.Drawing.Point(230, 91)
        Me.bt_retirarCores.Name = "bt_retirarCores"
        Me.bt_retirarCores.Size = New System.Drawing.Size(53, 29)
        Me.bt_retirarCores.TabIndex = 33
        Me.bt_retirarCores.Text = "Cores"
        Me.bt_retirarCores.UseVisualStyleBackColor = True
        AddHandler Me.bt_retirarCores.Click, AddressOf Me.bt_retirarCores_Click
        '
        'label1
        '
        Me.label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.White
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(727, 30)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(33, 13)
        Me.label1.TabIndex = 30
        Me.label1.Text = "Filial"
        '
        'label2
        '
        Me.label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label2.AutoSize = True
        Me.label2.BackColor = System.Drawing.Color.White
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(819, 74)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(14, 13)
        Me.label2.TabIndex = 29
        Me.label2.Text = "à"
        '
        'LblFiltroData
        '
        Me.LblFiltroData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblFiltroData.AutoSize = True
        Me.LblFiltroData.BackColor = System.Drawing.Color.White
        Me.LblFiltroData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFiltroData.Location = New System.Drawing.Point(655, 74)
        Me.LblFiltroData.Name = "LblFiltroData"
        Me.LblFiltroData.Size = New System.Drawing.Size(52, 13)
        Me.LblFiltroData.TabIndex = 28
        Me.LblFiltroData.Text = "Período"
        '
        'cbFilial
        '
        Me.cbFilial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.FormattingEnabled = True
        Me.cbFilial.Location = New System.Drawing.Point(764, 26)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(176, 21)
        Me.cbFilial.TabIndex = 25
        '
        'data_final
        '
        Me.data_final.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.data_final.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.data_final.Location = New System.Drawing.Point(837, 71)
        Me.data_final.Name = "data_final"
        Me.data_final.Size = New System.Drawing.Size(104, 20)
        Me.data_final.TabIndex = 27
        '
        'data_inicial
        '
        Me.data_inicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.data_inicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.data_inicial.Location = New System.Drawing.Point(710, 71)
        Me.data_inicial.Name = "data_inicial"
        Me.data_inicial.Size = New System.Drawing.Size(104, 20)
        Me.data_inicial.TabIndex = 26
        '
        'bt_expandir
        '
        Me.bt_expandir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_expandir.Location = New System.Drawing.Point(166, 91)
        Me.bt_expandir.Name = "bt_expandir"
        Me.bt_expandir.Size = New System.Drawing.Size(64, 29)
        Me.bt_expandir.TabIndex = 24
        Me.bt_expandir.Text = "Expandir"
        Me.bt_expandir.UseVisualStyleBackColor = True
        AddHandler Me.bt_expandir.Click, AddressOf Me.bt_expandir_Click
        '
        'bt_contrair
        '
        Me.bt_contrair.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_contrair.Location = New System.Drawing.Point(102, 91)
        Me.bt_contrair.Name = "bt_contrair"
        Me.bt_contrair.Size = New System.Drawing.Size(64, 29)
        Me.bt_contrair.TabIndex = 23
        Me.bt_contrair.Text = "Contrair"
        Me.bt_contrair.UseVisualStyleBackColor = True
        AddHandler Me.bt_contrair.Click, AddressOf Me.bt_contrair_Click
        '
        'BtImprimir_1
        '
        Me.BtImprimir_1.AllowDrop = True
        Me.BtImprimir_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtImprimir_1.Image = CType(resources.GetObject("BtImprimir_1.Image"), System.Drawing.Image)
        Me.BtImprimir_1.Location = New System.Drawing.Point(327, 91)
        Me.BtImprimir_1.Name = "BtImprimir_1"
        Me.BtImprimir_1.Size = New System.Drawing.Size(44, 29)
        Me.BtImprimir_1.TabIndex = 22
        Me.BtImprimir_1.UseVisualStyleBackColor = True
        AddHandler Me.BtImprimir_1.Click, AddressOf Me.BtImprimir_1_Click
        '
        'BtExportarExcel_1
        '
        Me.BtExportarExcel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtExportarExcel_1.Image = CType(resources.GetObject("BtExportarExcel_1.Image"), System.Drawing.Image)
        Me.BtExportarExcel_1.Location = New System.Drawing.Point(283, 91)
        Me.BtExportarExcel_1.Name = "BtExportarExcel_1"
        Me.BtExportarExcel_1.Size = New System.Drawing.Size(44, 29)
        Me.BtExportarExcel_1.TabIndex = 17
        Me.BtExportarExcel_1.UseVisualStyleBackColor = True
        AddHandler Me.BtExportarExcel_1.Click, AddressOf Me.BtExportarExcel_1_Click
        '
        'BtGerarConsulta_1
        '
        Me.BtGerarConsulta_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtGerarConsulta_1.Location = New System.Drawing.Point(2, 91)
        Me.BtGerarConsulta_1.Name = "BtGerarConsulta_1"
        Me.BtGerarConsulta_1.Size = New System.Drawing.Size(100, 29)
        Me.BtGerarConsulta_1.TabIndex = 16
        Me.BtGerarConsulta_1.Text = "Gerar Consulta"
        Me.BtGerarConsulta_1.UseVisualStyleBackColor = True
        AddHandler Me.BtGerarConsulta_1.Click, AddressOf Me.BtGerarConsulta_1_Click
        '
        'DicaRelatorio
        '
        Me.DicaRelatorio.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.DicaRelatorio.IsBalloon = True
        '
        'FormRelContasReceber
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 554)
        Me.Controls.Add(Me.c1DockingTab1)
        Me.Controls.Add(Me.painelParametros)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormRelContasReceber"
        Me.Text = "FormRelContasReceber"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.FormRelContasReceber_Load
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1DockingTab1.ResumeLayout(False)
        Me.GuiaVencto.ResumeLayout(False)
        CType(Me.painelVencto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaEmissao.ResumeLayout(False)
        CType(Me.painelEmissao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaContaBanco.ResumeLayout(False)
        CType(Me.painelContaBanco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaCliente.ResumeLayout(False)
        Me.GuiaRepresentante.ResumeLayout(False)
        Me.GuiaCidade.ResumeLayout(False)
        Me.GuiaCobranca.ResumeLayout(False)
        Me.GuiaContaReceita.ResumeLayout(False)
        CType(Me.painelContaReceita, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelParametros.ResumeLayout(False)
        Me.painelParametros.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
