Partial Class FormSeguroDesemprego
    Inherits System.Windows.Forms.Form

    'Descartar substituições do formulário para limpar a lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer. 
    'Não o modifique usando o editor de códigos.
    Private painelCabecalho As System.Windows.Forms.Panel
    Private cbMatricula As C1.Win.C1List.C1Combo
    Private LblFuncionario As System.Windows.Forms.Label
    Private BtGerar As C1.Win.C1Input.C1Button
    Private painelArquivo As System.Windows.Forms.Panel
    Private TextoImpressao As System.Windows.Forms.RichTextBox
    Private Grupo21 As System.Windows.Forms.GroupBox
    Private Grupo22 As System.Windows.Forms.GroupBox
    Private RBQuadro22Nao As System.Windows.Forms.RadioButton
    Private RBQuadro22Sim As System.Windows.Forms.RadioButton
    Private LblQuadro22 As System.Windows.Forms.Label
    Private meses_campo21 As C1.Win.C1Input.C1TextBox
    Private LblQuadro21 As System.Windows.Forms.Label
    Private GrupoQuadro23 As System.Windows.Forms.GroupBox
    Private RBQuadro23Nao As System.Windows.Forms.RadioButton
    Private RBQuadro23Sim As System.Windows.Forms.RadioButton
    Private LblQuadro23 As System.Windows.Forms.Label
    Private btImprimir As C1.Win.C1Input.C1Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSeguroDesemprego))
        Me.painelCabecalho = New System.Windows.Forms.Panel
        Me.GrupoQuadro23 = New System.Windows.Forms.GroupBox
        Me.RBQuadro23Nao = New System.Windows.Forms.RadioButton
        Me.RBQuadro23Sim = New System.Windows.Forms.RadioButton
        Me.LblQuadro23 = New System.Windows.Forms.Label
        Me.Grupo22 = New System.Windows.Forms.GroupBox
        Me.RBQuadro22Nao = New System.Windows.Forms.RadioButton
        Me.RBQuadro22Sim = New System.Windows.Forms.RadioButton
        Me.LblQuadro22 = New System.Windows.Forms.Label
        Me.Grupo21 = New System.Windows.Forms.GroupBox
        Me.meses_campo21 = New C1.Win.C1Input.C1TextBox
        Me.LblQuadro21 = New System.Windows.Forms.Label
        Me.BtGerar = New C1.Win.C1Input.C1Button
        Me.cbMatricula = New C1.Win.C1List.C1Combo
        Me.LblFuncionario = New System.Windows.Forms.Label
        Me.painelArquivo = New System.Windows.Forms.Panel
        Me.TextoImpressao = New System.Windows.Forms.RichTextBox
        Me.btImprimir = New C1.Win.C1Input.C1Button
        Me.painelCabecalho.SuspendLayout()
        Me.GrupoQuadro23.SuspendLayout()
        Me.Grupo22.SuspendLayout()
        Me.Grupo21.SuspendLayout()
        CType(Me.meses_campo21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbMatricula, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelArquivo.SuspendLayout()
        Me.SuspendLayout()
        '
        'painelCabecalho
        '
        Me.painelCabecalho.AllowDrop = True
        Me.painelCabecalho.BackColor = System.Drawing.Color.White
        Me.painelCabecalho.Controls.Add(Me.btImprimir)
        Me.painelCabecalho.Controls.Add(Me.GrupoQuadro23)
        Me.painelCabecalho.Controls.Add(Me.Grupo22)
        Me.painelCabecalho.Controls.Add(Me.Grupo21)
        Me.painelCabecalho.Controls.Add(Me.BtGerar)
        Me.painelCabecalho.Controls.Add(Me.cbMatricula)
        Me.painelCabecalho.Controls.Add(Me.LblFuncionario)
        Me.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelCabecalho.Location = New System.Drawing.Point(0, 0)
        Me.painelCabecalho.Name = "painelCabecalho"
        Me.painelCabecalho.Size = New System.Drawing.Size(820, 100)
        Me.painelCabecalho.TabIndex = 0
        '
        'GrupoQuadro23
        '
        Me.GrupoQuadro23.Controls.Add(Me.RBQuadro23Nao)
        Me.GrupoQuadro23.Controls.Add(Me.RBQuadro23Sim)
        Me.GrupoQuadro23.Controls.Add(Me.LblQuadro23)
        Me.GrupoQuadro23.Location = New System.Drawing.Point(640, 12)
        Me.GrupoQuadro23.Name = "GrupoQuadro23"
        Me.GrupoQuadro23.Size = New System.Drawing.Size(148, 74)
        Me.GrupoQuadro23.TabIndex = 179
        Me.GrupoQuadro23.TabStop = False
        Me.GrupoQuadro23.Text = "Quadro 23"
        '
        'RBQuadro23Nao
        '
        Me.RBQuadro23Nao.AutoSize = True
        Me.RBQuadro23Nao.Location = New System.Drawing.Point(78, 45)
        Me.RBQuadro23Nao.Name = "RBQuadro23Nao"
        Me.RBQuadro23Nao.Size = New System.Drawing.Size(45, 17)
        Me.RBQuadro23Nao.TabIndex = 177
        Me.RBQuadro23Nao.Text = "Não"
        Me.RBQuadro23Nao.UseVisualStyleBackColor = True
        '
        'RBQuadro23Sim
        '
        Me.RBQuadro23Sim.AutoSize = True
        Me.RBQuadro23Sim.Checked = True
        Me.RBQuadro23Sim.Location = New System.Drawing.Point(30, 45)
        Me.RBQuadro23Sim.Name = "RBQuadro23Sim"
        Me.RBQuadro23Sim.Size = New System.Drawing.Size(42, 17)
        Me.RBQuadro23Sim.TabIndex = 176
        Me.RBQuadro23Sim.TabStop = True
        Me.RBQuadro23Sim.Text = "Sim"
        Me.RBQuadro23Sim.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RBQuadro23Sim.UseVisualStyleBackColor = True
        '
        'LblQuadro23
        '
        Me.LblQuadro23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblQuadro23.Location = New System.Drawing.Point(6, 20)
        Me.LblQuadro23.Name = "LblQuadro23"
        Me.LblQuadro23.Size = New System.Drawing.Size(126, 16)
        Me.LblQuadro23.TabIndex = 175
        Me.LblQuadro23.Text = "Aviso prévio indenizado"
        '
        'Grupo22
        '
        Me.Grupo22.Controls.Add(Me.RBQuadro22Nao)
        Me.Grupo22.Controls.Add(Me.RBQuadro22Sim)
        Me.Grupo22.Controls.Add(Me.LblQuadro22)
        Me.Grupo22.Location = New System.Drawing.Point(488, 12)
        Me.Grupo22.Name = "Grupo22"
        Me.Grupo22.Size = New System.Drawing.Size(148, 74)
        Me.Grupo22.TabIndex = 178
        Me.Grupo22.TabStop = False
        Me.Grupo22.Text = "Quadro 22"
        '
        'RBQuadro22Nao
        '
        Me.RBQuadro22Nao.AutoSize = True
        Me.RBQuadro22Nao.Location = New System.Drawing.Point(78, 45)
        Me.RBQuadro22Nao.Name = "RBQuadro22Nao"
        Me.RBQuadro22Nao.Size = New System.Drawing.Size(45, 17)
        Me.RBQuadro22Nao.TabIndex = 177
        Me.RBQuadro22Nao.Text = "Não"
        Me.RBQuadro22Nao.UseVisualStyleBackColor = True
        '
        'RBQuadro22Sim
        '
        Me.RBQuadro22Sim.AutoSize = True
        Me.RBQuadro22Sim.Checked = True
        Me.RBQuadro22Sim.Location = New System.Drawing.Point(30, 45)
        Me.RBQuadro22Sim.Name = "RBQuadro22Sim"
        Me.RBQuadro22Sim.Size = New System.Drawing.Size(42, 17)
        Me.RBQuadro22Sim.TabIndex = 176
        Me.RBQuadro22Sim.TabStop = True
        Me.RBQuadro22Sim.Text = "Sim"
        Me.RBQuadro22Sim.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RBQuadro22Sim.UseVisualStyleBackColor = True
        '
        'LblQuadro22
        '
        Me.LblQuadro22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblQuadro22.Location = New System.Drawing.Point(6, 16)
        Me.LblQuadro22.Name = "LblQuadro22"
        Me.LblQuadro22.Size = New System.Drawing.Size(140, 31)
        Me.LblQuadro22.TabIndex = 175
        Me.LblQuadro22.Text = "Recebeu salários em cada um dos últimos seis meses"
        '
        'Grupo21
        '
        Me.Grupo21.Controls.Add(Me.meses_campo21)
        Me.Grupo21.Controls.Add(Me.LblQuadro21)
        Me.Grupo21.Location = New System.Drawing.Point(214, 36)
        Me.Grupo21.Name = "Grupo21"
        Me.Grupo21.Size = New System.Drawing.Size(268, 50)
        Me.Grupo21.TabIndex = 177
        Me.Grupo21.TabStop = False
        Me.Grupo21.Text = "Quadro 21"
        '
        'meses_campo21
        '
        Me.meses_campo21.Location = New System.Drawing.Point(217, 18)
        Me.meses_campo21.Name = "meses_campo21"
        Me.meses_campo21.Size = New System.Drawing.Size(38, 20)
        Me.meses_campo21.TabIndex = 176
        Me.meses_campo21.Tag = Nothing
        Me.meses_campo21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblQuadro21
        '
        Me.LblQuadro21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblQuadro21.Location = New System.Drawing.Point(6, 16)
        Me.LblQuadro21.Name = "LblQuadro21"
        Me.LblQuadro21.Size = New System.Drawing.Size(205, 31)
        Me.LblQuadro21.TabIndex = 175
        Me.LblQuadro21.Text = "Qtde de meses trabalhados com vínculo empregatício nos últimos 36 meses"
        '
        'BtGerar
        '
        Me.BtGerar.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.BtGerar.Location = New System.Drawing.Point(87, 39)
        Me.BtGerar.Name = "BtGerar"
        Me.BtGerar.Size = New System.Drawing.Size(84, 25)
        Me.BtGerar.TabIndex = 176
        Me.BtGerar.Text = "Gerar"
        Me.BtGerar.UseVisualStyleBackColor = True
        Me.BtGerar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.BtGerar.Click, AddressOf Me.BtGerar_Click
        '
        'cbMatricula
        '
        Me.cbMatricula.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbMatricula.AutoCompletion = True
        Me.cbMatricula.AutoDropDown = True
        Me.cbMatricula.AutoSelect = True
        Me.cbMatricula.AutoSize = False
        Me.cbMatricula.Caption = ""
        Me.cbMatricula.CaptionHeight = 14
        Me.cbMatricula.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbMatricula.ColumnCaptionHeight = 14
        Me.cbMatricula.ColumnFooterHeight = 14
        Me.cbMatricula.ContentHeight = 12
        Me.cbMatricula.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbMatricula.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbMatricula.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMatricula.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbMatricula.EditorHeight = 12
        Me.cbMatricula.Images.Add(CType(resources.GetObject("cbMatricula.Images"), System.Drawing.Image))
        Me.cbMatricula.ItemHeight = 15
        Me.cbMatricula.Location = New System.Drawing.Point(87, 15)
        Me.cbMatricula.MatchEntryTimeout = CType(2000, Long)
        Me.cbMatricula.MaxDropDownItems = CType(5, Short)
        Me.cbMatricula.MaxLength = 32767
        Me.cbMatricula.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbMatricula.Name = "cbMatricula"
        Me.cbMatricula.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbMatricula.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbMatricula.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbMatricula.Size = New System.Drawing.Size(395, 18)
        Me.cbMatricula.TabIndex = 171
        Me.cbMatricula.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbMatricula.PropBag = resources.GetString("cbMatricula.PropBag")
        '
        'LblFuncionario
        '
        Me.LblFuncionario.AutoSize = True
        Me.LblFuncionario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFuncionario.Location = New System.Drawing.Point(20, 18)
        Me.LblFuncionario.Name = "LblFuncionario"
        Me.LblFuncionario.Size = New System.Drawing.Size(62, 13)
        Me.LblFuncionario.TabIndex = 172
        Me.LblFuncionario.Text = "Funcionário"
        '
        'painelArquivo
        '
        Me.painelArquivo.BackColor = System.Drawing.Color.White
        Me.painelArquivo.Controls.Add(Me.TextoImpressao)
        Me.painelArquivo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelArquivo.Location = New System.Drawing.Point(0, 100)
        Me.painelArquivo.Name = "painelArquivo"
        Me.painelArquivo.Size = New System.Drawing.Size(820, 471)
        Me.painelArquivo.TabIndex = 1
        '
        'TextoImpressao
        '
        Me.TextoImpressao.BackColor = System.Drawing.Color.Honeydew
        Me.TextoImpressao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextoImpressao.Font = New System.Drawing.Font("Lucida Sans Typewriter", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextoImpressao.Location = New System.Drawing.Point(0, 0)
        Me.TextoImpressao.Name = "TextoImpressao"
        Me.TextoImpressao.Size = New System.Drawing.Size(820, 471)
        Me.TextoImpressao.TabIndex = 0
        Me.TextoImpressao.Text = ""
        '
        'btImprimir
        '
        Me.btImprimir.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btImprimir.Location = New System.Drawing.Point(87, 67)
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(84, 25)
        Me.btImprimir.TabIndex = 180
        Me.btImprimir.Text = "Imprimir"
        Me.btImprimir.UseVisualStyleBackColor = True
        Me.btImprimir.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.btImprimir.Click, AddressOf Me.BtImprimir_Click
        '
        'FormSeguroDesemprego
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 571)
        Me.Controls.Add(Me.painelArquivo)
        Me.Controls.Add(Me.painelCabecalho)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormSeguroDesemprego"
        Me.Text = "FormSeguroDesemprego"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.FormSeguroDesemprego_Load
        Me.painelCabecalho.ResumeLayout(False)
        Me.painelCabecalho.PerformLayout()
        Me.GrupoQuadro23.ResumeLayout(False)
        Me.GrupoQuadro23.PerformLayout()
        Me.Grupo22.ResumeLayout(False)
        Me.Grupo22.PerformLayout()
        Me.Grupo21.ResumeLayout(False)
        CType(Me.meses_campo21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMatricula, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelArquivo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
