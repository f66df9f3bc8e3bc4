<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormReceitaDespesa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormReceitaDespesa))
        Me.painelParametros = New System.Windows.Forms.Panel()
        Me.TxtParteNome = New C1.Win.C1Input.C1TextBox()
        Me.LblFornecedor = New System.Windows.Forms.Label()
        Me.Check_receitas = New System.Windows.Forms.CheckBox()
        Me.bt_retirarCores = New System.Windows.Forms.Button()
        Me.LblFiltroData = New System.Windows.Forms.Label()
        Me.cbFiltrarData = New System.Windows.Forms.ComboBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.cbFilial = New System.Windows.Forms.ComboBox()
        Me.data_final = New System.Windows.Forms.DateTimePicker()
        Me.data_inicial = New System.Windows.Forms.DateTimePicker()
        Me.bt_expandir = New System.Windows.Forms.Button()
        Me.bt_contrair = New System.Windows.Forms.Button()
        Me.BtImprimir_1 = New System.Windows.Forms.Button()
        Me.BtExportarExcel_1 = New System.Windows.Forms.Button()
        Me.BtGerarConsulta_1 = New System.Windows.Forms.Button()
        Me.DialogoBox = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTipBelvebex = New System.Windows.Forms.ToolTip(Me.components)
        Me.painelDespesa = New System.Windows.Forms.Panel()
        Me.c1DockingTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.GuiaAnalitico = New C1.Win.C1Command.C1DockingTabPage()
        Me.painelGradeAnalitico = New C1.Win.C1InputPanel.C1InputPanel()
        Me.GuiaSintetico = New C1.Win.C1Command.C1DockingTabPage()
        Me.painelGradeSintetico = New C1.Win.C1InputPanel.C1InputPanel()
        Me.colorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.GuiaAgrupador = New C1.Win.C1Command.C1DockingTabPage()
        Me.c1InputPanel1 = New C1.Win.C1InputPanel.C1InputPanel()
        Me.painelAgrupador = New System.Windows.Forms.Panel()
        Me.painelParametros.SuspendLayout()
        CType(Me.TxtParteNome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelDespesa.SuspendLayout()
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1DockingTab1.SuspendLayout()
        Me.GuiaAnalitico.SuspendLayout()
        CType(Me.painelGradeAnalitico, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaSintetico.SuspendLayout()
        CType(Me.painelGradeSintetico, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaAgrupador.SuspendLayout()
        CType(Me.c1InputPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'painelParametros
        '
        Me.painelParametros.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.painelParametros.BackColor = System.Drawing.Color.White
        Me.painelParametros.Controls.Add(Me.TxtParteNome)
        Me.painelParametros.Controls.Add(Me.LblFornecedor)
        Me.painelParametros.Controls.Add(Me.Check_receitas)
        Me.painelParametros.Controls.Add(Me.bt_retirarCores)
        Me.painelParametros.Controls.Add(Me.LblFiltroData)
        Me.painelParametros.Controls.Add(Me.cbFiltrarData)
        Me.painelParametros.Controls.Add(Me.label1)
        Me.painelParametros.Controls.Add(Me.label2)
        Me.painelParametros.Controls.Add(Me.label3)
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
        Me.painelParametros.Size = New System.Drawing.Size(860, 91)
        Me.painelParametros.TabIndex = 20
        '
        'TxtParteNome
        '
        Me.TxtParteNome.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtParteNome.BackColor = System.Drawing.Color.White
        Me.TxtParteNome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtParteNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtParteNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtParteNome.Location = New System.Drawing.Point(608, 36)
        Me.TxtParteNome.MaxLength = 50
        Me.TxtParteNome.Name = "TxtParteNome"
        Me.TxtParteNome.Size = New System.Drawing.Size(236, 18)
        Me.TxtParteNome.TabIndex = 168
        Me.TxtParteNome.Tag = Nothing
        Me.ToolTipBelvebex.SetToolTip(Me.TxtParteNome, "Você pode utilizar parte do nome do fornecedor ou colaborador para a pesquisa")
        Me.TxtParteNome.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        '
        'LblFornecedor
        '
        Me.LblFornecedor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblFornecedor.AutoSize = True
        Me.LblFornecedor.BackColor = System.Drawing.Color.White
        Me.LblFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFornecedor.Location = New System.Drawing.Point(459, 38)
        Me.LblFornecedor.Name = "LblFornecedor"
        Me.LblFornecedor.Size = New System.Drawing.Size(145, 13)
        Me.LblFornecedor.TabIndex = 35
        Me.LblFornecedor.Text = "Fornecedor/Colaborador"
        '
        'Check_receitas
        '
        Me.Check_receitas.AutoSize = True
        Me.Check_receitas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_receitas.Location = New System.Drawing.Point(77, 37)
        Me.Check_receitas.Name = "Check_receitas"
        Me.Check_receitas.Size = New System.Drawing.Size(117, 17)
        Me.Check_receitas.TabIndex = 34
        Me.Check_receitas.Text = "Mostrar receitas"
        Me.Check_receitas.UseVisualStyleBackColor = True
        '
        'bt_retirarCores
        '
        Me.bt_retirarCores.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_retirarCores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_retirarCores.Location = New System.Drawing.Point(703, 56)
        Me.bt_retirarCores.Name = "bt_retirarCores"
        Me.bt_retirarCores.Size = New System.Drawing.Size(53, 29)
        Me.bt_retirarCores.TabIndex = 33
        Me.bt_retirarCores.Text = "Cores"
        Me.ToolTipBelvebex.SetToolTip(Me.bt_retirarCores, "Utilize a remoção de cores para imprimir a planilha em preto e branco")
        Me.bt_retirarCores.UseVisualStyleBackColor = True
        '
        'LblFiltroData
        '
        Me.LblFiltroData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblFiltroData.AutoSize = True
        Me.LblFiltroData.BackColor = System.Drawing.Color.White
        Me.LblFiltroData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFiltroData.Location = New System.Drawing.Point(322, 14)
        Me.LblFiltroData.Name = "LblFiltroData"
        Me.LblFiltroData.Size = New System.Drawing.Size(68, 13)
        Me.LblFiltroData.TabIndex = 32
        Me.LblFiltroData.Text = "Filtrar data"
        '
        'cbFiltrarData
        '
        Me.cbFiltrarData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFiltrarData.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbFiltrarData.FormattingEnabled = True
        Me.cbFiltrarData.Location = New System.Drawing.Point(393, 11)
        Me.cbFiltrarData.Name = "cbFiltrarData"
        Me.cbFiltrarData.Size = New System.Drawing.Size(160, 21)
        Me.cbFiltrarData.TabIndex = 31
        Me.ToolTipBelvebex.SetToolTip(Me.cbFiltrarData, "Escolhe como o relatório deve filtrar a data das despesas")
        '
        'label1
        '
        Me.label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.White
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(39, 15)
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
        Me.label2.Location = New System.Drawing.Point(722, 15)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(14, 13)
        Me.label2.TabIndex = 29
        Me.label2.Text = "à"
        '
        'label3
        '
        Me.label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label3.AutoSize = True
        Me.label3.BackColor = System.Drawing.Color.White
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.Location = New System.Drawing.Point(555, 15)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(52, 13)
        Me.label3.TabIndex = 28
        Me.label3.Text = "Período"
        '
        'cbFilial
        '
        Me.cbFilial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.FormattingEnabled = True
        Me.cbFilial.Location = New System.Drawing.Point(77, 12)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(239, 21)
        Me.cbFilial.TabIndex = 25
        '
        'data_final
        '
        Me.data_final.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.data_final.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.data_final.Location = New System.Drawing.Point(740, 12)
        Me.data_final.Name = "data_final"
        Me.data_final.Size = New System.Drawing.Size(104, 20)
        Me.data_final.TabIndex = 27
        '
        'data_inicial
        '
        Me.data_inicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.data_inicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.data_inicial.Location = New System.Drawing.Point(608, 12)
        Me.data_inicial.Name = "data_inicial"
        Me.data_inicial.Size = New System.Drawing.Size(104, 20)
        Me.data_inicial.TabIndex = 26
        '
        'bt_expandir
        '
        Me.bt_expandir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_expandir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_expandir.Location = New System.Drawing.Point(632, 56)
        Me.bt_expandir.Name = "bt_expandir"
        Me.bt_expandir.Size = New System.Drawing.Size(64, 29)
        Me.bt_expandir.TabIndex = 24
        Me.bt_expandir.Text = "Expandir"
        Me.bt_expandir.UseVisualStyleBackColor = True
        '
        'bt_contrair
        '
        Me.bt_contrair.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_contrair.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_contrair.Location = New System.Drawing.Point(561, 56)
        Me.bt_contrair.Name = "bt_contrair"
        Me.bt_contrair.Size = New System.Drawing.Size(64, 29)
        Me.bt_contrair.TabIndex = 23
        Me.bt_contrair.Text = "Contrair"
        Me.bt_contrair.UseVisualStyleBackColor = True
        '
        'BtImprimir_1
        '
        Me.BtImprimir_1.AllowDrop = True
        Me.BtImprimir_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtImprimir_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtImprimir_1.Image = CType(resources.GetObject("BtImprimir_1.Image"), System.Drawing.Image)
        Me.BtImprimir_1.Location = New System.Drawing.Point(802, 56)
        Me.BtImprimir_1.Name = "BtImprimir_1"
        Me.BtImprimir_1.Size = New System.Drawing.Size(44, 29)
        Me.BtImprimir_1.TabIndex = 22
        Me.BtImprimir_1.UseVisualStyleBackColor = True
        '
        'BtExportarExcel_1
        '
        Me.BtExportarExcel_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtExportarExcel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtExportarExcel_1.Image = CType(resources.GetObject("BtExportarExcel_1.Image"), System.Drawing.Image)
        Me.BtExportarExcel_1.Location = New System.Drawing.Point(757, 56)
        Me.BtExportarExcel_1.Name = "BtExportarExcel_1"
        Me.BtExportarExcel_1.Size = New System.Drawing.Size(44, 29)
        Me.BtExportarExcel_1.TabIndex = 17
        Me.ToolTipBelvebex.SetToolTip(Me.BtExportarExcel_1, "Exporte a planilha para o excel")
        Me.BtExportarExcel_1.UseVisualStyleBackColor = True
        '
        'BtGerarConsulta_1
        '
        Me.BtGerarConsulta_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtGerarConsulta_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtGerarConsulta_1.Location = New System.Drawing.Point(454, 56)
        Me.BtGerarConsulta_1.Name = "BtGerarConsulta_1"
        Me.BtGerarConsulta_1.Size = New System.Drawing.Size(100, 29)
        Me.BtGerarConsulta_1.TabIndex = 16
        Me.BtGerarConsulta_1.Text = "Gerar Consulta"
        Me.BtGerarConsulta_1.UseVisualStyleBackColor = True
        '
        'ToolTipBelvebex
        '
        Me.ToolTipBelvebex.AutomaticDelay = 1000
        Me.ToolTipBelvebex.ShowAlways = True
        '
        'painelDespesa
        '
        Me.painelDespesa.Controls.Add(Me.c1DockingTab1)
        Me.painelDespesa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelDespesa.Location = New System.Drawing.Point(0, 91)
        Me.painelDespesa.Name = "painelDespesa"
        Me.painelDespesa.Size = New System.Drawing.Size(860, 472)
        Me.painelDespesa.TabIndex = 21
        '
        'c1DockingTab1
        '
        Me.c1DockingTab1.Controls.Add(Me.GuiaAnalitico)
        Me.c1DockingTab1.Controls.Add(Me.GuiaSintetico)
        Me.c1DockingTab1.Controls.Add(Me.GuiaAgrupador)
        Me.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1DockingTab1.Indent = 0
        Me.c1DockingTab1.Location = New System.Drawing.Point(0, 0)
        Me.c1DockingTab1.MultiLine = True
        Me.c1DockingTab1.Name = "c1DockingTab1"
        Me.c1DockingTab1.Size = New System.Drawing.Size(860, 472)
        Me.c1DockingTab1.TabIndex = 2
        Me.c1DockingTab1.TabsSpacing = 5
        Me.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.VisualStudio
        Me.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'GuiaAnalitico
        '
        Me.GuiaAnalitico.Controls.Add(Me.painelGradeAnalitico)
        Me.GuiaAnalitico.Location = New System.Drawing.Point(1, 24)
        Me.GuiaAnalitico.Name = "GuiaAnalitico"
        Me.GuiaAnalitico.Size = New System.Drawing.Size(858, 447)
        Me.GuiaAnalitico.TabIndex = 22
        Me.GuiaAnalitico.Text = "Analítico"
        '
        'painelGradeAnalitico
        '
        Me.painelGradeAnalitico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGradeAnalitico.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelGradeAnalitico.Location = New System.Drawing.Point(0, 0)
        Me.painelGradeAnalitico.Name = "painelGradeAnalitico"
        Me.painelGradeAnalitico.Size = New System.Drawing.Size(858, 447)
        Me.painelGradeAnalitico.TabIndex = 26
        '
        'GuiaSintetico
        '
        Me.GuiaSintetico.Controls.Add(Me.painelGradeSintetico)
        Me.GuiaSintetico.Location = New System.Drawing.Point(1, 24)
        Me.GuiaSintetico.Name = "GuiaSintetico"
        Me.GuiaSintetico.Size = New System.Drawing.Size(858, 447)
        Me.GuiaSintetico.TabIndex = 23
        Me.GuiaSintetico.Text = "Sintético"
        '
        'painelGradeSintetico
        '
        Me.painelGradeSintetico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGradeSintetico.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelGradeSintetico.Location = New System.Drawing.Point(0, 0)
        Me.painelGradeSintetico.Name = "painelGradeSintetico"
        Me.painelGradeSintetico.Size = New System.Drawing.Size(858, 447)
        Me.painelGradeSintetico.TabIndex = 28
        '
        'GuiaAgrupador
        '
        Me.GuiaAgrupador.Controls.Add(Me.painelAgrupador)
        Me.GuiaAgrupador.Controls.Add(Me.c1InputPanel1)
        Me.GuiaAgrupador.Location = New System.Drawing.Point(1, 24)
        Me.GuiaAgrupador.Name = "GuiaAgrupador"
        Me.GuiaAgrupador.Size = New System.Drawing.Size(858, 447)
        Me.GuiaAgrupador.TabIndex = 24
        Me.GuiaAgrupador.Text = "Agrupador"
        '
        'c1InputPanel1
        '
        Me.c1InputPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1InputPanel1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1InputPanel1.Location = New System.Drawing.Point(0, 0)
        Me.c1InputPanel1.Name = "c1InputPanel1"
        Me.c1InputPanel1.Size = New System.Drawing.Size(858, 447)
        Me.c1InputPanel1.TabIndex = 27
        '
        'painelAgrupador
        '
        Me.painelAgrupador.BackColor = System.Drawing.Color.White
        Me.painelAgrupador.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelAgrupador.Location = New System.Drawing.Point(0, 0)
        Me.painelAgrupador.Name = "painelAgrupador"
        Me.painelAgrupador.Size = New System.Drawing.Size(858, 447)
        Me.painelAgrupador.TabIndex = 28
        '
        'FormReceitaDespesa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 563)
        Me.Controls.Add(Me.painelDespesa)
        Me.Controls.Add(Me.painelParametros)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormReceitaDespesa"
        Me.Text = "Relatório de custos do exercício"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.painelParametros.ResumeLayout(False)
        Me.painelParametros.PerformLayout()
        CType(Me.TxtParteNome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelDespesa.ResumeLayout(False)
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1DockingTab1.ResumeLayout(False)
        Me.GuiaAnalitico.ResumeLayout(False)
        CType(Me.painelGradeAnalitico, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaSintetico.ResumeLayout(False)
        CType(Me.painelGradeSintetico, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaAgrupador.ResumeLayout(False)
        CType(Me.c1InputPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private painelParametros As System.Windows.Forms.Panel
    Private WithEvents bt_expandir As System.Windows.Forms.Button
    Private WithEvents bt_contrair As System.Windows.Forms.Button
    Private WithEvents BtImprimir_1 As System.Windows.Forms.Button
    Private WithEvents BtExportarExcel_1 As System.Windows.Forms.Button
    Private WithEvents BtGerarConsulta_1 As System.Windows.Forms.Button
    Private cbFilial As System.Windows.Forms.ComboBox
    Private data_final As System.Windows.Forms.DateTimePicker
    Private data_inicial As System.Windows.Forms.DateTimePicker
    Private label1 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Private DialogoBox As System.Windows.Forms.SaveFileDialog
    Private LblFiltroData As System.Windows.Forms.Label
    Private cbFiltrarData As System.Windows.Forms.ComboBox
    Private WithEvents bt_retirarCores As System.Windows.Forms.Button
    Friend WithEvents ToolTipBelvebex As System.Windows.Forms.ToolTip
    Private WithEvents Check_receitas As System.Windows.Forms.CheckBox
    Private painelDespesa As System.Windows.Forms.Panel
    Private LblFornecedor As System.Windows.Forms.Label
    Private WithEvents TxtParteNome As C1.Win.C1Input.C1TextBox
    Private colorDialog1 As System.Windows.Forms.ColorDialog
    Private WithEvents c1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Private WithEvents GuiaAnalitico As C1.Win.C1Command.C1DockingTabPage
    Private painelGradeAnalitico As C1.Win.C1InputPanel.C1InputPanel
    Private WithEvents GuiaSintetico As C1.Win.C1Command.C1DockingTabPage
    Private painelGradeSintetico As C1.Win.C1InputPanel.C1InputPanel
    Private WithEvents GuiaAgrupador As C1.Win.C1Command.C1DockingTabPage
    Private c1InputPanel1 As C1.Win.C1InputPanel.C1InputPanel
    Private painelAgrupador As Windows.Forms.Panel
End Class
