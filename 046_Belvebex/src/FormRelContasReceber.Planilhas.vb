' Rebuilds five C1FlexGrid outline grids, each bound to its own GetDataSource() result and
' differing only in header labels, which unlabelled column is hidden and a few widths. Every
' builder runs the same order: busy cursor, wipe tree and cells, style, bind, drop subtotal rows,
' label row 0 by position, UpdateTotals, reset that grid's mostraCores flag before MostrarCores,
' hide column 2, restore the cursor, lock editing, open the outline at level 1 and store that in
' its nivelContraido field. All five end by calling EstiloVencto.
Imports ClasseBelvebex
Imports ClasseBelvebex.EDI.BELVEBEX
Imports C1.Win.C1FlexGrid

Partial Public Class FormRelContasReceber
    Inherits System.Windows.Forms.Form

#Region "DECLARAÇÕES"

#End Region

#Region "FUNÇÕES"

    ''' <summary>
    ''' Builds fgVencto; its column map is 0 fixed, 1 outline with a blank header, 2 hidden, 3 to 18
    ''' labelled, 19 hidden.
    ''' </summary>
    Private Sub MontaPlanilhaVencto()
        ' Both the global cursor and the form's own cursor are changed, and both go back to
        ' Default only after MostrarCores has run.
        Cursor.Current = Cursors.AppStarting
        Me.Cursor = Cursors.AppStarting

        ' Tree nodes and cells are cleared first so nothing from an earlier build survives the
        ' rebind.
        fgVencto.Tree.Clear()
        fgVencto.Clear()

        ' Sorting is turned off both before and after binding, and node rows may merge across
        ' empty cells.
        fgVencto.AllowSorting = AllowSortingEnum.None
        fgVencto.AllowMerging = AllowMergingEnum.Nodes

        fgVencto.SelectionMode = SelectionModeEnum.Cell

        ' Integer division: with a default column size of 80 pixels, fixed column 0 becomes 20
        ' wide.
        fgVencto.Cols(0).Width = fgVencto.Cols.DefaultSize \ 4
        fgVencto.Tree.Style = TreeStyleFlags.Simple
        fgVencto.Tree.Column = 1
        fgVencto.Styles.Normal.Border.Style = BorderStyleEnum.None
        fgVencto.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter
        ' Replaces the Cell mode set above, so whole rows are selected, and the selected row gets
        ' the red highlight.
        fgVencto.SelectionMode = SelectionModeEnum.ByRow
        fgVencto.FocusRect = FocusRectEnum.Solid
        fgVencto.Styles.Highlight.BackColor = Color.Red

        ' Each grid is bound to the result of its own GetDataSource() call, not to a source shared
        ' with the other grids.
        fgVencto.DataSource = GetDataSource()

        ' Set again after binding, because binding rebuilds the grid's columns.
        fgVencto.Tree.Column = 1

        ' Removes any subtotal rows before the labels are written and UpdateTotals is called.
        fgVencto.Subtotal(AggregateEnum.Clear)

        fgVencto.AllowSorting = AllowSortingEnum.None

        fgVencto.AllowAddNew = False
        fgVencto.AllowDelete = False

        'Cabeçalhos
        fgVencto(0, 1) = ""
        ' Labels are written by column index, so they match only while GetDataSource returns its
        ' columns in this order.
        fgVencto(0, 3) = "Título"
        fgVencto(0, 4) = "Vencto"
        fgVencto(0, 5) = "Emissão"
        fgVencto(0, 6) = "Cliente"
        fgVencto(0, 7) = "CPF/CNPJ"
        fgVencto(0, 8) = "Representante"
        fgVencto(0, 9) = "Moeda"
        fgVencto(0, 10) = "Valor em aberto"
        fgVencto(0, 11) = "Valor corrigido"
        fgVencto(0, 12) = "Conta/banco"
        fgVencto(0, 13) = "Título bancário"
        fgVencto(0, 14) = "NF"
        fgVencto(0, 15) = "Série"
        fgVencto(0, 16) = "Pedido"
        fgVencto(0, 17) = "Cobrança"
        fgVencto(0, 18) = "Filial"

        ' Column 19 gets no label and is hidden, though it stays in the bound data.
        fgVencto.Cols(19).Visible = False

        ' Called once the labels and hidden column are set and before the color step.
        UpdateTotals()

        fgVencto.Cols(10).Width = 100
        ' The flag is forced to False on every rebuild, before MostrarCores is called.
        mostraCoresVencto = False
        MostrarCores()

        ' Column 2 is hidden only after UpdateTotals and MostrarCores have run, so both still see
        ' it visible.
        fgVencto.Cols(2).Visible = False

        Cursor.Current = Cursors.Default
        Me.Cursor = Cursors.Default
        fgVencto.AllowEditing = False

        ' Tree.Show(1) expands nodes up to level 1 and collapses deeper ones; the field set below
        ' records that level.
        fgVencto.Tree.Show(1)

        nivelContraidoVencto = 1

        ' Runs last, after the outline is open.
        EstiloVencto()
    End Sub
    ''' <summary>
    ''' Same sequence as MontaPlanilhaVencto on fgEmissao, with the same labels and hidden column
    ''' 19; it resets mostraCoresEmissao and nivelContraidoEmissao and also ends with EstiloVencto.
    ''' </summary>
    Private Sub MontaPlanilhaEmissao()
        Cursor.Current = Cursors.AppStarting
        Me.Cursor = Cursors.AppStarting

        fgEmissao.Tree.Clear()
        fgEmissao.Clear()

        fgEmissao.AllowSorting = AllowSortingEnum.None
        fgEmissao.AllowMerging = AllowMergingEnum.Nodes

        fgEmissao.SelectionMode = SelectionModeEnum.Cell

        fgEmissao.Cols(0).Width = fgEmissao.Cols.DefaultSize \ 4
        fgEmissao.Tree.Style = TreeStyleFlags.Simple
        fgEmissao.Tree.Column = 1
        fgEmissao.Styles.Normal.Border.Style = BorderStyleEnum.None
        fgEmissao.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter
        fgEmissao.SelectionMode = SelectionModeEnum.ByRow
        fgEmissao.FocusRect = FocusRectEnum.Solid
        fgEmissao.Styles.Highlight.BackColor = Color.Red

        fgEmissao.DataSource = GetDataSource()

        fgEmissao.Tree.Column = 1

        fgEmissao.Subtotal(AggregateEnum.Clear)

        fgEmissao.AllowSorting = AllowSortingEnum.None

        fgEmissao.AllowAddNew = False
        fgEmissao.AllowDelete = False

        'Cabeçalhos
        fgEmissao(0, 1) = ""
        fgEmissao(0, 3) = "Título"
        fgEmissao(0, 4) = "Vencto"
        fgEmissao(0, 5) = "Emissão"
        fgEmissao(0, 6) = "Cliente"
        fgEmissao(0, 7) = "CPF/CNPJ"
        fgEmissao(0, 8) = "Representante"
        fgEmissao(0, 9) = "Moeda"
        fgEmissao(0, 10) = "Valor em aberto"
        fgEmissao(0, 11) = "Valor corrigido"
        fgEmissao(0, 12) = "Conta/banco"
        fgEmissao(0, 13) = "Título bancário"
        fgEmissao(0, 14) = "NF"
        fgEmissao(0, 15) = "Série"
        fgEmissao(0, 16) = "Pedido"
        fgEmissao(0, 17) = "Cobrança"
        fgEmissao(0, 18) = "Filial"

        fgEmissao.Cols(19).Visible = False

        UpdateTotals()

        fgEmissao.Cols(10).Width = 100
        mostraCoresEmissao = False
        MostrarCores()

        fgEmissao.Cols(2).Visible = False

        Cursor.Current = Cursors.Default
        Me.Cursor = Cursors.Default
        fgEmissao.AllowEditing = False

        fgEmissao.Tree.Show(1)

        nivelContraidoEmissao = 1

        EstiloVencto()
    End Sub
    ''' <summary>
    ''' Builds fgContaBanco; it has no Conta/banco label, so labels from Título bancário on sit one
    ''' column left of fgVencto's and the hidden column is 18.
    ''' </summary>
    Private Sub MontaPlanilhaContaBanco()
        Cursor.Current = Cursors.AppStarting
        Me.Cursor = Cursors.AppStarting

        fgContaBanco.Tree.Clear()
        fgContaBanco.Clear()

        fgContaBanco.AllowSorting = AllowSortingEnum.None
        fgContaBanco.AllowMerging = AllowMergingEnum.Nodes

        fgContaBanco.SelectionMode = SelectionModeEnum.Cell

        fgContaBanco.Cols(0).Width = fgContaBanco.Cols.DefaultSize \ 4
        fgContaBanco.Tree.Style = TreeStyleFlags.Simple
        fgContaBanco.Tree.Column = 1
        fgContaBanco.Styles.Normal.Border.Style = BorderStyleEnum.None
        fgContaBanco.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter
        fgContaBanco.SelectionMode = SelectionModeEnum.ByRow
        fgContaBanco.FocusRect = FocusRectEnum.Solid
        fgContaBanco.Styles.Highlight.BackColor = Color.Red

        fgContaBanco.DataSource = GetDataSource()

        fgContaBanco.Tree.Column = 1

        fgContaBanco.Subtotal(AggregateEnum.Clear)

        fgContaBanco.AllowSorting = AllowSortingEnum.None

        fgContaBanco.AllowAddNew = False
        fgContaBanco.AllowDelete = False

        'Cabeçalhos
        fgContaBanco(0, 1) = ""
        fgContaBanco(0, 3) = "Título"
        fgContaBanco(0, 4) = "Vencto"
        fgContaBanco(0, 5) = "Emissão"
        fgContaBanco(0, 6) = "Cliente"
        fgContaBanco(0, 7) = "CPF/CNPJ"
        fgContaBanco(0, 8) = "Representante"
        fgContaBanco(0, 9) = "Moeda"
        fgContaBanco(0, 10) = "Valor em aberto"
        fgContaBanco(0, 11) = "Valor corrigido"
        ' Column 12 here is Título bancário, where fgVencto has Conta/banco; any index-based
        ' setting must follow this shifted layout.
        fgContaBanco(0, 12) = "Título bancário"
        fgContaBanco(0, 13) = "NF"
        fgContaBanco(0, 14) = "Série"
        fgContaBanco(0, 15) = "Pedido"
        fgContaBanco(0, 16) = "Cobrança"
        fgContaBanco(0, 17) = "Filial"

        fgContaBanco.Cols(18).Visible = False

        UpdateTotals()

        fgContaBanco.Cols(10).Width = 100
        mostraCoresContaBanco = False
        MostrarCores()

        fgContaBanco.Cols(2).Visible = False

        Cursor.Current = Cursors.Default
        Me.Cursor = Cursors.Default
        fgContaBanco.AllowEditing = False

        fgContaBanco.Tree.Show(1)

        nivelContraidoContaBanco = 1

        EstiloVencto()
    End Sub

    ''' <summary>
    ''' Builds fgCliente; Cliente is not labelled, so CPF/CNPJ moves to column 6 and everything
    ''' after it shifts one column left.
    ''' </summary>
    Private Sub MontaPlanilhaCliente()
        Cursor.Current = Cursors.AppStarting
        Me.Cursor = Cursors.AppStarting

        fgCliente.Tree.Clear()
        fgCliente.Clear()

        fgCliente.AllowSorting = AllowSortingEnum.None
        fgCliente.AllowMerging = AllowMergingEnum.Nodes

        fgCliente.SelectionMode = SelectionModeEnum.Cell

        fgCliente.Cols(0).Width = fgCliente.Cols.DefaultSize \ 4
        fgCliente.Tree.Style = TreeStyleFlags.Simple
        fgCliente.Tree.Column = 1
        fgCliente.Styles.Normal.Border.Style = BorderStyleEnum.None
        fgCliente.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter
        fgCliente.SelectionMode = SelectionModeEnum.ByRow
        fgCliente.FocusRect = FocusRectEnum.Solid
        fgCliente.Styles.Highlight.BackColor = Color.Red

        fgCliente.DataSource = GetDataSource()

        fgCliente.Tree.Column = 1

        fgCliente.Subtotal(AggregateEnum.Clear)

        fgCliente.AllowSorting = AllowSortingEnum.None

        fgCliente.AllowAddNew = False
        fgCliente.AllowDelete = False

        'Cabeçalhos
        fgCliente(0, 1) = ""
        fgCliente(0, 3) = "Título"
        fgCliente(0, 4) = "Vencto"
        fgCliente(0, 5) = "Emissão"
        fgCliente(0, 6) = "CPF/CNPJ"
        fgCliente(0, 7) = "Representante"
        fgCliente(0, 8) = "Moeda"
        fgCliente(0, 9) = "Valor em aberto"
        fgCliente(0, 10) = "Valor corrigido"
        fgCliente(0, 11) = "Conta/banco"
        fgCliente(0, 12) = "Título bancário"
        fgCliente(0, 13) = "NF"
        fgCliente(0, 14) = "Série"
        fgCliente(0, 15) = "Pedido"
        fgCliente(0, 16) = "Cobrança"
        fgCliente(0, 17) = "Filial"

        ' After the shift the last unlabelled column is 18, which is hidden.
        fgCliente.Cols(18).Visible = False

        UpdateTotals()

        ' With the shift, column 9 holds Valor em aberto and column 10 Valor corrigido, and both
        ' are widened to 100.
        fgCliente.Cols(9).Width = 100
        fgCliente.Cols(10).Width = 100
        mostraCoresCliente = False
        MostrarCores()

        fgCliente.Cols(2).Visible = False

        Cursor.Current = Cursors.Default
        Me.Cursor = Cursors.Default
        fgCliente.AllowEditing = False

        fgCliente.Tree.Show(1)

        nivelContraidoCliente = 1

        EstiloVencto()
    End Sub
    ''' <summary>
    ''' Builds fgRepresentante; with no Representante label the value columns sit at 9 and 10, and
    ''' four more labels run up to column 21.
    ''' </summary>
    Private Sub MontaPlanilhaRepresentante()
        Cursor.Current = Cursors.AppStarting
        Me.Cursor = Cursors.AppStarting

        fgRepresentante.Tree.Clear()
        fgRepresentante.Clear()

        fgRepresentante.AllowSorting = AllowSortingEnum.None
        fgRepresentante.AllowMerging = AllowMergingEnum.Nodes

        fgRepresentante.SelectionMode = SelectionModeEnum.Cell

        fgRepresentante.Cols(0).Width = fgRepresentante.Cols.DefaultSize \ 4
        fgRepresentante.Tree.Style = TreeStyleFlags.Simple
        fgRepresentante.Tree.Column = 1
        fgRepresentante.Styles.Normal.Border.Style = BorderStyleEnum.None
        fgRepresentante.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter
        fgRepresentante.SelectionMode = SelectionModeEnum.ByRow
        fgRepresentante.FocusRect = FocusRectEnum.Solid
        fgRepresentante.Styles.Highlight.BackColor = Color.Red

        fgRepresentante.DataSource = GetDataSource()

        fgRepresentante.Tree.Column = 1

        fgRepresentante.Subtotal(AggregateEnum.Clear)

        fgRepresentante.AllowSorting = AllowSortingEnum.None

        fgRepresentante.AllowAddNew = False
        fgRepresentante.AllowDelete = False

        'Cabeçalhos
        fgRepresentante(0, 1) = ""
        fgRepresentante(0, 3) = "Título"
        fgRepresentante(0, 4) = "Vencto"
        fgRepresentante(0, 5) = "Emissão"
        fgRepresentante(0, 6) = "Cliente"
        fgRepresentante(0, 7) = "CPF/CNPJ"
        fgRepresentante(0, 8) = "Moeda"
        fgRepresentante(0, 9) = "Valor em aberto"
        fgRepresentante(0, 10) = "Valor corrigido"
        fgRepresentante(0, 11) = "Conta/banco"
        fgRepresentante(0, 12) = "Título bancário"
        fgRepresentante(0, 13) = "NF"
        fgRepresentante(0, 14) = "Série"
        fgRepresentante(0, 15) = "Pedido"
        fgRepresentante(0, 16) = "Cobrança"
        fgRepresentante(0, 17) = "Filial"
        ' Column 18 is labelled Vencido and is then hidden below, so the label shows only if the
        ' column is made visible.
        fgRepresentante(0, 18) = "Vencido"
        fgRepresentante(0, 19) = "% com.Fat."
        fgRepresentante(0, 20) = "% com.Liq."
        fgRepresentante(0, 21) = "Valor comissão"

        fgRepresentante.Cols(18).Visible = False

        UpdateTotals()

        fgRepresentante.Cols(9).Width = 100
        fgRepresentante.Cols(10).Width = 100
        ' Column 21, Valor comissão, gets the same width of 100 as the two value columns.
        fgRepresentante.Cols(21).Width = 100
        mostraCoresRepresentante = False
        MostrarCores()

        fgRepresentante.Cols(2).Visible = False

        Cursor.Current = Cursors.Default
        Me.Cursor = Cursors.Default
        fgRepresentante.AllowEditing = False

        fgRepresentante.Tree.Show(1)

        ' Records level 1 for this grid, matching the Tree.Show(1) call just above.
        nivelContraidoRepresentante = 1

        EstiloVencto()
    End Sub

#End Region

End Class
