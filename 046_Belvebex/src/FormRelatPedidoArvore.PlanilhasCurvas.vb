' Builds six report grids for the order form, each through one MontaPlanilha method with the same
' pattern: show a busy cursor, clear the grid's outline and cells, set its layout and styles, bind
' GetDataSource, clear subtotal rows, write its own captions in header row 0, then restore the
' default cursor and turn editing off. The city, state and product grids also call UpdateTotals,
' set their colour flag to False before calling MostrarCores, and collapse the outline with
' Tree.Show. Each of those grids stores the collapse level in its nivelContraido field. The three
' curve grids end in a TotalizaLinhas method. That method numbers rows in column 0, and for
' products and clients it writes each row's share of the table's sales total into column 9. It
' then calls UpdateTotals and AutoSizeCols.
Partial Public Class FormRelatPedidoArvore
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds fgCidade from scratch on every call. Tree.Clear and Clear run first so that nodes
    ''' and cells from an earlier build don't survive the rebind, and the grid ends collapsed at
    ''' outline level 1.
    ''' </summary>
    Private Sub MontaPlanilhaCidade()
        ' Both the form's cursor and the application-wide Cursor.Current show the busy cursor;
        ' both are put back to Default once the grid is built.
        Me.Cursor = Cursors.AppStarting
        Cursor.Current = Cursors.AppStarting

        Me.fgCidade.Tree.Clear()
        Me.fgCidade.Clear()
        Me.fgCidade.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        ' Only outline node rows may merge cells; ordinary data rows stay unmerged.
        Me.fgCidade.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Nodes
        Me.fgCidade.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell

        ' Uses integer division on the grid's default column size, e.g. 100 gives 25 pixels.
        Me.fgCidade.Cols(0).Width = Me.fgCidade.Cols.DefaultSize \ 4

        ' The tree is drawn in column 1, the column that later gets the Nível caption.
        Me.fgCidade.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Complete
        Me.fgCidade.Tree.Column = 1
        Me.fgCidade.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
        Me.fgCidade.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter

        ' Binding comes after the style and tree settings. Binding regenerates the grid's columns
        ' and header cells, so the captions are written afterwards.
        Me.fgCidade.DataSource = Me.GetDataSource()

        Me.fgCidade.Tree.Column = 1
        ' AggregateEnum.Clear removes any subtotal rows, so the grid holds only the bound rows
        ' before UpdateTotals runs.
        Me.fgCidade.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear)
        Me.fgCidade.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgCidade.AllowAddNew = False
        Me.fgCidade.AllowDelete = False

        ' These captions overwrite the field names the binding put in row 0. Column 2 gets an
        ' empty caption and is hidden further down.
        Me.fgCidade(0, 1) = "Nível"
        Me.fgCidade(0, 2) = ""
        Me.fgCidade(0, 3) = "Cliente"
        Me.fgCidade(0, 4) = "Emissão"
        Me.fgCidade(0, 5) = "Pedido"
        Me.fgCidade(0, 6) = "Pedido Cliente"
        Me.fgCidade(0, 7) = "Representante"
        Me.fgCidade(0, 8) = "Situação"
        Me.fgCidade(0, 9) = "Valor venda"
        Me.fgCidade(0, 10) = "Qtde"
        Me.UpdateTotals()


        ' The flag is cleared right before MostrarCores, so each rebuild makes the colour pass
        ' with city colouring off.
        Me.mostraCoresCidade = False
        MostrarCores()

        Me.fgCidade.Cols(2).Visible = False

        Me.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default
        Me.fgCidade.AllowEditing = False

        ' Collapses the outline to level 1 and records that level in nivelContraidoCidade; change
        ' both together so the field keeps matching what the grid shows.
        Me.fgCidade.Tree.Show(1)

        Me.nivelContraidoCidade = 1

        ' The tree column's width is fixed last, after the outline is collapsed.
        Me.fgCidade.Cols(1).Width = 160

    End Sub

    ''' <summary>
    ''' Line-for-line the same sequence as MontaPlanilhaCidade, applied to fgEstado with its own
    ''' colour flag and nivelContraidoEstado field.
    ''' </summary>
    Private Sub MontaPlanilhaEstado()
        Me.Cursor = Cursors.AppStarting
        Cursor.Current = Cursors.AppStarting

        Me.fgEstado.Tree.Clear()
        Me.fgEstado.Clear()
        Me.fgEstado.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgEstado.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Nodes
        Me.fgEstado.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell

        Me.fgEstado.Cols(0).Width = Me.fgEstado.Cols.DefaultSize \ 4

        Me.fgEstado.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Complete
        Me.fgEstado.Tree.Column = 1
        Me.fgEstado.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
        Me.fgEstado.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter

        Me.fgEstado.DataSource = Me.GetDataSource()

        Me.fgEstado.Tree.Column = 1
        Me.fgEstado.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear)
        Me.fgEstado.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgEstado.AllowAddNew = False
        Me.fgEstado.AllowDelete = False

        Me.fgEstado(0, 1) = "Nível"
        Me.fgEstado(0, 2) = ""
        Me.fgEstado(0, 3) = "Cliente"
        Me.fgEstado(0, 4) = "Emissão"
        Me.fgEstado(0, 5) = "Pedido"
        Me.fgEstado(0, 6) = "Pedido Cliente"
        Me.fgEstado(0, 7) = "Representante"
        Me.fgEstado(0, 8) = "Situação"
        Me.fgEstado(0, 9) = "Valor venda"
        Me.fgEstado(0, 10) = "Qtde"
        Me.UpdateTotals()


        Me.mostraCoresEstado = False
        MostrarCores()

        Me.fgEstado.Cols(2).Visible = False

        Me.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default
        Me.fgEstado.AllowEditing = False

        Me.fgEstado.Tree.Show(1)

        Me.nivelContraidoEstado = 1

        Me.fgEstado.Cols(1).Width = 160

    End Sub

    ''' <summary>
    ''' Builds fgProduto like the city grid, with four differences: it colours the subtotal rows,
    ''' leaves single-column sorting on after binding, hides columns 2 to 5, and collapses the
    ''' outline to level 2 rather than 1.
    ''' </summary>
    Private Sub MontaPlanilhaProdutos()
        Me.Cursor = Cursors.AppStarting
        Cursor.Current = Cursors.AppStarting

        Me.fgProduto.Tree.Clear()
        Me.fgProduto.Clear()
        Me.fgProduto.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgProduto.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Nodes
        Me.fgProduto.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell

        Me.fgProduto.Cols(0).Width = Me.fgProduto.Cols.DefaultSize \ 4

        Me.fgProduto.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Complete
        Me.fgProduto.Tree.Column = 1
        Me.fgProduto.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
        Me.fgProduto.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter

        Dim estilo As C1.Win.C1FlexGrid.CellStyle
        ' The grid's shared styles are changed in place, so every row of that level takes the
        ' colours. The grand total is black on white, and subtotal levels 0 to 2 shade from Gold
        ' through Khaki to LightGoldenrodYellow.
        estilo = Me.fgProduto.Styles(C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal)
        estilo.BackColor = System.Drawing.Color.Black
        estilo.ForeColor = System.Drawing.Color.White

        estilo = Me.fgProduto.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0)
        estilo.BackColor = System.Drawing.Color.Gold
        estilo.ForeColor = System.Drawing.Color.Black

        estilo = Me.fgProduto.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1)
        estilo.BackColor = System.Drawing.Color.Khaki
        estilo.ForeColor = System.Drawing.Color.Black

        estilo = Me.fgProduto.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2)
        estilo.BackColor = System.Drawing.Color.LightGoldenrodYellow
        estilo.ForeColor = System.Drawing.Color.Black

        Me.fgProduto.DataSource = Me.GetDataSource()

        Me.fgProduto.Tree.Column = 1
        Me.fgProduto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear)
        ' Unlike the city and state grids, clicking a header here sorts by that one column.
        Me.fgProduto.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.SingleColumn

        ' Only the columns left visible get captions; columns 2 to 5 are hidden below.
        Me.fgProduto(0, 1) = "Nível"
        Me.fgProduto(0, 6) = "Pedido"
        Me.fgProduto(0, 7) = "Qtde"
        Me.fgProduto(0, 8) = "Valor bruto"
        Me.fgProduto(0, 9) = "Desconto"
        Me.fgProduto(0, 10) = "Valor venda"
        Me.fgProduto(0, 11) = "Custo"
        Me.fgProduto(0, 12) = "Margem (%)"
        Me.fgProduto(0, 13) = "% sobre total"
        Me.UpdateTotals()


        Me.mostraCoresProdutos = False
        MostrarCores()

        Me.fgProduto.Cols(2).Visible = False
        Me.fgProduto.Cols(3).Visible = False
        Me.fgProduto.Cols(4).Visible = False
        Me.fgProduto.Cols(5).Visible = False

        ' The widths of Qtde and Custo are set after the colour pass.
        Me.fgProduto.Cols(7).Width = 90
        Me.fgProduto.Cols(11).Width = 90

        Me.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default
        Me.fgProduto.AllowEditing = False

        ' Level 2 is both shown and stored in nivelContraidoProduto.
        Me.fgProduto.Tree.Show(2)
        Me.nivelContraidoProduto = 2

    End Sub

    ''' <summary>
    ''' Builds the flat product curve grid with whole-row selection, free cell merging, one-column
    ''' sorting and inset borders. There is no Tree.Show call or nivelContraido field.
    ''' TotalizaLinhasCurvaProduto runs last so that it writes into the bound rows.
    ''' </summary>
    Private Sub MontaPlanilhaCurvaProdutos()
        Me.Cursor = Cursors.AppStarting
        Cursor.Current = Cursors.AppStarting

        Me.fgCurvaProduto.Tree.Clear()
        Me.fgCurvaProduto.Clear()
        Me.fgCurvaProduto.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.SingleColumn
        Me.fgCurvaProduto.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgCurvaProduto.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row

        Me.fgCurvaProduto.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Complete
        Me.fgCurvaProduto.Tree.Column = 1
        Me.fgCurvaProduto.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Inset
        Me.fgCurvaProduto.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter

        Dim estilo As C1.Win.C1FlexGrid.CellStyle
        estilo = Me.fgCurvaProduto.Styles(C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal)
        estilo.BackColor = System.Drawing.Color.Green
        estilo.ForeColor = System.Drawing.Color.White

        Me.fgCurvaProduto.DataSource = Me.GetDataSource()

        Me.fgCurvaProduto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear)

        Me.fgCurvaProduto(0, 1) = "Produto"
        Me.fgCurvaProduto(0, 2) = "Primeira venda"
        Me.fgCurvaProduto(0, 3) = "Última venda"
        Me.fgCurvaProduto(0, 4) = "Qtde"
        Me.fgCurvaProduto(0, 5) = "Valor bruto"
        Me.fgCurvaProduto(0, 6) = "Desconto"
        Me.fgCurvaProduto(0, 7) = "Valor venda"
        Me.fgCurvaProduto(0, 8) = "Valor custo"
        ' Column 9 is overwritten for each row by TotalizaLinhasCurvaProduto with the row's
        ' percentage.
        Me.fgCurvaProduto(0, 9) = "%"

        Me.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default
        Me.fgCurvaProduto.AllowEditing = False

        TotalizaLinhasCurvaProduto()

    End Sub

    ''' <summary>
    ''' Parallel to MontaPlanilhaCurvaProdutos, for fgCurvaClientes, finishing with
    ''' TotalizaLinhasCurvaClientes.
    ''' </summary>
    Private Sub MontaPlanilhaCurvaClientes()
        Me.Cursor = Cursors.AppStarting
        Cursor.Current = Cursors.AppStarting

        Me.fgCurvaClientes.Tree.Clear()
        Me.fgCurvaClientes.Clear()
        Me.fgCurvaClientes.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.SingleColumn
        Me.fgCurvaClientes.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgCurvaClientes.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row

        Me.fgCurvaClientes.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Complete
        Me.fgCurvaClientes.Tree.Column = 1
        Me.fgCurvaClientes.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Inset
        Me.fgCurvaClientes.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter

        Dim estilo As C1.Win.C1FlexGrid.CellStyle
        estilo = Me.fgCurvaClientes.Styles(C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal)
        estilo.BackColor = System.Drawing.Color.Green
        estilo.ForeColor = System.Drawing.Color.White

        Me.fgCurvaClientes.DataSource = Me.GetDataSource()

        Me.fgCurvaClientes.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear)

        Me.fgCurvaClientes(0, 1) = "Cliente"
        Me.fgCurvaClientes(0, 2) = "Primeira venda"
        Me.fgCurvaClientes(0, 3) = "Última venda"
        Me.fgCurvaClientes(0, 4) = "Qtde"
        Me.fgCurvaClientes(0, 5) = "Valor bruto"
        Me.fgCurvaClientes(0, 6) = "Desconto"
        Me.fgCurvaClientes(0, 7) = "Valor venda"
        Me.fgCurvaClientes(0, 8) = "Valor custo"
        Me.fgCurvaClientes(0, 9) = "%"

        Me.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default
        Me.fgCurvaClientes.AllowEditing = False

        TotalizaLinhasCurvaClientes()

    End Sub

    ''' <summary>
    ''' Builds the product family grid with grand total and level 0 subtotal styles, and collapses
    ''' it to outline level 0.
    ''' </summary>
    Private Sub MontaPlanilhaCurvaFamiliaProduto()
        Me.Cursor = Cursors.AppStarting
        Cursor.Current = Cursors.AppStarting

        Me.fgCurvaFamiliaProduto.Tree.Clear()
        Me.fgCurvaFamiliaProduto.Clear()
        Me.fgCurvaFamiliaProduto.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.SingleColumn
        Me.fgCurvaFamiliaProduto.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgCurvaFamiliaProduto.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row

        Me.fgCurvaFamiliaProduto.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Complete
        Me.fgCurvaFamiliaProduto.Tree.Column = 1
        Me.fgCurvaFamiliaProduto.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Inset
        Me.fgCurvaFamiliaProduto.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter

        Dim estilo As C1.Win.C1FlexGrid.CellStyle
        estilo = Me.fgCurvaFamiliaProduto.Styles(C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal)

        estilo.BackColor = System.Drawing.Color.Lavender
        estilo.ForeColor = System.Drawing.Color.Black

        estilo = Me.fgCurvaFamiliaProduto.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0)

        estilo.BackColor = System.Drawing.Color.Khaki
        estilo.ForeColor = System.Drawing.Color.Black

        Me.fgCurvaFamiliaProduto.DataSource = Me.GetDataSource()

        Me.fgCurvaFamiliaProduto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear)

        ' Column 1 is captioned Vazio, and column 2, the family, is hidden below.
        Me.fgCurvaFamiliaProduto(0, 1) = "Vazio"
        Me.fgCurvaFamiliaProduto(0, 2) = "Família do produto"
        Me.fgCurvaFamiliaProduto(0, 3) = "Produto"
        Me.fgCurvaFamiliaProduto(0, 4) = "Primeira venda"
        Me.fgCurvaFamiliaProduto(0, 5) = "Última venda"
        Me.fgCurvaFamiliaProduto(0, 6) = "Qtde"
        Me.fgCurvaFamiliaProduto(0, 7) = "Valor bruto"
        Me.fgCurvaFamiliaProduto(0, 8) = "Desconto"
        Me.fgCurvaFamiliaProduto(0, 9) = "Valor venda"
        Me.fgCurvaFamiliaProduto(0, 10) = "Valor custo"
        Me.fgCurvaFamiliaProduto(0, 11) = "Margem (%)"

        Me.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default
        Me.fgCurvaFamiliaProduto.AllowEditing = False

        Me.fgCurvaFamiliaProduto.Cols(2).Visible = False

        ' The order matters. TotalizaLinhasCurvaFamilia numbers rows and auto-sizes columns while
        ' columns 3 to 5 are still visible. Next the outline is collapsed to level 0, matching
        ' nivelContraidoFamilia, and only then are those columns hidden.
        Me.nivelContraidoFamilia = 0
        TotalizaLinhasCurvaFamilia()
        Me.fgCurvaFamiliaProduto.Tree.Show(0)

        Me.fgCurvaFamiliaProduto.Cols(3).Visible = False
        Me.fgCurvaFamiliaProduto.Cols(4).Visible = False
        Me.fgCurvaFamiliaProduto.Cols(5).Visible = False


        ' Here the colour pass comes last, after collapsing and hiding; the other builders call it
        ' before Tree.Show.
        Me.mostraCoresFamilia = False
        MostrarCores()

    End Sub

    ''' <summary>
    ''' Writes a running row number into column 0 and each row's percentage of total sales into
    ''' column 9. The loop variable i is unused; it only makes the body run Rows.Count - 1 times, so
    ''' contador walks rows 1 to Rows.Count - 1 and skips header row 0. For example, 4 rows (header
    ''' plus 3 data rows) give contador 1, 2 and 3.
    ''' </summary>
    Private Sub TotalizaLinhasCurvaProduto()
        Dim totalItens As Integer
        totalItens = Me.fgCurvaProduto.Rows.Count
        Dim contador As Integer
        contador = 1
        For i As Integer = 2 To totalItens

            Me.fgCurvaProduto(contador, 0) = contador.ToString

            ' Any exception for a row, such as a column 7 value that can't convert to Double, is
            ' swallowed. That row keeps its bound column 9 value, and the loop moves on with the
            ' next number.
            Try
                Dim valorTotal As Double = 0
                Dim objTotal As Object

                ' The total is the sum of valor_venda over the whole CURVA_PRODUTOS table, not
                ' over the grid rows, and it is recomputed on every pass. A null sum, as from an
                ' empty table, leaves valorTotal at 0.
                objTotal = Me.dsCurvaProduto.Tables("CURVA_PRODUTOS").Compute("Sum(valor_venda)", "")
                If objTotal IsNot DBNull.Value Then
                    valorTotal = Convert.ToDouble(objTotal)
                End If
                ' The percentage is the row's Valor venda divided by the table total, times 100;
                ' for example, 250 out of 1000 gives 25. It is stored as text from
                ' Double.ToString.
                valorTotal = Convert.ToDouble(Me.fgCurvaProduto(contador, 7)) / valorTotal * 100
                Me.fgCurvaProduto(contador, 9) = valorTotal.ToString

            Catch

            End Try

            contador += 1
        Next

        ' UpdateTotals and AutoSizeCols run after every row is written, so the widths fit the new
        ' numbers and percentages.
        UpdateTotals()
        Me.fgCurvaProduto.AutoSizeCols()

    End Sub

    ''' <summary>
    ''' Same as TotalizaLinhasCurvaProduto, but it reads fgCurvaClientes and sums valor_venda over
    ''' the CURVA_CLIENTES table of dsCurvaClientes.
    ''' </summary>
    Private Sub TotalizaLinhasCurvaClientes()
        Dim totalItens As Integer
        totalItens = Me.fgCurvaClientes.Rows.Count
        Dim contador As Integer
        contador = 1
        For i As Integer = 2 To totalItens

            Me.fgCurvaClientes(contador, 0) = contador.ToString

            Try
                Dim valorTotal As Double = 0
                Dim objTotal As Object

                objTotal = Me.dsCurvaClientes.Tables("CURVA_CLIENTES").Compute("Sum(valor_venda)", "")
                If objTotal IsNot DBNull.Value Then
                    valorTotal = Convert.ToDouble(objTotal)
                End If
                valorTotal = Convert.ToDouble(Me.fgCurvaClientes(contador, 7)) / valorTotal * 100
                Me.fgCurvaClientes(contador, 9) = valorTotal.ToString

            Catch

            End Try

            contador += 1

        Next

        UpdateTotals()
        Me.fgCurvaClientes.AutoSizeCols()

    End Sub

    ''' <summary>
    ''' Only numbers rows 1 to Rows.Count - 1 in column 0; no percentage is computed for the family
    ''' grid.
    ''' </summary>
    Private Sub TotalizaLinhasCurvaFamilia()
        Dim totalItens As Integer
        totalItens = Me.fgCurvaFamiliaProduto.Rows.Count
        Dim contador As Integer
        contador = 1
        For i As Integer = 2 To totalItens
            Me.fgCurvaFamiliaProduto(contador, 0) = contador.ToString
            contador += 1
        Next

        UpdateTotals()
        Me.fgCurvaFamiliaProduto.AutoSizeCols()

    End Sub

End Class
