' Recomputes the subtotal and grand-total rows of whichever report grid belongs to the selected
' tab, using the C1FlexGrid Subtotal API. UpdateTotals checks the tabs one after another and
' handles only the first selected one, then returns; fgCurvaProduto is handled when none of the
' checked tabs is selected. Each branch first clears old subtotal rows, then adds group rows, then
' sets number formats, then adds a grand total, and finally resizes columns in most branches. The
' level count comes from the field maxNiveis, which this method sets to 5 on every call, and from
' maxNiveisNFProdutosSTIPI and maxNiveisCFOP, which it only reads.
Imports C1.Win.C1FlexGrid

Partial Public Class FormRelatNFArvore
    Inherits System.Windows.Forms.Form

#Region "Atualizar Totais"
    ''' <summary>
    ''' Every branch is rebuilt from scratch, so the method can be called again after the grid data
    ''' or grouping changes without stacking totals on top of earlier ones.
    ''' </summary>
    Private Sub UpdateTotals()
        ' This overwrites the shared field on every call, so the Notas and Produtos branches
        ' always loop over levels 2 to 5, whatever value the field held before.
        maxNiveis = 5

        ' The If blocks form a priority chain: each ends in Return, so if two tabs reported
        ' IsSelected, only the earlier block in this order would run.
        If GuiaNotas.IsSelected Then

            ' Clearing removes existing subtotal rows first, so they are not counted again as data
            ' in the new sums and do not pile up on repeated calls.
            fg.Subtotal(AggregateEnum.Clear)

            Try
                ' The level number equals the group column: level 2 groups on column 2, and so on
                ' up to 5, giving four nested subtotal levels. If maxNiveis were below 2, the loop
                ' would not run and only grand totals would be added.
                For i As Integer = 2 To maxNiveis
                    ' The caption "{0}" is a placeholder that the grid fills with the group's
                    ' value, so each subtotal row is labelled with the value of the column it
                    ' groups on.
                    fg.Subtotal(AggregateEnum.Sum, i, i, 9, "{0}")
                    fg.Subtotal(AggregateEnum.Sum, i, i, 10, "{0}")
                    fg.Subtotal(AggregateEnum.Sum, i, i, 11, "{0}")
                    ' Column 12 is aggregated with Percent instead of Sum, unlike columns 9 to 11.
                    fg.Subtotal(AggregateEnum.Percent, i, i, 12, "{0}")
                Next i


            Catch
            End Try

            ' The pattern shows thousands separators and exactly two decimals, with at least one
            ' integer digit; for example, 1234567.5 displays as 1,234,567.50, using the current
            ' culture's separator characters. Column 8 is formatted here but receives no subtotal.
            fg.Cols(8).Format = "###,###,##0.00"
            fg.Cols(9).Format = "###,###,##0.00"
            fg.Cols(10).Format = "###,###,##0.00"
            fg.Cols(11).Format = "###,###,##0.00"
            fg.Cols(12).Format = "###,###,##0.00"

            Try
                ' A group column of -1 makes the grid total the whole data range, producing a
                ' single row captioned "Total Geral". If any call in this Try throws, the
                ' remaining grand-total calls are skipped, but AutoSizeCols still runs.
                fg.Subtotal(AggregateEnum.Sum, 0, -1, 9, "Total Geral")
                fg.Subtotal(AggregateEnum.Sum, 0, -1, 10, "Total Geral")
                fg.Subtotal(AggregateEnum.Sum, 0, -1, 11, "Total Geral")
                fg.Subtotal(AggregateEnum.Percent, 0, -1, 12, "Total Geral")
            Catch
            End Try

            ' Columns are sized only after the subtotal rows exist, so the widths also fit the
            ' captions and total values.
            fg.AutoSizeCols()

            ' Returning here keeps the later branches, including the fgCurvaProduto fallback at
            ' the end, from also running.
            Return
        End If

        If GuiaNFProdutosSTIPI.IsSelected Then

            fgProdutoNFSTIPI.Subtotal(AggregateEnum.Clear)

            Try
                ' The upper bound is a field that this method reads but never sets, so the number
                ' of levels depends on its value at call time.
                For i As Integer = 2 To maxNiveisNFProdutosSTIPI
                    ' Column 7 is skipped in the subtotals but is still formatted below, so it
                    ' shows two decimals without any group or grand total.
                    fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, i, i, 6, "{0}")
                    fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, i, i, 8, "{0}")
                    fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, i, i, 9, "{0}")
                    fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, i, i, 10, "{0}")
                    fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, i, i, 11, "{0}")
                    fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, i, i, 12, "{0}")
                Next i


            Catch
            End Try
            fgProdutoNFSTIPI.Cols(6).Format = "###,###,##0.00"
            fgProdutoNFSTIPI.Cols(7).Format = "###,###,##0.00"
            fgProdutoNFSTIPI.Cols(8).Format = "###,###,##0.00"
            fgProdutoNFSTIPI.Cols(9).Format = "###,###,##0.00"
            fgProdutoNFSTIPI.Cols(10).Format = "###,###,##0.00"
            fgProdutoNFSTIPI.Cols(11).Format = "###,###,##0.00"
            fgProdutoNFSTIPI.Cols(12).Format = "###,###,##0.00"

            Try
                ' All six grand-total calls sit in one Try, so a failure on one column silently
                ' skips the columns after it.
                fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, 0, -1, 6, "Total Geral")
                fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, 0, -1, 8, "Total Geral")
                fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, 0, -1, 9, "Total Geral")
                fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, 0, -1, 10, "Total Geral")
                fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, 0, -1, 11, "Total Geral")
                fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, 0, -1, 12, "Total Geral")

            Catch
            End Try

            fgProdutoNFSTIPI.AutoSizeCols()

            Return
        End If

        If GuiaCFOP.IsSelected Then

            fgCFOP.Subtotal(AggregateEnum.Clear)

            Try
                ' This branch loops up to maxNiveisCFOP, which is likewise only read here.
                For i As Integer = 2 To maxNiveisCFOP
                    fgCFOP.Subtotal(AggregateEnum.Sum, i, i, 10, "{0}")
                    fgCFOP.Subtotal(AggregateEnum.Sum, i, i, 11, "{0}")
                    fgCFOP.Subtotal(AggregateEnum.Sum, i, i, 12, "{0}")
                    fgCFOP.Subtotal(AggregateEnum.Sum, i, i, 13, "{0}")
                    fgCFOP.Subtotal(AggregateEnum.Sum, i, i, 14, "{0}")

                Next i


            Catch
            End Try
            fgCFOP.Cols(10).Format = "###,###,##0.00"
            fgCFOP.Cols(11).Format = "###,###,##0.00"
            fgCFOP.Cols(12).Format = "###,###,##0.00"
            fgCFOP.Cols(13).Format = "###,###,##0.00"
            fgCFOP.Cols(14).Format = "###,###,##0.00"


            ' This branch adds no grand-total row; it ends after the group subtotals, the formats
            ' and the resize.
            fgCFOP.AutoSizeCols()

            Return
        End If

        'Relatório de Produtos
        If GuiaProdutos.IsSelected Then

            ' The structure matches the Notas branch, shifted one column to the left: it sums
            ' columns 8 to 10 and uses Percent on 11, with levels 2 to the maxNiveis value set at
            ' the top.
            fgProduto.Subtotal(AggregateEnum.Clear)

            Try
                For i As Integer = 2 To maxNiveis
                    fgProduto.Subtotal(AggregateEnum.Sum, i, i, 8, "{0}")
                    fgProduto.Subtotal(AggregateEnum.Sum, i, i, 9, "{0}")
                    fgProduto.Subtotal(AggregateEnum.Sum, i, i, 10, "{0}")
                    fgProduto.Subtotal(AggregateEnum.Percent, i, i, 11, "{0}")

                Next i


            Catch
            End Try
            ' Column 7 gets the numeric format but no total; columns 8 to 11 carry both.
            fgProduto.Cols(7).Format = "###,###,##0.00"
            fgProduto.Cols(8).Format = "###,###,##0.00"
            fgProduto.Cols(9).Format = "###,###,##0.00"
            fgProduto.Cols(10).Format = "###,###,##0.00"
            fgProduto.Cols(11).Format = "###,###,##0.00"


            Try
                fgProduto.Subtotal(AggregateEnum.Sum, 0, -1, 8, "Total Geral")
                fgProduto.Subtotal(AggregateEnum.Sum, 0, -1, 9, "Total Geral")
                fgProduto.Subtotal(AggregateEnum.Sum, 0, -1, 10, "Total Geral")
                fgProduto.Subtotal(AggregateEnum.Percent, 0, -1, 11, "Total Geral")
            Catch
            End Try

            fgProduto.AutoSizeCols()

            Return
        End If

        'Analise de Familia
        If GuiaAnaliseFamilia.IsSelected Then

            fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Clear)

            Try
                ' With Fator fixed at 0, the loop runs exactly once, with i = 0, adding one
                ' subtotal level 0 grouped on column 2.
                Dim Fator As Integer = 0
                For i As Integer = 0 To Fator
                    fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, i, 2, 6, "{0}")
                    fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, i, 2, 7, "{0}")
                    fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, i, 2, 8, "{0}")
                    fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Percent, i, 2, 9, "{0}")

                Next i


            Catch
            End Try
            fgCurvaFamiliaProduto.Cols(6).Format = "###,###,##0.00"
            fgCurvaFamiliaProduto.Cols(7).Format = "###,###,##0.00"
            fgCurvaFamiliaProduto.Cols(8).Format = "###,###,##0.00"
            fgCurvaFamiliaProduto.Cols(9).Format = "###,###,##0.00"

            ' These Sum grand totals use level -1 and sit outside any Try, so an exception from
            ' them leaves UpdateTotals instead of being swallowed.
            fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, -1, -1, 6, "Total Geral")

            fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, -1, -1, 7, "Total Geral")

            fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, -1, -1, 8, "Total Geral")

            Try
                ' Only the Percent grand total is guarded, so a failure here is ignored and the
                ' method still returns normally.
                fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Percent, -1, -1, 9, "Total Geral")
            Catch
            End Try

            ' This branch returns without calling AutoSizeCols, so column widths stay as they were
            ' before the totals were added.
            Return
        End If

        'Relatório de Pedidos por EMISSAO
        If GuiaPedidosEmissao.IsSelected Then

            fgEmissao.Subtotal(AggregateEnum.Clear)

            Try
                ' These are direct calls, the same as the single-pass Fator loop in the other
                ' branches: level 0, grouped on column 2, with Sum on 9 to 11 and Percent on 12.
                fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 9, "{0}")
                fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}")
                fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 11, "{0}")
                fgEmissao.Subtotal(AggregateEnum.Percent, 0, 2, 12, "{0}")

            Catch
            End Try

            fgEmissao.Cols(8).Format = "###,###,##0.00"
            fgEmissao.Cols(9).Format = "###,###,##0.00"
            fgEmissao.Cols(10).Format = "###,###,##0.00"
            fgEmissao.Cols(11).Format = "###,###,##0.00"
            fgEmissao.Cols(12).Format = "###,###,##0.00"

            ' This branch uses level -1 for its grand totals, and the calls are outside any Try,
            ' unlike the Notas and Produtos branches, which use level 0 inside a Try.
            fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")
            fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 11, "Total Geral")
            fgEmissao.Subtotal(AggregateEnum.Percent, -1, -1, 12, "Total Geral")

            fgEmissao.AutoSizeCols()
            Return
        End If

        If GuiaPedidosCliente.IsSelected Then

            fgCliente.Subtotal(AggregateEnum.Clear)

            Try
                ' The Fator loop again makes a single pass with i = 0: one subtotal level grouped
                ' on column 2, summing columns 8 to 10 and using Percent on 11.
                Dim Fator As Integer = 0
                For i As Integer = 0 To Fator
                    fgCliente.Subtotal(AggregateEnum.Sum, i, 2, 8, "{0}")
                    fgCliente.Subtotal(AggregateEnum.Sum, i, 2, 9, "{0}")
                    fgCliente.Subtotal(AggregateEnum.Sum, i, 2, 10, "{0}")
                    fgCliente.Subtotal(AggregateEnum.Percent, i, 2, 11, "{0}")

                Next i


            Catch
            End Try
            fgCliente.Cols(7).Format = "###,###,##0.00"
            fgCliente.Cols(8).Format = "###,###,##0.00"
            fgCliente.Cols(9).Format = "###,###,##0.00"
            fgCliente.Cols(10).Format = "###,###,##0.00"
            fgCliente.Cols(11).Format = "###,###,##0.00"

            ' These grand totals are unguarded and use level -1; an exception here skips
            ' AutoSizeCols and propagates to the caller.
            fgCliente.Subtotal(AggregateEnum.Sum, -1, -1, 8, "Total Geral")

            fgCliente.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")

            fgCliente.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")

            fgCliente.Subtotal(AggregateEnum.Percent, -1, -1, 11, "Total Geral")


            fgCliente.AutoSizeCols()
            Return
        End If

        If GuiaCidadeProduto.IsSelected Then

            fgCidadeProduto.Subtotal(AggregateEnum.Clear)

            Try
                ' The layout is one column further left than the Cliente branch: it sums columns 6
                ' to 8 and uses Percent on 9, grouped on column 2.
                Dim Fator As Integer = 0
                For i As Integer = 0 To Fator
                    fgCidadeProduto.Subtotal(AggregateEnum.Sum, i, 2, 6, "{0}")
                    fgCidadeProduto.Subtotal(AggregateEnum.Sum, i, 2, 7, "{0}")
                    fgCidadeProduto.Subtotal(AggregateEnum.Sum, i, 2, 8, "{0}")
                    fgCidadeProduto.Subtotal(AggregateEnum.Percent, i, 2, 9, "{0}")

                Next i


            Catch
            End Try
            fgCidadeProduto.Cols(6).Format = "###,###,##0.00"
            fgCidadeProduto.Cols(7).Format = "###,###,##0.00"
            fgCidadeProduto.Cols(8).Format = "###,###,##0.00"
            fgCidadeProduto.Cols(9).Format = "###,###,##0.00"

            ' These are unguarded level -1 grand totals over the same columns as the group
            ' subtotals, followed by a resize.
            fgCidadeProduto.Subtotal(AggregateEnum.Sum, -1, -1, 6, "Total Geral")

            fgCidadeProduto.Subtotal(AggregateEnum.Sum, -1, -1, 7, "Total Geral")

            fgCidadeProduto.Subtotal(AggregateEnum.Sum, -1, -1, 8, "Total Geral")

            fgCidadeProduto.Subtotal(AggregateEnum.Percent, -1, -1, 9, "Total Geral")

            fgCidadeProduto.AutoSizeCols()
            Return
        End If

        If GuiaRepresentante.IsSelected Then

            fgRepresentante.Subtotal(AggregateEnum.Clear)

            Try
                ' This is the same single-level pattern as the Cliente branch: it groups on column
                ' 2, sums columns 8 to 10 and uses Percent on 11.
                Dim Fator As Integer = 0
                For i As Integer = 0 To Fator
                    fgRepresentante.Subtotal(AggregateEnum.Sum, i, 2, 8, "{0}")
                    fgRepresentante.Subtotal(AggregateEnum.Sum, i, 2, 9, "{0}")
                    fgRepresentante.Subtotal(AggregateEnum.Sum, i, 2, 10, "{0}")
                    fgRepresentante.Subtotal(AggregateEnum.Percent, i, 2, 11, "{0}")


                Next i


            Catch
            End Try
            fgRepresentante.Cols(7).Format = "###,###,##0.00"
            fgRepresentante.Cols(8).Format = "###,###,##0.00"
            fgRepresentante.Cols(9).Format = "###,###,##0.00"
            fgRepresentante.Cols(10).Format = "###,###,##0.00"
            fgRepresentante.Cols(11).Format = "###,###,##0.00"


            ' These grand totals run outside the Try, so any failure propagates instead of being
            ' ignored.
            fgRepresentante.Subtotal(AggregateEnum.Sum, -1, -1, 8, "Total Geral")

            fgRepresentante.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")

            fgRepresentante.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")

            fgRepresentante.Subtotal(AggregateEnum.Percent, -1, -1, 11, "Total Geral")

            fgRepresentante.AutoSizeCols()
            Return
        End If

        'Pedidos por Situação
        If GuiaPedidosSituacao.IsSelected Then

            fgSituacao.Subtotal(AggregateEnum.Clear)

            Try
                ' This is again one subtotal level, grouped on column 2, with the same column set
                ' as the Cliente and Representante branches.
                Dim Fator As Integer = 0
                For i As Integer = 0 To Fator
                    fgSituacao.Subtotal(AggregateEnum.Sum, i, 2, 8, "{0}")
                    fgSituacao.Subtotal(AggregateEnum.Sum, i, 2, 9, "{0}")
                    fgSituacao.Subtotal(AggregateEnum.Sum, i, 2, 10, "{0}")
                    fgSituacao.Subtotal(AggregateEnum.Percent, i, 2, 11, "{0}")


                Next i


            Catch
            End Try
            fgSituacao.Cols(7).Format = "###,###,##0.00"
            fgSituacao.Cols(8).Format = "###,###,##0.00"
            fgSituacao.Cols(9).Format = "###,###,##0.00"
            fgSituacao.Cols(10).Format = "###,###,##0.00"
            fgSituacao.Cols(11).Format = "###,###,##0.00"

            ' These grand totals are unguarded and use level -1, in the same order as the group
            ' subtotals above.
            fgSituacao.Subtotal(AggregateEnum.Sum, -1, -1, 8, "Total Geral")

            fgSituacao.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")

            fgSituacao.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")

            fgSituacao.Subtotal(AggregateEnum.Percent, -1, -1, 11, "Total Geral")


            fgSituacao.AutoSizeCols()
            Return
        End If

        'Pedidos por Cidade
        If GuiaPedidosCidade.IsSelected Then

            fgCidade.Subtotal(AggregateEnum.Clear)

            Try
                ' This is one subtotal level grouped on column 2, summing columns 9 to 11 and
                ' using Percent on 12, matching the Emissao branch.
                Dim Fator As Integer = 0
                For i As Integer = 0 To Fator
                    fgCidade.Subtotal(AggregateEnum.Sum, i, 2, 9, "{0}")
                    fgCidade.Subtotal(AggregateEnum.Sum, i, 2, 10, "{0}")
                    fgCidade.Subtotal(AggregateEnum.Sum, i, 2, 11, "{0}")
                    fgCidade.Subtotal(AggregateEnum.Percent, i, 2, 12, "{0}")


                Next i


            Catch
            End Try

            fgCidade.Cols(8).Format = "###,###,##0.00"
            fgCidade.Cols(9).Format = "###,###,##0.00"
            fgCidade.Cols(10).Format = "###,###,##0.00"
            fgCidade.Cols(11).Format = "###,###,##0.00"
            fgCidade.Cols(12).Format = "###,###,##0.00"


            ' These grand totals are outside any Try; AutoSizeCols runs only if all four succeed.
            fgCidade.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")
            fgCidade.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgCidade.Subtotal(AggregateEnum.Sum, -1, -1, 11, "Total Geral")
            fgCidade.Subtotal(AggregateEnum.Percent, -1, -1, 12, "Total Geral")

            fgCidade.AutoSizeCols()
            Return
        End If

        If GuiaPedidosEstado.IsSelected Then

            fgEstado.Subtotal(AggregateEnum.Clear)

            Try
                ' This is the same column layout as the Cidade branch: one level grouped on column
                ' 2, with Sum on 9 to 11 and Percent on 12.
                Dim Fator As Integer = 0
                For i As Integer = 0 To Fator
                    fgEstado.Subtotal(AggregateEnum.Sum, i, 2, 9, "{0}")
                    fgEstado.Subtotal(AggregateEnum.Sum, i, 2, 10, "{0}")
                    fgEstado.Subtotal(AggregateEnum.Sum, i, 2, 11, "{0}")
                    fgEstado.Subtotal(AggregateEnum.Percent, i, 2, 12, "{0}")


                Next i


            Catch
            End Try

            fgEstado.Cols(8).Format = "###,###,##0.00"
            fgEstado.Cols(9).Format = "###,###,##0.00"
            fgEstado.Cols(10).Format = "###,###,##0.00"
            fgEstado.Cols(11).Format = "###,###,##0.00"
            fgEstado.Cols(12).Format = "###,###,##0.00"


            ' These are unguarded level -1 grand totals, followed by a resize.
            fgEstado.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")
            fgEstado.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgEstado.Subtotal(AggregateEnum.Sum, -1, -1, 11, "Total Geral")
            fgEstado.Subtotal(AggregateEnum.Percent, -1, -1, 12, "Total Geral")

            fgEstado.AutoSizeCols()
            Return
        End If

        If GuiaCurvaABCClientes.IsSelected Then

            ' This branch adds no group subtotals, only a grand total. Formats are set before the
            ' totals, and on columns 6 to 8 only, while column 5 is summed too, so column 5's
            ' total keeps whatever format the column already had.
            fgCurvaClientes.Subtotal(AggregateEnum.Clear)
            fgCurvaClientes.Cols(6).Format = "###,###,##0.00"
            fgCurvaClientes.Cols(7).Format = "###,###,##0.00"
            fgCurvaClientes.Cols(8).Format = "###,###,##0.00"

            Try
                ' All four grand-total calls share one Try, so an exception skips the remaining
                ' columns and is ignored.
                fgCurvaClientes.Subtotal(AggregateEnum.Sum, 0, -1, 5, "Total Geral")

                fgCurvaClientes.Subtotal(AggregateEnum.Sum, 0, -1, 6, "Total Geral")

                fgCurvaClientes.Subtotal(AggregateEnum.Sum, 0, -1, 7, "Total Geral")

                fgCurvaClientes.Subtotal(AggregateEnum.Percent, 0, -1, 8, "Total Geral")
            Catch
            End Try

            ' This branch returns without AutoSizeCols, so the widths are not adjusted to the new
            ' total row.
            Return
        End If

        If GuiaCurvaABCRepresentante.IsSelected Then
            ' This is the same grand-total-only pattern as the client curve, shifted one column
            ' left: it sums columns 4 to 6 and uses Percent on 7, while only columns 5 to 7 are
            ' formatted.
            fgCurvaRepresentante.Subtotal(AggregateEnum.Clear)
            fgCurvaRepresentante.Cols(5).Format = "###,###,##0.00"
            fgCurvaRepresentante.Cols(6).Format = "###,###,##0.00"
            fgCurvaRepresentante.Cols(7).Format = "###,###,##0.00"

            Try
                ' Column 4 is summed but not given the two-decimal format here.
                fgCurvaRepresentante.Subtotal(AggregateEnum.Sum, 0, -1, 4, "Total Geral")

                fgCurvaRepresentante.Subtotal(AggregateEnum.Sum, 0, -1, 5, "Total Geral")

                fgCurvaRepresentante.Subtotal(AggregateEnum.Sum, 0, -1, 6, "Total Geral")

                fgCurvaRepresentante.Subtotal(AggregateEnum.Percent, 0, -1, 7, "Total Geral")
            Catch
            End Try
            Return
        End If

        ' Control reaches this point only when none of the tabs checked above is selected, so
        ' fgCurvaProduto is the default grid, and it is rebuilt even if its own tab is not the
        ' selected one.
        fgCurvaProduto.Subtotal(AggregateEnum.Clear)
        fgCurvaProduto.Cols(5).Format = "###,###,##0.00"
        fgCurvaProduto.Cols(6).Format = "###,###,##0.00"
        fgCurvaProduto.Cols(7).Format = "###,###,##0.00"

        Try
            ' These are grand totals only: Sum on columns 4 to 6 and Percent on 7. Errors are
            ' swallowed, and no column resize follows.
            fgCurvaProduto.Subtotal(AggregateEnum.Sum, 0, -1, 4, "Total Geral")

            fgCurvaProduto.Subtotal(AggregateEnum.Sum, 0, -1, 5, "Total Geral")

            fgCurvaProduto.Subtotal(AggregateEnum.Sum, 0, -1, 6, "Total Geral")

            fgCurvaProduto.Subtotal(AggregateEnum.Percent, 0, -1, 7, "Total Geral")
        Catch
        End Try

    End Sub
#End Region

End Class
