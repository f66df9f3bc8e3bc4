<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFluxoCaixa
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFluxoCaixa))
        Me.DialogoBox = New System.Windows.Forms.SaveFileDialog()
        Me.c1DockingTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.Guia_fluxo_2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.painelFluxo_2 = New System.Windows.Forms.Panel()
        Me.label6 = New System.Windows.Forms.Label()
        Me.cbConta_2 = New System.Windows.Forms.ComboBox()
        Me.label7 = New System.Windows.Forms.Label()
        Me.cbFilial_2 = New System.Windows.Forms.ComboBox()
        Me.DataFinal_1 = New System.Windows.Forms.DateTimePicker()
        Me.label14 = New System.Windows.Forms.Label()
        Me.label15 = New System.Windows.Forms.Label()
        Me.DataInicial_1 = New System.Windows.Forms.DateTimePicker()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.BtImprimir_1 = New System.Windows.Forms.Button()
        Me.BtExportarExcel_1 = New System.Windows.Forms.Button()
        Me.BtGerarConsulta_1 = New System.Windows.Forms.Button()
        Me.GuiaFluxo = New C1.Win.C1Command.C1DockingTabPage()
        Me.painelFluxo = New System.Windows.Forms.Panel()
        Me.PainelData = New System.Windows.Forms.Panel()
        Me.BtImprimir_2 = New System.Windows.Forms.Button()
        Me.label4 = New System.Windows.Forms.Label()
        Me.cbConta = New System.Windows.Forms.ComboBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.cbFilial = New System.Windows.Forms.ComboBox()
        Me.BtExportar = New System.Windows.Forms.Button()
        Me.BTFluxo = New System.Windows.Forms.Button()
        Me.DataFinal_2 = New System.Windows.Forms.DateTimePicker()
        Me.label2 = New System.Windows.Forms.Label()
        Me.DataInicial_2 = New System.Windows.Forms.DateTimePicker()
        Me.label1 = New System.Windows.Forms.Label()
        Me.PainelLegenda = New System.Windows.Forms.Panel()
        Me.label12 = New System.Windows.Forms.Label()
        Me.label13 = New System.Windows.Forms.Label()
        Me.label10 = New System.Windows.Forms.Label()
        Me.label11 = New System.Windows.Forms.Label()
        Me.label8 = New System.Windows.Forms.Label()
        Me.label9 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.GuiaSaldoPrevisoes = New C1.Win.C1Command.C1DockingTabPage()
        Me.painelPrevisaoPorTras = New System.Windows.Forms.Panel()
        Me.painelPrevisao = New System.Windows.Forms.Panel()
        Me.painelObjetosPrevisao = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavPrevisao = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.painelSaldo = New System.Windows.Forms.Panel()
        Me.painelObjetosSaldo = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavSaldo = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtGravarSaldo = New C1.Win.C1InputPanel.InputButton()
        Me.BtRefreshSaldo = New C1.Win.C1InputPanel.InputButton()
        Me.c1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1DockingTab1.SuspendLayout()
        Me.Guia_fluxo_2.SuspendLayout()
        Me.panel1.SuspendLayout()
        Me.GuiaFluxo.SuspendLayout()
        Me.PainelData.SuspendLayout()
        Me.PainelLegenda.SuspendLayout()
        Me.GuiaSaldoPrevisoes.SuspendLayout()
        Me.painelPrevisaoPorTras.SuspendLayout()
        CType(Me.painelObjetosPrevisao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.painelObjetosSaldo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'c1DockingTab1
        '
        Me.c1DockingTab1.Controls.Add(Me.Guia_fluxo_2)
        Me.c1DockingTab1.Controls.Add(Me.GuiaFluxo)
        Me.c1DockingTab1.Controls.Add(Me.GuiaSaldoPrevisoes)
        Me.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1DockingTab1.Location = New System.Drawing.Point(0, 0)
        Me.c1DockingTab1.Name = "c1DockingTab1"
        Me.c1DockingTab1.Size = New System.Drawing.Size(724, 516)
        Me.c1DockingTab1.TabIndex = 5
        Me.c1DockingTab1.TabsSpacing = 5
        Me.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.VS2005Document
        Me.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.VS2005
        Me.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.VS2005
        '
        'Guia_fluxo_2
        '
        Me.Guia_fluxo_2.Controls.Add(Me.painelFluxo_2)
        Me.Guia_fluxo_2.Controls.Add(Me.label6)
        Me.Guia_fluxo_2.Controls.Add(Me.cbConta_2)
        Me.Guia_fluxo_2.Controls.Add(Me.label7)
        Me.Guia_fluxo_2.Controls.Add(Me.cbFilial_2)
        Me.Guia_fluxo_2.Controls.Add(Me.DataFinal_1)
        Me.Guia_fluxo_2.Controls.Add(Me.label14)
        Me.Guia_fluxo_2.Controls.Add(Me.label15)
        Me.Guia_fluxo_2.Controls.Add(Me.DataInicial_1)
        Me.Guia_fluxo_2.Controls.Add(Me.panel1)
        Me.Guia_fluxo_2.Location = New System.Drawing.Point(1, 24)
        Me.Guia_fluxo_2.Name = "Guia_fluxo_2"
        Me.Guia_fluxo_2.Size = New System.Drawing.Size(722, 491)
        Me.Guia_fluxo_2.TabIndex = 2
        Me.Guia_fluxo_2.Text = "Fluxo modelo 1"
        '
        'painelFluxo_2
        '
        Me.painelFluxo_2.BackColor = System.Drawing.Color.White
        Me.painelFluxo_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelFluxo_2.Location = New System.Drawing.Point(0, 62)
        Me.painelFluxo_2.Name = "painelFluxo_2"
        Me.painelFluxo_2.Size = New System.Drawing.Size(722, 429)
        Me.painelFluxo_2.TabIndex = 21
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.BackColor = System.Drawing.Color.White
        Me.label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label6.Location = New System.Drawing.Point(6, 33)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(40, 13)
        Me.label6.TabIndex = 20
        Me.label6.Text = "Conta"
        '
        'cbConta_2
        '
        Me.cbConta_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbConta_2.FormattingEnabled = True
        Me.cbConta_2.Location = New System.Drawing.Point(53, 30)
        Me.cbConta_2.Name = "cbConta_2"
        Me.cbConta_2.Size = New System.Drawing.Size(372, 21)
        Me.cbConta_2.TabIndex = 15
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.BackColor = System.Drawing.Color.White
        Me.label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label7.Location = New System.Drawing.Point(14, 9)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(33, 13)
        Me.label7.TabIndex = 18
        Me.label7.Text = "Filial"
        '
        'cbFilial_2
        '
        Me.cbFilial_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFilial_2.FormattingEnabled = True
        Me.cbFilial_2.Location = New System.Drawing.Point(53, 6)
        Me.cbFilial_2.Name = "cbFilial_2"
        Me.cbFilial_2.Size = New System.Drawing.Size(372, 21)
        Me.cbFilial_2.TabIndex = 11
        '
        'DataFinal_1
        '
        Me.DataFinal_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataFinal_1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DataFinal_1.Location = New System.Drawing.Point(617, 5)
        Me.DataFinal_1.Name = "DataFinal_1"
        Me.DataFinal_1.Size = New System.Drawing.Size(104, 20)
        Me.DataFinal_1.TabIndex = 13
        '
        'label14
        '
        Me.label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label14.AutoSize = True
        Me.label14.BackColor = System.Drawing.Color.White
        Me.label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label14.Location = New System.Drawing.Point(598, 8)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(14, 13)
        Me.label14.TabIndex = 14
        Me.label14.Text = "à"
        '
        'label15
        '
        Me.label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label15.AutoSize = True
        Me.label15.BackColor = System.Drawing.Color.White
        Me.label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label15.Location = New System.Drawing.Point(431, 8)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(52, 13)
        Me.label15.TabIndex = 10
        Me.label15.Text = "Período"
        '
        'DataInicial_1
        '
        Me.DataInicial_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataInicial_1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DataInicial_1.Location = New System.Drawing.Point(485, 5)
        Me.DataInicial_1.Name = "DataInicial_1"
        Me.DataInicial_1.Size = New System.Drawing.Size(104, 20)
        Me.DataInicial_1.TabIndex = 12
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.White
        Me.panel1.Controls.Add(Me.BtImprimir_1)
        Me.panel1.Controls.Add(Me.BtExportarExcel_1)
        Me.panel1.Controls.Add(Me.BtGerarConsulta_1)
        Me.panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel1.Location = New System.Drawing.Point(0, 0)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(722, 62)
        Me.panel1.TabIndex = 19
        '
        'BtImprimir_1
        '
        Me.BtImprimir_1.AllowDrop = True
        Me.BtImprimir_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtImprimir_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtImprimir_1.Image = CType(resources.GetObject("BtImprimir_1.Image"), System.Drawing.Image)
        Me.BtImprimir_1.Location = New System.Drawing.Point(675, 28)
        Me.BtImprimir_1.Name = "BtImprimir_1"
        Me.BtImprimir_1.Size = New System.Drawing.Size(44, 29)
        Me.BtImprimir_1.TabIndex = 22
        Me.c1SuperTooltip1.SetToolTip(Me.BtImprimir_1, "Imprimir planilha")
        Me.BtImprimir_1.UseVisualStyleBackColor = True
        '
        'BtExportarExcel_1
        '
        Me.BtExportarExcel_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtExportarExcel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtExportarExcel_1.Image = CType(resources.GetObject("BtExportarExcel_1.Image"), System.Drawing.Image)
        Me.BtExportarExcel_1.Location = New System.Drawing.Point(616, 28)
        Me.BtExportarExcel_1.Name = "BtExportarExcel_1"
        Me.BtExportarExcel_1.Size = New System.Drawing.Size(44, 29)
        Me.BtExportarExcel_1.TabIndex = 17
        Me.c1SuperTooltip1.SetToolTip(Me.BtExportarExcel_1, "Exportar para o excel")
        Me.BtExportarExcel_1.UseVisualStyleBackColor = True
        '
        'BtGerarConsulta_1
        '
        Me.BtGerarConsulta_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtGerarConsulta_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtGerarConsulta_1.Location = New System.Drawing.Point(485, 28)
        Me.BtGerarConsulta_1.Name = "BtGerarConsulta_1"
        Me.BtGerarConsulta_1.Size = New System.Drawing.Size(105, 29)
        Me.BtGerarConsulta_1.TabIndex = 16
        Me.BtGerarConsulta_1.Text = "Gerar Consulta"
        Me.BtGerarConsulta_1.UseVisualStyleBackColor = True
        '
        'GuiaFluxo
        '
        Me.GuiaFluxo.Controls.Add(Me.painelFluxo)
        Me.GuiaFluxo.Controls.Add(Me.PainelData)
        Me.GuiaFluxo.Controls.Add(Me.PainelLegenda)
        Me.GuiaFluxo.Location = New System.Drawing.Point(1, 24)
        Me.GuiaFluxo.Name = "GuiaFluxo"
        Me.GuiaFluxo.Size = New System.Drawing.Size(722, 491)
        Me.GuiaFluxo.TabIndex = 0
        Me.GuiaFluxo.Text = "Fluxo modelo 2"
        '
        'painelFluxo
        '
        Me.painelFluxo.BackColor = System.Drawing.Color.White
        Me.painelFluxo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelFluxo.Location = New System.Drawing.Point(0, 62)
        Me.painelFluxo.Name = "painelFluxo"
        Me.painelFluxo.Size = New System.Drawing.Size(722, 402)
        Me.painelFluxo.TabIndex = 7
        '
        'PainelData
        '
        Me.PainelData.BackColor = System.Drawing.Color.White
        Me.PainelData.Controls.Add(Me.BtImprimir_2)
        Me.PainelData.Controls.Add(Me.label4)
        Me.PainelData.Controls.Add(Me.cbConta)
        Me.PainelData.Controls.Add(Me.label3)
        Me.PainelData.Controls.Add(Me.cbFilial)
        Me.PainelData.Controls.Add(Me.BtExportar)
        Me.PainelData.Controls.Add(Me.BTFluxo)
        Me.PainelData.Controls.Add(Me.DataFinal_2)
        Me.PainelData.Controls.Add(Me.label2)
        Me.PainelData.Controls.Add(Me.DataInicial_2)
        Me.PainelData.Controls.Add(Me.label1)
        Me.PainelData.Dock = System.Windows.Forms.DockStyle.Top
        Me.PainelData.Location = New System.Drawing.Point(0, 0)
        Me.PainelData.Name = "PainelData"
        Me.PainelData.Size = New System.Drawing.Size(722, 62)
        Me.PainelData.TabIndex = 5
        '
        'BtImprimir_2
        '
        Me.BtImprimir_2.AllowDrop = True
        Me.BtImprimir_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtImprimir_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtImprimir_2.Image = CType(resources.GetObject("BtImprimir_2.Image"), System.Drawing.Image)
        Me.BtImprimir_2.Location = New System.Drawing.Point(677, 28)
        Me.BtImprimir_2.Name = "BtImprimir_2"
        Me.BtImprimir_2.Size = New System.Drawing.Size(44, 29)
        Me.BtImprimir_2.TabIndex = 23
        Me.c1SuperTooltip1.SetToolTip(Me.BtImprimir_2, "Imprimir planilha")
        Me.BtImprimir_2.UseVisualStyleBackColor = True
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.Location = New System.Drawing.Point(6, 33)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(40, 13)
        Me.label4.TabIndex = 9
        Me.label4.Text = "Conta"
        '
        'cbConta
        '
        Me.cbConta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbConta.FormattingEnabled = True
        Me.cbConta.Location = New System.Drawing.Point(53, 30)
        Me.cbConta.Name = "cbConta"
        Me.cbConta.Size = New System.Drawing.Size(372, 21)
        Me.cbConta.TabIndex = 3
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.Location = New System.Drawing.Point(14, 9)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(33, 13)
        Me.label3.TabIndex = 7
        Me.label3.Text = "Filial"
        '
        'cbFilial
        '
        Me.cbFilial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFilial.FormattingEnabled = True
        Me.cbFilial.Location = New System.Drawing.Point(53, 6)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(372, 21)
        Me.cbFilial.TabIndex = 0
        '
        'BtExportar
        '
        Me.BtExportar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtExportar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtExportar.Image = CType(resources.GetObject("BtExportar.Image"), System.Drawing.Image)
        Me.BtExportar.Location = New System.Drawing.Point(616, 28)
        Me.BtExportar.Name = "BtExportar"
        Me.BtExportar.Size = New System.Drawing.Size(44, 29)
        Me.BtExportar.TabIndex = 5
        Me.c1SuperTooltip1.SetToolTip(Me.BtExportar, "Exportar para o excel")
        Me.BtExportar.UseVisualStyleBackColor = True
        '
        'BTFluxo
        '
        Me.BTFluxo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTFluxo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTFluxo.Location = New System.Drawing.Point(485, 29)
        Me.BTFluxo.Name = "BTFluxo"
        Me.BTFluxo.Size = New System.Drawing.Size(105, 29)
        Me.BTFluxo.TabIndex = 4
        Me.BTFluxo.Text = "Gerar Consulta"
        Me.BTFluxo.UseVisualStyleBackColor = True
        '
        'DataFinal_2
        '
        Me.DataFinal_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataFinal_2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DataFinal_2.Location = New System.Drawing.Point(617, 5)
        Me.DataFinal_2.Name = "DataFinal_2"
        Me.DataFinal_2.Size = New System.Drawing.Size(104, 20)
        Me.DataFinal_2.TabIndex = 2
        '
        'label2
        '
        Me.label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label2.AutoSize = True
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(598, 8)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(14, 13)
        Me.label2.TabIndex = 2
        Me.label2.Text = "à"
        '
        'DataInicial_2
        '
        Me.DataInicial_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataInicial_2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DataInicial_2.Location = New System.Drawing.Point(485, 5)
        Me.DataInicial_2.Name = "DataInicial_2"
        Me.DataInicial_2.Size = New System.Drawing.Size(104, 20)
        Me.DataInicial_2.TabIndex = 1
        '
        'label1
        '
        Me.label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(431, 8)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(52, 13)
        Me.label1.TabIndex = 0
        Me.label1.Text = "Período"
        '
        'PainelLegenda
        '
        Me.PainelLegenda.BackColor = System.Drawing.Color.White
        Me.PainelLegenda.Controls.Add(Me.label12)
        Me.PainelLegenda.Controls.Add(Me.label13)
        Me.PainelLegenda.Controls.Add(Me.label10)
        Me.PainelLegenda.Controls.Add(Me.label11)
        Me.PainelLegenda.Controls.Add(Me.label8)
        Me.PainelLegenda.Controls.Add(Me.label9)
        Me.PainelLegenda.Controls.Add(Me.label5)
        Me.PainelLegenda.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PainelLegenda.Location = New System.Drawing.Point(0, 464)
        Me.PainelLegenda.Name = "PainelLegenda"
        Me.PainelLegenda.Size = New System.Drawing.Size(722, 27)
        Me.PainelLegenda.TabIndex = 6
        '
        'label12
        '
        Me.label12.AutoSize = True
        Me.label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label12.Location = New System.Drawing.Point(100, 7)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(47, 13)
        Me.label12.TabIndex = 13
        Me.label12.Text = "Crédito"
        '
        'label13
        '
        Me.label13.BackColor = System.Drawing.Color.CornflowerBlue
        Me.label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.label13.Location = New System.Drawing.Point(78, 5)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(18, 17)
        Me.label13.TabIndex = 12
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label10.Location = New System.Drawing.Point(300, 7)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(50, 13)
        Me.label10.TabIndex = 11
        Me.label10.Text = "Cheque"
        '
        'label11
        '
        Me.label11.BackColor = System.Drawing.Color.Yellow
        Me.label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.label11.Location = New System.Drawing.Point(279, 5)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(18, 17)
        Me.label11.TabIndex = 10
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label8.Location = New System.Drawing.Point(206, 7)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(44, 13)
        Me.label8.TabIndex = 9
        Me.label8.Text = "Débito"
        '
        'label9
        '
        Me.label9.BackColor = System.Drawing.Color.Red
        Me.label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.label9.Location = New System.Drawing.Point(184, 5)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(18, 17)
        Me.label9.TabIndex = 8
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label5.Location = New System.Drawing.Point(12, 7)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(60, 13)
        Me.label5.TabIndex = 5
        Me.label5.Text = "Legenda:"
        '
        'GuiaSaldoPrevisoes
        '
        Me.GuiaSaldoPrevisoes.Controls.Add(Me.painelPrevisaoPorTras)
        Me.GuiaSaldoPrevisoes.Controls.Add(Me.painelSaldo)
        Me.GuiaSaldoPrevisoes.Controls.Add(Me.painelObjetosSaldo)
        Me.GuiaSaldoPrevisoes.Location = New System.Drawing.Point(1, 24)
        Me.GuiaSaldoPrevisoes.Name = "GuiaSaldoPrevisoes"
        Me.GuiaSaldoPrevisoes.Size = New System.Drawing.Size(722, 491)
        Me.GuiaSaldoPrevisoes.TabIndex = 1
        Me.GuiaSaldoPrevisoes.Text = "Saldos e previsões"
        '
        'painelPrevisaoPorTras
        '
        Me.painelPrevisaoPorTras.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.painelPrevisaoPorTras.AutoScroll = True
        Me.painelPrevisaoPorTras.BackColor = System.Drawing.Color.White
        Me.painelPrevisaoPorTras.Controls.Add(Me.painelPrevisao)
        Me.painelPrevisaoPorTras.Controls.Add(Me.painelObjetosPrevisao)
        Me.painelPrevisaoPorTras.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelPrevisaoPorTras.Location = New System.Drawing.Point(0, 208)
        Me.painelPrevisaoPorTras.Name = "painelPrevisaoPorTras"
        Me.painelPrevisaoPorTras.Size = New System.Drawing.Size(722, 283)
        Me.painelPrevisaoPorTras.TabIndex = 1
        '
        'painelPrevisao
        '
        Me.painelPrevisao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelPrevisao.Location = New System.Drawing.Point(0, 41)
        Me.painelPrevisao.Name = "painelPrevisao"
        Me.painelPrevisao.Size = New System.Drawing.Size(722, 242)
        Me.painelPrevisao.TabIndex = 21
        '
        'painelObjetosPrevisao
        '
        Me.painelObjetosPrevisao.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelObjetosPrevisao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelObjetosPrevisao.Items.Add(Me.NavPrevisao)
        Me.painelObjetosPrevisao.Location = New System.Drawing.Point(0, 0)
        Me.painelObjetosPrevisao.Name = "painelObjetosPrevisao"
        Me.painelObjetosPrevisao.Size = New System.Drawing.Size(722, 41)
        Me.painelObjetosPrevisao.TabIndex = 20
        Me.painelObjetosPrevisao.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007
        '
        'NavPrevisao
        '
        Me.NavPrevisao.AddNewImage = CType(resources.GetObject("NavPrevisao.AddNewImage"), System.Drawing.Image)
        Me.NavPrevisao.AddNewToolTip = "Novo"
        Me.NavPrevisao.ApplyImage = CType(resources.GetObject("NavPrevisao.ApplyImage"), System.Drawing.Image)
        Me.NavPrevisao.ApplyToolTip = "Aplicar alterações"
        Me.NavPrevisao.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavPrevisao.CancelImage = CType(resources.GetObject("NavPrevisao.CancelImage"), System.Drawing.Image)
        Me.NavPrevisao.CancelToolTip = "Cancelar alterações"
        Me.NavPrevisao.CountLabelFormat = "de {0}"
        Me.NavPrevisao.DeleteImage = CType(resources.GetObject("NavPrevisao.DeleteImage"), System.Drawing.Image)
        Me.NavPrevisao.DeleteToolTip = "Excluir previsão"
        Me.NavPrevisao.Height = 35
        Me.NavPrevisao.MoveFirstImage = CType(resources.GetObject("NavPrevisao.MoveFirstImage"), System.Drawing.Image)
        Me.NavPrevisao.MoveFirstToolTip = "Primeiro"
        Me.NavPrevisao.MoveLastImage = CType(resources.GetObject("NavPrevisao.MoveLastImage"), System.Drawing.Image)
        Me.NavPrevisao.MoveLastToolTip = "Último"
        Me.NavPrevisao.MoveNextImage = CType(resources.GetObject("NavPrevisao.MoveNextImage"), System.Drawing.Image)
        Me.NavPrevisao.MoveNextToolTip = "Próximo"
        Me.NavPrevisao.MovePreviousImage = CType(resources.GetObject("NavPrevisao.MovePreviousImage"), System.Drawing.Image)
        Me.NavPrevisao.MovePreviousToolTip = "Anterior"
        Me.NavPrevisao.Name = "NavPrevisao"
        Me.NavPrevisao.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavPrevisao.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'painelSaldo
        '
        Me.painelSaldo.BackColor = System.Drawing.Color.White
        Me.painelSaldo.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelSaldo.Location = New System.Drawing.Point(0, 39)
        Me.painelSaldo.Name = "painelSaldo"
        Me.painelSaldo.Size = New System.Drawing.Size(722, 169)
        Me.painelSaldo.TabIndex = 0
        '
        'painelObjetosSaldo
        '
        Me.painelObjetosSaldo.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelObjetosSaldo.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelObjetosSaldo.Items.Add(Me.NavSaldo)
        Me.painelObjetosSaldo.Items.Add(Me.BtGravarSaldo)
        Me.painelObjetosSaldo.Items.Add(Me.BtRefreshSaldo)
        Me.painelObjetosSaldo.Location = New System.Drawing.Point(0, 0)
        Me.painelObjetosSaldo.Name = "painelObjetosSaldo"
        Me.painelObjetosSaldo.Size = New System.Drawing.Size(722, 39)
        Me.painelObjetosSaldo.TabIndex = 21
        Me.painelObjetosSaldo.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007
        '
        'NavSaldo
        '
        Me.NavSaldo.AddNewImage = CType(resources.GetObject("NavSaldo.AddNewImage"), System.Drawing.Image)
        Me.NavSaldo.AddNewToolTip = "Novo"
        Me.NavSaldo.ApplyImage = CType(resources.GetObject("NavSaldo.ApplyImage"), System.Drawing.Image)
        Me.NavSaldo.ApplyToolTip = "Aplicar alterações"
        Me.NavSaldo.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavSaldo.CancelImage = CType(resources.GetObject("NavSaldo.CancelImage"), System.Drawing.Image)
        Me.NavSaldo.CancelToolTip = "Cancelar alterações"
        Me.NavSaldo.CountLabelFormat = "de {0}"
        Me.NavSaldo.DeleteImage = CType(resources.GetObject("NavSaldo.DeleteImage"), System.Drawing.Image)
        Me.NavSaldo.DeleteToolTip = "Excluir Saldo"
        Me.NavSaldo.Height = 35
        Me.NavSaldo.MoveFirstImage = CType(resources.GetObject("NavSaldo.MoveFirstImage"), System.Drawing.Image)
        Me.NavSaldo.MoveFirstToolTip = "Primeiro"
        Me.NavSaldo.MoveLastImage = CType(resources.GetObject("NavSaldo.MoveLastImage"), System.Drawing.Image)
        Me.NavSaldo.MoveLastToolTip = "Último"
        Me.NavSaldo.MoveNextImage = CType(resources.GetObject("NavSaldo.MoveNextImage"), System.Drawing.Image)
        Me.NavSaldo.MoveNextToolTip = "Próximo"
        Me.NavSaldo.MovePreviousImage = CType(resources.GetObject("NavSaldo.MovePreviousImage"), System.Drawing.Image)
        Me.NavSaldo.MovePreviousToolTip = "Anterior"
        Me.NavSaldo.Name = "NavSaldo"
        Me.NavSaldo.NavigatorItems = CType(191, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavSaldo.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravarSaldo
        '
        Me.BtGravarSaldo.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravarSaldo.Image = CType(resources.GetObject("BtGravarSaldo.Image"), System.Drawing.Image)
        Me.BtGravarSaldo.Name = "BtGravarSaldo"
        Me.BtGravarSaldo.Text = "Gravar"
        '
        'BtRefreshSaldo
        '
        Me.BtRefreshSaldo.Image = CType(resources.GetObject("BtRefreshSaldo.Image"), System.Drawing.Image)
        Me.BtRefreshSaldo.Name = "BtRefreshSaldo"
        Me.BtRefreshSaldo.Text = "Refresh"
        '
        'c1SuperTooltip1
        '
        Me.c1SuperTooltip1.BackColor = System.Drawing.Color.Moccasin
        Me.c1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        '
        'FormFluxoCaixa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(724, 516)
        Me.Controls.Add(Me.c1DockingTab1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormFluxoCaixa"
        Me.Text = "Fluxo de caixa"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1DockingTab1.ResumeLayout(False)
        Me.Guia_fluxo_2.ResumeLayout(False)
        Me.Guia_fluxo_2.PerformLayout()
        Me.panel1.ResumeLayout(False)
        Me.GuiaFluxo.ResumeLayout(False)
        Me.PainelData.ResumeLayout(False)
        Me.PainelData.PerformLayout()
        Me.PainelLegenda.ResumeLayout(False)
        Me.PainelLegenda.PerformLayout()
        Me.GuiaSaldoPrevisoes.ResumeLayout(False)
        Me.painelPrevisaoPorTras.ResumeLayout(False)
        CType(Me.painelObjetosPrevisao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.painelObjetosSaldo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DialogoBox As System.Windows.Forms.SaveFileDialog
    Friend WithEvents c1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Friend WithEvents GuiaFluxo As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents painelFluxo As System.Windows.Forms.Panel
    Friend WithEvents PainelData As System.Windows.Forms.Panel
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents cbConta As System.Windows.Forms.ComboBox
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents cbFilial As System.Windows.Forms.ComboBox
    Friend WithEvents BtExportar As System.Windows.Forms.Button
    Friend WithEvents BTFluxo As System.Windows.Forms.Button
    Friend WithEvents DataFinal_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents DataInicial_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents PainelLegenda As System.Windows.Forms.Panel
    Friend WithEvents label12 As System.Windows.Forms.Label
    Friend WithEvents label13 As System.Windows.Forms.Label
    Friend WithEvents label10 As System.Windows.Forms.Label
    Friend WithEvents label11 As System.Windows.Forms.Label
    Friend WithEvents label8 As System.Windows.Forms.Label
    Friend WithEvents label9 As System.Windows.Forms.Label
    Friend WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents GuiaSaldoPrevisoes As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents Guia_fluxo_2 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents painelFluxo_2 As System.Windows.Forms.Panel
    Friend WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents cbConta_2 As System.Windows.Forms.ComboBox
    Friend WithEvents label7 As System.Windows.Forms.Label
    Friend WithEvents cbFilial_2 As System.Windows.Forms.ComboBox
    Friend WithEvents BtExportarExcel_1 As System.Windows.Forms.Button
    Friend WithEvents BtGerarConsulta_1 As System.Windows.Forms.Button
    Friend WithEvents DataFinal_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents label14 As System.Windows.Forms.Label
    Friend WithEvents label15 As System.Windows.Forms.Label
    Friend WithEvents DataInicial_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents panel1 As System.Windows.Forms.Panel
    Friend WithEvents painelPrevisaoPorTras As System.Windows.Forms.Panel
    Friend WithEvents painelSaldo As System.Windows.Forms.Panel
    Friend WithEvents painelObjetosPrevisao As C1.Win.C1InputPanel.C1InputPanel
    Friend WithEvents NavPrevisao As C1.Win.C1InputPanel.InputDataNavigator
    Friend WithEvents painelObjetosSaldo As C1.Win.C1InputPanel.C1InputPanel
    Friend WithEvents NavSaldo As C1.Win.C1InputPanel.InputDataNavigator
    Friend WithEvents BtGravarSaldo As C1.Win.C1InputPanel.InputButton
    Friend WithEvents BtRefreshSaldo As C1.Win.C1InputPanel.InputButton
    Friend WithEvents painelPrevisao As System.Windows.Forms.Panel
    Friend WithEvents BtImprimir_1 As System.Windows.Forms.Button
    Friend WithEvents c1SuperTooltip1 As C1.Win.C1SuperTooltip.C1SuperTooltip
    Friend WithEvents BtImprimir_2 As System.Windows.Forms.Button
End Class
