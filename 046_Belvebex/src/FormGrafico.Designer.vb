<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGrafico
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Me.Grafico = New System.Windows.Forms.DataVisualization.Charting.Chart
        Me.painelCabecalho = New System.Windows.Forms.Panel
        Me.RB2D = New System.Windows.Forms.RadioButton
        Me.RB3D = New System.Windows.Forms.RadioButton
        Me.label1 = New System.Windows.Forms.Label
        Me.cbTipoGrafico = New System.Windows.Forms.ComboBox
        CType(Me.Grafico, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelCabecalho.SuspendLayout()
        Me.SuspendLayout()
        '
        'Grafico
        '
        ChartArea1.Area3DStyle.Enable3D = True
        ChartArea1.Name = "ChartArea1"
        Me.Grafico.ChartAreas.Add(ChartArea1)
        Me.Grafico.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Name = "Legend1"
        Me.Grafico.Legends.Add(Legend1)
        Me.Grafico.Location = New System.Drawing.Point(0, 43)
        Me.Grafico.Name = "Grafico"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pyramid
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Grafico.Series.Add(Series1)
        Me.Grafico.Size = New System.Drawing.Size(705, 480)
        Me.Grafico.TabIndex = 1
        Me.Grafico.Text = "chart1"
        '
        'painelCabecalho
        '
        Me.painelCabecalho.BackColor = System.Drawing.Color.White
        Me.painelCabecalho.Controls.Add(Me.RB2D)
        Me.painelCabecalho.Controls.Add(Me.RB3D)
        Me.painelCabecalho.Controls.Add(Me.label1)
        Me.painelCabecalho.Controls.Add(Me.cbTipoGrafico)
        Me.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelCabecalho.Location = New System.Drawing.Point(0, 0)
        Me.painelCabecalho.Name = "painelCabecalho"
        Me.painelCabecalho.Size = New System.Drawing.Size(705, 43)
        Me.painelCabecalho.TabIndex = 2
        '
        'RB2D
        '
        Me.RB2D.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RB2D.AutoSize = True
        Me.RB2D.Location = New System.Drawing.Point(654, 2)
        Me.RB2D.Name = "RB2D"
        Me.RB2D.Size = New System.Drawing.Size(39, 17)
        Me.RB2D.TabIndex = 48
        Me.RB2D.Text = "2D"
        Me.RB2D.UseVisualStyleBackColor = True
        AddHandler Me.RB2D.CheckedChanged, AddressOf Me.RB2D_CheckedChanged
        '
        'RB3D
        '
        Me.RB3D.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RB3D.AutoSize = True
        Me.RB3D.Checked = True
        Me.RB3D.Location = New System.Drawing.Point(654, 21)
        Me.RB3D.Name = "RB3D"
        Me.RB3D.Size = New System.Drawing.Size(39, 17)
        Me.RB3D.TabIndex = 47
        Me.RB3D.TabStop = True
        Me.RB3D.Text = "3D"
        Me.RB3D.UseVisualStyleBackColor = True
        AddHandler Me.RB3D.CheckedChanged, AddressOf Me.RB3D_CheckedChanged
        '
        'label1
        '
        Me.label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.White
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(12, 12)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(77, 13)
        Me.label1.TabIndex = 46
        Me.label1.Text = "Tipo Gráfico"
        '
        'cbTipoGrafico
        '
        Me.cbTipoGrafico.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbTipoGrafico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoGrafico.FormattingEnabled = True
        Me.cbTipoGrafico.Location = New System.Drawing.Point(95, 9)
        Me.cbTipoGrafico.Name = "cbTipoGrafico"
        Me.cbTipoGrafico.Size = New System.Drawing.Size(294, 21)
        Me.cbTipoGrafico.TabIndex = 45
        '
        'FormGrafico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(705, 523)
        Me.Controls.Add(Me.Grafico)
        Me.Controls.Add(Me.painelCabecalho)
        Me.Name = "FormGrafico"
        Me.Text = "Belvebex - Gráfico para análise de dados"
        AddHandler Me.Load, AddressOf Me.FormGrafico_Load
        CType(Me.Grafico, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelCabecalho.ResumeLayout(False)
        Me.painelCabecalho.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private Grafico As System.Windows.Forms.DataVisualization.Charting.Chart
    Private painelCabecalho As System.Windows.Forms.Panel
    Private RB2D As System.Windows.Forms.RadioButton
    Private RB3D As System.Windows.Forms.RadioButton
    Private label1 As System.Windows.Forms.Label
    Private cbTipoGrafico As System.Windows.Forms.ComboBox
End Class
