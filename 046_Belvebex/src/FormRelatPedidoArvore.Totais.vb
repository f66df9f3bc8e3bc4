' Rebuilds the subtotal and grand-total rows of the report grid that belongs to the selected tab,
' using the C1FlexGrid Subtotal method. Each branch clears old subtotal rows, adds grouped
' subtotals where that tab has them, sets two-decimal formats on the value columns and appends a
' "Total Geral" row. Most branches then auto-size the columns. Each call changes only one grid:
' the first selected tab in the If chain decides which, and the product curve grid is the
' fallback. The group depth for the first two tabs comes from the shared maxNiveis field, which is
' reset to 5 on each call.
Imports C1.Win.C1FlexGrid

Partial Public Class FormRelatPedidoArvore
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Subtotal groups consecutive rows that share a value, so the active grid should already be
    ''' filled and sorted on its grouping columns before this runs.
    ''' </summary>
    Private Sub UpdateTotals()
        ' Overwriting the field here means the first two tabs always group on columns 2 through 5,
        ' whatever value it held before.
        maxNiveis = 5

        If GuiaPedidos.IsSelected Then
            ' Clearing first removes the subtotal rows from any earlier call, so running this
            ' again after a refresh does not stack duplicate totals.
            fg.Subtotal(AggregateEnum.Clear)
            ' The empty Catch hides any failure in the grouping calls and skips the rest of this
            ' block, but formatting and the grand total still run afterwards.
            Try
                Dim nivel As Integer
                ' The level number is also the column grouped on. For example, nivel = 3 groups on
                ' column 3 and inserts rows at outline level 3, each captioned with that group's
                ' value through "{0}".
                For nivel = 2 To maxNiveis
                    fg.Subtotal(AggregateEnum.Sum, nivel, nivel, 8, "{0}")
                    fg.Subtotal(AggregateEnum.Sum, nivel, nivel, 9, "{0}")
                    fg.Subtotal(AggregateEnum.Sum, nivel, nivel, 10, "{0}")
                    fg.Subtotal(AggregateEnum.Sum, nivel, nivel, 11, "{0}")
                    fg.Subtotal(AggregateEnum.Sum, nivel, nivel, 12, "{0}")
                    ' Column 13 is averaged and column 14 is shown as a percent, while columns 8
                    ' to 12 are summed.
                    fg.Subtotal(AggregateEnum.Average, nivel, nivel, 13, "{0}")
                    fg.Subtotal(AggregateEnum.Percent, nivel, nivel, 14, "{0}")
                Next nivel
            Catch
            End Try

            ' With this mask 1234567.5 shows as 1,234,567.50, using the culture's separators, and
            ' 0 shows as 0.00.
            fg.Cols(8).Format = "###,###,##0.00"
            fg.Cols(9).Format = "###,###,##0.00"
            fg.Cols(10).Format = "###,###,##0.00"
            fg.Cols(11).Format = "###,###,##0.00"
            fg.Cols(12).Format = "###,###,##0.00"
            fg.Cols(13).Format = "###,###,##0.00"
            ' This mask is shorter but gives the same output, since extra # placeholders only
            ' affect grouping of larger values.
            fg.Cols(14).Format = "###,##0.00"

            ' Grande Total
            Try
                ' A groupOn of -1 treats every row as one group, so this adds a single grand-total
                ' row at level 0 for each value column.
                fg.Subtotal(AggregateEnum.Sum, 0, -1, 8, "Total Geral")
                fg.Subtotal(AggregateEnum.Sum, 0, -1, 9, "Total Geral")
                fg.Subtotal(AggregateEnum.Sum, 0, -1, 10, "Total Geral")
                fg.Subtotal(AggregateEnum.Sum, 0, -1, 11, "Total Geral")
                fg.Subtotal(AggregateEnum.Sum, 0, -1, 12, "Total Geral")
                fg.Subtotal(AggregateEnum.Average, 0, -1, 13, "Total Geral")
                fg.Subtotal(AggregateEnum.Percent, 0, -1, 14, "Total Geral")
            Catch
            End Try

            ' Sizing runs last so the widths fit the new caption rows and the formatted numbers.
            fg.AutoSizeCols()

        ElseIf GuiaProdutos.IsSelected Then
            ' The product tab follows the same pattern as the orders tab, shifted one column left:
            ' 7 to 11 are summed, 12 is averaged and 13 is a percent.
            fgProduto.Subtotal(AggregateEnum.Clear)
            Try
                Dim nivel As Integer
                For nivel = 2 To maxNiveis
                    fgProduto.Subtotal(AggregateEnum.Sum, nivel, nivel, 7, "{0}")
                    fgProduto.Subtotal(AggregateEnum.Sum, nivel, nivel, 8, "{0}")
                    fgProduto.Subtotal(AggregateEnum.Sum, nivel, nivel, 9, "{0}")
                    fgProduto.Subtotal(AggregateEnum.Sum, nivel, nivel, 10, "{0}")
                    fgProduto.Subtotal(AggregateEnum.Sum, nivel, nivel, 11, "{0}")
                    fgProduto.Subtotal(AggregateEnum.Average, nivel, nivel, 12, "{0}")
                    fgProduto.Subtotal(AggregateEnum.Percent, nivel, nivel, 13, "{0}")
                Next nivel
            Catch
            End Try

            fgProduto.Cols(7).Format = "###,###,##0.00"
            fgProduto.Cols(8).Format = "###,###,##0.00"
            fgProduto.Cols(9).Format = "###,###,##0.00"
            fgProduto.Cols(10).Format = "###,###,##0.00"
            fgProduto.Cols(11).Format = "###,###,##0.00"
            fgProduto.Cols(12).Format = "###,###,##0.00"
            fgProduto.Cols(13).Format = "###,###,##0.00"

            ' Grande Total
            Try
                fgProduto.Subtotal(AggregateEnum.Sum, 0, -1, 7, "Total Geral")
                fgProduto.Subtotal(AggregateEnum.Sum, 0, -1, 8, "Total Geral")
                fgProduto.Subtotal(AggregateEnum.Sum, 0, -1, 9, "Total Geral")
                fgProduto.Subtotal(AggregateEnum.Sum, 0, -1, 10, "Total Geral")
                fgProduto.Subtotal(AggregateEnum.Sum, 0, -1, 11, "Total Geral")
                fgProduto.Subtotal(AggregateEnum.Average, 0, -1, 12, "Total Geral")
                fgProduto.Subtotal(AggregateEnum.Percent, 0, -1, 13, "Total Geral")
            Catch
            End Try

            fgProduto.AutoSizeCols()

        ElseIf GuiaAnaliseFamilia.IsSelected Then
            fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Clear)
            Try
                Dim nivel As Integer
                ' This loop runs only once, so there is a single grouping on column 2 at outline
                ' level 0.
                For nivel = 0 To 0
                    fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, nivel, 2, 6, "{0}")
                    fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, nivel, 2, 7, "{0}")
                    fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, nivel, 2, 8, "{0}")
                    fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, nivel, 2, 9, "{0}")
                    fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, nivel, 2, 10, "{0}")
                    ' Column 11 gets a percent subtotal per group, while columns 6 to 10 are
                    ' summed.
                    fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Percent, nivel, 2, 11, "{0}")
                Next nivel
            Catch
            End Try

            fgCurvaFamiliaProduto.Cols(6).Format = "###,###,##0.00"
            fgCurvaFamiliaProduto.Cols(7).Format = "###,###,##0.00"
            fgCurvaFamiliaProduto.Cols(8).Format = "###,###,##0.00"
            fgCurvaFamiliaProduto.Cols(9).Format = "###,###,##0.00"
            fgCurvaFamiliaProduto.Cols(10).Format = "###,###,##0.00"
            fgCurvaFamiliaProduto.Cols(11).Format = "###,###,##0.00"

            ' Grande Total
            fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, -1, -1, 6, "Total Geral")
            ' These grand-total sums use level -1 and sit outside any Try, so an exception from
            ' them reaches the caller. Only the percent total below is guarded. This branch does
            ' not auto-size its columns.
            fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, -1, -1, 7, "Total Geral")
            fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, -1, -1, 8, "Total Geral")
            fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")
            fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            Try
                fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Percent, -1, -1, 11, "Total Geral")
            Catch
            End Try

        ElseIf GuiaPedidosEmissao.IsSelected Then
            ' Groups on column 2 and sums value columns 8 and 9. The customer and status tabs
            ' below repeat this exact layout on their own grids.
            fgEmissao.Subtotal(AggregateEnum.Clear)
            Try
                Dim nivel As Integer
                For nivel = 0 To 0
                    fgEmissao.Subtotal(AggregateEnum.Sum, nivel, 2, 8, "{0}")
                    fgEmissao.Subtotal(AggregateEnum.Sum, nivel, 2, 9, "{0}")
                Next nivel
            Catch
            End Try

            fgEmissao.Cols(8).Format = "###,###,##0.00"
            fgEmissao.Cols(9).Format = "###,###,##0.00"

            ' Grande Total
            fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 8, "Total Geral")
            ' As in the analysis tab, the grand total here is unguarded, so a failure propagates
            ' out of this method.
            fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")

            fgEmissao.AutoSizeCols()


        ElseIf GuiaPedidosCliente.IsSelected Then
            ' Same layout as the issue-date tab: group on column 2 and sum columns 8 and 9.
            fgCliente.Subtotal(AggregateEnum.Clear)
            Try
                Dim nivel As Integer
                For nivel = 0 To 0
                    fgCliente.Subtotal(AggregateEnum.Sum, nivel, 2, 8, "{0}")
                    fgCliente.Subtotal(AggregateEnum.Sum, nivel, 2, 9, "{0}")
                Next nivel
            Catch
            End Try

            fgCliente.Cols(8).Format = "###,###,##0.00"
            fgCliente.Cols(9).Format = "###,###,##0.00"

            ' Grande Total
            fgCliente.Subtotal(AggregateEnum.Sum, -1, -1, 8, "Total Geral")
            ' Unguarded grand total, so a failure propagates to the caller.
            fgCliente.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")

            fgCliente.AutoSizeCols()

        ElseIf GuiaPedidosSituacao.IsSelected Then
            ' Same layout again, applied to the status grid.
            fgSituacao.Subtotal(AggregateEnum.Clear)
            Try
                Dim nivel As Integer
                For nivel = 0 To 0
                    fgSituacao.Subtotal(AggregateEnum.Sum, nivel, 2, 8, "{0}")
                    fgSituacao.Subtotal(AggregateEnum.Sum, nivel, 2, 9, "{0}")
                Next nivel
            Catch
            End Try

            fgSituacao.Cols(8).Format = "###,###,##0.00"
            fgSituacao.Cols(9).Format = "###,###,##0.00"

            ' Grande Total
            fgSituacao.Subtotal(AggregateEnum.Sum, -1, -1, 8, "Total Geral")
            ' Unguarded grand total, so a failure propagates to the caller.
            fgSituacao.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")

            fgSituacao.AutoSizeCols()


        ElseIf GuiaPedidosCidade.IsSelected Then
            ' The city and state grids group on column 2 but sum columns 9 and 10, one column to
            ' the right of the previous three tabs.
            fgCidade.Subtotal(AggregateEnum.Clear)
            Try
                Dim nivel As Integer
                For nivel = 0 To 0
                    fgCidade.Subtotal(AggregateEnum.Sum, nivel, 2, 9, "{0}")
                    fgCidade.Subtotal(AggregateEnum.Sum, nivel, 2, 10, "{0}")
                Next nivel
            Catch
            End Try

            fgCidade.Cols(9).Format = "###,###,##0.00"
            fgCidade.Cols(10).Format = "###,###,##0.00"

            ' Grande Total
            fgCidade.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")
            ' Unguarded grand total, so a failure propagates to the caller.
            fgCidade.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")

            fgCidade.AutoSizeCols()

        ElseIf GuiaPedidosEstado.IsSelected Then
            ' Same layout as the city tab, applied to the state grid.
            fgEstado.Subtotal(AggregateEnum.Clear)
            Try
                Dim nivel As Integer
                For nivel = 0 To 0
                    fgEstado.Subtotal(AggregateEnum.Sum, nivel, 2, 9, "{0}")
                    fgEstado.Subtotal(AggregateEnum.Sum, nivel, 2, 10, "{0}")
                Next nivel
            Catch
            End Try

            fgEstado.Cols(9).Format = "###,###,##0.00"
            fgEstado.Cols(10).Format = "###,###,##0.00"

            ' Grande Total
            fgEstado.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")
            fgEstado.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")

            fgEstado.AutoSizeCols()


        ElseIf GuiaCurvaABCCliente.IsSelected Then
            ' The customer curve tab adds no group subtotals. After clearing, it only formats
            ' columns and appends one grand-total row.
            fgCurvaClientes.Subtotal(AggregateEnum.Clear)

            fgCurvaClientes.Cols(5).Format = "###,###,##0.00"
            fgCurvaClientes.Cols(6).Format = "###,###,##0.00"
            fgCurvaClientes.Cols(7).Format = "###,###,##0.00"
            fgCurvaClientes.Cols(8).Format = "###,###,##0.00"
            fgCurvaClientes.Cols(9).Format = "###,###,##0.00"


            ' Grande Total
            Try
                ' Columns 4 to 8 are summed and column 9 is totalled as a percent. Any exception
                ' is caught and ignored, which leaves the calls after the failing one undone.
                fgCurvaClientes.Subtotal(AggregateEnum.Sum, 0, -1, 4, "Total Geral")
                fgCurvaClientes.Subtotal(AggregateEnum.Sum, 0, -1, 5, "Total Geral")
                fgCurvaClientes.Subtotal(AggregateEnum.Sum, 0, -1, 6, "Total Geral")
                fgCurvaClientes.Subtotal(AggregateEnum.Sum, 0, -1, 7, "Total Geral")
                fgCurvaClientes.Subtotal(AggregateEnum.Sum, 0, -1, 8, "Total Geral")
                fgCurvaClientes.Subtotal(AggregateEnum.Percent, 0, -1, 9, "Total Geral")
            Catch ex As Exception
            End Try

        Else
            ' Reached whenever none of the tabs tested above is selected, so the product curve
            ' grid is updated by default.
            fgCurvaProduto.Subtotal(AggregateEnum.Clear)

            fgCurvaProduto.Cols(5).Format = "###,###,##0.00"
            fgCurvaProduto.Cols(6).Format = "###,###,##0.00"
            fgCurvaProduto.Cols(7).Format = "###,###,##0.00"
            fgCurvaProduto.Cols(8).Format = "###,###,##0.00"
            fgCurvaProduto.Cols(9).Format = "###,###,##0.00"


            ' Grande Total
            Try
                ' Same grand-total layout as the customer curve grid: sums on 4 to 8 and a percent
                ' on 9. A failure here is also swallowed.
                fgCurvaProduto.Subtotal(AggregateEnum.Sum, 0, -1, 4, "Total Geral")
                fgCurvaProduto.Subtotal(AggregateEnum.Sum, 0, -1, 5, "Total Geral")
                fgCurvaProduto.Subtotal(AggregateEnum.Sum, 0, -1, 6, "Total Geral")
                fgCurvaProduto.Subtotal(AggregateEnum.Sum, 0, -1, 7, "Total Geral")
                fgCurvaProduto.Subtotal(AggregateEnum.Sum, 0, -1, 8, "Total Geral")
                fgCurvaProduto.Subtotal(AggregateEnum.Percent, 0, -1, 9, "Total Geral")
            Catch ex As Exception
            End Try

        End If
    End Sub

End Class
