Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports System.Data.OracleClient
Imports ClasseBelvebex
Imports System.IO.Compression

Partial Public Class FormRelContasReceber
    Inherits System.Windows.Forms.Form


#Region "Monta Grids"

#End Region

#Region "MontaPlanilhaPor"
#Region "Estado"

#End Region


#Region "Cidade"
    ''' <summary>
    ''' Rebuilds the city grid from GetDataSource(): it binds the data, writes the headers, adds
    ''' subtotals, collapses the tree and applies the overdue styling. Each rebuild starts from an
    ''' empty grid.
    ''' </summary>
    Private Sub MontaPlanilhaCidade()
        System.Windows.Forms.Cursor.Current = Cursors.AppStarting
        Cursor = Cursors.AppStarting
        ' The tree and the grid content are both cleared so that rows and subtotal nodes from a
        ' previous build do not remain.
        fgCidade.Tree.Clear()

        fgCidade.Clear()
        fgCidade.AllowSorting = AllowSortingEnum.None

        'Apresentacao
        fgCidade.AllowMerging = AllowMergingEnum.Nodes


        fgCidade.SelectionMode = SelectionModeEnum.Cell
        ' Integer division keeps the width whole, so a default size of 100 gives 25.
        fgCidade.Cols(0).Width = fgCidade.Cols.DefaultSize \ 4
        fgCidade.Tree.Style = TreeStyleFlags.Complete
        fgCidade.Tree.Column = 1
        fgCidade.Styles.Normal.Border.Style = BorderStyleEnum.None
        fgCidade.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter

        ' This overrides the Cell mode set above, so RowRange is the mode in effect.
        fgCidade.SelectionMode = SelectionModeEnum.RowRange
        fgCidade.FocusRect = FocusRectEnum.Solid
        fgCidade.Styles.Highlight.BackColor = Color.Red
        ' Efetuando Bind

        fgCidade.DataSource = GetDataSource()
        ' Exibindo a arvore
        fgCidade.Tree.Column = 1
        ' Drops any subtotal rows on the freshly bound data. UpdateTotals adds them again further
        ' down.
        fgCidade.Subtotal(AggregateEnum.Clear)

        fgCidade.AllowSorting = AllowSortingEnum.None
        fgCidade.AllowAddNew = False
        fgCidade.AllowDelete = False

        ' preenchendo cabeçalho
        fgCidade(0, 1) = ""
        ' Headers are written after binding, which fills row 0 from the data source. Column 2 gets
        ' no caption because it is hidden below.
        fgCidade(0, 3) = "Título"
        fgCidade(0, 4) = "Vencto"
        fgCidade(0, 5) = "Emissão"
        fgCidade(0, 6) = "Cliente"
        fgCidade(0, 7) = "CPF/CNPJ"
        fgCidade(0, 8) = "Moeda"
        fgCidade(0, 9) = "Valor em aberto"
        fgCidade(0, 10) = "Valor corrigido"
        fgCidade(0, 11) = "Conta/banco"
        fgCidade(0, 12) = "Título bancário"
        fgCidade(0, 13) = "NF"
        fgCidade(0, 14) = "Série"
        fgCidade(0, 15) = "Pedido"
        fgCidade(0, 16) = "Cobrança"
        fgCidade(0, 17) = "Filial"
        fgCidade(0, 18) = "Vencido"

        ' The "Vencido" column stays in the grid as data but is not shown.
        fgCidade.Cols(18).Visible = False


        ' UpdateTotals only acts on the grid whose tab is selected, so this build only gets totals
        ' while GuiaCidade is the selected tab.
        UpdateTotals()

        ' These widths are set after UpdateTotals because its AutoSizeCols call would otherwise
        ' resize them.
        fgCidade.Cols(9).Width = 100
        fgCidade.Cols(10).Width = 100
        mostraCoresCidade = False
        MostrarCores()

        ' esconde coluna de CDs
        fgCidade.Cols(2).Visible = False

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Cursor = Cursors.Default
        fgCidade.AllowEditing = False
        ' Exibindo arvore
        fgCidade.Tree.Show(1)
        ' Records that the tree is collapsed to level 1, matching the Tree.Show(1) call above.
        nivelContraidoCidade = 1

        ' Exibindo cores
        EstiloVencto()
    End Sub
#End Region

#Region "Cobranca"
    ''' <summary>
    ''' Same build as MontaPlanilhaCidade, but for the collection grid and its own tab.
    ''' </summary>
    Private Sub MontaPlanilhaCobranca()
        System.Windows.Forms.Cursor.Current = Cursors.AppStarting
        Cursor = Cursors.AppStarting
        fgCobranca.Tree.Clear()

        fgCobranca.Clear()
        fgCobranca.AllowSorting = AllowSortingEnum.None

        'Apresentacao
        fgCobranca.AllowMerging = AllowMergingEnum.Nodes


        fgCobranca.SelectionMode = SelectionModeEnum.Cell
        fgCobranca.Cols(0).Width = fgCobranca.Cols.DefaultSize \ 4
        fgCobranca.Tree.Style = TreeStyleFlags.Complete
        fgCobranca.Tree.Column = 1
        fgCobranca.Styles.Normal.Border.Style = BorderStyleEnum.None
        fgCobranca.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter

        fgCobranca.SelectionMode = SelectionModeEnum.RowRange
        fgCobranca.FocusRect = FocusRectEnum.Solid
        fgCobranca.Styles.Highlight.BackColor = Color.Red
        ' Efetuando Bind

        fgCobranca.DataSource = GetDataSource()
        ' Exibindo a arvore
        fgCobranca.Tree.Column = 1
        fgCobranca.Subtotal(AggregateEnum.Clear)

        fgCobranca.AllowSorting = AllowSortingEnum.None
        fgCobranca.AllowAddNew = False
        fgCobranca.AllowDelete = False

        ' preenchendo cabeçalho
        fgCobranca(0, 1) = ""
        ' This grid has no "Cobrança" header, so from column 16 on the captions sit one column
        ' earlier than in the city and revenue grids.
        fgCobranca(0, 3) = "Título"
        fgCobranca(0, 4) = "Vencto"
        fgCobranca(0, 5) = "Emissão"
        fgCobranca(0, 6) = "Cliente"
        fgCobranca(0, 7) = "CPF/CNPJ"
        fgCobranca(0, 8) = "Moeda"
        fgCobranca(0, 9) = "Valor em aberto"
        fgCobranca(0, 10) = "Valor corrigido"
        fgCobranca(0, 11) = "Conta/banco"
        fgCobranca(0, 12) = "Título bancário"
        fgCobranca(0, 13) = "NF"
        fgCobranca(0, 14) = "Série"
        fgCobranca(0, 15) = "Pedido"
        fgCobranca(0, 16) = "Filial"
        fgCobranca(0, 17) = "Vencido"

        ' The hidden "Vencido" column is 17 here, not 18.
        fgCobranca.Cols(17).Visible = False


        UpdateTotals()

        fgCobranca.Cols(9).Width = 100
        fgCobranca.Cols(10).Width = 100
        mostraCoresCobranca = False
        MostrarCores()

        ' esconde coluna de CDs
        fgCobranca.Cols(2).Visible = False

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Cursor = Cursors.Default
        fgCobranca.AllowEditing = False
        ' Exibindo arvore
        fgCobranca.Tree.Show(1)
        nivelContraidoCobranca = 1

        ' Exibindo cores
        EstiloVencto()
    End Sub
#End Region

#Region "Conta Custo"
    ''' <summary>
    ''' Same build as MontaPlanilhaCidade, but for the revenue account grid, shown under
    ''' GuiaContaReceita.
    ''' </summary>
    Private Sub MontaPlanilhaContaCusto()
        System.Windows.Forms.Cursor.Current = Cursors.AppStarting
        Cursor = Cursors.AppStarting
        fgContaCusto.Tree.Clear()

        fgContaCusto.Clear()
        fgContaCusto.AllowSorting = AllowSortingEnum.None

        'Apresentacao
        fgContaCusto.AllowMerging = AllowMergingEnum.Nodes


        fgContaCusto.SelectionMode = SelectionModeEnum.Cell
        fgContaCusto.Cols(0).Width = fgContaCusto.Cols.DefaultSize \ 4
        fgContaCusto.Tree.Style = TreeStyleFlags.Complete
        fgContaCusto.Tree.Column = 1
        fgContaCusto.Styles.Normal.Border.Style = BorderStyleEnum.None
        fgContaCusto.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter

        fgContaCusto.SelectionMode = SelectionModeEnum.RowRange
        fgContaCusto.FocusRect = FocusRectEnum.Solid
        fgContaCusto.Styles.Highlight.BackColor = Color.Red
        ' Efetuando Bind

        fgContaCusto.DataSource = GetDataSource()
        ' Exibindo a arvore
        fgContaCusto.Tree.Column = 1
        fgContaCusto.Subtotal(AggregateEnum.Clear)

        fgContaCusto.AllowSorting = AllowSortingEnum.None
        fgContaCusto.AllowAddNew = False
        fgContaCusto.AllowDelete = False

        ' preenchendo cabeçalho
        fgContaCusto(0, 1) = ""
        fgContaCusto(0, 3) = "Título"
        fgContaCusto(0, 4) = "Vencto"
        fgContaCusto(0, 5) = "Emissão"
        fgContaCusto(0, 6) = "Cliente"
        fgContaCusto(0, 7) = "CPF/CNPJ"
        fgContaCusto(0, 8) = "Moeda"
        fgContaCusto(0, 9) = "Valor em aberto"
        fgContaCusto(0, 10) = "Valor corrigido"
        fgContaCusto(0, 11) = "Conta/banco"
        fgContaCusto(0, 12) = "Título bancário"
        fgContaCusto(0, 13) = "NF"
        fgContaCusto(0, 14) = "Série"
        fgContaCusto(0, 15) = "Pedido"
        fgContaCusto(0, 16) = "Cobrança"
        fgContaCusto(0, 17) = "Filial"
        fgContaCusto(0, 18) = "Vencido"

        fgContaCusto.Cols(18).Visible = False


        UpdateTotals()

        fgContaCusto.Cols(9).Width = 100
        fgContaCusto.Cols(10).Width = 100
        mostraCoresContaCusto = False
        MostrarCores()

        ' esconde coluna de CDs
        fgContaCusto.Cols(2).Visible = False

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Cursor = Cursors.Default
        fgContaCusto.AllowEditing = False
        ' Exibindo arvore
        fgContaCusto.Tree.Show(1)
        nivelContraidoContaCusto = 1

        ' Exibindo cores
        EstiloVencto()
    End Sub
#End Region

#Region "Calcula total"
    ''' <summary>
    ''' Adds the group subtotals and the grand total to the grid of the selected tab only. The
    ''' Vencto, Emissão and Conta/banco grids sum columns 10 and 11, and the others sum columns 9
    ''' and 10. Each branch clears first, so repeated calls do not stack subtotal rows.
    ''' </summary>
    Private Sub UpdateTotals()
        If GuiaVencto.IsSelected Then
            fgVencto.Subtotal(AggregateEnum.Clear)
            Try
                ' Level 0, grouped on column 2, and the "{0}" caption shows the group value. Any
                ' exception is swallowed, which leaves the grid without group subtotals while the
                ' grand total below is still added.
                fgVencto.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}")
                fgVencto.Subtotal(AggregateEnum.Sum, 0, 2, 11, "{0}")
            Catch
            End Try
            ' The format is applied to the amount columns, including the subtotal rows just
            ' inserted.
            fgVencto.Cols(10).Format = "###,###,##0.00"
            fgVencto.Cols(11).Format = "###,###,##0.00"

            ' A level and group column of -1 give a single "Total Geral" row over all data rows.
            fgVencto.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgVencto.Subtotal(AggregateEnum.Sum, -1, -1, 11, "Total Geral")
            ' Resizes every column to its content, including the new total rows.
            fgVencto.AutoSizeCols()

        ElseIf GuiaEmissao.IsSelected Then

            fgEmissao.Subtotal(AggregateEnum.Clear)
            Try
                fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}")
                fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 11, "{0}")
            Catch
            End Try
            fgEmissao.Cols(10).Format = "###,###,##0.00"
            fgEmissao.Cols(11).Format = "###,###,##0.00"

            fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 11, "Total Geral")
            fgEmissao.AutoSizeCols()

        ElseIf GuiaContaBanco.IsSelected Then

            fgContaBanco.Subtotal(AggregateEnum.Clear)
            Try
                fgContaBanco.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}")
                fgContaBanco.Subtotal(AggregateEnum.Sum, 0, 2, 11, "{0}")
            Catch
            End Try
            fgContaBanco.Cols(10).Format = "###,###,##0.00"
            fgContaBanco.Cols(11).Format = "###,###,##0.00"

            fgContaBanco.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgContaBanco.Subtotal(AggregateEnum.Sum, -1, -1, 11, "Total Geral")
            fgContaBanco.AutoSizeCols()

        ElseIf GuiaCliente.IsSelected Then

            fgCliente.Subtotal(AggregateEnum.Clear)
            Try
                fgCliente.Subtotal(AggregateEnum.Sum, 0, 2, 9, "{0}")
                fgCliente.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}")
            Catch
            End Try
            fgCliente.Cols(9).Format = "###,###,##0.00"
            fgCliente.Cols(10).Format = "###,###,##0.00"

            fgCliente.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")
            fgCliente.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgCliente.AutoSizeCols()

        ElseIf GuiaRepresentante.IsSelected Then

            fgRepresentante.Subtotal(AggregateEnum.Clear)
            Try
                fgRepresentante.Subtotal(AggregateEnum.Sum, 0, 2, 9, "{0}")
                fgRepresentante.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}")
            Catch
            End Try
            fgRepresentante.Cols(9).Format = "###,###,##0.00"
            fgRepresentante.Cols(10).Format = "###,###,##0.00"

            fgRepresentante.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")
            fgRepresentante.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgRepresentante.AutoSizeCols()

        ElseIf GuiaCidade.IsSelected Then

            fgCidade.Subtotal(AggregateEnum.Clear)
            Try
                fgCidade.Subtotal(AggregateEnum.Sum, 0, 2, 9, "{0}")
                fgCidade.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}")
            Catch
            End Try
            fgCidade.Cols(9).Format = "###,###,##0.00"
            fgCidade.Cols(10).Format = "###,###,##0.00"

            fgCidade.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")
            fgCidade.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgCidade.AutoSizeCols()

        ElseIf GuiaCobranca.IsSelected Then

            fgCobranca.Subtotal(AggregateEnum.Clear)
            Try
                fgCobranca.Subtotal(AggregateEnum.Sum, 0, 2, 9, "{0}")
                fgCobranca.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}")
            Catch
            End Try
            fgCobranca.Cols(9).Format = "###,###,##0.00"
            fgCobranca.Cols(10).Format = "###,###,##0.00"


            fgCobranca.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")
            fgCobranca.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgCobranca.AutoSizeCols()

        ElseIf GuiaContaReceita.IsSelected Then

            ' The revenue account tab, GuiaContaReceita, is backed by the fgContaCusto grid.
            fgContaCusto.Subtotal(AggregateEnum.Clear)
            Try
                fgContaCusto.Subtotal(AggregateEnum.Sum, 0, 2, 9, "{0}")
                fgContaCusto.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}")
            Catch
            End Try
            fgContaCusto.Cols(9).Format = "###,###,##0.00"
            fgContaCusto.Cols(10).Format = "###,###,##0.00"


            fgContaCusto.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")
            fgContaCusto.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgContaCusto.AutoSizeCols()

        End If
    End Sub
#End Region
#End Region

End Class
