<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAnaliseFinanceira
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAnaliseFinanceira))
        Me.painelCabecalho = New System.Windows.Forms.Panel()
        Me.BtGerar = New System.Windows.Forms.Button()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.data_final = New System.Windows.Forms.DateTimePicker()
        Me.data_inicial = New System.Windows.Forms.DateTimePicker()
        Me.RB2D = New System.Windows.Forms.RadioButton()
        Me.RB3D = New System.Windows.Forms.RadioButton()
        Me.label1 = New System.Windows.Forms.Label()
        Me.cbTipoGrafico = New System.Windows.Forms.ComboBox()
        Me.GuiasRelatorio = New C1.Win.C1Command.C1DockingTab()
        Me.GuiaGrafico = New C1.Win.C1Command.C1DockingTabPage()
        Me.painelGrafico = New C1.Win.C1InputPanel.C1InputPanel()
        Me.GuiaRecebimento = New C1.Win.C1Command.C1DockingTabPage()
        Me.painelRecebimento = New C1.Win.C1InputPanel.C1InputPanel()
        Me.GuiaPagamento = New C1.Win.C1Command.C1DockingTabPage()
        Me.painelPagamento = New C1.Win.C1InputPanel.C1InputPanel()
        Me.Grafico = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ToolTipBelvebex = New System.Windows.Forms.ToolTip(Me.components)
        Me.label4 = New System.Windows.Forms.Label()
        Me.cbFilial = New System.Windows.Forms.ComboBox()
        Me.LblGrupoEmpresa = New System.Windows.Forms.Label()
        Me.cbGrupoEmpresas = New System.Windows.Forms.ComboBox()
        Me.bt_retirarCores = New System.Windows.Forms.Button()
        Me.bt_expandir = New System.Windows.Forms.Button()
        Me.bt_contrair = New System.Windows.Forms.Button()
        Me.BtImprimir = New System.Windows.Forms.Button()
        Me.BtExportarExcel = New System.Windows.Forms.Button()
        Me.DialogoBox = New System.Windows.Forms.SaveFileDialog()
        Me.painelCabecalho.SuspendLayout()
        CType(Me.GuiasRelatorio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiasRelatorio.SuspendLayout()
        Me.GuiaGrafico.SuspendLayout()
        CType(Me.painelGrafico, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaRecebimento.SuspendLayout()
        CType(Me.painelRecebimento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaPagamento.SuspendLayout()
        CType(Me.painelPagamento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grafico, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'painelCabecalho
        '
        Me.painelCabecalho.BackColor = System.Drawing.Color.White
        Me.painelCabecalho.Controls.Add(Me.bt_retirarCores)
        Me.painelCabecalho.Controls.Add(Me.bt_expandir)
        Me.painelCabecalho.Controls.Add(Me.bt_contrair)
        Me.painelCabecalho.Controls.Add(Me.BtImprimir)
        Me.painelCabecalho.Controls.Add(Me.BtExportarExcel)
        Me.painelCabecalho.Controls.Add(Me.LblGrupoEmpresa)
        Me.painelCabecalho.Controls.Add(Me.cbGrupoEmpresas)
        Me.painelCabecalho.Controls.Add(Me.label4)
        Me.painelCabecalho.Controls.Add(Me.cbFilial)
        Me.painelCabecalho.Controls.Add(Me.BtGerar)
        Me.painelCabecalho.Controls.Add(Me.label2)
        Me.painelCabecalho.Controls.Add(Me.label3)
        Me.painelCabecalho.Controls.Add(Me.data_final)
        Me.painelCabecalho.Controls.Add(Me.data_inicial)
        Me.painelCabecalho.Controls.Add(Me.RB2D)
        Me.painelCabecalho.Controls.Add(Me.RB3D)
        Me.painelCabecalho.Controls.Add(Me.label1)
        Me.painelCabecalho.Controls.Add(Me.cbTipoGrafico)
        Me.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelCabecalho.Location = New System.Drawing.Point(0, 0)
        Me.painelCabecalho.Name = "painelCabecalho"
        Me.painelCabecalho.Size = New System.Drawing.Size(754, 93)
        Me.painelCabecalho.TabIndex = 4
        '
        'BtGerar
        '
        Me.BtGerar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtGerar.Location = New System.Drawing.Point(4, 62)
        Me.BtGerar.Name = "BtGerar"
        Me.BtGerar.Size = New System.Drawing.Size(59, 29)
        Me.BtGerar.TabIndex = 53
        Me.BtGerar.Text = "Gerar"
        Me.BtGerar.UseVisualStyleBackColor = True
        '
        'label2
        '
        Me.label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label2.AutoSize = True
        Me.label2.BackColor = System.Drawing.Color.White
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(535, 41)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(14, 13)
        Me.label2.TabIndex = 52
        Me.label2.Text = "à"
        '
        'label3
        '
        Me.label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label3.AutoSize = True
        Me.label3.BackColor = System.Drawing.Color.White
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.Location = New System.Drawing.Point(371, 41)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(52, 13)
        Me.label3.TabIndex = 51
        Me.label3.Text = "Período"
        '
        'data_final
        '
        Me.data_final.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.data_final.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.data_final.Location = New System.Drawing.Point(555, 38)
        Me.data_final.Name = "data_final"
        Me.data_final.Size = New System.Drawing.Size(104, 20)
        Me.data_final.TabIndex = 50
        Me.ToolTipBelvebex.SetToolTip(Me.data_final, "Este período é de recebimento e de pagamentos (Data da baixa)")
        '
        'data_inicial
        '
        Me.data_inicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.data_inicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.data_inicial.Location = New System.Drawing.Point(426, 38)
        Me.data_inicial.Name = "data_inicial"
        Me.data_inicial.Size = New System.Drawing.Size(104, 20)
        Me.data_inicial.TabIndex = 49
        Me.ToolTipBelvebex.SetToolTip(Me.data_inicial, "Este período é de recebimento e de pagamentos (Data da baixa)")
        '
        'RB2D
        '
        Me.RB2D.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RB2D.AutoSize = True
        Me.RB2D.Location = New System.Drawing.Point(703, 1)
        Me.RB2D.Name = "RB2D"
        Me.RB2D.Size = New System.Drawing.Size(39, 17)
        Me.RB2D.TabIndex = 48
        Me.RB2D.TabStop = True
        Me.RB2D.Text = "2D"
        Me.RB2D.UseVisualStyleBackColor = True
        '
        'RB3D
        '
        Me.RB3D.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RB3D.AutoSize = True
        Me.RB3D.Location = New System.Drawing.Point(703, 19)
        Me.RB3D.Name = "RB3D"
        Me.RB3D.Size = New System.Drawing.Size(39, 17)
        Me.RB3D.TabIndex = 47
        Me.RB3D.Text = "3D"
        Me.RB3D.UseVisualStyleBackColor = True
        '
        'label1
        '
        Me.label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.White
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(43, 12)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(77, 13)
        Me.label1.TabIndex = 46
        Me.label1.Text = "Tipo Gráfico"
        '
        'cbTipoGrafico
        '
        Me.cbTipoGrafico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoGrafico.FormattingEnabled = True
        Me.cbTipoGrafico.Location = New System.Drawing.Point(126, 8)
        Me.cbTipoGrafico.Name = "cbTipoGrafico"
        Me.cbTipoGrafico.Size = New System.Drawing.Size(240, 21)
        Me.cbTipoGrafico.TabIndex = 45
        '
        'GuiasRelatorio
        '
        Me.GuiasRelatorio.Controls.Add(Me.GuiaGrafico)
        Me.GuiasRelatorio.Controls.Add(Me.GuiaRecebimento)
        Me.GuiasRelatorio.Controls.Add(Me.GuiaPagamento)
        Me.GuiasRelatorio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GuiasRelatorio.Indent = 0
        Me.GuiasRelatorio.Location = New System.Drawing.Point(0, 93)
        Me.GuiasRelatorio.MultiLine = True
        Me.GuiasRelatorio.Name = "GuiasRelatorio"
        Me.GuiasRelatorio.Size = New System.Drawing.Size(754, 370)
        Me.GuiasRelatorio.TabIndex = 25
        Me.GuiasRelatorio.TabsSpacing = 5
        Me.GuiasRelatorio.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.GuiasRelatorio.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.GuiasRelatorio.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'GuiaGrafico
        '
        Me.GuiaGrafico.Controls.Add(Me.Grafico)
        Me.GuiaGrafico.Controls.Add(Me.painelGrafico)
        Me.GuiaGrafico.Location = New System.Drawing.Point(1, 24)
        Me.GuiaGrafico.Name = "GuiaGrafico"
        Me.GuiaGrafico.Size = New System.Drawing.Size(752, 345)
        Me.GuiaGrafico.TabIndex = 36
        Me.GuiaGrafico.Text = "Gráfico da análise"
        '
        'painelGrafico
        '
        Me.painelGrafico.BackColor = System.Drawing.Color.White
        Me.painelGrafico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGrafico.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelGrafico.Location = New System.Drawing.Point(0, 0)
        Me.painelGrafico.Name = "painelGrafico"
        Me.painelGrafico.Size = New System.Drawing.Size(752, 345)
        Me.painelGrafico.TabIndex = 30
        '
        'GuiaRecebimento
        '
        Me.GuiaRecebimento.Controls.Add(Me.painelRecebimento)
        Me.GuiaRecebimento.Location = New System.Drawing.Point(1, 24)
        Me.GuiaRecebimento.Name = "GuiaRecebimento"
        Me.GuiaRecebimento.Size = New System.Drawing.Size(752, 345)
        Me.GuiaRecebimento.TabIndex = 24
        Me.GuiaRecebimento.Text = "Recebimentos no período"
        '
        'painelRecebimento
        '
        Me.painelRecebimento.BackColor = System.Drawing.Color.White
        Me.painelRecebimento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelRecebimento.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelRecebimento.Location = New System.Drawing.Point(0, 0)
        Me.painelRecebimento.Name = "painelRecebimento"
        Me.painelRecebimento.Size = New System.Drawing.Size(752, 345)
        Me.painelRecebimento.TabIndex = 29
        '
        'GuiaPagamento
        '
        Me.GuiaPagamento.Controls.Add(Me.painelPagamento)
        Me.GuiaPagamento.Location = New System.Drawing.Point(1, 24)
        Me.GuiaPagamento.Name = "GuiaPagamento"
        Me.GuiaPagamento.Size = New System.Drawing.Size(752, 345)
        Me.GuiaPagamento.TabIndex = 32
        Me.GuiaPagamento.Text = "Pagamentos no período"
        '
        'painelPagamento
        '
        Me.painelPagamento.BackColor = System.Drawing.Color.White
        Me.painelPagamento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelPagamento.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelPagamento.Location = New System.Drawing.Point(0, 0)
        Me.painelPagamento.Name = "painelPagamento"
        Me.painelPagamento.Size = New System.Drawing.Size(752, 345)
        Me.painelPagamento.TabIndex = 30
        '
        'Grafico
        '
        ChartArea1.AxisY.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated90
        ChartArea1.Name = "ChartArea1"
        Me.Grafico.ChartAreas.Add(ChartArea1)
        Me.RB2D.Checked = True
        Me.Grafico.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Font = New System.Drawing.Font("Arial Narrow", 8.0!)
        Legend1.IsTextAutoFit = False
        Legend1.Name = "Legenda"
        Legend1.TextWrapThreshold = 0
        Legend1.TitleFont = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend1.TitleSeparator = System.Windows.Forms.DataVisualization.Charting.LegendSeparatorStyle.GradientLine
        Me.Grafico.Legends.Add(Legend1)
        Me.Grafico.Location = New System.Drawing.Point(0, 0)
        Me.Grafico.Name = "Grafico"
        Me.Grafico.Size = New System.Drawing.Size(752, 345)
        Me.Grafico.TabIndex = 31
        Me.Grafico.Text = "chart1"
        '
        'ToolTipBelvebex
        '
        Me.ToolTipBelvebex.AutomaticDelay = 1000
        Me.ToolTipBelvebex.ShowAlways = True
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.BackColor = System.Drawing.Color.White
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.Location = New System.Drawing.Point(372, 12)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(33, 13)
        Me.label4.TabIndex = 55
        Me.label4.Text = "Filial"
        '
        'cbFilial
        '
        Me.cbFilial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.FormattingEnabled = True
        Me.cbFilial.Location = New System.Drawing.Point(409, 8)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(275, 21)
        Me.cbFilial.TabIndex = 54
        '
        'LblGrupoEmpresa
        '
        Me.LblGrupoEmpresa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblGrupoEmpresa.AutoSize = True
        Me.LblGrupoEmpresa.BackColor = System.Drawing.Color.White
        Me.LblGrupoEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrupoEmpresa.Location = New System.Drawing.Point(6, 42)
        Me.LblGrupoEmpresa.Name = "LblGrupoEmpresa"
        Me.LblGrupoEmpresa.Size = New System.Drawing.Size(116, 13)
        Me.LblGrupoEmpresa.TabIndex = 57
        Me.LblGrupoEmpresa.Text = "Grupo de empresas"
        '
        'cbGrupoEmpresas
        '
        Me.cbGrupoEmpresas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbGrupoEmpresas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGrupoEmpresas.FormattingEnabled = True
        Me.cbGrupoEmpresas.Location = New System.Drawing.Point(126, 38)
        Me.cbGrupoEmpresas.Name = "cbGrupoEmpresas"
        Me.cbGrupoEmpresas.Size = New System.Drawing.Size(240, 21)
        Me.cbGrupoEmpresas.TabIndex = 56
        '
        'bt_retirarCores
        '
        Me.bt_retirarCores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_retirarCores.Location = New System.Drawing.Point(191, 62)
        Me.bt_retirarCores.Name = "bt_retirarCores"
        Me.bt_retirarCores.Size = New System.Drawing.Size(53, 29)
        Me.bt_retirarCores.TabIndex = 62
        Me.bt_retirarCores.Text = "Cores"
        Me.bt_retirarCores.UseVisualStyleBackColor = True
        '
        'bt_expandir
        '
        Me.bt_expandir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_expandir.Location = New System.Drawing.Point(127, 62)
        Me.bt_expandir.Name = "bt_expandir"
        Me.bt_expandir.Size = New System.Drawing.Size(64, 29)
        Me.bt_expandir.TabIndex = 61
        Me.bt_expandir.Text = "Expandir"
        Me.bt_expandir.UseVisualStyleBackColor = True
        '
        'bt_contrair
        '
        Me.bt_contrair.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_contrair.Location = New System.Drawing.Point(63, 62)
        Me.bt_contrair.Name = "bt_contrair"
        Me.bt_contrair.Size = New System.Drawing.Size(64, 29)
        Me.bt_contrair.TabIndex = 60
        Me.bt_contrair.Text = "Contrair"
        Me.bt_contrair.UseVisualStyleBackColor = True
        '
        'BtImprimir
        '
        Me.BtImprimir.AllowDrop = True
        Me.BtImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtImprimir.Image = CType(resources.GetObject("BtImprimir.Image"), System.Drawing.Image)
        Me.BtImprimir.Location = New System.Drawing.Point(288, 62)
        Me.BtImprimir.Name = "BtImprimir"
        Me.BtImprimir.Size = New System.Drawing.Size(44, 29)
        Me.BtImprimir.TabIndex = 59
        Me.BtImprimir.UseVisualStyleBackColor = True
        '
        'BtExportarExcel
        '
        Me.BtExportarExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtExportarExcel.Image = CType(resources.GetObject("BtExportarExcel.Image"), System.Drawing.Image)
        Me.BtExportarExcel.Location = New System.Drawing.Point(244, 62)
        Me.BtExportarExcel.Name = "BtExportarExcel"
        Me.BtExportarExcel.Size = New System.Drawing.Size(44, 29)
        Me.BtExportarExcel.TabIndex = 58
        Me.BtExportarExcel.UseVisualStyleBackColor = True
        '
        'FormAnaliseFinanceira
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(754, 463)
        Me.Controls.Add(Me.GuiasRelatorio)
        Me.Controls.Add(Me.painelCabecalho)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormAnaliseFinanceira"
        Me.Text = "FormAnaliseFinanceira"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.painelCabecalho.ResumeLayout(False)
        Me.painelCabecalho.PerformLayout()
        CType(Me.GuiasRelatorio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiasRelatorio.ResumeLayout(False)
        Me.GuiaGrafico.ResumeLayout(False)
        CType(Me.painelGrafico, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaRecebimento.ResumeLayout(False)
        CType(Me.painelRecebimento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaPagamento.ResumeLayout(False)
        CType(Me.painelPagamento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grafico, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private painelCabecalho As System.Windows.Forms.Panel
    Private WithEvents RB2D As System.Windows.Forms.RadioButton
    Private WithEvents RB3D As System.Windows.Forms.RadioButton
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents cbTipoGrafico As System.Windows.Forms.ComboBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents data_final As System.Windows.Forms.DateTimePicker
    Private WithEvents data_inicial As System.Windows.Forms.DateTimePicker
    Private WithEvents BtGerar As System.Windows.Forms.Button
    Private WithEvents GuiasRelatorio As C1.Win.C1Command.C1DockingTab
    Private WithEvents GuiaGrafico As C1.Win.C1Command.C1DockingTabPage
    Private WithEvents painelGrafico As C1.Win.C1InputPanel.C1InputPanel
    Private WithEvents GuiaRecebimento As C1.Win.C1Command.C1DockingTabPage
    Private WithEvents painelRecebimento As C1.Win.C1InputPanel.C1InputPanel
    Private WithEvents GuiaPagamento As C1.Win.C1Command.C1DockingTabPage
    Private WithEvents painelPagamento As C1.Win.C1InputPanel.C1InputPanel
    Private WithEvents Grafico As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend ToolTipBelvebex As System.Windows.Forms.ToolTip
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents cbFilial As System.Windows.Forms.ComboBox
    Private WithEvents LblGrupoEmpresa As System.Windows.Forms.Label
    Private WithEvents cbGrupoEmpresas As System.Windows.Forms.ComboBox
    Private WithEvents bt_retirarCores As System.Windows.Forms.Button
    Private WithEvents bt_expandir As System.Windows.Forms.Button
    Private WithEvents bt_contrair As System.Windows.Forms.Button
    Private WithEvents BtImprimir As System.Windows.Forms.Button
    Private WithEvents BtExportarExcel As System.Windows.Forms.Button
    Private WithEvents DialogoBox As System.Windows.Forms.SaveFileDialog
End Class
