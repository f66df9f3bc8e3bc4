' Builds the tree-style C1FlexGrid sheets for the product report and for the product, client,
' representative and product-family curve tabs, then numbers each curve row and fills in its share
' of the total sales value. Each MontaPlanilha method clears its grid, sets sorting, merging,
' selection, tree column and level colors, binds the grid to GetDataSource and lets Subtotal
' insert summed rows. Only after that does it write Portuguese captions into row 0, because
' binding writes its own captions there. Each curve builder ends by calling its TotalizaLinhas
' partner, which walks the rows and divides each sales value by the Sum(valor_venda) of the
' matching DataSet table before calling UpdateTotals.
Imports ClasseBelvebex
Imports SControle
Imports SFinanceiro
Imports SCompras
Imports SEstoque
Imports SMarketing
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class FormRelatNFArvore
    Inherits System.Windows.Forms.Form

    ' Desenham uma linha depois de cada seção menos a ultima para facicitar a visualização

    ' DataSets usados para montar as planilhas de soma das entradas e saidas

#Region "Produto"

    ''' <summary>
    ''' Rebuilds fgProduto from scratch: Tree.Clear and Clear drop the previous outline and contents
    ''' so each call starts from an empty grid.
    ''' </summary>
    Private Sub MontaPlanilhaProdutos()
        ' Cursor.Current changes the pointer at once, while the form's Cursor property keeps it
        ' over the form; both are put back to Default near the end of the build.
        Cursor.Current = Cursors.AppStarting
        Cursor = Cursors.AppStarting
        fgProduto.Tree.Clear()
        fgProduto.Clear()

        'Coloca opção de ordenação desativada
        fgProduto.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None

        ' Only fixed header cells merge here, so equal values in data rows stay in separate cells.
        fgProduto.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly

        ' Selection is per cell in this grid, unlike the curve grids below, which select whole
        ' rows.
        fgProduto.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell

        ' Primeira Coluna fixa
        fgProduto.Cols(0).Width = fgProduto.Cols.DefaultSize \ 4

        ' Colocando arvore
        fgProduto.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Simple
        fgProduto.Tree.Column = 1

        ' definie o borda como Nenhuma
        fgProduto.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None

        ' Definie como o texto eh cortado nas celulas
        fgProduto.Styles.Normal.Trimming = Drawing.StringTrimming.EllipsisCharacter

        ' Dá nova cor ao grid
        Dim cs As C1.Win.C1FlexGrid.CellStyle = fgProduto.Styles(C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal) 'Nivel superior da arvore

        ' The grand total row and the three subtotal levels get darker-to-lighter colors: black,
        ' gold, khaki, then light goldenrod yellow as the tree gets deeper.
        cs.BackColor = Color.Black
        cs.ForeColor = Color.White

        cs = fgProduto.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0)  'Nivel 1 da arvore
        cs.BackColor = Color.Gold
        cs.ForeColor = Color.Black

        cs = fgProduto.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1)  'Nivel 2 da arvore
        cs.BackColor = Color.Khaki
        cs.ForeColor = Color.Black


        cs = fgProduto.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2)  'Nivel 3 da arvore
        cs.BackColor = Color.LightGoldenrodYellow
        cs.ForeColor = Color.Black


        ' Pegando datasource
        fgProduto.DataSource = GetDataSource()

        ' The tree column is set again after binding and before Subtotal builds the outline on it.
        fgProduto.Tree.Column = 1

        ' Subtotais da arvore primeiro nivel
        ' Esconde nivel da coluna 0, mas depois mostra
        fgProduto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum)

        ' Coloca opção de ordenação ativada
        fgProduto.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.MultiColumn

        ' MUDANDO O CABEÇALHO DO GRID
        fgProduto(0, 1) = "Nível"

        ' Captions are given only for column 1 and columns 6 to 11, because columns 2 to 5 and 12
        ' are hidden further down.
        fgProduto(0, 6) = "NF"
        fgProduto(0, 7) = "Com.(%)"
        fgProduto(0, 8) = "Qtde"
        fgProduto(0, 9) = "Valor venda"
        fgProduto(0, 10) = "Valor nota"
        fgProduto(0, 11) = "% sobre total"


        ' UpdateTotals runs while all columns are still visible and before the fixed widths are
        ' applied.
        UpdateTotals()

        ' The flag is cleared right before MostrarCores, so that call always sees it as False
        ' after a rebuild.
        mostraCoresProdutos = False
        MostrarCores()

        'Esconde coluna configurada e permite nova posicao
        fgProduto.Cols(2).Visible = False
        ' Hiding only removes these columns from display; their values stay in the grid and in the
        ' subtotals.
        fgProduto.Cols(3).Visible = False
        fgProduto.Cols(4).Visible = False
        fgProduto.Cols(5).Visible = False
        fgProduto.Cols(12).Visible = False

        ' The fixed 90-pixel widths are applied after UpdateTotals, so they are what the user
        ' sees.
        fgProduto.Cols(11).Width = 90
        fgProduto.Cols(8).Width = 90
        fgProduto.Cols(9).Width = 90
        fgProduto.Cols(10).Width = 90


        Cursor.Current = Cursors.Default
        Cursor = Cursors.Default

        fgProduto.AllowEditing = False

        ' Tree.Show(2) expands the outline down to level 2 and collapses deeper nodes;
        ' nivelContraidoProduto records that same level for other code on the form.
        fgProduto.Tree.Show(2)

        nivelContraidoProduto = 2


    End Sub


    ''' <summary>
    ''' Same build pattern as fgProduto, but for the product curve: sorting is on from the start,
    ''' merging is free and only the grand total row is colored.
    ''' </summary>
    Private Sub MontaPlanilhaCurvaProdutos()

        Cursor.Current = Cursors.AppStarting
        Cursor = Cursors.AppStarting
        fgCurvaProduto.Tree.Clear()
        fgCurvaProduto.Clear()

        fgCurvaProduto.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.MultiColumn

        ' Free merging lets adjacent equal cells merge in data rows too, not only in the header.
        fgCurvaProduto.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free

        fgCurvaProduto.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row

        ' Colocando arvore
        fgCurvaProduto.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Simple
        fgCurvaProduto.Tree.Column = 1

        fgCurvaProduto.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Inset

        ' Definie como o texto eh cortado nas celulas
        fgCurvaProduto.Styles.Normal.Trimming = Drawing.StringTrimming.EllipsisCharacter

        ' Dá nova cor ao grid
        Dim cs As C1.Win.C1FlexGrid.CellStyle = fgCurvaProduto.Styles(C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal) 'Nivel superior da arvore

        cs.BackColor = Color.Green
        cs.ForeColor = Color.White

        ' Pegando datasource
        fgCurvaProduto.DataSource = GetDataSource()

        ' Subtotal adds the summed rows before the captions are written, so the captions land on
        ' the final row 0.
        fgCurvaProduto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum)

        ' MUDANDO O CABEÇALHO DO GRID

        fgCurvaProduto(0, 1) = "Produto"
        ' Column 5, Valor venda, is the one TotalizaLinhasCurvaProduto reads, and column 7
        ' receives its percentage.
        fgCurvaProduto(0, 2) = "Primeira venda"
        fgCurvaProduto(0, 3) = "Última venda"
        fgCurvaProduto(0, 4) = "Qtde"
        fgCurvaProduto(0, 5) = "Valor venda"
        fgCurvaProduto(0, 6) = "Valor nota"
        fgCurvaProduto(0, 7) = "% sobre total"

        Cursor.Current = Cursors.Default
        Cursor = Cursors.Default

        fgCurvaProduto.AllowEditing = False

        ' The row pass runs after the captions are set, so its AutoSizeCols also measures the new
        ' caption text.
        TotalizaLinhasCurvaProduto()

    End Sub

    ''' <summary>
    ''' Client curve: same steps as the product curve, with an extra CPF/CNPJ column.
    ''' </summary>
    Private Sub MontaPlanilhaCurvaClientes()

        Cursor.Current = Cursors.AppStarting
        Cursor = Cursors.AppStarting
        fgCurvaClientes.Tree.Clear()
        fgCurvaClientes.Clear()

        fgCurvaClientes.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.MultiColumn

        fgCurvaClientes.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free

        fgCurvaClientes.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row

        ' Colocando arvore
        fgCurvaClientes.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Simple
        fgCurvaClientes.Tree.Column = 1

        fgCurvaClientes.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Inset

        ' Definie como o texto eh cortado nas celulas
        fgCurvaClientes.Styles.Normal.Trimming = Drawing.StringTrimming.EllipsisCharacter

        ' Dá nova cor ao grid
        Dim cs As C1.Win.C1FlexGrid.CellStyle = fgCurvaClientes.Styles(C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal) 'Nivel superior da arvore

        cs.BackColor = Color.Green
        cs.ForeColor = Color.White

        ' Pegando datasource
        fgCurvaClientes.DataSource = GetDataSource()

        ' Subtotais da arvore primeiro nivel
        ' Esconde nivel da coluna 0, mas depois mostra
        fgCurvaClientes.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum)


        ' MUDANDO O CABEÇALHO DO GRID

        fgCurvaClientes(0, 1) = "Cliente"
        ' Because CPF/CNPJ sits at column 2, the value column moves to 6 and the percentage to 8,
        ' matching TotalizaLinhasCurvaCliente.
        fgCurvaClientes(0, 2) = "CPF/CNPJ"
        fgCurvaClientes(0, 3) = "Primeira venda"
        fgCurvaClientes(0, 4) = "Última venda"
        fgCurvaClientes(0, 5) = "Qtde"
        fgCurvaClientes(0, 6) = "Valor venda"
        fgCurvaClientes(0, 7) = "Valor nota"
        fgCurvaClientes(0, 8) = "% sobre total"

        Cursor.Current = Cursors.Default
        Cursor = Cursors.Default

        fgCurvaClientes.AllowEditing = False

        ' Numbering, percentages and autosizing happen only after every caption is in place.
        TotalizaLinhasCurvaCliente()

    End Sub

    ''' <summary>
    ''' Representative curve: its layout matches the product curve, with the value in column 5 and
    ''' the percentage in column 7.
    ''' </summary>
    Private Sub MontaPlanilhaCurvaRepres()

        Cursor.Current = Cursors.AppStarting
        Cursor = Cursors.AppStarting
        fgCurvaRepresentante.Tree.Clear()
        fgCurvaRepresentante.Clear()

        fgCurvaRepresentante.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.MultiColumn

        fgCurvaRepresentante.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free

        fgCurvaRepresentante.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row

        ' Colocando arvore
        fgCurvaRepresentante.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Simple
        fgCurvaRepresentante.Tree.Column = 1

        fgCurvaRepresentante.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Inset

        ' Definie como o texto eh cortado nas celulas
        fgCurvaRepresentante.Styles.Normal.Trimming = Drawing.StringTrimming.EllipsisCharacter

        ' Dá nova cor ao grid
        Dim cs As C1.Win.C1FlexGrid.CellStyle = fgCurvaRepresentante.Styles(C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal) 'Nivel superior da arvore

        cs.BackColor = Color.Green
        cs.ForeColor = Color.White

        ' Pegando datasource
        fgCurvaRepresentante.DataSource = GetDataSource()

        fgCurvaRepresentante.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum)


        ' MUDANDO O CABEÇALHO DO GRID

        fgCurvaRepresentante(0, 1) = "Representante"
        ' Column indexes here must match TotalizaLinhasCurvaRepres, which reads column 5 and
        ' writes column 7.
        fgCurvaRepresentante(0, 2) = "Primeira venda"
        fgCurvaRepresentante(0, 3) = "Última venda"
        fgCurvaRepresentante(0, 4) = "Qtde"
        fgCurvaRepresentante(0, 5) = "Valor venda"
        fgCurvaRepresentante(0, 6) = "Valor nota"
        fgCurvaRepresentante(0, 7) = "% sobre total"

        Cursor.Current = Cursors.Default
        Cursor = Cursors.Default

        fgCurvaRepresentante.AllowEditing = False

        ' Runs last, so autosizing sees the final captions and values.
        TotalizaLinhasCurvaRepres()

    End Sub

    ''' <summary>
    ''' Product family curve: a two-level tree, with the grand total in lavender and level 1 in
    ''' khaki.
    ''' </summary>
    Private Sub MontaPlanilhaCurvaFamiliaProduto()
        Cursor.Current = Cursors.AppStarting
        Cursor = Cursors.AppStarting
        fgCurvaFamiliaProduto.Tree.Clear()
        fgCurvaFamiliaProduto.Clear()

        fgCurvaFamiliaProduto.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.MultiColumn

        fgCurvaFamiliaProduto.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free

        fgCurvaFamiliaProduto.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row

        ' Colocando arvore
        fgCurvaFamiliaProduto.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Simple
        fgCurvaFamiliaProduto.Tree.Column = 1

        fgCurvaFamiliaProduto.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Inset

        ' Definie como o texto eh cortado nas celulas
        fgCurvaFamiliaProduto.Styles.Normal.Trimming = Drawing.StringTrimming.EllipsisCharacter

        ' Dá nova cor ao grid
        Dim cs As C1.Win.C1FlexGrid.CellStyle = fgCurvaFamiliaProduto.Styles(C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal) 'Nivel superior da arvore

        cs.BackColor = Color.Lavender
        cs.ForeColor = Color.Black

        cs = fgCurvaFamiliaProduto.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0)  'Nivel 1 da arvore
        cs.BackColor = Color.Khaki
        cs.ForeColor = Color.Black

        ' Pegando datasource
        fgCurvaFamiliaProduto.DataSource = GetDataSource()

        fgCurvaFamiliaProduto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum)


        ' MUDANDO O CABEÇALHO DO GRID
        fgCurvaFamiliaProduto(0, 1) = "Vazio"
        ' Column 1 holds the tree indicators, so its caption is a placeholder; the family name in
        ' column 2 is hidden just below.
        fgCurvaFamiliaProduto(0, 2) = "Família do produto"
        fgCurvaFamiliaProduto(0, 3) = "Produto"
        fgCurvaFamiliaProduto(0, 4) = "Primeira venda"
        fgCurvaFamiliaProduto(0, 5) = "Última venda"
        fgCurvaFamiliaProduto(0, 6) = "Qtde"
        fgCurvaFamiliaProduto(0, 7) = "Valor venda"
        fgCurvaFamiliaProduto(0, 8) = "Valor nota"
        fgCurvaFamiliaProduto(0, 9) = "% sobre total"

        Cursor.Current = Cursors.Default
        Cursor = Cursors.Default

        fgCurvaFamiliaProduto.AllowEditing = False

        ' esconde coluna da familia de produtos
        fgCurvaFamiliaProduto.Cols(2).Visible = False
        ' Level 0 is recorded here and then passed to Tree.Show, which leaves only the top level
        ' expanded.
        nivelContraidoFamilia = 0

        ' Numbering and AutoSizeCols run before columns 3 to 5 are hidden and before columns 6 and
        ' 8 are set to 90 pixels, so those fixed widths override the autosized ones.
        TotalizaLinhasCurvaFamilia()

        ' Mostra os indicadores de arvore
        fgCurvaFamiliaProduto.Tree.Show(0)

        'Esconde coluna configurada e permite nova posicao
        fgCurvaFamiliaProduto.Cols(3).Visible = False
        fgCurvaFamiliaProduto.Cols(4).Visible = False
        fgCurvaFamiliaProduto.Cols(5).Visible = False

        fgCurvaFamiliaProduto.Cols(6).Width = 90
        fgCurvaFamiliaProduto.Cols(8).Width = 90

        ' The flag is cleared just before MostrarCores, as in the product grid.
        mostraCoresFamilia = False
        MostrarCores()

    End Sub

    ''' <summary>
    ''' Numbers each row in column 0 and writes each row's share of the table's summed valor_venda
    ''' into column 7.
    ''' </summary>
    Private Sub TotalizaLinhasCurvaProduto()
        Dim totalLinhas As Integer

        totalLinhas = fgCurvaProduto.Rows.Count



        ' Na primeira linha é o total
        Dim indice As Integer = 1


        ' v runs from 2 to Count, which is Count-1 passes, so indice walks rows 1 to Count-1 below
        ' header row 0. For example, 5 rows give indices 1 to 4.
        For v As Integer = 2 To totalLinhas

            ' The row position is stored as text in column 0.
            fgCurvaProduto(indice, 0) = (indice).ToString()


            Dim valor_total As Double = 0.0
            ' Compute sums valor_venda over the whole table again on each pass. It returns DBNull
            ' when there is nothing to sum, and then valor_total stays 0.
            Dim valorTotalApurado As Object = dsCurvaProduto.Tables("CURVA_PRODUTOS").Compute("Sum(valor_venda)", "")
            If (valorTotalApurado IsNot DBNull.Value) Then
                valor_total = Convert.ToDouble(valorTotalApurado)
            End If


            ' Example: a row value of 250 against a table sum of 1000 gives 250 / 1000 * 100 = 25.
            ' With a sum of 0, Double division yields Infinity or NaN rather than raising an
            ' error.
            valor_total = (Convert.ToDouble(fgCurvaProduto(indice, 5)) / valor_total) * 100

            ' The value is stored unrounded through ToString in the current culture. For example,
            ' 1/3 of the total becomes 33.3333333333333 with that culture's decimal separator.
            fgCurvaProduto(indice, 7) = valor_total.ToString

            indice = indice + 1
        Next

        ' Totals are refreshed only after every percentage is written.
        UpdateTotals()

        fgCurvaProduto.AutoSizeCols()


    End Sub

    ''' <summary>
    ''' Same pass as the product curve, but it reads the CURVA_CLIENTES table, takes the value from
    ''' column 6 and writes the percentage to column 8.
    ''' </summary>
    Private Sub TotalizaLinhasCurvaCliente()
        Dim totalLinhas As Integer

        totalLinhas = fgCurvaClientes.Rows.Count


        ' Na primeira linha é o total
        Dim indice As Integer = 1

        For v As Integer = 2 To totalLinhas

            fgCurvaClientes(indice, 0) = (indice).ToString()


            Dim valor_total As Double = 0.0
            Dim valorTotalApurado As Object = dsCurvaClientes.Tables("CURVA_CLIENTES").Compute("Sum(valor_venda)", "")
            If (valorTotalApurado IsNot DBNull.Value) Then
                valor_total = Convert.ToDouble(valorTotalApurado)
            End If

            ' Column 6 is the client grid's Valor venda; a cell with no value converts to 0 and
            ' gives a 0 percentage.
            valor_total = (Convert.ToDouble(fgCurvaClientes(indice, 6)) / valor_total) * 100

            fgCurvaClientes(indice, 8) = valor_total.ToString


            indice = indice + 1
        Next

        UpdateTotals()

        fgCurvaClientes.AutoSizeCols()
    End Sub


    ''' <summary>
    ''' Same pass over CURVA_REPRESENTANTE, reading column 5 and writing the percentage to column 7.
    ''' </summary>
    Private Sub TotalizaLinhasCurvaRepres()
        Dim totalLinhas As Integer

        totalLinhas = fgCurvaRepresentante.Rows.Count


        ' Na primeira linha é o total
        Dim indice As Integer = 1

        For v As Integer = 2 To totalLinhas

            fgCurvaRepresentante(indice, 0) = (indice).ToString()


            Dim valor_total As Double = 0.0
            Dim valorTotalApurado As Object = dsCurvaRepres.Tables("CURVA_REPRESENTANTE").Compute("Sum(valor_venda)", "")
            If (valorTotalApurado IsNot DBNull.Value) Then
                valor_total = Convert.ToDouble(valorTotalApurado)
            End If


            ' Each representative's share: with a sum of 2000, a value of 500 gives 25.
            valor_total = (Convert.ToDouble(fgCurvaRepresentante(indice, 5)) / valor_total) * 100

            fgCurvaRepresentante(indice, 7) = valor_total.ToString

            indice = indice + 1
        Next

        UpdateTotals()

        fgCurvaRepresentante.AutoSizeCols()
    End Sub

    ''' <summary>
    ''' Family pass: it only writes the row positions into column 0 and computes no percentage.
    ''' </summary>
    Private Sub TotalizaLinhasCurvaFamilia()
        Dim totalLinhas As Integer

        totalLinhas = fgCurvaFamiliaProduto.Rows.Count


        ' Na primeira linha é o total
        Dim indice As Integer = 1


        For v As Integer = 2 To totalLinhas

            ' It visits the same rows 1 to Count-1 as the other passes.
            fgCurvaFamiliaProduto(indice, 0) = (indice).ToString()

            indice = indice + 1
        Next

        UpdateTotals()

        ' Autosizing here runs before MontaPlanilhaCurvaFamiliaProduto sets its fixed widths.
        fgCurvaFamiliaProduto.AutoSizeCols()
    End Sub

#End Region

End Class
