<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form0139
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form0139))
        Me.painelFundo = New System.Windows.Forms.Panel
        Me.painelProdutosDaMP = New System.Windows.Forms.Panel
        Me.painelEstoqueXInformacoes = New System.Windows.Forms.Panel
        Me.painelEstoqueMP = New System.Windows.Forms.Panel
        Me.painelInformacoesMP = New System.Windows.Forms.Panel
        Me.TxtEstoqueAtual = New C1.Win.C1Input.C1TextBox
        Me.LblEstoqueAtual = New System.Windows.Forms.Label
        Me.TxtEstoqueMaximo = New C1.Win.C1Input.C1TextBox
        Me.LblEstoqueMaximo = New System.Windows.Forms.Label
        Me.TxtEstoqueMinimo = New C1.Win.C1Input.C1TextBox
        Me.LblEstoqueMinimo = New System.Windows.Forms.Label
        Me.TxtUnidadeCompra = New C1.Win.C1Input.C1TextBox
        Me.LblUnidadeCompra = New System.Windows.Forms.Label
        Me.LblFornecedor = New System.Windows.Forms.Label
        Me.LblDataUltimaCompra = New System.Windows.Forms.Label
        Me.TxtFornecedor = New C1.Win.C1Input.C1TextBox
        Me.TxtUnidadeUso = New C1.Win.C1Input.C1TextBox
        Me.TxtDataUltimaCompra = New C1.Win.C1Input.C1TextBox
        Me.LblValorUltimaCompra = New System.Windows.Forms.Label
        Me.LblUnidadeUso = New System.Windows.Forms.Label
        Me.TxtValorUltimaCompra = New C1.Win.C1Input.C1TextBox
        Me.TxtCustoMedio = New C1.Win.C1Input.C1TextBox
        Me.LblCustoMedio = New System.Windows.Forms.Label
        Me.painelCabecalho = New System.Windows.Forms.Panel
        Me.BtInativarMP = New C1.Win.C1Input.C1Button
        Me.BtConsultar = New C1.Win.C1Input.C1Button
        Me.cbMateriaPrima = New C1.Win.C1List.C1Combo
        Me.LblMateriaPrima = New System.Windows.Forms.Label
        Me.painelFundo.SuspendLayout()
        Me.painelEstoqueXInformacoes.SuspendLayout()
        Me.painelInformacoesMP.SuspendLayout()
        CType(Me.TxtEstoqueAtual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEstoqueMaximo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEstoqueMinimo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtUnidadeCompra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtFornecedor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtUnidadeUso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDataUltimaCompra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtValorUltimaCompra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCustoMedio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelCabecalho.SuspendLayout()
        CType(Me.cbMateriaPrima, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'painelFundo
        '
        Me.painelFundo.Controls.Add(Me.painelProdutosDaMP)
        Me.painelFundo.Controls.Add(Me.painelEstoqueXInformacoes)
        Me.painelFundo.Controls.Add(Me.painelCabecalho)
        Me.painelFundo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelFundo.Location = New System.Drawing.Point(0, 0)
        Me.painelFundo.Name = "painelFundo"
        Me.painelFundo.Size = New System.Drawing.Size(783, 553)
        Me.painelFundo.TabIndex = 0
        '
        'painelProdutosDaMP
        '
        Me.painelProdutosDaMP.BackColor = System.Drawing.Color.White
        Me.painelProdutosDaMP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelProdutosDaMP.Location = New System.Drawing.Point(0, 167)
        Me.painelProdutosDaMP.Name = "painelProdutosDaMP"
        Me.painelProdutosDaMP.Size = New System.Drawing.Size(783, 386)
        Me.painelProdutosDaMP.TabIndex = 3
        '
        'painelEstoqueXInformacoes
        '
        Me.painelEstoqueXInformacoes.Controls.Add(Me.painelEstoqueMP)
        Me.painelEstoqueXInformacoes.Controls.Add(Me.painelInformacoesMP)
        Me.painelEstoqueXInformacoes.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelEstoqueXInformacoes.Location = New System.Drawing.Point(0, 35)
        Me.painelEstoqueXInformacoes.Name = "painelEstoqueXInformacoes"
        Me.painelEstoqueXInformacoes.Size = New System.Drawing.Size(783, 132)
        Me.painelEstoqueXInformacoes.TabIndex = 2
        '
        'painelEstoqueMP
        '
        Me.painelEstoqueMP.BackColor = System.Drawing.Color.White
        Me.painelEstoqueMP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelEstoqueMP.Location = New System.Drawing.Point(399, 0)
        Me.painelEstoqueMP.Name = "painelEstoqueMP"
        Me.painelEstoqueMP.Size = New System.Drawing.Size(384, 132)
        Me.painelEstoqueMP.TabIndex = 1
        '
        'painelInformacoesMP
        '
        Me.painelInformacoesMP.BackColor = System.Drawing.Color.White
        Me.painelInformacoesMP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.painelInformacoesMP.Controls.Add(Me.TxtEstoqueAtual)
        Me.painelInformacoesMP.Controls.Add(Me.LblEstoqueAtual)
        Me.painelInformacoesMP.Controls.Add(Me.TxtEstoqueMaximo)
        Me.painelInformacoesMP.Controls.Add(Me.LblEstoqueMaximo)
        Me.painelInformacoesMP.Controls.Add(Me.TxtEstoqueMinimo)
        Me.painelInformacoesMP.Controls.Add(Me.LblEstoqueMinimo)
        Me.painelInformacoesMP.Controls.Add(Me.TxtUnidadeCompra)
        Me.painelInformacoesMP.Controls.Add(Me.LblUnidadeCompra)
        Me.painelInformacoesMP.Controls.Add(Me.LblFornecedor)
        Me.painelInformacoesMP.Controls.Add(Me.LblDataUltimaCompra)
        Me.painelInformacoesMP.Controls.Add(Me.TxtFornecedor)
        Me.painelInformacoesMP.Controls.Add(Me.TxtUnidadeUso)
        Me.painelInformacoesMP.Controls.Add(Me.TxtDataUltimaCompra)
        Me.painelInformacoesMP.Controls.Add(Me.LblValorUltimaCompra)
        Me.painelInformacoesMP.Controls.Add(Me.LblUnidadeUso)
        Me.painelInformacoesMP.Controls.Add(Me.TxtValorUltimaCompra)
        Me.painelInformacoesMP.Controls.Add(Me.TxtCustoMedio)
        Me.painelInformacoesMP.Controls.Add(Me.LblCustoMedio)
        Me.painelInformacoesMP.Dock = System.Windows.Forms.DockStyle.Left
        Me.painelInformacoesMP.Location = New System.Drawing.Point(0, 0)
        Me.painelInformacoesMP.Name = "painelInformacoesMP"
        Me.painelInformacoesMP.Size = New System.Drawing.Size(399, 132)
        Me.painelInformacoesMP.TabIndex = 2
        '
        'TxtEstoqueAtual
        '
        Me.TxtEstoqueAtual.AcceptsTab = True
        Me.TxtEstoqueAtual.BackColor = System.Drawing.Color.White
        Me.TxtEstoqueAtual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtEstoqueAtual.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEstoqueAtual.Location = New System.Drawing.Point(305, 47)
        Me.TxtEstoqueAtual.MaxLength = 50
        Me.TxtEstoqueAtual.Name = "TxtEstoqueAtual"
        Me.TxtEstoqueAtual.Size = New System.Drawing.Size(88, 18)
        Me.TxtEstoqueAtual.TabIndex = 189
        Me.TxtEstoqueAtual.Tag = Nothing
        Me.TxtEstoqueAtual.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtEstoqueAtual.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        '
        'LblEstoqueAtual
        '
        Me.LblEstoqueAtual.AutoSize = True
        Me.LblEstoqueAtual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEstoqueAtual.Location = New System.Drawing.Point(230, 49)
        Me.LblEstoqueAtual.Name = "LblEstoqueAtual"
        Me.LblEstoqueAtual.Size = New System.Drawing.Size(72, 13)
        Me.LblEstoqueAtual.TabIndex = 190
        Me.LblEstoqueAtual.Text = "Estoque atual"
        '
        'TxtEstoqueMaximo
        '
        Me.TxtEstoqueMaximo.AcceptsTab = True
        Me.TxtEstoqueMaximo.BackColor = System.Drawing.Color.White
        Me.TxtEstoqueMaximo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtEstoqueMaximo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEstoqueMaximo.Location = New System.Drawing.Point(305, 27)
        Me.TxtEstoqueMaximo.MaxLength = 50
        Me.TxtEstoqueMaximo.Name = "TxtEstoqueMaximo"
        Me.TxtEstoqueMaximo.Size = New System.Drawing.Size(88, 18)
        Me.TxtEstoqueMaximo.TabIndex = 187
        Me.TxtEstoqueMaximo.Tag = Nothing
        Me.TxtEstoqueMaximo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtEstoqueMaximo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        '
        'LblEstoqueMaximo
        '
        Me.LblEstoqueMaximo.AutoSize = True
        Me.LblEstoqueMaximo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEstoqueMaximo.Location = New System.Drawing.Point(218, 29)
        Me.LblEstoqueMaximo.Name = "LblEstoqueMaximo"
        Me.LblEstoqueMaximo.Size = New System.Drawing.Size(84, 13)
        Me.LblEstoqueMaximo.TabIndex = 188
        Me.LblEstoqueMaximo.Text = "Estoque máximo"
        '
        'TxtEstoqueMinimo
        '
        Me.TxtEstoqueMinimo.AcceptsTab = True
        Me.TxtEstoqueMinimo.BackColor = System.Drawing.Color.White
        Me.TxtEstoqueMinimo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtEstoqueMinimo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEstoqueMinimo.Location = New System.Drawing.Point(305, 7)
        Me.TxtEstoqueMinimo.MaxLength = 50
        Me.TxtEstoqueMinimo.Name = "TxtEstoqueMinimo"
        Me.TxtEstoqueMinimo.Size = New System.Drawing.Size(88, 18)
        Me.TxtEstoqueMinimo.TabIndex = 185
        Me.TxtEstoqueMinimo.Tag = Nothing
        Me.TxtEstoqueMinimo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtEstoqueMinimo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        '
        'LblEstoqueMinimo
        '
        Me.LblEstoqueMinimo.AutoSize = True
        Me.LblEstoqueMinimo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEstoqueMinimo.Location = New System.Drawing.Point(219, 9)
        Me.LblEstoqueMinimo.Name = "LblEstoqueMinimo"
        Me.LblEstoqueMinimo.Size = New System.Drawing.Size(83, 13)
        Me.LblEstoqueMinimo.TabIndex = 186
        Me.LblEstoqueMinimo.Text = "Estoque mínimo"
        '
        'TxtUnidadeCompra
        '
        Me.TxtUnidadeCompra.AcceptsTab = True
        Me.TxtUnidadeCompra.BackColor = System.Drawing.Color.White
        Me.TxtUnidadeCompra.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtUnidadeCompra.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUnidadeCompra.Location = New System.Drawing.Point(107, 5)
        Me.TxtUnidadeCompra.MaxLength = 50
        Me.TxtUnidadeCompra.Name = "TxtUnidadeCompra"
        Me.TxtUnidadeCompra.Size = New System.Drawing.Size(34, 18)
        Me.TxtUnidadeCompra.TabIndex = 173
        Me.TxtUnidadeCompra.Tag = Nothing
        Me.TxtUnidadeCompra.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        '
        'LblUnidadeCompra
        '
        Me.LblUnidadeCompra.AutoSize = True
        Me.LblUnidadeCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUnidadeCompra.Location = New System.Drawing.Point(5, 7)
        Me.LblUnidadeCompra.Name = "LblUnidadeCompra"
        Me.LblUnidadeCompra.Size = New System.Drawing.Size(85, 13)
        Me.LblUnidadeCompra.TabIndex = 174
        Me.LblUnidadeCompra.Text = "Unidade compra"
        '
        'LblFornecedor
        '
        Me.LblFornecedor.AutoSize = True
        Me.LblFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFornecedor.Location = New System.Drawing.Point(5, 107)
        Me.LblFornecedor.Name = "LblFornecedor"
        Me.LblFornecedor.Size = New System.Drawing.Size(93, 13)
        Me.LblFornecedor.TabIndex = 180
        Me.LblFornecedor.Text = "Último Fornecedor"
        '
        'LblDataUltimaCompra
        '
        Me.LblDataUltimaCompra.AutoSize = True
        Me.LblDataUltimaCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDataUltimaCompra.Location = New System.Drawing.Point(5, 66)
        Me.LblDataUltimaCompra.Name = "LblDataUltimaCompra"
        Me.LblDataUltimaCompra.Size = New System.Drawing.Size(98, 13)
        Me.LblDataUltimaCompra.TabIndex = 184
        Me.LblDataUltimaCompra.Text = "Data última compra"
        '
        'TxtFornecedor
        '
        Me.TxtFornecedor.AcceptsTab = True
        Me.TxtFornecedor.BackColor = System.Drawing.Color.White
        Me.TxtFornecedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFornecedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFornecedor.Location = New System.Drawing.Point(107, 105)
        Me.TxtFornecedor.MaxLength = 500
        Me.TxtFornecedor.Name = "TxtFornecedor"
        Me.TxtFornecedor.Size = New System.Drawing.Size(286, 18)
        Me.TxtFornecedor.TabIndex = 179
        Me.TxtFornecedor.Tag = Nothing
        Me.TxtFornecedor.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        '
        'TxtUnidadeUso
        '
        Me.TxtUnidadeUso.AcceptsTab = True
        Me.TxtUnidadeUso.BackColor = System.Drawing.Color.White
        Me.TxtUnidadeUso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtUnidadeUso.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUnidadeUso.Location = New System.Drawing.Point(107, 25)
        Me.TxtUnidadeUso.MaxLength = 50
        Me.TxtUnidadeUso.Name = "TxtUnidadeUso"
        Me.TxtUnidadeUso.Size = New System.Drawing.Size(34, 18)
        Me.TxtUnidadeUso.TabIndex = 175
        Me.TxtUnidadeUso.Tag = Nothing
        Me.TxtUnidadeUso.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        '
        'TxtDataUltimaCompra
        '
        Me.TxtDataUltimaCompra.AcceptsTab = True
        Me.TxtDataUltimaCompra.BackColor = System.Drawing.Color.White
        Me.TxtDataUltimaCompra.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDataUltimaCompra.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDataUltimaCompra.Location = New System.Drawing.Point(107, 65)
        Me.TxtDataUltimaCompra.MaxLength = 50
        Me.TxtDataUltimaCompra.Name = "TxtDataUltimaCompra"
        Me.TxtDataUltimaCompra.Size = New System.Drawing.Size(88, 18)
        Me.TxtDataUltimaCompra.TabIndex = 183
        Me.TxtDataUltimaCompra.Tag = Nothing
        Me.TxtDataUltimaCompra.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtDataUltimaCompra.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        '
        'LblValorUltimaCompra
        '
        Me.LblValorUltimaCompra.AutoSize = True
        Me.LblValorUltimaCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblValorUltimaCompra.Location = New System.Drawing.Point(5, 87)
        Me.LblValorUltimaCompra.Name = "LblValorUltimaCompra"
        Me.LblValorUltimaCompra.Size = New System.Drawing.Size(99, 13)
        Me.LblValorUltimaCompra.TabIndex = 182
        Me.LblValorUltimaCompra.Text = "Valor última compra"
        '
        'LblUnidadeUso
        '
        Me.LblUnidadeUso.AutoSize = True
        Me.LblUnidadeUso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUnidadeUso.Location = New System.Drawing.Point(5, 27)
        Me.LblUnidadeUso.Name = "LblUnidadeUso"
        Me.LblUnidadeUso.Size = New System.Drawing.Size(67, 13)
        Me.LblUnidadeUso.TabIndex = 176
        Me.LblUnidadeUso.Text = "Unidade uso"
        '
        'TxtValorUltimaCompra
        '
        Me.TxtValorUltimaCompra.BackColor = System.Drawing.Color.White
        Me.TxtValorUltimaCompra.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtValorUltimaCompra.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtValorUltimaCompra.Location = New System.Drawing.Point(107, 85)
        Me.TxtValorUltimaCompra.MaxLength = 50
        Me.TxtValorUltimaCompra.Name = "TxtValorUltimaCompra"
        Me.TxtValorUltimaCompra.Size = New System.Drawing.Size(88, 18)
        Me.TxtValorUltimaCompra.TabIndex = 181
        Me.TxtValorUltimaCompra.Tag = Nothing
        Me.TxtValorUltimaCompra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtValorUltimaCompra.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        '
        'TxtCustoMedio
        '
        Me.TxtCustoMedio.AcceptsTab = True
        Me.TxtCustoMedio.BackColor = System.Drawing.Color.White
        Me.TxtCustoMedio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCustoMedio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCustoMedio.Location = New System.Drawing.Point(107, 45)
        Me.TxtCustoMedio.MaxLength = 50
        Me.TxtCustoMedio.Name = "TxtCustoMedio"
        Me.TxtCustoMedio.Size = New System.Drawing.Size(88, 18)
        Me.TxtCustoMedio.TabIndex = 177
        Me.TxtCustoMedio.Tag = Nothing
        Me.TxtCustoMedio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCustoMedio.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        '
        'LblCustoMedio
        '
        Me.LblCustoMedio.AutoSize = True
        Me.LblCustoMedio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustoMedio.Location = New System.Drawing.Point(5, 47)
        Me.LblCustoMedio.Name = "LblCustoMedio"
        Me.LblCustoMedio.Size = New System.Drawing.Size(65, 13)
        Me.LblCustoMedio.TabIndex = 178
        Me.LblCustoMedio.Text = "Custo médio"
        '
        'painelCabecalho
        '
        Me.painelCabecalho.BackColor = System.Drawing.Color.White
        Me.painelCabecalho.Controls.Add(Me.BtInativarMP)
        Me.painelCabecalho.Controls.Add(Me.BtConsultar)
        Me.painelCabecalho.Controls.Add(Me.cbMateriaPrima)
        Me.painelCabecalho.Controls.Add(Me.LblMateriaPrima)
        Me.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelCabecalho.Location = New System.Drawing.Point(0, 0)
        Me.painelCabecalho.Name = "painelCabecalho"
        Me.painelCabecalho.Size = New System.Drawing.Size(783, 35)
        Me.painelCabecalho.TabIndex = 0
        '
        'BtInativarMP
        '
        Me.BtInativarMP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtInativarMP.Location = New System.Drawing.Point(703, 3)
        Me.BtInativarMP.Name = "BtInativarMP"
        Me.BtInativarMP.Size = New System.Drawing.Size(76, 28)
        Me.BtInativarMP.TabIndex = 187
        Me.BtInativarMP.Text = "Inativar MP"
        Me.BtInativarMP.UseVisualStyleBackColor = True
        Me.BtInativarMP.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.BtInativarMP.Click, AddressOf Me.BtInativarMP_Click
        '
        'BtConsultar
        '
        Me.BtConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtConsultar.Location = New System.Drawing.Point(618, 3)
        Me.BtConsultar.Name = "BtConsultar"
        Me.BtConsultar.Size = New System.Drawing.Size(81, 28)
        Me.BtConsultar.TabIndex = 185
        Me.BtConsultar.Text = "Consultar"
        Me.BtConsultar.UseVisualStyleBackColor = True
        Me.BtConsultar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        AddHandler Me.BtConsultar.Click, AddressOf Me.BtConsultar_Click
        '
        'cbMateriaPrima
        '
        Me.cbMateriaPrima.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbMateriaPrima.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbMateriaPrima.AutoCompletion = True
        Me.cbMateriaPrima.AutoDropDown = True
        Me.cbMateriaPrima.AutoSelect = True
        Me.cbMateriaPrima.AutoSize = False
        Me.cbMateriaPrima.Caption = ""
        Me.cbMateriaPrima.CaptionHeight = 14
        Me.cbMateriaPrima.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cbMateriaPrima.ColumnCaptionHeight = 14
        Me.cbMateriaPrima.ColumnFooterHeight = 14
        Me.cbMateriaPrima.ContentHeight = 12
        Me.cbMateriaPrima.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbMateriaPrima.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbMateriaPrima.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMateriaPrima.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbMateriaPrima.EditorHeight = 12
        Me.cbMateriaPrima.Images.Add(CType(resources.GetObject("cbMateriaPrima.Images"), System.Drawing.Image))
        Me.cbMateriaPrima.ItemHeight = 15
        Me.cbMateriaPrima.Location = New System.Drawing.Point(87, 7)
        Me.cbMateriaPrima.MatchEntryTimeout = CType(2000, Long)
        Me.cbMateriaPrima.MaxDropDownItems = CType(5, Short)
        Me.cbMateriaPrima.MaxLength = 32767
        Me.cbMateriaPrima.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbMateriaPrima.Name = "cbMateriaPrima"
        Me.cbMateriaPrima.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbMateriaPrima.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cbMateriaPrima.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbMateriaPrima.Size = New System.Drawing.Size(312, 18)
        Me.cbMateriaPrima.TabIndex = 5
        Me.cbMateriaPrima.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbMateriaPrima.PropBag = resources.GetString("cbMateriaPrima.PropBag")
        '
        'LblMateriaPrima
        '
        Me.LblMateriaPrima.AutoSize = True
        Me.LblMateriaPrima.Location = New System.Drawing.Point(12, 8)
        Me.LblMateriaPrima.Name = "LblMateriaPrima"
        Me.LblMateriaPrima.Size = New System.Drawing.Size(70, 13)
        Me.LblMateriaPrima.TabIndex = 0
        Me.LblMateriaPrima.Text = "Matéria-prima"
        '
        'Form0139
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(783, 553)
        Me.Controls.Add(Me.painelFundo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form0139"
        Me.Text = "Consulta de MP X produto acabado utilizado"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.Form0139_Load
        Me.painelFundo.ResumeLayout(False)
        Me.painelEstoqueXInformacoes.ResumeLayout(False)
        Me.painelInformacoesMP.ResumeLayout(False)
        Me.painelInformacoesMP.PerformLayout()
        CType(Me.TxtEstoqueAtual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEstoqueMaximo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEstoqueMinimo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtUnidadeCompra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtFornecedor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtUnidadeUso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDataUltimaCompra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtValorUltimaCompra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCustoMedio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelCabecalho.ResumeLayout(False)
        Me.painelCabecalho.PerformLayout()
        CType(Me.cbMateriaPrima, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private painelFundo As System.Windows.Forms.Panel
    Private painelCabecalho As System.Windows.Forms.Panel
    Private LblMateriaPrima As System.Windows.Forms.Label
    Private cbMateriaPrima As C1.Win.C1List.C1Combo
    Private LblFornecedor As System.Windows.Forms.Label
    Private TxtFornecedor As C1.Win.C1Input.C1TextBox
    Private LblCustoMedio As System.Windows.Forms.Label
    Private TxtCustoMedio As C1.Win.C1Input.C1TextBox
    Private LblUnidadeUso As System.Windows.Forms.Label
    Private TxtUnidadeUso As C1.Win.C1Input.C1TextBox
    Private LblUnidadeCompra As System.Windows.Forms.Label
    Private TxtUnidadeCompra As C1.Win.C1Input.C1TextBox
    Private LblDataUltimaCompra As System.Windows.Forms.Label
    Private TxtDataUltimaCompra As C1.Win.C1Input.C1TextBox
    Private LblValorUltimaCompra As System.Windows.Forms.Label
    Private TxtValorUltimaCompra As C1.Win.C1Input.C1TextBox
    Private BtConsultar As C1.Win.C1Input.C1Button
    Private painelEstoqueMP As System.Windows.Forms.Panel
    Private painelEstoqueXInformacoes As System.Windows.Forms.Panel
    Private painelInformacoesMP As System.Windows.Forms.Panel
    Private painelProdutosDaMP As System.Windows.Forms.Panel
    Private TxtEstoqueAtual As C1.Win.C1Input.C1TextBox
    Private LblEstoqueAtual As System.Windows.Forms.Label
    Private TxtEstoqueMaximo As C1.Win.C1Input.C1TextBox
    Private LblEstoqueMaximo As System.Windows.Forms.Label
    Private TxtEstoqueMinimo As C1.Win.C1Input.C1TextBox
    Private LblEstoqueMinimo As System.Windows.Forms.Label
    Private BtInativarMP As C1.Win.C1Input.C1Button
End Class
