' Runs the export and print actions of a multi-tab order report form. Each tab page has its own
' C1FlexGrid, and both handlers act only on the grid of the selected tab, testing the tabs in the
' same fixed order. Export saves that grid to an Excel file picked through the shared save dialog.
' Print sends it to a page-width preview whose header combines a company label read from
' sist_empresa with the date range fields. Neither handler loads data, so the grids must already
' be filled when they run.
Imports System.Data.OracleClient
Imports ClasseBelvebex
Imports System.Math
Imports C1.Win.C1FlexGrid

Partial Public Class FormRelatPedidoArvore
    Inherits System.Windows.Forms.Form

    'Variaveis da empresa e da filial

    Private Sub BtExportarExcel_1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only the first selected tab in this chain is handled, and if none of the listed tabs is
        ' selected the click does nothing. The branches differ only in the default file name and
        ' the grid that is saved.
        If GuiaPedidos.IsSelected Then
            Try
                ' DialogoBox is shared by every branch, so each branch sets both FileName and
                ' Filter again. Otherwise the name from the previous export would be offered. The
                ' filter limits the dialog listing to .xls files.
                DialogoBox.FileName = "Pedidos.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"

                If DialogoBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Guards against an empty path reaching SaveExcel even though the dialog
                    ' returned OK.
                    If DialogoBox.FileName.ToString.Length > 0 Then
                        ' SaveExcel writes the grid's current rows and columns. Any exception it
                        ' raises, such as a locked file or a folder without write access, goes to
                        ' the Catch below.
                        fg.SaveExcel(DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If

            Catch
                ' The bare Catch takes every exception type, so any failure during the save shows
                ' this same permission message whatever its cause.
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try

        ElseIf GuiaProdutos.IsSelected Then


            Try
                ' The product-grouped grid follows the same steps as the orders tab. A new tab
                ' needs its own branch both here and in the print handler, using the same order of
                ' tests.
                DialogoBox.FileName = "PedidosProdutos.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"

                If DialogoBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If DialogoBox.FileName.ToString.Length > 0 Then
                        fgProduto.SaveExcel(DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If

            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try

        ElseIf GuiaCurvaProdutos.IsSelected Then
            ' Same dialog-and-save steps, with the product curve grid and its own default file
            ' name.
            Try
                DialogoBox.FileName = "CurvaProdutos.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"

                If DialogoBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If DialogoBox.FileName.ToString.Length > 0 Then
                        fgCurvaProduto.SaveExcel(DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaCurvaABCCliente.IsSelected Then
            ' Same steps for the client curve grid.
            Try
                DialogoBox.FileName = "CurvaClientesPedido.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"

                If DialogoBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If DialogoBox.FileName.ToString.Length > 0 Then
                        fgCurvaClientes.SaveExcel(DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try

        ElseIf GuiaAnaliseFamilia.IsSelected Then
            ' Same steps for the product family analysis grid.
            Try
                DialogoBox.FileName = "AnaliseFamilia.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"

                If DialogoBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If DialogoBox.FileName.ToString.Length > 0 Then
                        fgCurvaFamiliaProduto.SaveExcel(DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If

            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try

        ElseIf GuiaPedidosEmissao.IsSelected Then
            ' Emission, client, situation, city and state tabs each repeat the pattern with their
            ' own grid and file name.
            Try
                DialogoBox.FileName = "PedidosEmissao.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"

                If DialogoBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If DialogoBox.FileName.ToString.Length > 0 Then
                        fgEmissao.SaveExcel(DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try

        ElseIf GuiaPedidosCliente.IsSelected Then
            Try
                DialogoBox.FileName = "PedidosCliente.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"

                If DialogoBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If DialogoBox.FileName.ToString.Length > 0 Then
                        fgCliente.SaveExcel(DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try

        ElseIf GuiaPedidosSituacao.IsSelected Then
            Try
                DialogoBox.FileName = "PedidosSituacao.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"

                If DialogoBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If DialogoBox.FileName.ToString.Length > 0 Then
                        fgSituacao.SaveExcel(DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try

        ElseIf GuiaPedidosCidade.IsSelected Then
            Try
                DialogoBox.FileName = "PedidosCidade.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"

                If DialogoBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If DialogoBox.FileName.ToString.Length > 0 Then
                        fgCidade.SaveExcel(DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try

        ElseIf GuiaPedidosEstado.IsSelected Then
            Try
                DialogoBox.FileName = "PedidosEstado.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"

                If DialogoBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If DialogoBox.FileName.ToString.Length > 0 Then
                        fgEstado.SaveExcel(DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Prints the grid of the first selected tab. The header holds the company label, report
    ''' number, period and print time, and the footer holds the order type and page numbering.
    ''' </summary>
    Private Sub BtImprimir_1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim imprimir As PrintGridFlags

        ' The flags are combined with Or. FitToPageWidth scales columns to fit the page width, and
        ' ShowPreviewDialog opens a preview before anything is sent to the printer.
        imprimir = PrintGridFlags.FitToPageWidth Or PrintGridFlags.ShowPreviewDialog

        ' These fonts are set only on fg's PrintParameters. The other grids print with whatever
        ' their own PrintParameters already hold, since this handler does not change them.
        fg.PrintParameters.HeaderFont = New Font("Arial Narrow", 7, FontStyle.Bold)

        fg.PrintParameters.FooterFont = New Font("Arial Narrow", 7, FontStyle.Italic)

        Dim empr As String = ""
        ' The Oracle || operator builds the label from fantasia followed by empresa and filial in
        ' parentheses. For example, fantasia "X" with empresa 1 and filial 2 yields "X(1/2)". The
        ' _empresa and _filial values are concatenated directly into the statement text.
        empr = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)

        Dim parametro As String
        ' The order type chosen in the combo box is printed in the footer so the printout shows
        ' which filter produced it.
        parametro = "Tipo de pedido: " & cbTipoPedido.Text.ToString

        ' Uses the same tab order as the export handler, so the grid printed is the one export
        ' would save.
        If GuiaPedidos.IsSelected Then
            ' PrintGrid takes a document name, the flags, a header and a footer. Tab characters
            ' split each string into left, center and right sections, and {0} and {1} become the
            ' page number and page count. The two tabs push the print time to the right section of
            ' the header. The footer has an empty left section, the order type and page numbers in
            ' the center, and the company text on the right. Convert.ToDateTime throws if a date
            ' field does not hold a valid date, and nothing in this handler catches it.
            fg.PrintGrid("rel0142", imprimir, empr & _
                               "  [0142] Pedidos no período de: " & Convert.ToDateTime(data_inicial.Text).ToShortDateString & " à " & Convert.ToDateTime(data_final.Text).ToShortDateString & _
                               ControlChars.Tab & ControlChars.Tab & "Impresso em: " & Convert.ToDateTime(System.DateTime.Now).ToString, ControlChars.Tab & parametro & " - Página {0} de {1}" & ControlChars.Tab & "Belvebex Tecnologia")

        ElseIf GuiaProdutos.IsSelected Then
            fgProduto.PrintGrid("rel0142", imprimir, empr & _
                               "  [0142] Pedidos agrupados por produto no período de: " & Convert.ToDateTime(data_inicial.Text).ToShortDateString & " à " & Convert.ToDateTime(data_final.Text).ToShortDateString & _
                               ControlChars.Tab & ControlChars.Tab & "Impresso em: " & Convert.ToDateTime(System.DateTime.Now).ToString, ControlChars.Tab & parametro & " - Página {0} de {1}" & ControlChars.Tab & "Belvebex Tecnologia")

        ElseIf GuiaCurvaProdutos.IsSelected Then
            ' Unlike the other tabs, the curve reports join "Impresso em" with a space instead of
            ' two tabs. The print time therefore stays in the left section, right after the title.
            fgCurvaProduto.PrintGrid("rel0142", imprimir, empr & _
                               "  [0142] Relatório curva de produtos no período de: " & Convert.ToDateTime(data_inicial.Text).ToShortDateString & " à " & Convert.ToDateTime(data_final.Text).ToShortDateString & _
                               " Impresso em: " & Convert.ToDateTime(System.DateTime.Now).ToString, ControlChars.Tab & parametro & " - Página {0} de {1}" & ControlChars.Tab & "Belvebex Tecnologia")

        ElseIf GuiaCurvaABCCliente.IsSelected Then
            ' Uses the same single-space header layout as the product curve branch.
            fgCurvaClientes.PrintGrid("rel0142", imprimir, empr & _
                               "  [0142] Relatório curva de clientes no período de: " & Convert.ToDateTime(data_inicial.Text).ToShortDateString & " à " & Convert.ToDateTime(data_final.Text).ToShortDateString & _
                               " Impresso em: " & Convert.ToDateTime(System.DateTime.Now).ToString, ControlChars.Tab & parametro & " - Página {0} de {1}" & ControlChars.Tab & "Belvebex Tecnologia")

        ElseIf GuiaAnaliseFamilia.IsSelected Then
            ' The family analysis branch goes back to the two-tab header layout used by the order
            ' tabs.
            fgCurvaFamiliaProduto.PrintGrid("rel0142", imprimir, empr & _
                               "  [0142] Análise família de produtos no período de: " & Convert.ToDateTime(data_inicial.Text).ToShortDateString & " à " & Convert.ToDateTime(data_final.Text).ToShortDateString & _
                               ControlChars.Tab & ControlChars.Tab & "Impresso em: " & Convert.ToDateTime(System.DateTime.Now).ToString, ControlChars.Tab & parametro & " - Página {0} de {1}" & ControlChars.Tab & "Belvebex Tecnologia")

        ElseIf GuiaPedidosEmissao.IsSelected Then
            ' Emission, client, situation, city and state branches differ only in grid and title
            ' text.
            fgEmissao.PrintGrid("rel0142", imprimir, empr & _
                               "  [0142] Pedidos emitidos no período de: " & Convert.ToDateTime(data_inicial.Text).ToShortDateString & " à " & Convert.ToDateTime(data_final.Text).ToShortDateString & _
                               ControlChars.Tab & ControlChars.Tab & "Impresso em: " & Convert.ToDateTime(System.DateTime.Now).ToString, ControlChars.Tab & parametro & " - Página {0} de {1}" & ControlChars.Tab & "Belvebex Tecnologia")

        ElseIf GuiaPedidosCliente.IsSelected Then
            fgCliente.PrintGrid("rel0142", imprimir, empr & _
                               "  [0142] Pedidos por cliente no período de: " & Convert.ToDateTime(data_inicial.Text).ToShortDateString & " à " & Convert.ToDateTime(data_final.Text).ToShortDateString & _
                               ControlChars.Tab & ControlChars.Tab & "Impresso em: " & Convert.ToDateTime(System.DateTime.Now).ToString, ControlChars.Tab & parametro & " - Página {0} de {1}" & ControlChars.Tab & "Belvebex Tecnologia")

        ElseIf GuiaPedidosSituacao.IsSelected Then
            fgSituacao.PrintGrid("rel0142", imprimir, empr & _
                               "  [0142] Pedidos por situação no período de: " & Convert.ToDateTime(data_inicial.Text).ToShortDateString & " à " & Convert.ToDateTime(data_final.Text).ToShortDateString & _
                               ControlChars.Tab & ControlChars.Tab & "Impresso em: " & Convert.ToDateTime(System.DateTime.Now).ToString, ControlChars.Tab & parametro & " - Página {0} de {1}" & ControlChars.Tab & "Belvebex Tecnologia")

        ElseIf GuiaPedidosCidade.IsSelected Then
            fgCidade.PrintGrid("rel0142", imprimir, empr & _
                               "  [0142] Pedidos por cidade no período de: " & Convert.ToDateTime(data_inicial.Text).ToShortDateString & " à " & Convert.ToDateTime(data_final.Text).ToShortDateString & _
                               ControlChars.Tab & ControlChars.Tab & "Impresso em: " & Convert.ToDateTime(System.DateTime.Now).ToString, ControlChars.Tab & parametro & " - Página {0} de {1}" & ControlChars.Tab & "Belvebex Tecnologia")
        ElseIf GuiaPedidosEstado.IsSelected Then
            fgEstado.PrintGrid("rel0142", imprimir, empr & _
                               "  [0142] Pedidos por estado no período de: " & Convert.ToDateTime(data_inicial.Text).ToShortDateString & " à " & Convert.ToDateTime(data_final.Text).ToShortDateString & _
                               ControlChars.Tab & ControlChars.Tab & "Impresso em: " & Convert.ToDateTime(System.DateTime.Now).ToString, ControlChars.Tab & parametro & " - Página {0} de {1}" & ControlChars.Tab & "Belvebex Tecnologia")

        End If

    End Sub

    ''' <summary>
    ''' Releases the designer's component container, which may be Nothing when no components were
    ''' added, and then lets the base form dispose its controls.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
