' Maintains twelve product lookup tables (types, brands, formats, sizes, colors, units, families,
' groups, sub-groups, collections, lines and type-to-stock links) in C1 TrueDBGrid grids that all
' bind to one shared DataSet. On load each table gets an OracleDataAdapter from the SEngenharia or
' SControle helper. Preenche fills the DataSet, and three DataRelations tie groups to sub-groups,
' collections to lines and types to stock entries, so the child grids show only the rows of the
' selected parent. Edits stay in the DataSet until Gravar runs, from the save button or the close
' prompt; it pushes each table through its own adapter, parents first, gives real codes to new
' collections and then reloads everything. Grid handlers fill company and "active" defaults on new
' rows, upper-case some typed text, keep sub-group codes to three characters and fetch a generated
' barcode for a group.
Imports ClasseBelvebex
Imports System.Data.OracleClient
Imports C1.Win.C1List
Imports System.Data.OleDb
Imports SEngenharia
Imports SControle


Public Class FormTabelasProduto

    ''' <summary>
    ''' Backing field for Default; the FormClosed handler clears it, so the next access to Default
    ''' builds a fresh form instead of returning a disposed one.
    ''' </summary>
    Private Shared defaultInstance As FormTabelasProduto

    Public Classe As New ClasseBelvebex.ClasseBelvebex
    ''' <summary>
    ''' Helper instances: the two service helpers hand out the preconfigured data adapters, and the
    ''' combo helper builds the drop-down lists used inside the grids.
    ''' </summary>
    Dim SEngenharia As New SEngenharia.SEngenharia
    Dim SControle As New SControle.SControle
    Dim ComboBelvebex As New ComboBelvebex.ComboBelvebex
    ' Set by VerificaGravacao when saving on close fails, so FormClosing keeps the form open.
    Dim cancelaFechamento As Boolean


    ''' <summary>
    ''' One adapter per table, kept for the form's lifetime so that Gravar writes each table back
    ''' through the same adapter (and the same parameter values) that filled it.
    ''' </summary>
    Dim adapterEngeProdutoTipo As OracleDataAdapter
    Dim adapterEngeProdutoMarca As OracleDataAdapter
    Dim adapterEngeFormato As OracleDataAdapter
    Dim adapterEngeTamanho As OracleDataAdapter
    Dim adapterEngeProdutoCor As OracleDataAdapter
    Dim adapterSistUnidade As OracleDataAdapter
    Dim adapterAdmmFamiliaProduto As OracleDataAdapter
    Dim adapterAdmmGrupoProduto As OracleDataAdapter
    Dim adapterAdmmSubGrupoProduto As OracleDataAdapter
    Dim adapterEngeColecao As OracleDataAdapter
    Dim adapterEngeLinha As OracleDataAdapter
    Dim adapterEngeProdutoTipoEstoque As OracleDataAdapter

    ''' <summary>
    ''' The grids are built at runtime in the Load handler by Classe.CriaGrade and placed into the
    ''' designer's panels, so they are Nothing until Load has run.
    ''' </summary>
    Dim c1TDBGridEngeProdutoTipo As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim c1TDBGridEngeProdutoMarca As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim c1TDBGridEngeFormato As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim c1TDBGridEngeTamanho As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim c1TDBGridEngeProdutoCor As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim c1TDBGridSistUnidade As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim c1TDBGridAdmmFamiliaProduto As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim c1TDBGridAdmmGrupoProduto As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim c1TDBGridAdmmSubGrupoProduto As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim c1TDBGridEngeColecao As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim c1TDBGridEngeLinha As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim c1TDBGridEngeProdutoTipoEstoque As C1.Win.C1TrueDBGrid.C1TrueDBGrid

    ''' <summary>
    ''' Drop-down lists attached to grid columns; each one translates a stored code into readable
    ''' text while the user picks a value.
    ''' </summary>
    Dim ComboContaContabil As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Dim ComboContaContabilSubGrupo As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Dim ComboEstoEstoque As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Dim ComboMarcaAssociada As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    ''' <summary>
    ''' Scratch reference reused for each grid in turn while its column widths and visibility are
    ''' set; it only points at the grid configured most recently.
    ''' </summary>
    Dim Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection
    ''' <summary>
    ''' Company and branch captured once at load; the print buttons and the account drop-downs use
    ''' these copies rather than reading the session again.
    ''' </summary>
    Dim _empresa As Integer
    Dim _filial As Integer

    ''' <summary>
    ''' Single DataSet holding every table, relation and pending change; it is disposed when the
    ''' form closes.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Style code passed to CriaGrade and EstiloPainel so that every grid and the panel share one
    ''' look.
    ''' </summary>
    Public MeuEstilo As Decimal = 1
    ''' <summary>
    ''' Next temporary code for a new collection row. It counts down from -1 (-1, -2, -3 ...) so new
    ''' rows never clash with saved codes, which Gravar assumes are at least 1.
    ''' </summary>
    Dim sequenciaColecao As Decimal = -1
    ''' <summary>
    ''' Program description read at load; it becomes the window title and the title passed to every
    ''' printout.
    ''' </summary>
    Dim tituloPrograma As String = ""

    ''' <summary>
    ''' Lazily created shared instance: the first call builds the form and hooks FormClosed, and
    ''' later calls return that same object until it is closed.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormTabelasProduto
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New FormTabelasProduto()
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If
            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

#Region "Métodos de Formulário"

    ''' <summary>
    ''' Runs during FormClosing. It asks to save only when the DataSet holds pending changes, and it
    ''' sets cancelaFechamento when saving throws, so the user does not lose the edits.
    ''' </summary>
    Private Sub VerificaGravacao()
        Dim result As System.Windows.Forms.DialogResult = DialogResult.No
        Dim dsChanges As DataSet = Nothing
        ' Grid edits still in progress are not yet in the DataSet; committing them first lets
        ' GetChanges see a cell the user typed but never left.
        AtualizarGrade()
        Try
            ' GetChanges returns Nothing when no row is added, modified or deleted, so an
            ' untouched form closes without a prompt.
            dsChanges = ds.GetChanges
            If Not dsChanges Is Nothing Then
                ' The close goes ahead whatever the answer is, unless the save fails.
                result = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If result = DialogResult.Yes Then
                    Gravar()
                End If
            End If
        Catch ex As Exception
            ' Any exception from Gravar lands here; the flag makes FormClosing cancel the close,
            ' and the message shows the full exception text.
            cancelaFechamento = True
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the grids, configures and fills the adapters, relates the tables and binds every grid
    ''' and navigator. The relations need tables that Preenche has already created, and the child
    ''' bindings need those relations, so this order cannot change.
    ''' </summary>
    Private Sub FormTabelasProduto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Classe.Sessao = BelvebexConecta.Default.Sessao
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial
        tituloPrograma = Belvebex.Default.DescricaoPrograma
        Me.Text = tituloPrograma

        ' Each grid is created with the shared style and docked into its panel before any data
        ' binding takes place.
        c1TDBGridEngeProdutoTipo = Classe.CriaGrade(MeuEstilo)
        Me.c1PainelGradeTipoProduto.Controls.Add(c1TDBGridEngeProdutoTipo)

        c1TDBGridEngeProdutoMarca = Classe.CriaGrade(MeuEstilo)
        Me.c1PainelGradeMarcaProduto.Controls.Add(c1TDBGridEngeProdutoMarca)

        c1TDBGridEngeFormato = Classe.CriaGrade(MeuEstilo)
        Me.c1PainelGradeFormato.Controls.Add(c1TDBGridEngeFormato)

        c1TDBGridEngeTamanho = Classe.CriaGrade(MeuEstilo)
        Me.c1PainelGradeTamanho.Controls.Add(c1TDBGridEngeTamanho)

        c1TDBGridSistUnidade = Classe.CriaGrade(MeuEstilo)
        Me.c1PainelGradeSistUnidade.Controls.Add(c1TDBGridSistUnidade)

        c1TDBGridEngeProdutoCor = Classe.CriaGrade(MeuEstilo)
        Me.c1PainelGradeCor.Controls.Add(c1TDBGridEngeProdutoCor)

        c1TDBGridAdmmFamiliaProduto = Classe.CriaGrade(MeuEstilo)
        Me.c1PainelGradeFamilia.Controls.Add(c1TDBGridAdmmFamiliaProduto)

        c1TDBGridAdmmGrupoProduto = Classe.CriaGrade(MeuEstilo)
        Me.c1painelGradeGrupo.Controls.Add(c1TDBGridAdmmGrupoProduto)

        c1TDBGridAdmmSubGrupoProduto = Classe.CriaGrade(MeuEstilo)
        Me.c1painelGradeSubGrupo.Controls.Add(c1TDBGridAdmmSubGrupoProduto)

        c1TDBGridEngeColecao = Classe.CriaGrade(MeuEstilo)
        Me.c1painelGradeColecao.Controls.Add(c1TDBGridEngeColecao)

        c1TDBGridEngeLinha = Classe.CriaGrade(MeuEstilo)
        Me.c1painelGradeLinha.Controls.Add(c1TDBGridEngeLinha)

        c1TDBGridEngeProdutoTipoEstoque = Classe.CriaGrade(MeuEstilo)
        Me.c1PainelGradeTipoXEstoque.Controls.Add(c1TDBGridEngeProdutoTipoEstoque)

        c1PainelTipoProduto.VisualStyle = Classe.EstiloPainel(MeuEstilo)

        ' Each key parameter gets DBNull and each company parameter gets the session's company
        ' before the first Fill; the values stay on the commands, so every later refresh reuses
        ' them.
        adapterEngeProdutoTipo = SEngenharia.ENGE_PRODUTO_TIPO(Classe.Sessao)
        adapterEngeProdutoTipo.SelectCommand.Parameters(":codigo").Value = System.DBNull.Value

        adapterEngeProdutoMarca = SEngenharia.ENGE_PRODUTO_MARCA(Classe.Sessao)
        adapterEngeProdutoMarca.SelectCommand.Parameters(":empresa").Value = (BelvebexConecta.Default.CodigoEmpresa)
        adapterEngeProdutoMarca.SelectCommand.Parameters(":codigo").Value = System.DBNull.Value

        adapterEngeFormato = SEngenharia.ENGE_FORMATO(Classe.Sessao)
        adapterEngeFormato.SelectCommand.Parameters(":codigo").Value = System.DBNull.Value

        adapterEngeTamanho = SEngenharia.ENGE_TAMANHO(Classe.Sessao)
        adapterEngeTamanho.SelectCommand.Parameters(":codigo").Value = System.DBNull.Value

        adapterSistUnidade = SControle.SIST_UNIDADE(Classe.Sessao)
        adapterSistUnidade.SelectCommand.Parameters(":unidade").Value = System.DBNull.Value

        adapterEngeProdutoCor = SEngenharia.ENGE_PRODUTO_COR(Classe.Sessao)
        adapterEngeProdutoCor.SelectCommand.Parameters(":empresa").Value = BelvebexConecta.Default.CodigoEmpresa
        adapterEngeProdutoCor.SelectCommand.Parameters(":cor").Value = System.DBNull.Value

        adapterAdmmFamiliaProduto = SEngenharia.ADMM_FAMILIA_PRODUTO(Classe.Sessao)
        adapterAdmmFamiliaProduto.SelectCommand.Parameters(":empresa").Value = (BelvebexConecta.Default.CodigoEmpresa)

        adapterAdmmFamiliaProduto.SelectCommand.Parameters(":codigo").Value = System.DBNull.Value

        adapterAdmmGrupoProduto = SEngenharia.ADMM_GRUPO_PRODUTO(Classe.Sessao)
        adapterAdmmGrupoProduto.SelectCommand.Parameters(":empresa").Value = (BelvebexConecta.Default.CodigoEmpresa)

        adapterAdmmGrupoProduto.SelectCommand.Parameters(":codigo").Value = System.DBNull.Value

        adapterAdmmSubGrupoProduto = SEngenharia.ADMM_SUB_GRUPO_PRODUTO(Classe.Sessao)
        adapterAdmmSubGrupoProduto.SelectCommand.Parameters(":empresa").Value = (BelvebexConecta.Default.CodigoEmpresa)
        adapterAdmmSubGrupoProduto.SelectCommand.Parameters(":grupo").Value = System.DBNull.Value
        adapterAdmmSubGrupoProduto.SelectCommand.Parameters(":sub_grupo").Value = System.DBNull.Value

        adapterEngeColecao = SEngenharia.ENGE_COLECAO(Classe.Sessao)
        adapterEngeColecao.SelectCommand.Parameters(":codigo").Value = System.DBNull.Value

        adapterEngeLinha = SEngenharia.ENGE_LINHA(Classe.Sessao)
        adapterEngeLinha.SelectCommand.Parameters(":colecao").Value = System.DBNull.Value
        adapterEngeLinha.SelectCommand.Parameters(":linha").Value = System.DBNull.Value

        adapterEngeProdutoTipoEstoque = SEngenharia.ENGE_PRODUTO_TIPO_ESTOQUE(Classe.Sessao)
        adapterEngeProdutoTipoEstoque.SelectCommand.Parameters(":tipo").Value = System.DBNull.Value

        ' Fill creates the DataTables from the query schemas; the relations below look tables and
        ' columns up by name, so they only work once this has run.
        Preenche()
        Try


            ' Relations.Add with no constraint flag also creates a foreign-key constraint, so a
            ' sub-group whose grupo has no matching group row makes this call throw; the error is
            ' shown and loading goes on.
            ds.Relations.Add("Grupos", ds.Tables("admm_grupo").Columns("codigo"), ds.Tables("admm_sub_grupo").Columns("grupo"))
        Catch ex As Exception
            MessageBox.Show("Não foi possível relacionar a tabela de grupo com sub-grupo. Por favor, contacte a Belvebex. " & ex.ToString)
        End Try
        Try
            ' Besides filtering the line grid, this relation lets a changed collection codigo
            ' cascade into the colecao column of its lines, which Gravar depends on when it
            ' renumbers new collections.
            ds.Relations.Add("ColecaoXLinha", ds.Tables("enge_colecao").Columns("codigo"), ds.Tables("enge_linha").Columns("colecao"))
        Catch ex As Exception
            MessageBox.Show("Não foi possível relacionar a tabela de coleção e linha. Por favor, contacte a Belvebex. " & ex.ToString)
        End Try
        Try
            ds.Relations.Add("TipoXEstoque", ds.Tables("enge_produto_tipo").Columns("codigo"), ds.Tables("enge_produto_tipo_estoque").Columns("tipo"))
        Catch ex As Exception
            MessageBox.Show("Não foi possível relacionar a tabela de tipo de produto e tipo do estoque. Por favor, contacte a Belvebex. " & ex.ToString)
        End Try

        ' Only some grids get handlers: the ones that need company or active defaults on new rows,
        ' upper-casing, the sub-group length check or the barcode button.
        AddHandler c1TDBGridEngeProdutoMarca.OnAddNew, AddressOf c1TDBGridEngeProdutoMarca_OnAddNew

        AddHandler c1TDBGridEngeProdutoCor.OnAddNew, AddressOf c1TDBGridEngeProdutoCor_OnAddNew

        AddHandler c1TDBGridAdmmFamiliaProduto.OnAddNew, AddressOf c1TDBGridAdmmFamiliaProduto_OnAddNew
        AddHandler c1TDBGridAdmmFamiliaProduto.AfterColEdit, AddressOf c1TDBGridAdmmFamiliaProduto_AfterColEdit
        AddHandler c1TDBGridAdmmGrupoProduto.OnAddNew, AddressOf c1TDBGridAdmmGrupoProduto_OnAddNew
        AddHandler c1TDBGridAdmmGrupoProduto.AfterColEdit, AddressOf c1TDBGridAdmmGrupoProduto_AfterColEdit
        AddHandler c1TDBGridAdmmSubGrupoProduto.OnAddNew, AddressOf c1TDBGridAdmmSubGrupoProduto_OnAddNew

        AddHandler c1TDBGridAdmmSubGrupoProduto.AfterColEdit, AddressOf c1TDBGridAdmmSubGrupoProduto_AfterColEdit
        AddHandler c1TDBGridAdmmGrupoProduto.ButtonClick, AddressOf c1TDBGridAdmmGrupoProduto_ButtonClick

        AddHandler c1TDBGridEngeColecao.OnAddNew, AddressOf c1TDBGridEngeColecao_OnAddNew

        AddHandler c1TDBGridAdmmSubGrupoProduto.BeforeColUpdate, AddressOf c1TDBGridAdmmSubGrupoProduto_BeforeColUpdate

        ' ENGE_PRODUTO_TIPO
        c1TDBGridEngeProdutoTipo.SetDataBinding(ds, "enge_produto_tipo")
        ' The navigator is bound to the same DataSet and member as the grid, so both work on the
        ' same list of rows.
        NavEnge_produto_tipo.SetDataBinding(ds, "enge_produto_tipo")
        c1TDBGridEngeProdutoTipo.Columns("codigo").Caption = "Código"
        c1TDBGridEngeProdutoTipo.Columns("descricao").Caption = "Descrição"
        Cols = c1TDBGridEngeProdutoTipo.Splits(0).DisplayColumns ' pode acessar pelo nome da coluna ou pelo número da coluna exibida
        c1TDBGridEngeProdutoTipo.ExtendRightColumn = True       ' as colunas se expandem para ocupar toda a tela
        Cols("codigo").Width = 80
        Cols("descricao").Width = 250


        ' ENGE_PRODUTO_MARCA
        c1TDBGridEngeProdutoMarca.SetDataBinding(ds, "enge_produto_marca")
        NavEnge_produto_marca.SetDataBinding(ds, "enge_produto_marca")
        c1TDBGridEngeProdutoMarca.Columns("codigo").Caption = "Código"
        c1TDBGridEngeProdutoMarca.Columns("descricao").Caption = "Descrição"
        c1TDBGridEngeProdutoMarca.Columns("marca_associada").Caption = "Marca associada"
        Cols = c1TDBGridEngeProdutoMarca.Splits(0).DisplayColumns
        c1TDBGridEngeProdutoMarca.ExtendRightColumn = True
        Cols("codigo").Width = 80
        Cols("descricao").Width = 250
        Cols("marca_associada").Width = 250
        ' Codes are read-only in this grid; new rows get their code outside the grid.
        Cols("codigo").Locked = True

        ' Hidden because the OnAddNew handler writes the company into column 0 of each new row.
        Cols("empresa").Visible = False

        ' The brand drop-down lists the current company's brands, so a brand can point to another
        ' brand as its associated brand.
        ComboMarcaAssociada = ComboBelvebex.DropDownMarca(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        c1TDBGridEngeProdutoMarca.Columns("marca_associada").DropDown = ComboMarcaAssociada
        ' With Translate on, the cell shows the drop-down's display text while the row keeps the
        ' stored key.
        c1TDBGridEngeProdutoMarca.Columns("marca_associada").ValueItems.Translate = True
        c1TDBGridEngeProdutoMarca.Splits(0).DisplayColumns("marca_associada").ButtonAlways = True
        c1TDBGridEngeProdutoMarca.Splits(0).DisplayColumns("marca_associada").AutoComplete = True

        Cols("marca_associada").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols("marca_associada").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near

        ' ENGE_FORMATO
        c1TDBGridEngeFormato.SetDataBinding(ds, "enge_formato")
        NavEnge_formato.SetDataBinding(ds, "enge_formato")
        c1TDBGridEngeFormato.Columns("codigo").Caption = "Código"
        c1TDBGridEngeFormato.Columns("nome").Caption = "Descrição"
        c1TDBGridEngeFormato.Columns("pecas_caixa").Caption = "Peças/Caixa"
        c1TDBGridEngeFormato.Columns("m2_caixas").Caption = "M2/Caixas"
        c1TDBGridEngeFormato.Columns("peso_bruto").Caption = "Peso Bruto"
        c1TDBGridEngeFormato.Columns("peso_liquido").Caption = "Peso Líquido"
        c1TDBGridEngeFormato.Columns("caixa_palet").Caption = "Caixas/Palet"
        c1TDBGridEngeFormato.Columns("kg_m2").Caption = "Kg/M2"
        Cols = c1TDBGridEngeFormato.Splits(0).DisplayColumns
        Cols("codigo").Width = 100
        Cols("nome").Width = 250
        Cols("pecas_caixa").Width = 100
        Cols("m2_caixas").Width = 100
        Cols("peso_bruto").Width = 100
        Cols("peso_liquido").Width = 100
        Cols("caixa_palet").Width = 100
        Cols("kg_m2").Width = 100
        Cols("codigo").Locked = True

        ' ENGE_TAMANHO
        c1TDBGridEngeTamanho.SetDataBinding(ds, "enge_tamanho")
        NavEnge_Tamanho.SetDataBinding(ds, "enge_tamanho")
        c1TDBGridEngeTamanho.Columns("codigo").Caption = "Código"
        c1TDBGridEngeTamanho.Columns("descricao").Caption = "Descrição"
        Cols = c1TDBGridEngeTamanho.Splits(0).DisplayColumns ' pode acessar pelo nome da coluna ou pelo número da coluna exibida
        c1TDBGridEngeTamanho.ExtendRightColumn = True       ' as colunas se expandem para ocupar toda a tela
        Cols("codigo").Width = 80
        Cols("descricao").Width = 250

        ' SIST_UNIDADE
        c1TDBGridSistUnidade.SetDataBinding(ds, "sist_unidade")
        NavSist_unidade.SetDataBinding(ds, "sist_unidade")
        c1TDBGridSistUnidade.Columns("unidade").Caption = "Unidade"
        c1TDBGridSistUnidade.Columns("nome").Caption = "Descrição"
        Cols = c1TDBGridSistUnidade.Splits(0).DisplayColumns ' pode acessar pelo nome da coluna ou pelo número da coluna exibida
        c1TDBGridSistUnidade.ExtendRightColumn = True       ' as colunas se expandem para ocupar toda a tela
        Cols("unidade").Width = 80
        Cols("nome").Width = 250

        ' ENGE_PRODUTO_COR
        c1TDBGridEngeProdutoCor.SetDataBinding(ds, "enge_produto_cor")
        NavEnge_produto_cor.SetDataBinding(ds, "enge_produto_cor")
        c1TDBGridEngeProdutoCor.Columns("cor").Caption = "Código"
        c1TDBGridEngeProdutoCor.Columns("descricao").Caption = "Descrição"
        c1TDBGridEngeProdutoCor.Columns("ativo").Caption = "Ativo"

        Cols = c1TDBGridEngeProdutoCor.Splits(0).DisplayColumns ' pode acessar pelo nome da coluna ou pelo número da coluna exibida
        c1TDBGridEngeProdutoCor.ExtendRightColumn = True       ' as colunas se expandem para ocupar toda a tela
        Cols("cor").Width = 80
        Cols("descricao").Width = 250
        Cols("ativo").Width = 100
        Cols("empresa").Visible = False

        ' The ativo column stores "N" or "S" and shows "Não" or "Sim" in a combo box; any other
        ' stored value has no match in the list.
        Dim vl As C1.Win.C1TrueDBGrid.ValueItems = c1TDBGridEngeProdutoCor.Columns("ativo").ValueItems
        vl.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
        vl.Values.Clear()
        vl.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
        vl.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
        vl.Translate = True

        c1TDBGridEngeProdutoCor.Splits(0).DisplayColumns("ativo").ButtonAlways = True

        ' ADMM_FAMILIA_PRODUTO
        c1TDBGridAdmmFamiliaProduto.SetDataBinding(ds, "admm_familia_produto")
        NavAdmm_familia_produto.SetDataBinding(ds, "admm_familia_produto")
        c1TDBGridAdmmFamiliaProduto.Columns("codigo").Caption = "Código"
        c1TDBGridAdmmFamiliaProduto.Columns("nome").Caption = "Descrição"
        c1TDBGridAdmmFamiliaProduto.Columns("codigo_barras").Caption = "Código Barras"
        c1TDBGridAdmmFamiliaProduto.Columns("conta_contabil").Caption = "Conta Contábil"
        c1TDBGridAdmmFamiliaProduto.Columns("pontos_fidelidade").Caption = "Pontos fidelidade"

        Cols = c1TDBGridAdmmFamiliaProduto.Splits(0).DisplayColumns
        c1TDBGridAdmmFamiliaProduto.ExtendRightColumn = True
        Cols("codigo").Width = 80
        Cols("nome").Width = 400
        Cols("codigo_barras").Width = 100
        Cols("conta_contabil").Width = 400
        Cols("pontos_fidelidade").Width = 100
        Cols("empresa").Visible = False
        ' codigo_pai is loaded and saved but never shown or edited here.
        Cols("codigo_pai").Visible = False

        Cols("conta_contabil").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols("conta_contabil").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near

        ' Carrega combo de conta contabil
        ComboContaContabil = ComboBelvebex.DropDownContaContabil(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, Me)
        c1TDBGridAdmmFamiliaProduto.Columns("conta_contabil").DropDown = ComboContaContabil
        c1TDBGridAdmmFamiliaProduto.Columns("conta_contabil").ValueItems.Translate = True    ' Mantem no grid códgio ao invés do número
        c1TDBGridAdmmFamiliaProduto.Splits(0).DisplayColumns("conta_contabil").ButtonAlways = True
        c1TDBGridAdmmFamiliaProduto.Splits(0).DisplayColumns("conta_contabil").AutoComplete = True
        ' ADMM_GRUPO_PRODUTO 

        c1TDBGridAdmmGrupoProduto.SetDataBinding(ds, "admm_grupo")
        NavAdmmGrupo.SetDataBinding(ds, "admm_grupo")
        c1TDBGridAdmmGrupoProduto.Columns("codigo").Caption = "Código"
        c1TDBGridAdmmGrupoProduto.Columns("nome").Caption = "Descrição"
        c1TDBGridAdmmGrupoProduto.Columns("codigo_barra").Caption = "Código Barras"
        c1TDBGridAdmmGrupoProduto.Columns("descricao_tabela_preco").Caption = "Descrição para a tabela de preço"
        c1TDBGridAdmmGrupoProduto.Columns("gerar_codigo").Caption = "Gerar Código Barras"
        c1TDBGridAdmmGrupoProduto.Columns("ativo").Caption = "Ativo"
        Cols = c1TDBGridAdmmGrupoProduto.Splits(0).DisplayColumns
        c1TDBGridAdmmGrupoProduto.ExtendRightColumn = True
        Cols("codigo").Width = 80
        Cols("nome").Width = 300
        Cols("codigo_barra").Width = 100
        Cols("descricao_tabela_preco").Width = 200
        Cols("empresa").Visible = False
        Cols("ativo").Width = 100
        Cols("gerar_codigo").Width = 250

        vl = c1TDBGridAdmmGrupoProduto.Columns("ativo").ValueItems
        vl.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
        vl.Values.Clear()
        vl.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
        vl.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
        vl.Translate = True
        c1TDBGridAdmmGrupoProduto.Splits(0).DisplayColumns("ativo").ButtonAlways = True

        ' gerar_codigo becomes a button cell; clicking it raises ButtonClick, which is handled by
        ' c1TDBGridAdmmGrupoProduto_ButtonClick.
        c1TDBGridAdmmGrupoProduto.Splits(0).DisplayColumns("gerar_codigo").Button = True
        c1TDBGridAdmmGrupoProduto.Splits(0).DisplayColumns("gerar_codigo").ButtonText = True
        c1TDBGridAdmmGrupoProduto.Splits(0).DisplayColumns("gerar_codigo").ButtonAlways = True

        c1TDBGridAdmmGrupoProduto.Splits(0).DisplayColumns("gerar_codigo").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center
        Cols("gerar_codigo").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center

        ' ADMM_SUB_GRUPO_PRODUTO 
        ds.Tables("admm_sub_grupo").Columns("Sub_grupo").MaxLength = 3 ' max length = 3
        ' Binding through the relation path makes this grid show only the sub-groups of the group
        ' selected in the group grid, and new rows added here take that group's codigo in the
        ' grupo column.
        c1TDBGridAdmmSubGrupoProduto.SetDataBinding(ds, "admm_grupo.grupos")
        NavSubGrupo.SetDataBinding(ds, "admm_grupo.grupos")
        c1TDBGridAdmmSubGrupoProduto.Columns("Sub_grupo").Caption = "Sub Grupo"
        c1TDBGridAdmmSubGrupoProduto.Columns("nome").Caption = "Descrição"
        c1TDBGridAdmmSubGrupoProduto.Columns("permite_desconto").Caption = "Permite Desconto"
        c1TDBGridAdmmSubGrupoProduto.Columns("conta_contabil").Caption = "Conta Contábil"
        c1TDBGridAdmmSubGrupoProduto.Columns("ativo").Caption = "Ativo"
        Cols = c1TDBGridAdmmSubGrupoProduto.Splits(0).DisplayColumns
        c1TDBGridAdmmSubGrupoProduto.ExtendRightColumn = True
        Cols("sub_grupo").Width = 80
        Cols("nome").Width = 300
        Cols("conta_contabil").Width = 200
        Cols("ativo").Width = 100
        Cols("empresa").Visible = False
        ' grupo comes from the selected parent through the relation, so the user never types it.
        Cols("grupo").Visible = False

        Cols("conta_contabil").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols("conta_contabil").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near

        vl = c1TDBGridAdmmSubGrupoProduto.Columns("ativo").ValueItems
        vl.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
        vl.Values.Clear()
        vl.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
        vl.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
        vl.Translate = True
        c1TDBGridAdmmSubGrupoProduto.Splits(0).DisplayColumns("ativo").ButtonAlways = True

        vl = c1TDBGridAdmmSubGrupoProduto.Columns("permite_desconto").ValueItems
        vl.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
        vl.Values.Clear()
        vl.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
        vl.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
        vl.Translate = True
        c1TDBGridAdmmSubGrupoProduto.Splits(0).DisplayColumns("permite_desconto").ButtonAlways = True

        ' Carrega combo de conta contabil
        ComboContaContabilSubGrupo = ComboBelvebex.DropDownContaContabil(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, Me)
        c1TDBGridAdmmSubGrupoProduto.Columns("conta_contabil").DropDown = ComboContaContabil
        c1TDBGridAdmmSubGrupoProduto.Columns("conta_contabil").ValueItems.Translate = True    ' Mantem no grid códgio ao invés do número
        c1TDBGridAdmmSubGrupoProduto.Splits(0).DisplayColumns("conta_contabil").ButtonAlways = True
        c1TDBGridAdmmSubGrupoProduto.Splits(0).DisplayColumns("conta_contabil").AutoComplete = True

        ' ENGE_COLECAO
        c1TDBGridEngeColecao.SetDataBinding(ds, "enge_colecao")
        NavEnge_colecao.SetDataBinding(ds, "enge_colecao")
        c1TDBGridEngeColecao.Columns("codigo").Caption = "Código"
        c1TDBGridEngeColecao.Columns("nome").Caption = "Descrição"
        Cols = c1TDBGridEngeColecao.Splits(0).DisplayColumns ' pode acessar pelo nome da coluna ou pelo número da coluna exibida
        c1TDBGridEngeColecao.ExtendRightColumn = True       ' as colunas se expandem para ocupar toda a tela
        Cols("codigo").Width = 80
        Cols("nome").Width = 300


        ' ENGE_LINHA
        c1TDBGridEngeLinha.SetDataBinding(ds, "enge_colecao.ColecaoXLinha")
        NavEnge_Linha.SetDataBinding(ds, "enge_colecao.ColecaoXLinha")
        c1TDBGridEngeLinha.Columns("linha").Caption = "Linha"
        c1TDBGridEngeLinha.Columns("descricao").Caption = "Descrição"
        Cols = c1TDBGridEngeLinha.Splits(0).DisplayColumns ' pode acessar pelo nome da coluna ou pelo número da coluna exibida
        c1TDBGridEngeLinha.ExtendRightColumn = True       ' as colunas se expandem para ocupar toda a tela
        Cols("linha").Width = 80
        Cols("descricao").Width = 300
        Cols("colecao").Visible = False

        ' ENGE_PRODUTO_TIPO_ESTOQUE
        c1TDBGridEngeProdutoTipoEstoque.SetDataBinding(ds, "enge_produto_tipo.TipoXEstoque")
        NavEngeTipoProdutoXEstoque.SetDataBinding(ds, "enge_produto_tipo.TipoXEstoque")
        c1TDBGridEngeProdutoTipoEstoque.Columns("estoque").Caption = "Estoque"

        Cols = c1TDBGridEngeProdutoTipoEstoque.Splits(0).DisplayColumns ' pode acessar pelo nome da coluna ou pelo número da coluna exibida
        c1TDBGridEngeProdutoTipoEstoque.ExtendRightColumn = True       ' as colunas se expandem para ocupar toda a tela
        Cols("tipo").Width = 80
        Cols("estoque").Width = 300
        Cols("tipo").Visible = False
        ' estoque_old is loaded with the rows and saved back with them, but it is never shown in
        ' the grid.
        Cols("estoque_old").Visible = False
        ' Carrega combo de tipo de estoque
        ComboEstoEstoque = ComboBelvebex.DropDownTipoEstoque(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        c1TDBGridEngeProdutoTipoEstoque.Columns("estoque").DropDown = ComboEstoEstoque
        c1TDBGridEngeProdutoTipoEstoque.Columns("estoque").ValueItems.Translate = True    ' Mantem no grid códgio ao invés do número
        c1TDBGridEngeProdutoTipoEstoque.Splits(0).DisplayColumns("estoque").ButtonAlways = True
        c1TDBGridEngeProdutoTipoEstoque.Splits(0).DisplayColumns("estoque").AutoComplete = True

        Cols("estoque").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols("estoque").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near


    End Sub
    ''' <summary>
    ''' Rejects a cell edit at column index 2 whose text is longer than 3 characters before it
    ''' reaches the DataSet. For example, "ABCD" (length 4) shows the warning and the cell keeps its
    ''' previous value.
    ''' </summary>
    Private Sub c1TDBGridAdmmSubGrupoProduto_BeforeColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs)
        If e.ColIndex = 2 Then
            Try
                ' Any error while reading the text is swallowed, and the edit then goes through
                ' unchecked.
                If c1TDBGridAdmmSubGrupoProduto.Columns(e.ColIndex).Text.ToString.Length > 3 Then
                    MessageBox.Show("O limite máximo para o código do sub-grupo é de 3 caracteres")
                    e.Cancel = True
                End If

            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Discards every unsaved change and reloads all tables. Each child table is cleared before its
    ''' parent because the foreign-key constraints from the relations stop a parent table from being
    ''' cleared while it still has related child rows.
    ''' </summary>
    Private Sub BtRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ds.Tables("enge_produto_tipo_estoque").Clear()
        ds.Tables("enge_produto_tipo").Clear()
        ds.Tables("enge_produto_marca").Clear()
        ds.Tables("enge_formato").Clear()
        ds.Tables("enge_tamanho").Clear()
        ds.Tables("enge_produto_cor").Clear()
        ds.Tables("sist_unidade").Clear()
        ds.Tables("admm_familia_produto").Clear()
        ds.Tables("admm_sub_grupo").Clear()
        ds.Tables("admm_grupo").Clear()
        ds.Tables("enge_linha").Clear()
        ds.Tables("enge_colecao").Clear()
        ' The adapters still hold the parameter values set at load, so the reload uses the same
        ' company and filters.
        Preenche()
    End Sub
    ''' <summary>
    ''' The confirmation defaults to No. Errors from committing grid edits or from Gravar are shown
    ''' here, and the form stays open with its edits.
    ''' </summary>
    Private Sub BtGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim result As System.Windows.Forms.DialogResult = DialogResult.No
            result = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = DialogResult.Yes Then
                AtualizarGrade()
                Gravar()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
 
    ''' <summary>
    ''' Commits each grid's pending cell edit into the DataSet; GetChanges, Update and the checks
    ''' that follow only see data that has been committed.
    ''' </summary>
    Private Sub AtualizarGrade()
        c1TDBGridEngeProdutoTipo.UpdateData()
        c1TDBGridEngeProdutoTipoEstoque.UpdateData()
        c1TDBGridEngeProdutoMarca.UpdateData()
        c1TDBGridEngeFormato.UpdateData()
        c1TDBGridEngeTamanho.UpdateData()
        c1TDBGridEngeProdutoCor.UpdateData()
        c1TDBGridSistUnidade.UpdateData()
        c1TDBGridAdmmFamiliaProduto.UpdateData()
        c1TDBGridAdmmGrupoProduto.UpdateData()
        c1TDBGridAdmmSubGrupoProduto.UpdateData()
        c1TDBGridEngeColecao.UpdateData()
        c1TDBGridEngeLinha.UpdateData()
    End Sub
    ''' <summary>
    ''' Writes every table back through its adapter and accepts the changes locally. Parents go
    ''' before children (type before type-stock, group before sub-group, collection before line), so
    ''' parent rows exist before the child rows that point to them.
    ''' </summary>
    Private Sub Gravar()
        ' Each Update runs on its own; if one throws, the tables already written stay written, the
        ' rest keep their pending changes, and the exception goes to the caller.
        adapterEngeProdutoTipo.Update(ds.Tables("enge_produto_tipo"))
        ds.Tables("enge_produto_tipo").AcceptChanges() ' Altera as flags das mudanças efetuadas para remover os prefixos (new,changes)

        adapterEngeProdutoTipoEstoque.Update(ds.Tables("enge_produto_tipo_estoque"))
        ds.Tables("enge_produto_tipo_estoque").AcceptChanges() ' Altera as flags das mudanças efetuadas para remover os prefixos (new,changes)

        adapterEngeProdutoMarca.Update(ds.Tables("enge_produto_marca"))
        ds.Tables("enge_produto_marca").AcceptChanges() ' Altera as flags das mudanças efetuadas para remover os prefixos (new,changes)

        adapterEngeFormato.Update(ds.Tables("enge_formato"))
        ds.Tables("enge_formato").AcceptChanges() ' Altera as flags das mudanças efetuadas para remover os prefixos (new,changes)

        adapterEngeTamanho.Update(ds.Tables("enge_tamanho"))
        ds.Tables("enge_tamanho").AcceptChanges() ' Altera as flags das mudanças efetuadas para remover os prefixos (new,changes)

        adapterEngeProdutoCor.Update(ds.Tables("enge_produto_cor"))
        ds.Tables("enge_produto_cor").AcceptChanges() ' Altera as flags das mudanças efetuadas para remover os prefixos (new,changes)
        adapterSistUnidade.Update(ds.Tables("sist_unidade"))
        ds.Tables("sist_unidade").AcceptChanges() ' Altera as flags das mudanças efetuadas para remover os prefixos (new,changes)

        adapterAdmmFamiliaProduto.Update(ds.Tables("admm_familia_produto"))
        ds.Tables("admm_familia_produto").AcceptChanges() ' Altera as flags das mudanças efetuadas para remover os prefixos (new,changes)

        adapterAdmmGrupoProduto.Update(ds.Tables("admm_grupo"))
        ds.Tables("admm_grupo").AcceptChanges() ' Altera as flags das mudanças efetuadas para remover os prefixos (new,changes)

        adapterAdmmSubGrupoProduto.Update(ds.Tables("admm_sub_grupo"))
        ds.Tables("admm_sub_grupo").AcceptChanges() ' Altera as flags das mudanças efetuadas para remover os prefixos (new,changes)
        ' Grava os códigos de coleções novas
        Dim coleCod As Decimal = 0


        Try

            For I As Integer = 0 To ds.Tables("enge_colecao").Rows.Count - 1
                ' Deleted rows are skipped first because reading a column of a deleted DataRow
                ' throws.
                If ds.Tables("enge_colecao").Rows(I).RowState <> DataRowState.Deleted AndAlso Convert.ToDecimal(ds.Tables("enge_colecao").Rows(I).Item("codigo").ToString) < 1 Then
                    If coleCod = 0 Then
                        ' The database is queried only for the first new row; the later ones count
                        ' up from it locally, so one save needs a single round trip.
                        coleCod = Classe.RetornaNumero("select nvl(max(codigo),0) +1 from enge_colecao")
                    Else
                        coleCod = coleCod + 1
                    End If
                    ' Through the ColecaoXLinha relation's cascading constraint, the new code also
                    ' replaces the temporary code in that collection's line rows before the lines
                    ' are saved.
                    ds.Tables("enge_colecao").Rows(I).Item("codigo") = coleCod.ToString
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
        ' Collections are saved after they are renumbered and before their lines, so each line
        ' refers to a code that already exists.
        adapterEngeColecao.Update(ds.Tables("enge_colecao"))
        ds.Tables("enge_colecao").AcceptChanges() ' Altera as flags das mudanças efetuadas para remover os prefixos (new,changes)

        adapterEngeLinha.Update(ds.Tables("enge_linha"))
        ds.Tables("enge_linha").AcceptChanges() ' Altera as flags das mudanças efetuadas para remover os prefixos (new,changes)

        ' A full reload follows, so the grids show what the database now holds, including the
        ' final collection codes.
        BtRefresh_Click(Nothing, Nothing)
        MessageBox.Show("Cadastro salvo com sucesso")

    End Sub
    ''' <summary>
    ''' Fills each table in its own Try, so one failing query only shows its message and the
    ''' remaining tables still load. Each parent table is filled before its child table.
    ''' </summary>
    Private Sub Preenche()
        Try
            adapterEngeProdutoTipo.Fill(ds, "enge_produto_tipo")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela de enge_produto_tipo. " & ex.ToString)
        End Try
        Try
            adapterEngeProdutoTipoEstoque.Fill(ds, "enge_produto_tipo_estoque")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela de enge_produto_tipo_estoque. " & ex.ToString)
        End Try

        Try
            adapterEngeProdutoMarca.Fill(ds, "enge_produto_marca")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela de enge_produto_marca. " & ex.ToString)
        End Try
        Try
            adapterEngeFormato.Fill(ds, "enge_formato")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela de enge_formato. " & ex.ToString)
        End Try
        Try
            adapterEngeTamanho.Fill(ds, "enge_tamanho")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela de enge_tamanho. " & ex.ToString)
        End Try
        Try
            adapterEngeProdutoCor.Fill(ds, "enge_produto_cor")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela de enge_produto_cor. " & ex.ToString)
        End Try
        Try
            adapterSistUnidade.Fill(ds, "sist_unidade")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela de sist_unidade. " & ex.ToString)
        End Try
        Try
            adapterAdmmFamiliaProduto.Fill(ds, "admm_familia_produto")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela de admm_familia_produto. " & ex.ToString)
        End Try

        Try
            adapterAdmmGrupoProduto.Fill(ds, "admm_grupo")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela de admm_grupo. " & ex.ToString)
        End Try


        Try
            adapterAdmmSubGrupoProduto.Fill(ds, "admm_sub_grupo")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela de admm_sub_grupo. " & ex.ToString)
        End Try
        Try
            adapterEngeColecao.Fill(ds, "enge_colecao")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela de enge_colecao. " & ex.ToString)
        End Try

        Try
            adapterEngeLinha.Fill(ds, "enge_linha")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela de enge_linha. " & ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' The flag is reset first so that a failed save on an earlier close attempt does not block
    ''' this one; a failed save now cancels the close.
    ''' </summary>
    Private Sub FormTabelasProduto_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        cancelaFechamento = False
        VerificaGravacao()
        If cancelaFechamento Then
            e.Cancel = True
            Exit Sub
        End If
        ' The DataSet is disposed only after the close is confirmed, because a cancelled close
        ' keeps using it.
        ds.Dispose()
    End Sub

#End Region

#Region "Métodos de Grade"

    ''' <summary>
    ''' Column 0 of a new brand row receives the session company; UpdateData pushes it into the new
    ''' DataRow at once, so the row is never left without a company.
    ''' </summary>
    Private Sub c1TDBGridEngeProdutoMarca_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)
        c1TDBGridEngeProdutoMarca.Item(c1TDBGridEngeProdutoMarca.Row, 0) = BelvebexConecta.Default.CodigoEmpresa
        c1TDBGridEngeProdutoMarca.UpdateData() ' confirma no objeto DataSet(ds) os dados digitados
    End Sub
    Private Sub c1TDBGridEngeProdutoCor_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)
        c1TDBGridEngeProdutoCor.Item(c1TDBGridEngeProdutoCor.Row, 0) = BelvebexConecta.Default.CodigoEmpresa
        c1TDBGridEngeProdutoCor.UpdateData() ' confirma no objeto DataSet(ds) os dados digitados
    End Sub

    ''' <summary>
    ''' Gives the new collection row the next negative temporary code (first -1, then -2 ...).
    ''' Gravar swaps these codes for real ones when it saves.
    ''' </summary>
    Private Sub c1TDBGridEngeColecao_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)
        c1TDBGridEngeColecao.Item(c1TDBGridEngeColecao.Row, 0) = sequenciaColecao
        sequenciaColecao = sequenciaColecao - 1
        c1TDBGridEngeColecao.UpdateData() ' confirma no objeto DataSet(ds) os dados digitados
    End Sub

    ''' <summary>
    ''' Stamps the session company into column 0 of the new family row, the same pattern as the
    ''' brand and color handlers.
    ''' </summary>
    Private Sub c1TDBGridAdmmFamiliaProduto_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)
        c1TDBGridAdmmFamiliaProduto.Item(c1TDBGridAdmmFamiliaProduto.Row, 0) = BelvebexConecta.Default.CodigoEmpresa ' grava na coluna empresa automaticamente

        c1TDBGridAdmmFamiliaProduto.UpdateData() ' confirma no objeto DataSet(ds) os dados digitados
    End Sub

    ''' <summary>
    ''' Runs after the form has closed and disposes the base form.
    ''' </summary>
    Private Sub FormTabelasProduto_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' After an edit in column index 2 of the family grid, the typed text is upper-cased in place;
    ''' for example "abc" becomes "ABC". Errors are ignored.
    ''' </summary>
    Private Sub c1TDBGridAdmmFamiliaProduto_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs)
        If e.ColIndex = 2 Then
            Try
                Dim textoDigitado As String = ""
                textoDigitado = c1TDBGridAdmmFamiliaProduto.Columns(e.ColIndex).Text.ToString.ToUpper
                c1TDBGridAdmmFamiliaProduto.Columns(e.ColIndex).Text = textoDigitado
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' New groups receive the company in column 0 and "S" in column 6, so a new group starts out
    ''' active.
    ''' </summary>
    Private Sub c1TDBGridAdmmGrupoProduto_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)
        c1TDBGridAdmmGrupoProduto.Item(c1TDBGridAdmmGrupoProduto.Row, 0) = BelvebexConecta.Default.CodigoEmpresa ' grava na coluna empresa automaticamente
        c1TDBGridAdmmGrupoProduto.Item(c1TDBGridAdmmGrupoProduto.Row, 6) = "S"c ' grava na coluna ativo automaticamente

        c1TDBGridAdmmGrupoProduto.UpdateData() ' confirma no objeto DataSet(ds) os dados digitados
    End Sub
    ''' <summary>
    ''' Same defaults for a new sub-group: the company in column 0 and "S" (active) in column 6;
    ''' grupo is filled from the selected group through the relation.
    ''' </summary>
    Private Sub c1TDBGridAdmmSubGrupoProduto_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)
        c1TDBGridAdmmSubGrupoProduto.Item(c1TDBGridAdmmSubGrupoProduto.Row, 0) = BelvebexConecta.Default.CodigoEmpresa ' grava na coluna empresa automaticamente
        c1TDBGridAdmmSubGrupoProduto.Item(c1TDBGridAdmmSubGrupoProduto.Row, 6) = "S"c ' grava na coluna ativo automaticamente

        c1TDBGridAdmmSubGrupoProduto.UpdateData() ' confirma no objeto DataSet(ds) os dados digitados
    End Sub
    ''' <summary>
    ''' Barcode generation for the current group. A codigo_barra text longer than one character
    ''' counts as already generated; otherwise the stored procedure is called with company and
    ''' branch and returns a barcode plus a message.
    ''' </summary>
    Private Sub c1TDBGridAdmmGrupoProduto_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If c1TDBGridAdmmGrupoProduto.Columns("codigo_barra").Text.Length > 1 Then
            MessageBox.Show("Este grupo já possui código de barras gerado")
        Else
            ' Classe supplies the command and a new connection, and the session is copied into
            ' Classe first so that the connection uses the current session.
            Dim cmdSql As OracleCommand = Classe.ConexaoComando("pkgBelvebex.codigo_barras_ean")
            Classe.Sessao = BelvebexConecta.Default.Sessao
            Dim cnnSql As OracleConnection = Classe.ConexaoBanco()
            cmdSql.Connection = cnnSql
            cmdSql.CommandType = CommandType.StoredProcedure
            Try
                cmdSql.Parameters.Add("p_empresa", OracleType.Number, 3).Value = BelvebexConecta.Default.CodigoEmpresa
                cmdSql.Parameters.Add("p_filial", OracleType.Number, 3).Value = BelvebexConecta.Default.CodigoFilial

                ' Output parameters: up to 20 characters of barcode and up to 1000 of message,
                ' both read after ExecuteNonQuery.
                cmdSql.Parameters.Add("p_codigo_barras", OracleType.VarChar, 20).Direction = ParameterDirection.Output
                cmdSql.Parameters.Add("p_mensagem", OracleType.VarChar, 1000).Direction = ParameterDirection.Output
                cnnSql.Open()
                cmdSql.ExecuteNonQuery()


                ' A message longer than 2 characters means the procedure refused; it is shown and
                ' the cell stays unchanged. Exit Sub still runs the Finally block, so the
                ' connection is closed.
                If cmdSql.Parameters("p_mensagem").Value.ToString.Length > 2 Then
                    MessageBox.Show(cmdSql.Parameters("p_mensagem").Value.ToString())
                    Exit Sub
                End If
                ' Only the cell text changes here; the barcode reaches the database when the grid
                ' edit is committed and Gravar runs.
                c1TDBGridAdmmGrupoProduto.Columns("codigo_barra").Text = cmdSql.Parameters("p_codigo_barras").Value.ToString


            Catch ex As Exception
                MessageBox.Show("Erro: " & ex.ToString)
            Finally
                cnnSql.Close()
                cmdSql.Dispose()
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Upper-cases the text edited in column index 2 of the group grid, ignoring any error.
    ''' </summary>
    Private Sub c1TDBGridAdmmGrupoProduto_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs)
        If e.ColIndex = 2 Then
            Try
                Dim textoDigitado As String = ""
                textoDigitado = c1TDBGridAdmmGrupoProduto.Columns(e.ColIndex).Text.ToString.ToUpper
                c1TDBGridAdmmGrupoProduto.Columns(e.ColIndex).Text = textoDigitado
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same upper-casing for the sub-group grid, but on column index 3.
    ''' </summary>
    Private Sub c1TDBGridAdmmSubGrupoProduto_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs)
        If e.ColIndex = 3 Then
            Try
                Dim textoDigitado As String = ""
                textoDigitado = c1TDBGridAdmmSubGrupoProduto.Columns(e.ColIndex).Text.ToString.ToUpper
                c1TDBGridAdmmSubGrupoProduto.Columns(e.ColIndex).Text = textoDigitado
            Catch ex As Exception

            End Try
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Prints the grid as it appears on screen, along with company, branch and program title.
    ''' </summary>
    Private Sub BtImprimirTipoProduto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Classe.ImprimeGrade(c1TDBGridEngeProdutoTipo, _empresa, _filial, tituloPrograma, True)
    End Sub

    Private Sub BtImprimirColecao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Builds the argument string for an external report run: module path, connection, company,
        ' branch, user and the title. The title is wrapped in double quotes (character 34) so that
        ' a title with spaces stays one argument.
        Dim mReport As String = "rel0182.rep"
        Dim mFile2 As String = " module='" & Classe.PathBelvebex() & mReport & "' USERID='" & Belvebex.Default.StringConexao & "'  p_empresa=" _
             & _empresa & "  p_filial=" & _filial & "  p_login=" & BelvebexConecta.Default.CodigoUsuario _
                & "  p_titulo_programa=" & Convert.ToChar(34) & tituloPrograma & Convert.ToChar(34) & " "
        Classe.GeraRelatorioReports(mFile2)
    End Sub

    Private Sub BtImprimirMarca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Classe.ImprimeGrade(c1TDBGridEngeProdutoMarca, _empresa, _filial, tituloPrograma, True)
    End Sub

    Private Sub BtImprimirTamanho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Classe.ImprimeGrade(c1TDBGridEngeTamanho, _empresa, _filial, tituloPrograma, True)
    End Sub

    Private Sub BtImprimirCor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Classe.ImprimeGrade(c1TDBGridEngeProdutoCor, _empresa, _filial, tituloPrograma, True)
    End Sub

    Private Sub BtImprimirFormato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Classe.ImprimeGrade(c1TDBGridEngeFormato, _empresa, _filial, tituloPrograma, True)
    End Sub

    Private Sub BtImprimirFamilia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Classe.ImprimeGrade(c1TDBGridAdmmFamiliaProduto, _empresa, _filial, tituloPrograma, True)
    End Sub

    ''' <summary>
    ''' Same external report call as the collection report, with a different report module.
    ''' </summary>
    Private Sub BtImprimirGrupoSubGrupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mReport As String = "rel0121.rep"
        Dim mFile10 As String = " module='" & Classe.PathBelvebex() & mReport & "' USERID='" & Belvebex.Default.StringConexao & "'  p_empresa=" _
             & _empresa & "  p_filial=" & _filial & "  p_login=" & BelvebexConecta.Default.CodigoUsuario _
                & "  p_titulo_programa=" & Convert.ToChar(34) & tituloPrograma & Convert.ToChar(34) & " "
        Classe.GeraRelatorioReports(mFile10)
    End Sub

    ''' <summary>
    ''' Prints the unit grid the same way as the other on-screen grids.
    ''' </summary>
    Private Sub BtImprimirUnidade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Classe.ImprimeGrade(c1TDBGridSistUnidade, _empresa, _filial, tituloPrograma, True)
    End Sub
End Class
