<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAgendaEvvanor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAgendaEvvanor))
        Me.painelPrincipal = New System.Windows.Forms.Panel()
        Me.painelClientes = New System.Windows.Forms.Panel()
        Me.painelInformacao = New System.Windows.Forms.Panel()
        Me.LblAdicionarInformacao = New System.Windows.Forms.Label()
        Me.TxtAdicionarInforme = New C1.Win.C1Input.C1TextBox()
        Me.TxtInformacao = New C1.Win.C1Input.C1TextBox()
        Me.LblInformacao = New System.Windows.Forms.Label()
        Me.painelFiltro = New System.Windows.Forms.Panel()
        Me.TxtCodigoRepres = New C1.Win.C1Input.C1TextBox()
        Me.LblRepresentante = New System.Windows.Forms.Label()
        Me.cbRepresentante = New C1.Win.C1List.C1Combo()
        Me.PeriodoFinal = New System.Windows.Forms.DateTimePicker()
        Me.LblPeriodoFinal = New System.Windows.Forms.Label()
        Me.BtGravar = New System.Windows.Forms.Button()
        Me.btGerarAgenda = New System.Windows.Forms.Button()
        Me.LblPeriodoInicial = New System.Windows.Forms.Label()
        Me.PeriodoInicial = New System.Windows.Forms.DateTimePicker()
        Me.painelPrincipal.SuspendLayout()
        Me.painelInformacao.SuspendLayout()
        CType(Me.TxtAdicionarInforme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtInformacao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelFiltro.SuspendLayout()
        CType(Me.TxtCodigoRepres, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbRepresentante, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'painelPrincipal
        '
        Me.painelPrincipal.BackColor = System.Drawing.Color.White
        Me.painelPrincipal.Controls.Add(Me.painelClientes)
        Me.painelPrincipal.Controls.Add(Me.painelInformacao)
        Me.painelPrincipal.Controls.Add(Me.painelFiltro)
        Me.painelPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.painelPrincipal.Name = "painelPrincipal"
        Me.painelPrincipal.Size = New System.Drawing.Size(768, 599)
        Me.painelPrincipal.TabIndex = 0
        '
        'painelClientes
        '
        Me.painelClientes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelClientes.Location = New System.Drawing.Point(0, 62)
        Me.painelClientes.Name = "painelClientes"
        Me.painelClientes.Size = New System.Drawing.Size(768, 382)
        Me.painelClientes.TabIndex = 1
        '
        'painelInformacao
        '
        Me.painelInformacao.Controls.Add(Me.LblAdicionarInformacao)
        Me.painelInformacao.Controls.Add(Me.TxtAdicionarInforme)
        Me.painelInformacao.Controls.Add(Me.TxtInformacao)
        Me.painelInformacao.Controls.Add(Me.LblInformacao)
        Me.painelInformacao.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.painelInformacao.Location = New System.Drawing.Point(0, 444)
        Me.painelInformacao.Name = "painelInformacao"
        Me.painelInformacao.Size = New System.Drawing.Size(768, 155)
        Me.painelInformacao.TabIndex = 2
        '
        'LblAdicionarInformacao
        '
        Me.LblAdicionarInformacao.AutoSize = True
        Me.LblAdicionarInformacao.Location = New System.Drawing.Point(27, 8)
        Me.LblAdicionarInformacao.Name = "LblAdicionarInformacao"
        Me.LblAdicionarInformacao.Size = New System.Drawing.Size(109, 13)
        Me.LblAdicionarInformacao.TabIndex = 9
        Me.LblAdicionarInformacao.Text = "Adicionar informação:"
        '
        'TxtAdicionarInforme
        '
        Me.TxtAdicionarInforme.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtAdicionarInforme.Location = New System.Drawing.Point(139, 6)
        Me.TxtAdicionarInforme.Multiline = True
        Me.TxtAdicionarInforme.Name = "TxtAdicionarInforme"
        Me.TxtAdicionarInforme.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtAdicionarInforme.Size = New System.Drawing.Size(625, 55)
        Me.TxtAdicionarInforme.TabIndex = 8
        Me.TxtAdicionarInforme.Tag = Nothing
        '
        'TxtInformacao
        '
        Me.TxtInformacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtInformacao.Location = New System.Drawing.Point(140, 67)
        Me.TxtInformacao.Multiline = True
        Me.TxtInformacao.Name = "TxtInformacao"
        Me.TxtInformacao.ReadOnly = True
        Me.TxtInformacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtInformacao.Size = New System.Drawing.Size(625, 84)
        Me.TxtInformacao.TabIndex = 7
        Me.TxtInformacao.Tag = Nothing
        AddHandler Me.TxtInformacao.Validating, AddressOf Me.TxtInformacao_Validating
        '
        'LblInformacao
        '
        Me.LblInformacao.AutoSize = True
        Me.LblInformacao.Location = New System.Drawing.Point(12, 67)
        Me.LblInformacao.Name = "LblInformacao"
        Me.LblInformacao.Size = New System.Drawing.Size(122, 13)
        Me.LblInformacao.TabIndex = 1
        Me.LblInformacao.Text = "Informações do contato:"
        '
        'painelFiltro
        '
        Me.painelFiltro.Controls.Add(Me.TxtCodigoRepres)
        Me.painelFiltro.Controls.Add(Me.LblRepresentante)
        Me.painelFiltro.Controls.Add(Me.cbRepresentante)
        Me.painelFiltro.Controls.Add(Me.PeriodoFinal)
        Me.painelFiltro.Controls.Add(Me.LblPeriodoFinal)
        Me.painelFiltro.Controls.Add(Me.BtGravar)
        Me.painelFiltro.Controls.Add(Me.btGerarAgenda)
        Me.painelFiltro.Controls.Add(Me.LblPeriodoInicial)
        Me.painelFiltro.Controls.Add(Me.PeriodoInicial)
        Me.painelFiltro.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelFiltro.Location = New System.Drawing.Point(0, 0)
        Me.painelFiltro.Name = "painelFiltro"
        Me.painelFiltro.Size = New System.Drawing.Size(768, 62)
        Me.painelFiltro.TabIndex = 0
        '
        'TxtCodigoRepres
        '
        Me.TxtCodigoRepres.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCodigoRepres.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCodigoRepres.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCodigoRepres.Location = New System.Drawing.Point(109, 36)
        Me.TxtCodigoRepres.MaxLength = 10
        Me.TxtCodigoRepres.Name = "TxtCodigoRepres"
        Me.TxtCodigoRepres.Size = New System.Drawing.Size(64, 18)
        Me.TxtCodigoRepres.TabIndex = 163
        Me.TxtCodigoRepres.Tag = Nothing
        Me.TxtCodigoRepres.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCodigoRepres.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtCodigoRepres.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.TxtCodigoRepres.Validating, AddressOf Me.TxtCodigoRepres_Validating
        '
        'LblRepresentante
        '
        Me.LblRepresentante.AutoSize = True
        Me.LblRepresentante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRepresentante.Location = New System.Drawing.Point(16, 38)
        Me.LblRepresentante.Name = "LblRepresentante"
        Me.LblRepresentante.Size = New System.Drawing.Size(92, 13)
        Me.LblRepresentante.TabIndex = 165
        Me.LblRepresentante.Text = "Vendedor Externo"
        '
        'cbRepresentante
        '
        Me.cbRepresentante.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbRepresentante.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbRepresentante.AutoCompletion = True
        Me.cbRepresentante.AutoDropDown = True
        Me.cbRepresentante.AutoSelect = True
        Me.cbRepresentante.AutoSize = False
        Me.cbRepresentante.Caption = ""
        Me.cbRepresentante.CaptionHeight = 14
        Me.cbRepresentante.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbRepresentante.ColumnCaptionHeight = 14
        Me.cbRepresentante.ColumnFooterHeight = 14
        Me.cbRepresentante.ContentHeight = 12
        Me.cbRepresentante.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbRepresentante.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbRepresentante.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRepresentante.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbRepresentante.EditorHeight = 12
        Me.cbRepresentante.Images.Add(CType(resources.GetObject("cbRepresentante.Images"), System.Drawing.Image))
        Me.cbRepresentante.ItemHeight = 15
        Me.cbRepresentante.Location = New System.Drawing.Point(176, 36)
        Me.cbRepresentante.MatchEntryTimeout = CType(2000, Long)
        Me.cbRepresentante.MaxDropDownItems = CType(5, Short)
        Me.cbRepresentante.MaxLength = 32767
        Me.cbRepresentante.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbRepresentante.Name = "cbRepresentante"
        Me.cbRepresentante.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbRepresentante.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbRepresentante.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbRepresentante.Size = New System.Drawing.Size(298, 18)
        Me.cbRepresentante.TabIndex = 164
        Me.cbRepresentante.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        AddHandler Me.cbRepresentante.BeforeOpen, AddressOf Me.cbRepresentante_BeforeOpen
        Me.cbRepresentante.PropBag = resources.GetString("cbRepresentante.PropBag")
        '
        'PeriodoFinal
        '
        Me.PeriodoFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PeriodoFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.PeriodoFinal.Location = New System.Drawing.Point(236, 11)
        Me.PeriodoFinal.Name = "PeriodoFinal"
        Me.PeriodoFinal.Size = New System.Drawing.Size(104, 20)
        Me.PeriodoFinal.TabIndex = 146
        '
        'LblPeriodoFinal
        '
        Me.LblPeriodoFinal.AutoSize = True
        Me.LblPeriodoFinal.Location = New System.Drawing.Point(217, 14)
        Me.LblPeriodoFinal.Name = "LblPeriodoFinal"
        Me.LblPeriodoFinal.Size = New System.Drawing.Size(13, 13)
        Me.LblPeriodoFinal.TabIndex = 145
        Me.LblPeriodoFinal.Text = "à"
        '
        'BtGravar
        '
        Me.BtGravar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtGravar.Location = New System.Drawing.Point(685, 10)
        Me.BtGravar.Name = "BtGravar"
        Me.BtGravar.Size = New System.Drawing.Size(75, 23)
        Me.BtGravar.TabIndex = 144
        Me.BtGravar.Text = "Gravar"
        Me.BtGravar.UseVisualStyleBackColor = True
        AddHandler Me.BtGravar.Click, AddressOf Me.BtGravar_Click
        '
        'btGerarAgenda
        '
        Me.btGerarAgenda.Location = New System.Drawing.Point(346, 9)
        Me.btGerarAgenda.Name = "btGerarAgenda"
        Me.btGerarAgenda.Size = New System.Drawing.Size(128, 23)
        Me.btGerarAgenda.TabIndex = 143
        Me.btGerarAgenda.Text = "Gerar/Consultar agenda"
        Me.btGerarAgenda.UseVisualStyleBackColor = True
        AddHandler Me.btGerarAgenda.Click, AddressOf Me.btGerarAgenda_Click
        '
        'LblPeriodoInicial
        '
        Me.LblPeriodoInicial.AutoSize = True
        Me.LblPeriodoInicial.Location = New System.Drawing.Point(24, 14)
        Me.LblPeriodoInicial.Name = "LblPeriodoInicial"
        Me.LblPeriodoInicial.Size = New System.Drawing.Size(63, 13)
        Me.LblPeriodoInicial.TabIndex = 142
        Me.LblPeriodoInicial.Text = "Período de:"
        '
        'PeriodoInicial
        '
        Me.PeriodoInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PeriodoInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.PeriodoInicial.Location = New System.Drawing.Point(109, 11)
        Me.PeriodoInicial.Name = "PeriodoInicial"
        Me.PeriodoInicial.Size = New System.Drawing.Size(104, 20)
        Me.PeriodoInicial.TabIndex = 141
        '
        'FormAgendaEvvanor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(768, 599)
        Me.Controls.Add(Me.painelPrincipal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormAgendaEvvanor"
        Me.Text = "Agenda de pedidos por grupo de produto"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.FormAgendaEvvanor_Load
        Me.painelPrincipal.ResumeLayout(False)
        Me.painelInformacao.ResumeLayout(False)
        Me.painelInformacao.PerformLayout()
        CType(Me.TxtAdicionarInforme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtInformacao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelFiltro.ResumeLayout(False)
        Me.painelFiltro.PerformLayout()
        CType(Me.TxtCodigoRepres, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbRepresentante, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private painelPrincipal As System.Windows.Forms.Panel
    Private painelFiltro As System.Windows.Forms.Panel
    Private painelClientes As System.Windows.Forms.Panel
    Private painelInformacao As System.Windows.Forms.Panel
    Private btGerarAgenda As System.Windows.Forms.Button
    Private LblPeriodoInicial As System.Windows.Forms.Label
    Private PeriodoInicial As System.Windows.Forms.DateTimePicker
    Private LblInformacao As System.Windows.Forms.Label
    Private BtGravar As System.Windows.Forms.Button
    Private TxtInformacao As C1.Win.C1Input.C1TextBox
    Private LblPeriodoFinal As System.Windows.Forms.Label
    Private PeriodoFinal As System.Windows.Forms.DateTimePicker
    Private LblAdicionarInformacao As System.Windows.Forms.Label
    Private TxtAdicionarInforme As C1.Win.C1Input.C1TextBox
    Private TxtCodigoRepres As C1.Win.C1Input.C1TextBox
    Private LblRepresentante As System.Windows.Forms.Label
    Private cbRepresentante As C1.Win.C1List.C1Combo
End Class
