' Builds the form's report grids and hands out one shared instance of the form. Each of four
' near-identical routines resets a C1FlexGrid tree grid, colours its subtotal and grand-total
' styles, and binds it to GetDataSource(). It then adds Sum subtotals over tree column 1, writes
' header captions, calls UpdateTotals and MostrarCores, hides helper columns and opens the outline
' to a stored level. The emissions grid is then rebound to PEDIDOSEMISSAO in dsEmissao and related
' to TITULOS. Its SetupColumns event goes to a handler that applies the column list and lookup
' maps kept in DataTable ExtendedProperties, with help from SetupColumns and BuildDataMap.
Imports C1.Win.C1FlexGrid.DataTree.C1FlexDataTree
Imports C1.Win.C1FlexGrid.DataTree
Imports System.Collections.Specialized
Imports C1.Win.C1FlexGrid


Partial Public Class FormRelatNFArvore
    Inherits Form

#Region " -=- Instancia padrao -=- "

    ' Essa instância permite acessar o formulário ao estilo VB6, sem a necessidade de alocar memória.
    ' Um outro encapsulamento pode ser necessário para que possa mudar o comportamento do formulário.
    ''' <summary>
    ''' Lazily creates one shared form. After it closes, the handler below drops the reference, so
    ''' the next access builds a new form instead of returning the closed one.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormRelatNFArvore
        Get
            If (defaultInstance Is Nothing) Then
                defaultInstance = New FormRelatNFArvore()
                ' Libera a memória quando o formulário é fechado.
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If

            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

#End Region

#Region "Preenchimento das planilahs"

    ''' <summary>
    ''' Rebuilds the main grid fg from scratch, so it can be called again to refresh. Every later
    ''' step depends on the grid having been cleared and rebound here first.
    ''' </summary>
    Private Sub MontaPlanilha()
        Cursor.Current = Cursors.AppStarting
        Me.Cursor = Cursors.AppStarting
        ' Both the outline and the cell contents are cleared, so no nodes or subtotal rows from an
        ' earlier build survive into the new binding.
        fg.Tree.Clear()
        fg.Clear()
        fg.AllowSorting = AllowSortingEnum.None
        fg.AllowMerging = AllowMergingEnum.Nodes
        fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        ' Integer division keeps the fixed column narrow: a default column size of 80 gives a
        ' width of 20.
        fg.Cols(0).Width = fg.Cols.DefaultSize \ 4

        fg.Tree.Style = TreeStyleFlags.Simple
        fg.Tree.Column = 1

        ' usar retângulos esparsos ao redor de grupos de linhas
        fg.Styles.Normal.Border.Style = BorderStyleEnum.None
        fg.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter
        Dim cs As C1.Win.C1FlexGrid.CellStyle
        ' Only grand-total rows and subtotal levels 0 to 2 get their own colours. Deeper subtotal
        ' levels keep the grid's default look.
        cs = fg.Styles(C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal)
        cs.BackColor = Color.Black
        cs.ForeColor = Color.White
        cs = fg.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0)
        cs.BackColor = Color.Gold
        cs.ForeColor = Color.Black
        cs = fg.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1)
        cs.BackColor = Color.Khaki
        cs.ForeColor = Color.Black
        cs = fg.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2)
        cs.BackColor = Color.LightGoldenrodYellow
        cs.ForeColor = Color.Black

        fg.DataSource = GetDataSource()

        fg.Tree.Column = 1
        ' Subtotals are computed only after the data is bound, so they sum the freshly loaded
        ' rows.
        fg.Subtotal(AggregateEnum.Sum)
        fg.AllowSorting = AllowSortingEnum.None
        fg.AllowAddNew = False
        fg.AllowDelete = False

        ' Titulos das Colunas(Chave)
        fg(0, 1) = "Nível"
        ' Captions are written into header row 0 after binding, so they replace the headers the
        ' binding produced. Columns 2 to 5 and 13 get no caption because they are hidden below.
        fg(0, 6) = "Produto"
        fg(0, 7) = "Descrição do produto"
        fg(0, 8) = "Com.(%)"
        fg(0, 9) = "Qtde"
        fg(0, 10) = "Valor venda"
        fg(0, 11) = "Valor nota"
        fg(0, 12) = "% sobre total"

        ' Sumário Totais
        UpdateTotals()

        ' The flag is cleared before MostrarCores runs, so on every rebuild that call sees
        ' mostraCores as False.
        mostraCores = False

        MostrarCores()

        fg.Cols(5).Visible = False
        fg.Cols(3).Visible = False
        fg.Cols(4).Visible = False
        fg.Cols(2).Visible = False
        fg.Cols(13).Visible = False

        Cursor.Current = Cursors.Default
        Me.Cursor = Cursors.Default

        fg.AllowEditing = False
        ' Opens the outline to level 2 and collapses deeper nodes. The level is then stored in
        ' nivelContraido so later code knows the grid's current depth.
        fg.Tree.Show(2)

        ' Fixed pixel widths: 80 for "% sobre total" and 420 for the product description.
        fg.Cols(12).Width = 80
        fg.Cols(7).Width = 420

        nivelContraido = 2

    End Sub


    ''' <summary>
    ''' Same build sequence as MontaPlanilha, applied to fgProdutoNFSTIPI. The difference is that
    ''' the outline level and the depth limit are stored before use, and the grid is opened from
    ''' that stored value.
    ''' </summary>
    Private Sub MontaPlanilhaNFProdutosSTIPI()

        'max nível 3
        Cursor.Current = Cursors.AppStarting
        Me.Cursor = Cursors.AppStarting
        fgProdutoNFSTIPI.Tree.Clear()
        fgProdutoNFSTIPI.Clear()
        fgProdutoNFSTIPI.AllowSorting = AllowSortingEnum.None
        fgProdutoNFSTIPI.AllowMerging = AllowMergingEnum.Nodes
        fgProdutoNFSTIPI.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        fgProdutoNFSTIPI.Cols(0).Width = fgProdutoNFSTIPI.Cols.DefaultSize \ 4

        fgProdutoNFSTIPI.Tree.Style = TreeStyleFlags.Simple
        fgProdutoNFSTIPI.Tree.Column = 1

        ' usar retângulos esparsos ao redor de grupos de linhas
        fgProdutoNFSTIPI.Styles.Normal.Border.Style = BorderStyleEnum.None
        fgProdutoNFSTIPI.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter
        Dim cs As C1.Win.C1FlexGrid.CellStyle
        cs = fgProdutoNFSTIPI.Styles(C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal)
        cs.BackColor = Color.Black
        cs.ForeColor = Color.White
        cs = fgProdutoNFSTIPI.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0)
        cs.BackColor = Color.Gold
        cs.ForeColor = Color.Black
        cs = fgProdutoNFSTIPI.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1)
        cs.BackColor = Color.Khaki
        cs.ForeColor = Color.Black
        cs = fgProdutoNFSTIPI.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2)
        cs.BackColor = Color.LightGoldenrodYellow
        cs.ForeColor = Color.Black

        fgProdutoNFSTIPI.DataSource = GetDataSource()

        fgProdutoNFSTIPI.Tree.Column = 1
        fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum)
        fgProdutoNFSTIPI.AllowSorting = AllowSortingEnum.None
        fgProdutoNFSTIPI.AllowAddNew = False
        fgProdutoNFSTIPI.AllowDelete = False

        ' Titulos das Colunas(Chave)
        fgProdutoNFSTIPI(0, 1) = "Nível"
        ' Columns 2, 3 and 13 get captions here even though they are hidden further down.
        fgProdutoNFSTIPI(0, 2) = "Emissão"
        fgProdutoNFSTIPI(0, 3) = "NF"
        fgProdutoNFSTIPI(0, 4) = "Produto"
        fgProdutoNFSTIPI(0, 5) = "Descrição"
        fgProdutoNFSTIPI(0, 6) = "Qtde"
        fgProdutoNFSTIPI(0, 7) = "Preço unitário"
        fgProdutoNFSTIPI(0, 8) = "Valor venda"
        fgProdutoNFSTIPI(0, 9) = "Valor ICMS"
        fgProdutoNFSTIPI(0, 10) = "Valor IPI"
        fgProdutoNFSTIPI(0, 11) = "Valor ST"
        fgProdutoNFSTIPI(0, 12) = "(Produto+IPI+ST)"
        fgProdutoNFSTIPI(0, 13) = "Data emissão"

        ' Tree.Show below reads this field, so changing it changes how far this grid opens after
        ' each rebuild.
        nivelContraidoNFProdutosSTIPI = 4
        maxNiveisNFProdutosSTIPI = 3

        ' Sumário Totais
        UpdateTotals()

        mostraCoresNFProdutosSTIPI = False

        MostrarCores()


        fgProdutoNFSTIPI.Cols(2).Visible = False
        fgProdutoNFSTIPI.Cols(3).Visible = False
        fgProdutoNFSTIPI.Cols(13).Visible = False

        ' Widens the description column to 350 pixels so long product text fits before the
        ' ellipsis trimming applies.
        fgProdutoNFSTIPI.Cols(5).Width = 350


        Cursor.Current = Cursors.Default
        Me.Cursor = Cursors.Default

        fgProdutoNFSTIPI.AllowEditing = False
        fgProdutoNFSTIPI.Tree.Show(nivelContraidoNFProdutosSTIPI)

    End Sub

    ''' <summary>
    ''' Builds the CFOP grid with the same sequence, storing an outline depth of 3 and a limit of 5.
    ''' </summary>
    Private Sub MontaPlanilhaCFOP()

        'max nível 5
        Cursor.Current = Cursors.AppStarting
        Me.Cursor = Cursors.AppStarting

        fgCFOP.Tree.Clear()
        fgCFOP.Clear()
        fgCFOP.AllowSorting = AllowSortingEnum.None
        fgCFOP.AllowMerging = AllowMergingEnum.Nodes
        fgCFOP.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        fgCFOP.Cols(0).Width = fgCFOP.Cols.DefaultSize \ 4

        fgCFOP.Tree.Style = TreeStyleFlags.Simple
        fgCFOP.Tree.Column = 1

        ' usar retângulos esparsos ao redor de grupos de linhas
        fgCFOP.Styles.Normal.Border.Style = BorderStyleEnum.None
        fgCFOP.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter
        Dim cs As C1.Win.C1FlexGrid.CellStyle
        cs = fgCFOP.Styles(C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal)
        cs.BackColor = Color.Black
        cs.ForeColor = Color.White
        cs = fgCFOP.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0)
        cs.BackColor = Color.Gold
        cs.ForeColor = Color.Black
        cs = fgCFOP.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1)
        cs.BackColor = Color.Khaki
        cs.ForeColor = Color.Black
        cs = fgCFOP.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2)
        cs.BackColor = Color.LightGoldenrodYellow
        cs.ForeColor = Color.Black

        fgCFOP.DataSource = GetDataSource()

        fgCFOP.Tree.Column = 1
        fgCFOP.Subtotal(AggregateEnum.Sum)
        fgCFOP.AllowSorting = AllowSortingEnum.None
        fgCFOP.AllowAddNew = False
        fgCFOP.AllowDelete = False

        ' Titulos das Colunas(Chave)
        fgCFOP(0, 1) = "Nível"
        ' Tipo, CFOP, UF and Mês/Ano in columns 2 to 5 are captioned but hidden later, so only the
        ' detail columns from 6 onward show headers.
        fgCFOP(0, 2) = "Tipo"
        fgCFOP(0, 3) = "CFOP"
        fgCFOP(0, 4) = "UF"
        fgCFOP(0, 5) = "Mês/Ano"
        fgCFOP(0, 6) = "Data Docto"
        fgCFOP(0, 7) = "NF"
        fgCFOP(0, 8) = "Nome"
        fgCFOP(0, 9) = "Situação"
        fgCFOP(0, 10) = "Qtde"
        fgCFOP(0, 11) = "Valor"
        fgCFOP(0, 12) = "Valor ICMS"
        fgCFOP(0, 13) = "Valor IPI"
        fgCFOP(0, 14) = "Valor ICMS ST"

        nivelContraidoCFOP = 3
        maxNiveisCFOP = 5

        ' Sumário Totais
        UpdateTotals()

        mostraCoresCFOP = False

        MostrarCores()


        fgCFOP.Cols(2).Visible = False
        fgCFOP.Cols(3).Visible = False
        fgCFOP.Cols(4).Visible = False
        fgCFOP.Cols(5).Visible = False

        Cursor.Current = Cursors.Default
        Me.Cursor = Cursors.Default

        fgCFOP.AllowEditing = False
        ' The initial outline level comes from nivelContraidoCFOP, set above to 3.
        fgCFOP.Tree.Show(nivelContraidoCFOP)

    End Sub

    ''' <summary>
    ''' Builds the emissions grid. Unlike the other grids, it ends bound to dsEmissao's
    ''' PEDIDOSEMISSAO table, with a relation to TITULOS and column metadata for the data-tree
    ''' handler.
    ''' </summary>
    Private Sub MontaPlanilhaEmissao()

        Cursor.Current = Cursors.AppStarting
        Me.Cursor = Cursors.AppStarting
        fgEmissao.Tree.Clear()
        fgEmissao.Clear()
        fgEmissao.AllowSorting = AllowSortingEnum.None
        fgEmissao.AllowMerging = AllowMergingEnum.Nodes
        fgEmissao.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        fgEmissao.Cols(0).Width = fgEmissao.Cols.DefaultSize \ 4

        fgEmissao.Tree.Style = TreeStyleFlags.Simple
        fgEmissao.Tree.Column = 1

        ' usar retângulos esparsos ao redor de grupos de linhas
        fgEmissao.Styles.Normal.Border.Style = BorderStyleEnum.None
        fgEmissao.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter

        ' SetDataBinding further down replaces this binding, so the grid finally shows
        ' PEDIDOSEMISSAO.
        fgEmissao.DataSource = GetDataSource()

        Try
            ' Adding a relation whose name already exists throws. The empty Catch lets a second
            ' call of this routine continue with the relation created the first time.
            dsEmissao.Relations.Add("PEDIDO_TITULOS", dsEmissao.Tables("PEDIDOSEMISSAO").Columns("chave"), dsEmissao.Tables("TITULOS").Columns("chave"))
        Catch
        End Try

        ' Clearing the properties first lets the ShowColumns and DataMap entries be added again on
        ' each rebuild without a duplicate-key failure.
        dtTitulos.ExtendedProperties.Clear()
        dtTitulos.Columns("titulo").ExtendedProperties.Clear()

        ' mostrar colunas customizadas
        Try
            ' Each entry reads "name, caption[, format]" and is parsed by SetupColumns. "c" is the
            ' .NET currency format and "0.00" gives two decimals, so captions and formats must not
            ' contain commas.
            dtTitulos.ExtendedProperties.Add("ShowColumns", _
                New String() {"titulo, Título, c", _
                "vencto, Vencto", _
                "banco, Banco", _
                "valor, Valor, c", _
                "saldo, Saldo, 0.00", _
                "situacao_titulo, Situação", _
                "carteira_banco, Carteira/Banco", _
                "ultimo_pagto, Último pagto", _
                "valor_pago, Valor pago, c", _
                "conta_banco, Conta/Banco" _
                })
        Catch
        End Try

        ' agora adicionar Maps aos dados que os requiram
        dtTitulos.Columns("titulo").ExtendedProperties.Add("DataMap", BuildDataMap("TITULOS", "chave", "chave"))

        ' defina o novo DataSource que será criado através do Relacionamento (a DataView) armazenado em PEDIDOSEMISSAO
        fgEmissao.SetDataBinding(dsEmissao, "PEDIDOSEMISSAO")

        ' Subtotals and captions are applied after SetDataBinding, so they act on the
        ' PEDIDOSEMISSAO rows.
        fgEmissao.Tree.Column = 1
        fgEmissao.Subtotal(AggregateEnum.Sum)
        fgEmissao.AllowSorting = AllowSortingEnum.None
        fgEmissao.AllowAddNew = False
        fgEmissao.AllowDelete = False

        ' Titulos das Colunas(Chave)
        fgEmissao(0, 1) = "Nível"
        ' Column 2 gets an empty caption, and the field names data_emissao and chave in columns 13
        ' and 14 stay as captions; all three are hidden below.
        fgEmissao(0, 2) = ""
        fgEmissao(0, 3) = "NF"
        fgEmissao(0, 4) = "Cliente"
        fgEmissao(0, 5) = "Representante"
        fgEmissao(0, 6) = "Situação"
        fgEmissao(0, 7) = "Prazos"
        fgEmissao(0, 8) = "Com.(%)"
        fgEmissao(0, 9) = "Qtde"
        fgEmissao(0, 10) = "Valor venda"
        fgEmissao(0, 11) = "Valor nota"
        fgEmissao(0, 12) = "% sobre total"
        fgEmissao(0, 13) = "data_emissao"
        fgEmissao(0, 14) = "chave"

        ' Sumário Totais
        UpdateTotals()

        mostraCoresEmissao = False

        MostrarCores()

        fgEmissao.Cols(2).Visible = False
        fgEmissao.Cols(13).Visible = False
        fgEmissao.Cols(14).Visible = False

        Cursor.Current = Cursors.Default
        Me.Cursor = Cursors.Default

        fgEmissao.AllowEditing = False
        ' Opens the outline only to level 1 and records that level in nivelContraidoEmissao.
        fgEmissao.Tree.Show(1)
        nivelContraidoEmissao = 1

        fgEmissao.Cols(1).Width = 160

        ' Removing before adding keeps exactly one subscription, so repeated rebuilds do not make
        ' _flex_SetupColumns run several times per event.
        RemoveHandler fgEmissao.SetupColumns, AddressOf _flex_SetupColumns
        AddHandler fgEmissao.SetupColumns, AddressOf _flex_SetupColumns

    End Sub

#End Region

#Region "CallBacks do Flex"

    ' constrói um IDictionary rápido para lidar com uma coluna de pesquisa com um DataMap.
    Private Function BuildDataMap(ByVal table As String, ByVal key As String, ByVal value As String) As IDictionary
        ' EFICIÊNCIA: NÃO FAÇA: adicionar à coleção DataMap dataview a dataview.
        ' Isso fará a coleção ser reconstruída dataview a dataview. Em vez disso
        ' pegue o IDictionary do DataMap e adicione a ele diretamente
        Dim map As IDictionary = New ListDictionary()
        ' Keys come from the key column and values from the value column of every row in the named
        ' dsEmissao table. With "chave" passed for both, each key maps to itself.
        For Each r As DataRow In dsEmissao.Tables(table).Rows
            Try
                ' ListDictionary.Add throws on a repeated key. The swallowed exception means the
                ' first row with a given key wins and later duplicates are dropped.
                map.Add(r(key), r(value))
            Catch
            End Try
        Next

        ' ListDictionary searches linearly, so lookups slow down as the table grows.
        Return map
    End Function

    ''' <summary>
    ''' Runs when a data-tree grid sets up its columns. It applies the ShowColumns layout and
    ''' DataMap lookups from the bound table, then locks the grid and collapses it to the top level.
    ''' </summary>
    Private Sub _flex_SetupColumns(ByVal sender As Object, ByVal e As EventArgs)
        Dim fgridLocal As DataTree.C1FlexDataTree = TryCast(sender, DataTree.C1FlexDataTree)
        ' Senders that are not a C1FlexDataTree, or grids with no data source yet, are left
        ' untouched.
        If fgridLocal Is Nothing OrElse fgridLocal.DataSource Is Nothing Then
            Return
        End If

        ' verifique se fgridLocal tem um datasource definido - mostrar nomes de colunas customizadas
        ' para alguns datasources (os definidos pn DataTable ou na DataView retornada através do DataSource
        ' de uma DataTable ou de um DataSet)
        Dim cmView As CurrencyManager = CType(Me.BindingContext(fgridLocal.DataSource, fgridLocal.DataMember), CurrencyManager)
        ' Assumes the bound list is a DataView, which is what a DataTable or a DataSet member
        ' yields. Any other list type would fail this cast.
        Dim table As DataTable = CType(cmView.List, DataView).Table
        ' Tables without a ShowColumns entry keep their bound column order and visibility.
        Dim cols As String() = TryCast(table.ExtendedProperties("ShowColumns"), String())
        If cols IsNot Nothing Then
            SetupColumns(fgridLocal, cols)
        End If

        ' verifique colunas podem exibir Lookups (se DataMaps estiverem definidos nas propriedades 
        ' estendidas das colunas dentro do banco de dados)
        For Each flexColumn As C1.Win.C1FlexGrid.Column In fgridLocal.Cols
            ' Columns are matched by name. A missing name returns Nothing, so fixed or unbound
            ' grid columns are skipped.
            Dim dc As DataColumn = table.Columns(flexColumn.Name)
            If dc IsNot Nothing Then
                ' This assignment runs for every matched column, so a column without a DataMap
                ' property has any earlier map cleared.
                flexColumn.DataMap = TryCast(dc.ExtendedProperties("DataMap"), IDictionary)
                If flexColumn.DataMap IsNot Nothing Then
                    ' se a coluna tiver um DataMap, alinhar à esquerda.
                    flexColumn.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                End If
            End If
        Next

        ' resolver AutoSize
        If fgridLocal.AutoResize Then
            fgridLocal.AutoSizeCols(12)
        End If

        fgridLocal.AllowAddNew = False
        fgridLocal.AllowDelete = False
        fgridLocal.AllowEditing = False
        ' Collapses the grid to its top level each time columns are set up.
        fgridLocal.Tree.Show(0)
    End Sub

    ''' <summary>
    ''' Reorders columns to follow the list, applies captions and formats, and hides every column
    ''' not named in the list.
    ''' </summary>
    Private Sub SetupColumns(ByVal grid As DataTree.C1FlexDataTree, ByVal columns() As String)
        ' mover colunas
        Dim addCol As Integer = grid.Cols.Fixed
        For Each column As String In columns
            Dim s As String() = column.Split(","c)
            Dim col As C1.Win.C1FlexGrid.Column = grid.Cols(s(0).Trim())
            ' Names that are not found are skipped and take no position, so the columns that
            ' follow shift left.
            If col IsNot Nothing Then
                col.Move(addCol)
                addCol += 1

                ' set caption
                If s.Length > 1 Then
                    col.Caption = s(1).Trim()
                End If
                ' set format
                If s.Length > 2 Then
                    col.Format = s(2).Trim()
                End If
            End If
        Next

        ' ocultar colunas não selecionadas
        For i As Integer = addCol To grid.Cols.Count - 1
            grid.Cols(i).Visible = False
        Next

    End Sub

#End Region

End Class
