' Builds six report grids (cliente, representante, situação, cidade, cidade-produto and estado)
' with one repeated sequence. Each method clears the grid and its tree, then sets the tree, merge
' and style options. It then binds the result of GetDataSource, adds summed subtotal rows, locks
' editing, writes the header captions and calls UpdateTotals and MostrarCores. Last, it hides
' column 2 and collapses the outline to level 1. Each grid has its own color flag and
' collapsed-level field, which this code resets for other members of the form to read.
Imports C1.Win.C1FlexGrid

Partial Public Class FormRelatNFArvore
    Inherits System.Windows.Forms.Form

#Region "Attributes"

#End Region

#Region "Métodos"

    ''' <summary>
    ''' Rebuilds fgCliente from nothing, so calling it again discards earlier nodes, subtotals and
    ''' captions instead of stacking them. The AppStarting cursor is set on both the form and
    ''' Cursor.Current so the busy state shows over the form and during the work. It is restored
    ''' only after the colors are applied.
    ''' </summary>
    Private Sub MontaPlanilhaCliente()
        Me.Cursor = Cursors.AppStarting
        Cursor.Current = Cursors.AppStarting

        ' The tree is cleared before the grid, and nothing from a previous build survives into the
        ' new binding.
        fgCliente.Tree.Clear()
        fgCliente.Clear()
        fgCliente.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        ' Nodes merging lets subtotal node cells spill into empty neighbouring cells, so long
        ' group captions in the tree column stay readable.
        fgCliente.AllowMerging = AllowMergingEnum.Nodes

        fgCliente.SelectionMode = SelectionModeEnum.Cell

        ' Integer division keeps the fixed column narrow. For example, a default size of 80 gives
        ' a width of 20.
        fgCliente.Cols(0).Width = fgCliente.Cols.DefaultSize \ 4
        fgCliente.Tree.Style = TreeStyleFlags.Simple
        fgCliente.Tree.Column = 1
        fgCliente.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
        ' With borders off and ellipsis trimming, text that overflows a cell ends in "..." rather
        ' than being cut off mid-character.
        fgCliente.Styles.Normal.Trimming = Drawing.StringTrimming.EllipsisCharacter

        ' Binding replaces the grid's rows and columns with those of the data source. That is why
        ' the subtotal and caption steps must come after it.
        fgCliente.DataSource = GetDataSource()

        ' The tree column is set again after binding so the subtotal nodes created next get their
        ' outline in column 1.
        fgCliente.Tree.Column = 1
        fgCliente.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum)

        fgCliente.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        fgCliente.AllowAddNew = False
        fgCliente.AllowDelete = False

        ' Captions are written into header row 0 after binding, so they overwrite whatever headers
        ' the binding produced. Their positions must match the column order of the data source.
        fgCliente(0, 1) = "Nível"
        ' Column 2 gets an empty caption because it is hidden below.
        fgCliente(0, 2) = ""
        fgCliente(0, 3) = "Emissão"
        fgCliente(0, 4) = "NF"
        fgCliente(0, 5) = "Situação"
        fgCliente(0, 6) = "Representante"
        fgCliente(0, 7) = "Com.(%)"
        fgCliente(0, 8) = "Qtde"
        fgCliente(0, 9) = "Valor venda"
        fgCliente(0, 10) = "Valor nota"
        fgCliente(0, 11) = "% sobre total"
        ' UpdateTotals runs after the subtotals exist and the captions are set, so it works on the
        ' finished layout.
        UpdateTotals()

        ' The flag is reset first, so MostrarCores runs with colors switched off for this grid.
        mostraCoresCliente = False
        MostrarCores()

        fgCliente.Cols(2).Visible = False

        Me.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default

        fgCliente.AllowEditing = False
        ' Shows nodes down to level 1 and collapses deeper ones. nivelContraidoCliente is then set
        ' to 1 to record that level for code that expands or collapses the grid later.
        fgCliente.Tree.Show(1)

        nivelContraidoCliente = 1

        ' The tree column gets a fixed width last, after all other layout steps, so none of them
        ' can change it.
        fgCliente.Cols(1).Width = 160
    End Sub

    ''' <summary>
    ''' Same sequence as MontaPlanilhaCliente, applied to fgRepresentante. Column 6 is captioned
    ''' "Cliente" instead of "Representante", since the grouping moves to the tree column.
    ''' </summary>
    Private Sub MontaPlanilhaRepresentante()
        Me.Cursor = Cursors.AppStarting
        Cursor.Current = Cursors.AppStarting

        fgRepresentante.Tree.Clear()
        fgRepresentante.Clear()
        fgRepresentante.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        fgRepresentante.AllowMerging = AllowMergingEnum.Nodes

        fgRepresentante.SelectionMode = SelectionModeEnum.Cell

        fgRepresentante.Cols(0).Width = fgRepresentante.Cols.DefaultSize \ 4
        fgRepresentante.Tree.Style = TreeStyleFlags.Simple
        fgRepresentante.Tree.Column = 1
        fgRepresentante.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
        fgRepresentante.Styles.Normal.Trimming = Drawing.StringTrimming.EllipsisCharacter

        fgRepresentante.DataSource = GetDataSource()

        fgRepresentante.Tree.Column = 1
        fgRepresentante.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum)

        fgRepresentante.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        fgRepresentante.AllowAddNew = False
        fgRepresentante.AllowDelete = False

        fgRepresentante(0, 1) = "Nível"
        fgRepresentante(0, 2) = ""
        fgRepresentante(0, 3) = "Emissão"
        fgRepresentante(0, 4) = "NF"
        fgRepresentante(0, 5) = "Situação"
        ' Swapped column: this grid lists the client where the client grid lists the
        ' representative.
        fgRepresentante(0, 6) = "Cliente"
        fgRepresentante(0, 7) = "Com.(%)"
        fgRepresentante(0, 8) = "Qtde"
        fgRepresentante(0, 9) = "Valor venda"
        fgRepresentante(0, 10) = "Valor nota"
        fgRepresentante(0, 11) = "% sobre total"
        UpdateTotals()

        ' Resets this grid's own color flag, which is separate from the flags of the other grids.
        mostraCoresRepres = False
        MostrarCores()

        fgRepresentante.Cols(2).Visible = False

        Me.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default

        fgRepresentante.AllowEditing = False
        fgRepresentante.Tree.Show(1)

        ' Records level 1 in this grid's own collapse field, in step with Tree.Show(1) above.
        nivelContraidoRepres = 1

        fgRepresentante.Cols(1).Width = 160
    End Sub

    ''' <summary>
    ''' Same sequence for fgSituacao. Here column 4 holds the client and column 5 the invoice
    ''' number, and there is no separate situation column.
    ''' </summary>
    Private Sub MontaPlanilhaSituacao()
        Me.Cursor = Cursors.AppStarting
        Cursor.Current = Cursors.AppStarting

        fgSituacao.Tree.Clear()
        fgSituacao.Clear()
        fgSituacao.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        fgSituacao.AllowMerging = AllowMergingEnum.Nodes

        fgSituacao.SelectionMode = SelectionModeEnum.Cell

        fgSituacao.Cols(0).Width = fgSituacao.Cols.DefaultSize \ 4
        fgSituacao.Tree.Style = TreeStyleFlags.Simple
        fgSituacao.Tree.Column = 1
        fgSituacao.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
        fgSituacao.Styles.Normal.Trimming = Drawing.StringTrimming.EllipsisCharacter

        fgSituacao.DataSource = GetDataSource()

        fgSituacao.Tree.Column = 1
        fgSituacao.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum)

        fgSituacao.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        fgSituacao.AllowAddNew = False
        fgSituacao.AllowDelete = False

        ' The column order differs from the other grids, so these captions must follow this grid's
        ' data source and not be copied from another method.
        fgSituacao(0, 1) = "Nível"
        fgSituacao(0, 2) = ""
        fgSituacao(0, 3) = "Emissão"
        fgSituacao(0, 4) = "Cliente"
        fgSituacao(0, 5) = "NF"
        fgSituacao(0, 6) = "Representante"
        fgSituacao(0, 7) = "Com.(%)"
        fgSituacao(0, 8) = "Qtde"
        fgSituacao(0, 9) = "Valor venda"
        fgSituacao(0, 10) = "Valor nota"
        fgSituacao(0, 11) = "% sobre total"
        UpdateTotals()

        mostraCoresSituacao = False
        MostrarCores()

        fgSituacao.Cols(2).Visible = False

        Me.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default

        fgSituacao.AllowEditing = False
        fgSituacao.Tree.Show(1)
        nivelContraidoSituacao = 1
        fgSituacao.Cols(1).Width = 160
    End Sub

    ''' <summary>
    ''' Same sequence for fgCidade, with one more captioned column than the client grid: 12 against
    ''' 11. Client comes first and "% sobre total" moves to column 12.
    ''' </summary>
    Private Sub MontaPlanilhaCidade()
        Me.Cursor = Cursors.AppStarting
        Cursor.Current = Cursors.AppStarting

        fgCidade.Tree.Clear()
        fgCidade.Clear()
        fgCidade.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        fgCidade.AllowMerging = AllowMergingEnum.Nodes

        fgCidade.SelectionMode = SelectionModeEnum.Cell

        fgCidade.Cols(0).Width = fgCidade.Cols.DefaultSize \ 4
        fgCidade.Tree.Style = TreeStyleFlags.Simple
        fgCidade.Tree.Column = 1
        fgCidade.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
        fgCidade.Styles.Normal.Trimming = Drawing.StringTrimming.EllipsisCharacter

        fgCidade.DataSource = GetDataSource()

        fgCidade.Tree.Column = 1
        fgCidade.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum)

        fgCidade.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        fgCidade.AllowAddNew = False
        fgCidade.AllowDelete = False


        ' Captions run through column 12. A data source with fewer columns would fail on these
        ' index assignments.
        fgCidade(0, 1) = "Nível"
        fgCidade(0, 2) = ""
        fgCidade(0, 3) = "Cliente"
        fgCidade(0, 4) = "Emissão"
        fgCidade(0, 5) = "NF"
        fgCidade(0, 6) = "Situação"
        fgCidade(0, 7) = "Representante"
        fgCidade(0, 8) = "Com.(%)"
        fgCidade(0, 9) = "Qtde"
        fgCidade(0, 10) = "Valor venda"
        fgCidade(0, 11) = "Valor nota"
        fgCidade(0, 12) = "% sobre total"
        UpdateTotals()

        mostraCoresCidade = False
        MostrarCores()

        fgCidade.Cols(2).Visible = False

        Me.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default

        fgCidade.AllowEditing = False
        fgCidade.Tree.Show(1)

        nivelContraidoCidade = 1

        fgCidade.Cols(1).Width = 160
    End Sub

    ''' <summary>
    ''' Same sequence for fgCidadeProduto, which has a shorter product-oriented layout. It shows
    ''' first and last sale instead of invoice detail and has 9 captioned columns.
    ''' </summary>
    Private Sub MontaPlanilhaCidadeProduto()
        Me.Cursor = Cursors.AppStarting
        Cursor.Current = Cursors.AppStarting

        fgCidadeProduto.Tree.Clear()
        fgCidadeProduto.Clear()
        fgCidadeProduto.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        fgCidadeProduto.AllowMerging = AllowMergingEnum.Nodes

        fgCidadeProduto.SelectionMode = SelectionModeEnum.Cell

        fgCidadeProduto.Cols(0).Width = fgCidadeProduto.Cols.DefaultSize \ 4
        fgCidadeProduto.Tree.Style = TreeStyleFlags.Simple
        fgCidadeProduto.Tree.Column = 1
        fgCidadeProduto.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
        fgCidadeProduto.Styles.Normal.Trimming = Drawing.StringTrimming.EllipsisCharacter

        fgCidadeProduto.DataSource = GetDataSource()

        fgCidadeProduto.Tree.Column = 1
        fgCidadeProduto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum)

        fgCidadeProduto.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        fgCidadeProduto.AllowAddNew = False
        fgCidadeProduto.AllowDelete = False

        fgCidadeProduto(0, 1) = "Nível"
        ' The "Cidade" caption lands in column 2, which is hidden below, as in the other grids.
        fgCidadeProduto(0, 2) = "Cidade"
        fgCidadeProduto(0, 3) = "Produto"
        fgCidadeProduto(0, 4) = "Primeira venda"
        fgCidadeProduto(0, 5) = "Última venda"
        fgCidadeProduto(0, 6) = "Qtde"
        fgCidadeProduto(0, 7) = "Valor venda"
        fgCidadeProduto(0, 8) = "Valor nota"
        ' The percentage column here is column 9, so code that reads percentages must not assume
        ' column 11 or 12.
        fgCidadeProduto(0, 9) = "Percent"
        UpdateTotals()

        mostraCoresCidadeProduto = False
        MostrarCores()

        fgCidadeProduto.Cols(2).Visible = False

        Me.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default

        fgCidadeProduto.AllowEditing = False
        fgCidadeProduto.Tree.Show(1)

        nivelContraidoCidadeProduto = 1

        fgCidadeProduto.Cols(1).Width = 160
    End Sub

    ''' <summary>
    ''' Same sequence for fgEstado, with the same 12-column caption layout as fgCidade.
    ''' </summary>
    Private Sub MontaPlanilhaEstado()
        Me.Cursor = Cursors.AppStarting
        Cursor.Current = Cursors.AppStarting

        fgEstado.Tree.Clear()
        fgEstado.Clear()
        fgEstado.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        fgEstado.AllowMerging = AllowMergingEnum.Nodes

        fgEstado.SelectionMode = SelectionModeEnum.Cell

        fgEstado.Cols(0).Width = fgEstado.Cols.DefaultSize \ 4
        fgEstado.Tree.Style = TreeStyleFlags.Simple
        fgEstado.Tree.Column = 1
        fgEstado.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
        fgEstado.Styles.Normal.Trimming = Drawing.StringTrimming.EllipsisCharacter

        fgEstado.DataSource = GetDataSource()
        fgEstado.Tree.Column = 1
        fgEstado.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum)
        fgEstado.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None 'não permite nenhum tipo de ordenação
        fgEstado.AllowAddNew = False
        fgEstado.AllowDelete = False


        ' These captions match fgCidade column for column. Changing one layout without the other
        ' makes the two grids differ.
        fgEstado(0, 1) = "Nível"
        fgEstado(0, 2) = ""
        fgEstado(0, 3) = "Cliente"
        fgEstado(0, 4) = "Emissão"
        fgEstado(0, 5) = "NF"
        fgEstado(0, 6) = "Situação"
        fgEstado(0, 7) = "Representante"
        fgEstado(0, 8) = "Com.(%)"
        fgEstado(0, 9) = "Qtde"
        fgEstado(0, 10) = "Valor venda"
        fgEstado(0, 11) = "Valor nota"
        fgEstado(0, 12) = "% sobre total"
        UpdateTotals()

        mostraCoresEstado = False
        MostrarCores()

        fgEstado.Cols(2).Visible = False

        Me.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default

        fgEstado.AllowEditing = False
        ' Collapses to level 1, and nivelContraidoEstado is set to match right after.
        fgEstado.Tree.Show(1)

        nivelContraidoEstado = 1

        fgEstado.Cols(1).Width = 160
    End Sub

#End Region

End Class
