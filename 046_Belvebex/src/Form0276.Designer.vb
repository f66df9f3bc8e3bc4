<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form0276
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form0276))
        Me.painelFundo = New System.Windows.Forms.Panel()
        Me.GrupoProdutosVendidos = New System.Windows.Forms.GroupBox()
        Me.painelDoctosVenda = New System.Windows.Forms.Panel()
        Me.GrupoMP = New System.Windows.Forms.GroupBox()
        Me.painelMateriaPrima = New System.Windows.Forms.Panel()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.painelSolucao = New System.Windows.Forms.Panel()
        Me.GrupoSolucao = New System.Windows.Forms.GroupBox()
        Me.TxtSolucao = New C1.Win.C1Input.C1TextBox()
        Me.painelReclamacao = New System.Windows.Forms.Panel()
        Me.GrupoReclamacao = New System.Windows.Forms.GroupBox()
        Me.TxtReclamacao = New C1.Win.C1Input.C1TextBox()
        Me.painelCabecalho = New System.Windows.Forms.Panel()
        Me.painelConsulta = New System.Windows.Forms.Panel()
        Me.TxtLote = New C1.Win.C1Input.C1TextBox()
        Me.TxtFinalizadoPor = New System.Windows.Forms.Label()
        Me.TxtUnidadeUso = New System.Windows.Forms.Label()
        Me.TxtDataFabricacao = New System.Windows.Forms.Label()
        Me.TxtDataValidade = New System.Windows.Forms.Label()
        Me.TxtEstoqueAtual = New System.Windows.Forms.Label()
        Me.TxtQtdeProduzida = New System.Windows.Forms.Label()
        Me.LblQtdeFabricada = New System.Windows.Forms.Label()
        Me.BtConsultar = New C1.Win.C1Input.C1Button()
        Me.LblFinalizadaPor = New System.Windows.Forms.Label()
        Me.LbldataValidade = New System.Windows.Forms.Label()
        Me.LblEstoqueAtual = New System.Windows.Forms.Label()
        Me.LbDataFabricacao = New System.Windows.Forms.Label()
        Me.LblUnidadeUso = New System.Windows.Forms.Label()
        Me.cbProdutoLote = New C1.Win.C1List.C1Combo()
        Me.LbProdutoLote = New System.Windows.Forms.Label()
        Me.painelProtocolo = New System.Windows.Forms.Panel()
        Me.TxtProduto = New C1.Win.C1Input.C1TextBox()
        Me.TxtCodigoSituacao = New C1.Win.C1Input.C1TextBox()
        Me.TxtFilial = New C1.Win.C1Input.C1TextBox()
        Me.TxtEmpresa = New C1.Win.C1Input.C1TextBox()
        Me.LblResponsavelProtocolo = New System.Windows.Forms.Label()
        Me.BtGravar = New C1.Win.C1Input.C1Button()
        Me.TxtResponsavel = New C1.Win.C1Input.C1TextBox()
        Me.TxtDataFinalizacao = New C1.Win.C1Input.C1TextBox()
        Me.LblDataFinalizacao = New System.Windows.Forms.Label()
        Me.TxtDataReclamacao = New C1.Win.C1Input.C1TextBox()
        Me.LblDataReclamacao = New System.Windows.Forms.Label()
        Me.LblSituacao = New System.Windows.Forms.Label()
        Me.TxtSituacao = New System.Windows.Forms.Label()
        Me.BtFinalizarProtocolo = New C1.Win.C1Input.C1Button()
        Me.BtAbrirProtocolo = New C1.Win.C1Input.C1Button()
        Me.LblProtocolo = New System.Windows.Forms.Label()
        Me.TxtProtocolo = New System.Windows.Forms.Label()
        Me.cbSetor = New C1.Win.C1List.C1Combo()
        Me.LblSetor = New System.Windows.Forms.Label()
        Me.LblNaoConformidade = New System.Windows.Forms.Label()
        Me.cbNaoConformidade = New C1.Win.C1List.C1Combo()
        Me.painelFundo.SuspendLayout()
        Me.GrupoProdutosVendidos.SuspendLayout()
        Me.GrupoMP.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.painelSolucao.SuspendLayout()
        Me.GrupoSolucao.SuspendLayout()
        CType(Me.TxtSolucao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelReclamacao.SuspendLayout()
        Me.GrupoReclamacao.SuspendLayout()
        CType(Me.TxtReclamacao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelCabecalho.SuspendLayout()
        Me.painelConsulta.SuspendLayout()
        CType(Me.TxtLote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbProdutoLote, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelProtocolo.SuspendLayout()
        CType(Me.TxtProduto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCodigoSituacao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtFilial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEmpresa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtResponsavel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDataFinalizacao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDataReclamacao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSetor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbNaoConformidade, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'painelFundo
        '
        Me.painelFundo.BackColor = System.Drawing.Color.White
        Me.painelFundo.Controls.Add(Me.GrupoProdutosVendidos)
        Me.painelFundo.Controls.Add(Me.GrupoMP)
        Me.painelFundo.Controls.Add(Me.panel2)
        Me.painelFundo.Controls.Add(Me.painelCabecalho)
        Me.painelFundo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelFundo.Location = New System.Drawing.Point(0, 0)
        Me.painelFundo.Name = "painelFundo"
        Me.painelFundo.Size = New System.Drawing.Size(940, 559)
        Me.painelFundo.TabIndex = 0
        '
        'GrupoProdutosVendidos
        '
        Me.GrupoProdutosVendidos.Controls.Add(Me.painelDoctosVenda)
        Me.GrupoProdutosVendidos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrupoProdutosVendidos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrupoProdutosVendidos.Location = New System.Drawing.Point(0, 497)
        Me.GrupoProdutosVendidos.Name = "GrupoProdutosVendidos"
        Me.GrupoProdutosVendidos.Size = New System.Drawing.Size(940, 62)
        Me.GrupoProdutosVendidos.TabIndex = 5
        Me.GrupoProdutosVendidos.TabStop = False
        Me.GrupoProdutosVendidos.Text = "Vendas efetuadas:"
        '
        'painelDoctosVenda
        '
        Me.painelDoctosVenda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelDoctosVenda.Location = New System.Drawing.Point(3, 16)
        Me.painelDoctosVenda.Name = "painelDoctosVenda"
        Me.painelDoctosVenda.Size = New System.Drawing.Size(934, 43)
        Me.painelDoctosVenda.TabIndex = 3
        '
        'GrupoMP
        '
        Me.GrupoMP.Controls.Add(Me.painelMateriaPrima)
        Me.GrupoMP.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrupoMP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrupoMP.ForeColor = System.Drawing.Color.Black
        Me.GrupoMP.Location = New System.Drawing.Point(0, 306)
        Me.GrupoMP.Name = "GrupoMP"
        Me.GrupoMP.Size = New System.Drawing.Size(940, 191)
        Me.GrupoMP.TabIndex = 4
        Me.GrupoMP.TabStop = False
        Me.GrupoMP.Text = "Matérias-primas usadas na fabricação:"
        '
        'painelMateriaPrima
        '
        Me.painelMateriaPrima.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelMateriaPrima.Location = New System.Drawing.Point(3, 16)
        Me.painelMateriaPrima.Name = "painelMateriaPrima"
        Me.painelMateriaPrima.Size = New System.Drawing.Size(934, 172)
        Me.painelMateriaPrima.TabIndex = 2
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.painelSolucao)
        Me.panel2.Controls.Add(Me.painelReclamacao)
        Me.panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel2.Location = New System.Drawing.Point(0, 145)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(940, 161)
        Me.panel2.TabIndex = 1
        '
        'painelSolucao
        '
        Me.painelSolucao.Controls.Add(Me.GrupoSolucao)
        Me.painelSolucao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelSolucao.Location = New System.Drawing.Point(519, 0)
        Me.painelSolucao.Name = "painelSolucao"
        Me.painelSolucao.Size = New System.Drawing.Size(421, 161)
        Me.painelSolucao.TabIndex = 1
        '
        'GrupoSolucao
        '
        Me.GrupoSolucao.Controls.Add(Me.TxtSolucao)
        Me.GrupoSolucao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrupoSolucao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrupoSolucao.Location = New System.Drawing.Point(0, 0)
        Me.GrupoSolucao.Name = "GrupoSolucao"
        Me.GrupoSolucao.Size = New System.Drawing.Size(421, 161)
        Me.GrupoSolucao.TabIndex = 0
        Me.GrupoSolucao.TabStop = False
        Me.GrupoSolucao.Text = "Solução:"
        '
        'TxtSolucao
        '
        Me.TxtSolucao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSolucao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtSolucao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSolucao.Location = New System.Drawing.Point(3, 16)
        Me.TxtSolucao.MaxLength = 4000
        Me.TxtSolucao.Multiline = True
        Me.TxtSolucao.Name = "TxtSolucao"
        Me.TxtSolucao.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtSolucao.Size = New System.Drawing.Size(415, 142)
        Me.TxtSolucao.TabIndex = 214
        Me.TxtSolucao.Tag = Nothing
        Me.TxtSolucao.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtSolucao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'painelReclamacao
        '
        Me.painelReclamacao.Controls.Add(Me.GrupoReclamacao)
        Me.painelReclamacao.Dock = System.Windows.Forms.DockStyle.Left
        Me.painelReclamacao.Location = New System.Drawing.Point(0, 0)
        Me.painelReclamacao.Name = "painelReclamacao"
        Me.painelReclamacao.Size = New System.Drawing.Size(519, 161)
        Me.painelReclamacao.TabIndex = 0
        '
        'GrupoReclamacao
        '
        Me.GrupoReclamacao.Controls.Add(Me.TxtReclamacao)
        Me.GrupoReclamacao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrupoReclamacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrupoReclamacao.Location = New System.Drawing.Point(0, 0)
        Me.GrupoReclamacao.Name = "GrupoReclamacao"
        Me.GrupoReclamacao.Size = New System.Drawing.Size(519, 161)
        Me.GrupoReclamacao.TabIndex = 0
        Me.GrupoReclamacao.TabStop = False
        Me.GrupoReclamacao.Text = "Reclamação / incidente:"
        '
        'TxtReclamacao
        '
        Me.TxtReclamacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtReclamacao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtReclamacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtReclamacao.Location = New System.Drawing.Point(3, 16)
        Me.TxtReclamacao.MaxLength = 4000
        Me.TxtReclamacao.Multiline = True
        Me.TxtReclamacao.Name = "TxtReclamacao"
        Me.TxtReclamacao.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtReclamacao.Size = New System.Drawing.Size(513, 142)
        Me.TxtReclamacao.TabIndex = 213
        Me.TxtReclamacao.Tag = Nothing
        Me.TxtReclamacao.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.TxtReclamacao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'painelCabecalho
        '
        Me.painelCabecalho.Controls.Add(Me.painelConsulta)
        Me.painelCabecalho.Controls.Add(Me.painelProtocolo)
        Me.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelCabecalho.Location = New System.Drawing.Point(0, 0)
        Me.painelCabecalho.Name = "painelCabecalho"
        Me.painelCabecalho.Size = New System.Drawing.Size(940, 145)
        Me.painelCabecalho.TabIndex = 0
        '
        'painelConsulta
        '
        Me.painelConsulta.Controls.Add(Me.TxtFinalizadoPor)
        Me.painelConsulta.Controls.Add(Me.TxtUnidadeUso)
        Me.painelConsulta.Controls.Add(Me.TxtDataFabricacao)
        Me.painelConsulta.Controls.Add(Me.TxtDataValidade)
        Me.painelConsulta.Controls.Add(Me.TxtFilial)
        Me.painelConsulta.Controls.Add(Me.TxtLote)
        Me.painelConsulta.Controls.Add(Me.TxtEstoqueAtual)
        Me.painelConsulta.Controls.Add(Me.TxtProduto)
        Me.painelConsulta.Controls.Add(Me.TxtQtdeProduzida)
        Me.painelConsulta.Controls.Add(Me.TxtCodigoSituacao)
        Me.painelConsulta.Controls.Add(Me.TxtEmpresa)
        Me.painelConsulta.Controls.Add(Me.LblQtdeFabricada)
        Me.painelConsulta.Controls.Add(Me.BtConsultar)
        Me.painelConsulta.Controls.Add(Me.LblFinalizadaPor)
        Me.painelConsulta.Controls.Add(Me.LbldataValidade)
        Me.painelConsulta.Controls.Add(Me.LblEstoqueAtual)
        Me.painelConsulta.Controls.Add(Me.LbDataFabricacao)
        Me.painelConsulta.Controls.Add(Me.LblUnidadeUso)
        Me.painelConsulta.Controls.Add(Me.cbProdutoLote)
        Me.painelConsulta.Controls.Add(Me.LbProdutoLote)
        Me.painelConsulta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelConsulta.Location = New System.Drawing.Point(0, 0)
        Me.painelConsulta.Name = "painelConsulta"
        Me.painelConsulta.Size = New System.Drawing.Size(519, 145)
        Me.painelConsulta.TabIndex = 202
        '
        'TxtLote
        '
        Me.TxtLote.AcceptsTab = True
        Me.TxtLote.BackColor = System.Drawing.Color.White
        Me.TxtLote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtLote.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLote.Location = New System.Drawing.Point(241, 102)
        Me.TxtLote.MaxLength = 50
        Me.TxtLote.Name = "TxtLote"
        Me.TxtLote.Size = New System.Drawing.Size(28, 18)
        Me.TxtLote.TabIndex = 228
        Me.TxtLote.Tag = Nothing
        Me.TxtLote.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtLote.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'TxtFinalizadoPor
        '
        Me.TxtFinalizadoPor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFinalizadoPor.Location = New System.Drawing.Point(93, 82)
        Me.TxtFinalizadoPor.Name = "TxtFinalizadoPor"
        Me.TxtFinalizadoPor.Size = New System.Drawing.Size(323, 18)
        Me.TxtFinalizadoPor.TabIndex = 229
        Me.TxtFinalizadoPor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtUnidadeUso
        '
        Me.TxtUnidadeUso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtUnidadeUso.Location = New System.Drawing.Point(93, 42)
        Me.TxtUnidadeUso.Name = "TxtUnidadeUso"
        Me.TxtUnidadeUso.Size = New System.Drawing.Size(30, 18)
        Me.TxtUnidadeUso.TabIndex = 228
        Me.TxtUnidadeUso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtDataFabricacao
        '
        Me.TxtDataFabricacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDataFabricacao.Location = New System.Drawing.Point(93, 62)
        Me.TxtDataFabricacao.Name = "TxtDataFabricacao"
        Me.TxtDataFabricacao.Size = New System.Drawing.Size(88, 18)
        Me.TxtDataFabricacao.TabIndex = 227
        Me.TxtDataFabricacao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDataValidade
        '
        Me.TxtDataValidade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDataValidade.Location = New System.Drawing.Point(328, 63)
        Me.TxtDataValidade.Name = "TxtDataValidade"
        Me.TxtDataValidade.Size = New System.Drawing.Size(88, 18)
        Me.TxtDataValidade.TabIndex = 226
        Me.TxtDataValidade.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEstoqueAtual
        '
        Me.TxtEstoqueAtual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtEstoqueAtual.Location = New System.Drawing.Point(328, 44)
        Me.TxtEstoqueAtual.Name = "TxtEstoqueAtual"
        Me.TxtEstoqueAtual.Size = New System.Drawing.Size(88, 18)
        Me.TxtEstoqueAtual.TabIndex = 225
        Me.TxtEstoqueAtual.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtQtdeProduzida
        '
        Me.TxtQtdeProduzida.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtQtdeProduzida.Location = New System.Drawing.Point(328, 24)
        Me.TxtQtdeProduzida.Name = "TxtQtdeProduzida"
        Me.TxtQtdeProduzida.Size = New System.Drawing.Size(88, 18)
        Me.TxtQtdeProduzida.TabIndex = 224
        Me.TxtQtdeProduzida.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblQtdeFabricada
        '
        Me.LblQtdeFabricada.AutoSize = True
        Me.LblQtdeFabricada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblQtdeFabricada.Location = New System.Drawing.Point(247, 26)
        Me.LblQtdeFabricada.Name = "LblQtdeFabricada"
        Me.LblQtdeFabricada.Size = New System.Drawing.Size(77, 13)
        Me.LblQtdeFabricada.TabIndex = 216
        Me.LblQtdeFabricada.Text = "Qtde fabricada"
        '
        'BtConsultar
        '
        Me.BtConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtConsultar.Location = New System.Drawing.Point(422, 4)
        Me.BtConsultar.Name = "BtConsultar"
        Me.BtConsultar.Size = New System.Drawing.Size(72, 18)
        Me.BtConsultar.TabIndex = 214
        Me.BtConsultar.Text = "Consultar"
        Me.BtConsultar.UseVisualStyleBackColor = True
        Me.BtConsultar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblFinalizadaPor
        '
        Me.LblFinalizadaPor.AutoSize = True
        Me.LblFinalizadaPor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFinalizadaPor.Location = New System.Drawing.Point(17, 84)
        Me.LblFinalizadaPor.Name = "LblFinalizadaPor"
        Me.LblFinalizadaPor.Size = New System.Drawing.Size(72, 13)
        Me.LblFinalizadaPor.TabIndex = 213
        Me.LblFinalizadaPor.Text = "Finalizada por"
        '
        'LbldataValidade
        '
        Me.LbldataValidade.AutoSize = True
        Me.LbldataValidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbldataValidade.Location = New System.Drawing.Point(253, 65)
        Me.LbldataValidade.Name = "LbldataValidade"
        Me.LbldataValidade.Size = New System.Drawing.Size(73, 13)
        Me.LbldataValidade.TabIndex = 211
        Me.LbldataValidade.Text = "Data validade"
        '
        'LblEstoqueAtual
        '
        Me.LblEstoqueAtual.AutoSize = True
        Me.LblEstoqueAtual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEstoqueAtual.Location = New System.Drawing.Point(218, 46)
        Me.LblEstoqueAtual.Name = "LblEstoqueAtual"
        Me.LblEstoqueAtual.Size = New System.Drawing.Size(107, 13)
        Me.LblEstoqueAtual.TabIndex = 209
        Me.LblEstoqueAtual.Text = "Estoque do lote atual"
        '
        'LbDataFabricacao
        '
        Me.LbDataFabricacao.AutoSize = True
        Me.LbDataFabricacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDataFabricacao.Location = New System.Drawing.Point(5, 65)
        Me.LbDataFabricacao.Name = "LbDataFabricacao"
        Me.LbDataFabricacao.Size = New System.Drawing.Size(83, 13)
        Me.LbDataFabricacao.TabIndex = 207
        Me.LbDataFabricacao.Text = "Data fabricação"
        '
        'LblUnidadeUso
        '
        Me.LblUnidadeUso.AutoSize = True
        Me.LblUnidadeUso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUnidadeUso.Location = New System.Drawing.Point(10, 45)
        Me.LblUnidadeUso.Name = "LblUnidadeUso"
        Me.LblUnidadeUso.Size = New System.Drawing.Size(80, 13)
        Me.LblUnidadeUso.TabIndex = 205
        Me.LblUnidadeUso.Text = "Unidade venda"
        '
        'cbProdutoLote
        '
        Me.cbProdutoLote.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbProdutoLote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbProdutoLote.AutoCompletion = True
        Me.cbProdutoLote.AutoDropDown = True
        Me.cbProdutoLote.AutoSelect = True
        Me.cbProdutoLote.AutoSize = False
        Me.cbProdutoLote.Caption = ""
        Me.cbProdutoLote.CaptionHeight = 14
        Me.cbProdutoLote.CharacterCasing = System.Windows.Forms.CharacterCasing.[Normal]
        Me.cbProdutoLote.ColumnCaptionHeight = 14
        Me.cbProdutoLote.ColumnFooterHeight = 14
        Me.cbProdutoLote.ContentHeight = 12
        Me.cbProdutoLote.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbProdutoLote.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbProdutoLote.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbProdutoLote.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbProdutoLote.EditorHeight = 12
        Me.cbProdutoLote.Images.Add(CType(resources.GetObject("cbProdutoLote.Images"), System.Drawing.Image))
        Me.cbProdutoLote.ItemHeight = 15
        Me.cbProdutoLote.Location = New System.Drawing.Point(93, 4)
        Me.cbProdutoLote.MatchEntryTimeout = CType(2000, Long)
        Me.cbProdutoLote.MaxDropDownItems = CType(5, Short)
        Me.cbProdutoLote.MaxLength = 32767
        Me.cbProdutoLote.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbProdutoLote.Name = "cbProdutoLote"
        Me.cbProdutoLote.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbProdutoLote.RowDivider.Style = C1.Win.C1List.LineStyleEnum.[None]
        Me.cbProdutoLote.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbProdutoLote.Size = New System.Drawing.Size(323, 18)
        Me.cbProdutoLote.TabIndex = 202
        Me.cbProdutoLote.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbProdutoLote.PropBag = resources.GetString("cbProdutoLote.PropBag")
        '
        'LbProdutoLote
        '
        Me.LbProdutoLote.AutoSize = True
        Me.LbProdutoLote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbProdutoLote.Location = New System.Drawing.Point(18, 7)
        Me.LbProdutoLote.Name = "LbProdutoLote"
        Me.LbProdutoLote.Size = New System.Drawing.Size(70, 13)
        Me.LbProdutoLote.TabIndex = 203
        Me.LbProdutoLote.Text = "Produto/Lote"
        '
        'painelProtocolo
        '
        Me.painelProtocolo.Controls.Add(Me.LblNaoConformidade)
        Me.painelProtocolo.Controls.Add(Me.cbNaoConformidade)
        Me.painelProtocolo.Controls.Add(Me.LblSetor)
        Me.painelProtocolo.Controls.Add(Me.cbSetor)
        Me.painelProtocolo.Controls.Add(Me.LblResponsavelProtocolo)
        Me.painelProtocolo.Controls.Add(Me.BtGravar)
        Me.painelProtocolo.Controls.Add(Me.TxtDataFinalizacao)
        Me.painelProtocolo.Controls.Add(Me.LblDataFinalizacao)
        Me.painelProtocolo.Controls.Add(Me.TxtResponsavel)
        Me.painelProtocolo.Controls.Add(Me.TxtDataReclamacao)
        Me.painelProtocolo.Controls.Add(Me.LblDataReclamacao)
        Me.painelProtocolo.Controls.Add(Me.LblSituacao)
        Me.painelProtocolo.Controls.Add(Me.TxtSituacao)
        Me.painelProtocolo.Controls.Add(Me.BtFinalizarProtocolo)
        Me.painelProtocolo.Controls.Add(Me.BtAbrirProtocolo)
        Me.painelProtocolo.Controls.Add(Me.LblProtocolo)
        Me.painelProtocolo.Controls.Add(Me.TxtProtocolo)
        Me.painelProtocolo.Dock = System.Windows.Forms.DockStyle.Right
        Me.painelProtocolo.Location = New System.Drawing.Point(519, 0)
        Me.painelProtocolo.Name = "painelProtocolo"
        Me.painelProtocolo.Size = New System.Drawing.Size(421, 145)
        Me.painelProtocolo.TabIndex = 203
        '
        'TxtProduto
        '
        Me.TxtProduto.AcceptsTab = True
        Me.TxtProduto.BackColor = System.Drawing.Color.White
        Me.TxtProduto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtProduto.Location = New System.Drawing.Point(195, 102)
        Me.TxtProduto.MaxLength = 50
        Me.TxtProduto.Name = "TxtProduto"
        Me.TxtProduto.Size = New System.Drawing.Size(40, 18)
        Me.TxtProduto.TabIndex = 227
        Me.TxtProduto.Tag = Nothing
        Me.TxtProduto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtProduto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'TxtCodigoSituacao
        '
        Me.TxtCodigoSituacao.AcceptsTab = True
        Me.TxtCodigoSituacao.BackColor = System.Drawing.Color.White
        Me.TxtCodigoSituacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCodigoSituacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCodigoSituacao.Location = New System.Drawing.Point(108, 102)
        Me.TxtCodigoSituacao.MaxLength = 50
        Me.TxtCodigoSituacao.Name = "TxtCodigoSituacao"
        Me.TxtCodigoSituacao.Size = New System.Drawing.Size(40, 18)
        Me.TxtCodigoSituacao.TabIndex = 226
        Me.TxtCodigoSituacao.Tag = Nothing
        Me.TxtCodigoSituacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtCodigoSituacao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'TxtFilial
        '
        Me.TxtFilial.AcceptsTab = True
        Me.TxtFilial.BackColor = System.Drawing.Color.White
        Me.TxtFilial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFilial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFilial.Location = New System.Drawing.Point(272, 102)
        Me.TxtFilial.MaxLength = 50
        Me.TxtFilial.Name = "TxtFilial"
        Me.TxtFilial.Size = New System.Drawing.Size(40, 18)
        Me.TxtFilial.TabIndex = 225
        Me.TxtFilial.Tag = Nothing
        Me.TxtFilial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtFilial.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'TxtEmpresa
        '
        Me.TxtEmpresa.AcceptsEscape = False
        Me.TxtEmpresa.AcceptsTab = True
        Me.TxtEmpresa.BackColor = System.Drawing.Color.White
        Me.TxtEmpresa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtEmpresa.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEmpresa.Location = New System.Drawing.Point(152, 102)
        Me.TxtEmpresa.MaxLength = 50
        Me.TxtEmpresa.Name = "TxtEmpresa"
        Me.TxtEmpresa.Size = New System.Drawing.Size(40, 18)
        Me.TxtEmpresa.TabIndex = 224
        Me.TxtEmpresa.Tag = Nothing
        Me.TxtEmpresa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtEmpresa.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblResponsavelProtocolo
        '
        Me.LblResponsavelProtocolo.AutoSize = True
        Me.LblResponsavelProtocolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblResponsavelProtocolo.ForeColor = System.Drawing.Color.Red
        Me.LblResponsavelProtocolo.Location = New System.Drawing.Point(29, 65)
        Me.LblResponsavelProtocolo.Name = "LblResponsavelProtocolo"
        Me.LblResponsavelProtocolo.Size = New System.Drawing.Size(69, 13)
        Me.LblResponsavelProtocolo.TabIndex = 216
        Me.LblResponsavelProtocolo.Text = "Responsável"
        '
        'BtGravar
        '
        Me.BtGravar.Location = New System.Drawing.Point(229, 22)
        Me.BtGravar.Name = "BtGravar"
        Me.BtGravar.Size = New System.Drawing.Size(92, 19)
        Me.BtGravar.TabIndex = 223
        Me.BtGravar.Text = "Gravar"
        Me.BtGravar.UseVisualStyleBackColor = True
        Me.BtGravar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'TxtResponsavel
        '
        Me.TxtResponsavel.AcceptsTab = True
        Me.TxtResponsavel.BackColor = System.Drawing.Color.White
        Me.TxtResponsavel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtResponsavel.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtResponsavel.Location = New System.Drawing.Point(102, 61)
        Me.TxtResponsavel.MaxLength = 50
        Me.TxtResponsavel.Name = "TxtResponsavel"
        Me.TxtResponsavel.Size = New System.Drawing.Size(314, 18)
        Me.TxtResponsavel.TabIndex = 215
        Me.TxtResponsavel.Tag = Nothing
        Me.TxtResponsavel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'TxtDataFinalizacao
        '
        Me.TxtDataFinalizacao.AcceptsTab = True
        Me.TxtDataFinalizacao.BackColor = System.Drawing.Color.White
        Me.TxtDataFinalizacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDataFinalizacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDataFinalizacao.Location = New System.Drawing.Point(340, 81)
        Me.TxtDataFinalizacao.MaxLength = 50
        Me.TxtDataFinalizacao.Name = "TxtDataFinalizacao"
        Me.TxtDataFinalizacao.Size = New System.Drawing.Size(76, 18)
        Me.TxtDataFinalizacao.TabIndex = 221
        Me.TxtDataFinalizacao.Tag = Nothing
        Me.TxtDataFinalizacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtDataFinalizacao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblDataFinalizacao
        '
        Me.LblDataFinalizacao.AutoSize = True
        Me.LblDataFinalizacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDataFinalizacao.Location = New System.Drawing.Point(253, 83)
        Me.LblDataFinalizacao.Name = "LblDataFinalizacao"
        Me.LblDataFinalizacao.Size = New System.Drawing.Size(83, 13)
        Me.LblDataFinalizacao.TabIndex = 222
        Me.LblDataFinalizacao.Text = "Data finalização"
        '
        'TxtDataReclamacao
        '
        Me.TxtDataReclamacao.AcceptsTab = True
        Me.TxtDataReclamacao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.FileSystem
        Me.TxtDataReclamacao.BackColor = System.Drawing.Color.White
        Me.TxtDataReclamacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDataReclamacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDataReclamacao.Location = New System.Drawing.Point(102, 81)
        Me.TxtDataReclamacao.MaxLength = 50
        Me.TxtDataReclamacao.Name = "TxtDataReclamacao"
        Me.TxtDataReclamacao.ShowFocusRectangle = True
        Me.TxtDataReclamacao.Size = New System.Drawing.Size(77, 18)
        Me.TxtDataReclamacao.TabIndex = 215
        Me.TxtDataReclamacao.Tag = Nothing
        Me.TxtDataReclamacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtDataReclamacao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'LblDataReclamacao
        '
        Me.LblDataReclamacao.AutoSize = True
        Me.LblDataReclamacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDataReclamacao.ForeColor = System.Drawing.Color.Red
        Me.LblDataReclamacao.Location = New System.Drawing.Point(12, 84)
        Me.LblDataReclamacao.Name = "LblDataReclamacao"
        Me.LblDataReclamacao.Size = New System.Drawing.Size(88, 13)
        Me.LblDataReclamacao.TabIndex = 220
        Me.LblDataReclamacao.Text = "Data reclamação"
        '
        'LblSituacao
        '
        Me.LblSituacao.AutoSize = True
        Me.LblSituacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSituacao.Location = New System.Drawing.Point(49, 46)
        Me.LblSituacao.Name = "LblSituacao"
        Me.LblSituacao.Size = New System.Drawing.Size(49, 13)
        Me.LblSituacao.TabIndex = 218
        Me.LblSituacao.Text = "Situação"
        '
        'TxtSituacao
        '
        Me.TxtSituacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSituacao.Location = New System.Drawing.Point(102, 42)
        Me.TxtSituacao.Name = "TxtSituacao"
        Me.TxtSituacao.Size = New System.Drawing.Size(314, 18)
        Me.TxtSituacao.TabIndex = 217
        '
        'BtFinalizarProtocolo
        '
        Me.BtFinalizarProtocolo.Location = New System.Drawing.Point(324, 2)
        Me.BtFinalizarProtocolo.Name = "BtFinalizarProtocolo"
        Me.BtFinalizarProtocolo.Size = New System.Drawing.Size(92, 39)
        Me.BtFinalizarProtocolo.TabIndex = 216
        Me.BtFinalizarProtocolo.Text = "Finalizar protocolo"
        Me.BtFinalizarProtocolo.UseVisualStyleBackColor = True
        Me.BtFinalizarProtocolo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtAbrirProtocolo
        '
        Me.BtAbrirProtocolo.Location = New System.Drawing.Point(229, 2)
        Me.BtAbrirProtocolo.Name = "BtAbrirProtocolo"
        Me.BtAbrirProtocolo.Size = New System.Drawing.Size(92, 18)
        Me.BtAbrirProtocolo.TabIndex = 215
        Me.BtAbrirProtocolo.Text = "Abrir protocolo"
        Me.BtAbrirProtocolo.UseVisualStyleBackColor = True
        Me.BtAbrirProtocolo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblProtocolo
        '
        Me.LblProtocolo.AutoSize = True
        Me.LblProtocolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblProtocolo.Location = New System.Drawing.Point(47, 26)
        Me.LblProtocolo.Name = "LblProtocolo"
        Me.LblProtocolo.Size = New System.Drawing.Size(52, 13)
        Me.LblProtocolo.TabIndex = 215
        Me.LblProtocolo.Text = "Protocolo"
        '
        'TxtProtocolo
        '
        Me.TxtProtocolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtProtocolo.Location = New System.Drawing.Point(102, 23)
        Me.TxtProtocolo.Name = "TxtProtocolo"
        Me.TxtProtocolo.Size = New System.Drawing.Size(98, 18)
        Me.TxtProtocolo.TabIndex = 0
        '
        'cbSetor
        '
        Me.cbSetor.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbSetor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSetor.AutoCompletion = True
        Me.cbSetor.AutoDropDown = True
        Me.cbSetor.AutoSelect = True
        Me.cbSetor.AutoSize = False
        Me.cbSetor.Caption = ""
        Me.cbSetor.CaptionHeight = 14
        Me.cbSetor.CharacterCasing = System.Windows.Forms.CharacterCasing.[Normal]
        Me.cbSetor.ColumnCaptionHeight = 14
        Me.cbSetor.ColumnFooterHeight = 14
        Me.cbSetor.ContentHeight = 12
        Me.cbSetor.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbSetor.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbSetor.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSetor.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbSetor.EditorHeight = 12
        Me.cbSetor.Images.Add(CType(resources.GetObject("cbSetor.Images"), System.Drawing.Image))
        Me.cbSetor.ItemHeight = 15
        Me.cbSetor.Location = New System.Drawing.Point(102, 101)
        Me.cbSetor.MatchEntryTimeout = CType(2000, Long)
        Me.cbSetor.MaxDropDownItems = CType(5, Short)
        Me.cbSetor.MaxLength = 32767
        Me.cbSetor.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbSetor.Name = "cbSetor"
        Me.cbSetor.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbSetor.RowDivider.Style = C1.Win.C1List.LineStyleEnum.[None]
        Me.cbSetor.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbSetor.Size = New System.Drawing.Size(314, 18)
        Me.cbSetor.TabIndex = 230
        Me.cbSetor.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbSetor.PropBag = resources.GetString("cbSetor.PropBag")
        '
        'LblSetor
        '
        Me.LblSetor.AutoSize = True
        Me.LblSetor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSetor.ForeColor = System.Drawing.Color.Red
        Me.LblSetor.Location = New System.Drawing.Point(66, 104)
        Me.LblSetor.Name = "LblSetor"
        Me.LblSetor.Size = New System.Drawing.Size(32, 13)
        Me.LblSetor.TabIndex = 231
        Me.LblSetor.Text = "Setor"
        '
        'LblNaoConformidade
        '
        Me.LblNaoConformidade.AutoSize = True
        Me.LblNaoConformidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNaoConformidade.ForeColor = System.Drawing.Color.Red
        Me.LblNaoConformidade.Location = New System.Drawing.Point(6, 123)
        Me.LblNaoConformidade.Name = "LblNaoConformidade"
        Me.LblNaoConformidade.Size = New System.Drawing.Size(94, 13)
        Me.LblNaoConformidade.TabIndex = 233
        Me.LblNaoConformidade.Text = "Não conformidade"
        '
        'cbNaoConformidade
        '
        Me.cbNaoConformidade.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cbNaoConformidade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbNaoConformidade.AutoCompletion = True
        Me.cbNaoConformidade.AutoDropDown = True
        Me.cbNaoConformidade.AutoSelect = True
        Me.cbNaoConformidade.AutoSize = False
        Me.cbNaoConformidade.Caption = ""
        Me.cbNaoConformidade.CaptionHeight = 14
        Me.cbNaoConformidade.CharacterCasing = System.Windows.Forms.CharacterCasing.[Normal]
        Me.cbNaoConformidade.ColumnCaptionHeight = 14
        Me.cbNaoConformidade.ColumnFooterHeight = 14
        Me.cbNaoConformidade.ContentHeight = 12
        Me.cbNaoConformidade.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cbNaoConformidade.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cbNaoConformidade.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbNaoConformidade.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cbNaoConformidade.EditorHeight = 12
        Me.cbNaoConformidade.Images.Add(CType(resources.GetObject("cbNaoConformidade.Images"), System.Drawing.Image))
        Me.cbNaoConformidade.ItemHeight = 15
        Me.cbNaoConformidade.Location = New System.Drawing.Point(102, 120)
        Me.cbNaoConformidade.MatchEntryTimeout = CType(2000, Long)
        Me.cbNaoConformidade.MaxDropDownItems = CType(5, Short)
        Me.cbNaoConformidade.MaxLength = 32767
        Me.cbNaoConformidade.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cbNaoConformidade.Name = "cbNaoConformidade"
        Me.cbNaoConformidade.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.cbNaoConformidade.RowDivider.Style = C1.Win.C1List.LineStyleEnum.[None]
        Me.cbNaoConformidade.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cbNaoConformidade.Size = New System.Drawing.Size(314, 18)
        Me.cbNaoConformidade.TabIndex = 232
        Me.cbNaoConformidade.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cbNaoConformidade.PropBag = resources.GetString("cbNaoConformidade.PropBag")
        '
        'Form0276
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(940, 559)
        Me.Controls.Add(Me.painelFundo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form0276"
        Me.Text = "Form0276"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.painelFundo.ResumeLayout(False)
        Me.GrupoProdutosVendidos.ResumeLayout(False)
        Me.GrupoMP.ResumeLayout(False)
        Me.panel2.ResumeLayout(False)
        Me.painelSolucao.ResumeLayout(False)
        Me.GrupoSolucao.ResumeLayout(False)
        CType(Me.TxtSolucao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelReclamacao.ResumeLayout(False)
        Me.GrupoReclamacao.ResumeLayout(False)
        CType(Me.TxtReclamacao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelCabecalho.ResumeLayout(False)
        Me.painelConsulta.ResumeLayout(False)
        Me.painelConsulta.PerformLayout()
        CType(Me.TxtLote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbProdutoLote, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelProtocolo.ResumeLayout(False)
        Me.painelProtocolo.PerformLayout()
        CType(Me.TxtProduto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCodigoSituacao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtFilial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEmpresa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtResponsavel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDataFinalizacao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDataReclamacao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSetor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbNaoConformidade, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents painelFundo As System.Windows.Forms.Panel
    Friend WithEvents painelCabecalho As System.Windows.Forms.Panel
    Friend WithEvents painelProtocolo As System.Windows.Forms.Panel
    Friend WithEvents painelConsulta As System.Windows.Forms.Panel
    Friend WithEvents BtConsultar As C1.Win.C1Input.C1Button
    Friend WithEvents LblFinalizadaPor As System.Windows.Forms.Label
    Friend WithEvents LbldataValidade As System.Windows.Forms.Label
    Friend WithEvents LblEstoqueAtual As System.Windows.Forms.Label
    Friend WithEvents LbDataFabricacao As System.Windows.Forms.Label
    Friend WithEvents LblUnidadeUso As System.Windows.Forms.Label
    Friend WithEvents cbProdutoLote As C1.Win.C1List.C1Combo
    Friend WithEvents LbProdutoLote As System.Windows.Forms.Label
    Friend WithEvents LblProtocolo As System.Windows.Forms.Label
    Friend WithEvents TxtProtocolo As System.Windows.Forms.Label
    Friend WithEvents TxtDataFinalizacao As C1.Win.C1Input.C1TextBox
    Friend WithEvents LblDataFinalizacao As System.Windows.Forms.Label
    Friend WithEvents TxtDataReclamacao As C1.Win.C1Input.C1TextBox
    Friend WithEvents LblDataReclamacao As System.Windows.Forms.Label
    Friend WithEvents LblSituacao As System.Windows.Forms.Label
    Friend WithEvents TxtSituacao As System.Windows.Forms.Label
    Friend WithEvents BtFinalizarProtocolo As C1.Win.C1Input.C1Button
    Friend WithEvents BtAbrirProtocolo As C1.Win.C1Input.C1Button
    Friend WithEvents BtGravar As C1.Win.C1Input.C1Button
    Friend WithEvents panel2 As System.Windows.Forms.Panel
    Friend WithEvents LblResponsavelProtocolo As System.Windows.Forms.Label
    Friend WithEvents TxtResponsavel As C1.Win.C1Input.C1TextBox
    Friend WithEvents painelSolucao As System.Windows.Forms.Panel
    Friend WithEvents painelReclamacao As System.Windows.Forms.Panel
    Friend WithEvents GrupoSolucao As System.Windows.Forms.GroupBox
    Friend WithEvents TxtSolucao As C1.Win.C1Input.C1TextBox
    Friend WithEvents GrupoReclamacao As System.Windows.Forms.GroupBox
    Friend WithEvents TxtReclamacao As C1.Win.C1Input.C1TextBox
    Friend WithEvents painelDoctosVenda As System.Windows.Forms.Panel
    Friend WithEvents painelMateriaPrima As System.Windows.Forms.Panel
    Friend WithEvents LblQtdeFabricada As System.Windows.Forms.Label
    Friend WithEvents TxtUnidadeUso As System.Windows.Forms.Label
    Friend WithEvents TxtDataFabricacao As System.Windows.Forms.Label
    Friend WithEvents TxtDataValidade As System.Windows.Forms.Label
    Friend WithEvents TxtEstoqueAtual As System.Windows.Forms.Label
    Friend WithEvents TxtQtdeProduzida As System.Windows.Forms.Label
    Friend WithEvents TxtFinalizadoPor As System.Windows.Forms.Label
    Friend WithEvents GrupoProdutosVendidos As System.Windows.Forms.GroupBox
    Friend WithEvents GrupoMP As System.Windows.Forms.GroupBox
    Friend WithEvents TxtFilial As C1.Win.C1Input.C1TextBox
    Friend WithEvents TxtEmpresa As C1.Win.C1Input.C1TextBox
    Friend WithEvents TxtCodigoSituacao As C1.Win.C1Input.C1TextBox
    Friend WithEvents TxtLote As C1.Win.C1Input.C1TextBox
    Friend WithEvents TxtProduto As C1.Win.C1Input.C1TextBox
    Friend WithEvents LblNaoConformidade As System.Windows.Forms.Label
    Friend WithEvents cbNaoConformidade As C1.Win.C1List.C1Combo
    Friend WithEvents LblSetor As System.Windows.Forms.Label
    Friend WithEvents cbSetor As C1.Win.C1List.C1Combo

End Class
