<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormControleFidelidade
    Inherits System.Windows.Forms.Form

    'Instância de formulário substituindo Dispose para limpar a lista de componentes.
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
    'Não o modifique usando o editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormControleFidelidade))
        Me.painelParametros = New System.Windows.Forms.Panel()
        Me.LblCliente = New System.Windows.Forms.Label()
        Me.cbCliente = New C1.Win.C1List.C1Combo()
        Me.BtExportarExcel_1 = New System.Windows.Forms.Button()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.data_final = New System.Windows.Forms.DateTimePicker()
        Me.data_inicial = New System.Windows.Forms.DateTimePicker()
        Me.BtImprimir_1 = New System.Windows.Forms.Button()
        Me.BtGerarConsulta_1 = New System.Windows.Forms.Button()
        Me.painelPlanilha = New System.Windows.Forms.Panel()
        Me.DialogoBox = New System.Windows.Forms.SaveFileDialog()
        Me.painelParametros.SuspendLayout()
        CType(Me.cbCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'painelParametros
        '
        Me.painelParametros.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.painelParametros.BackColor = System.Drawing.Color.White
        Me.painelParametros.Controls.Add(Me.LblCliente)
        Me.painelParametros.Controls.Add(Me.cbCliente)
        Me.painelParametros.Controls.Add(Me.BtExportarExcel_1)
        Me.painelParametros.Controls.Add(Me.label2)
        Me.painelParametros.Controls.Add(Me.label3)
        Me.painelParametros.Controls.Add(Me.data_final)
        Me.painelParametros.Controls.Add(Me.data_inicial)
        Me.painelParametros.Controls.Add(Me.BtImprimir_1)
        Me.painelParametros.Controls.Add(Me.BtGerarConsulta_1)
        Me.painelParametros.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelParametros.Location = New System.Drawing.Point(0, 0)
        Me.painelParametros.Name = "painelParametros"
        Me.painelParametros.Size = New System.Drawing.Size(770, 60)
        Me.painelParametros.TabIndex = 22
        '
        'LblCliente
        '
        Me.LblCliente.AutoSize = True
        Me.LblCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCliente.Location = New System.Drawing.Point(45, 37)
        Me.LblCliente.Name = "LblCliente"
        Me.LblCliente.Size = New System.Drawing.Size(39, 13)
        Me.LblCliente.TabIndex = 167
        Me.LblCliente.Text = "Cliente"
        '
        'cbCliente
        '
        Me.cbCliente.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbCliente.AutoCompletion = True
        Me.cbCliente.AutoDropDown = True
        Me.cbCliente.AutoSelect = True
        Me.cbCliente.AutoSize = False
        Me.cbCliente.Caption = ""
        Me.cbCliente.CaptionHeight = 14
        Me.cbCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbCliente.ColumnCaptionHeight = 14
        Me.cbCliente.ColumnFooterHeight = 14
        Me.cbCliente.ContentHeight = 12
        Me.cbCliente.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbCliente.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbCliente.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCliente.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCliente.EditorHeight = 12
        Me.cbCliente.Images.Add(CType(resources.GetObject("cbCliente.Images"), System.Drawing.Image))
        Me.cbCliente.ItemHeight = 15
        Me.cbCliente.Location = New System.Drawing.Point(90, 35)
        Me.cbCliente.MatchEntryTimeout = CType(2000, Long)
        Me.cbCliente.MaxDropDownItems = CType(5, Short)
        Me.cbCliente.MaxLength = 32767
        Me.cbCliente.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbCliente.Name = "cbCliente"
        Me.cbCliente.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbCliente.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbCliente.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbCliente.Size = New System.Drawing.Size(444, 18)
        Me.cbCliente.TabIndex = 164
        Me.cbCliente.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        AddHandler Me.cbCliente.BeforeOpen, AddressOf Me.cbCliente_BeforeOpen
        Me.cbCliente.PropBag = resources.GetString("cbCliente.PropBag")
        '
        'BtExportarExcel_1
        '
        Me.BtExportarExcel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtExportarExcel_1.Image = CType(resources.GetObject("BtExportarExcel_1.Image"), System.Drawing.Image)
        Me.BtExportarExcel_1.Location = New System.Drawing.Point(425, 4)
        Me.BtExportarExcel_1.Name = "BtExportarExcel_1"
        Me.BtExportarExcel_1.Size = New System.Drawing.Size(44, 29)
        Me.BtExportarExcel_1.TabIndex = 156
        Me.BtExportarExcel_1.UseVisualStyleBackColor = True
        AddHandler Me.BtExportarExcel_1.Click, AddressOf Me.BtExportarExcel_1_Click
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.BackColor = System.Drawing.Color.White
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(198, 12)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(14, 13)
        Me.label2.TabIndex = 29
        Me.label2.Text = "à"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.BackColor = System.Drawing.Color.White
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.Location = New System.Drawing.Point(37, 12)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(52, 13)
        Me.label3.TabIndex = 28
        Me.label3.Text = "Período"
        '
        'data_final
        '
        Me.data_final.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.data_final.Location = New System.Drawing.Point(214, 9)
        Me.data_final.Name = "data_final"
        Me.data_final.Size = New System.Drawing.Size(104, 20)
        Me.data_final.TabIndex = 0
        '
        'data_inicial
        '
        Me.data_inicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.data_inicial.Location = New System.Drawing.Point(90, 9)
        Me.data_inicial.Name = "data_inicial"
        Me.data_inicial.Size = New System.Drawing.Size(104, 20)
        Me.data_inicial.TabIndex = 0
        '
        'BtImprimir_1
        '
        Me.BtImprimir_1.AllowDrop = True
        Me.BtImprimir_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtImprimir_1.Image = CType(resources.GetObject("BtImprimir_1.Image"), System.Drawing.Image)
        Me.BtImprimir_1.Location = New System.Drawing.Point(472, 4)
        Me.BtImprimir_1.Name = "BtImprimir_1"
        Me.BtImprimir_1.Size = New System.Drawing.Size(44, 29)
        Me.BtImprimir_1.TabIndex = 22
        Me.BtImprimir_1.UseVisualStyleBackColor = True
        AddHandler Me.BtImprimir_1.Click, AddressOf Me.BtImprimir_1_Click
        '
        'BtGerarConsulta_1
        '
        Me.BtGerarConsulta_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtGerarConsulta_1.Location = New System.Drawing.Point(322, 4)
        Me.BtGerarConsulta_1.Name = "BtGerarConsulta_1"
        Me.BtGerarConsulta_1.Size = New System.Drawing.Size(100, 29)
        Me.BtGerarConsulta_1.TabIndex = 7
        Me.BtGerarConsulta_1.Text = "Gerar Consulta"
        Me.BtGerarConsulta_1.UseVisualStyleBackColor = True
        AddHandler Me.BtGerarConsulta_1.Click, AddressOf Me.BtGerarConsulta_1_Click
        '
        'painelPlanilha
        '
        Me.painelPlanilha.BackColor = System.Drawing.Color.White
        Me.painelPlanilha.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelPlanilha.Location = New System.Drawing.Point(0, 60)
        Me.painelPlanilha.Name = "painelPlanilha"
        Me.painelPlanilha.Size = New System.Drawing.Size(770, 521)
        Me.painelPlanilha.TabIndex = 24
        '
        'FormControleFidelidade
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(770, 581)
        Me.Controls.Add(Me.painelPlanilha)
        Me.Controls.Add(Me.painelParametros)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormControleFidelidade"
        Me.Text = "Pontos de fidelidade"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.FormControleFidelidade_Load
        Me.painelParametros.ResumeLayout(False)
        Me.painelParametros.PerformLayout()
        CType(Me.cbCliente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private painelParametros As System.Windows.Forms.Panel
    Private BtExportarExcel_1 As System.Windows.Forms.Button
    Private label2 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Private data_final As System.Windows.Forms.DateTimePicker
    Private data_inicial As System.Windows.Forms.DateTimePicker
    Private BtImprimir_1 As System.Windows.Forms.Button
    Private BtGerarConsulta_1 As System.Windows.Forms.Button
    Private LblCliente As System.Windows.Forms.Label
    Private cbCliente As C1.Win.C1List.C1Combo
    Private painelPlanilha As System.Windows.Forms.Panel
    Private DialogoBox As System.Windows.Forms.SaveFileDialog
End Class
