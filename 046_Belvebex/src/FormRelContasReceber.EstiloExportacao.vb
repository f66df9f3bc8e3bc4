' Handles the toolbar actions of the receivables report form for whichever of its eight tabs is
' selected: building the sheet, restoring colours, colouring rows red, collapsing or expanding the
' outline, and exporting to Excel. Each tab has its own grid, and every handler tests the tabs in
' a fixed order and acts only on the first selected one. The collapse and expand handlers keep a
' per-tab outline level in form fields, so repeated clicks move that level one step at a time. If
' no tab reports itself as selected, every handler does nothing.
#Region "Imports"
Imports System.Data.OracleClient
Imports ClasseBelvebex.ClasseBelvebex
#End Region

Partial Public Class FormRelContasReceber

    Inherits System.Windows.Forms.Form

#Region "Declarações"
#Region "Instânciação Objetos Visuais"
#End Region
    'controlar a linha contraida/expandida
#End Region

#Region "Procedimentos"

    ''' <summary>
    ''' Dispatches the query button to the sheet builder of the selected tab; only the first
    ''' matching branch runs.
    ''' </summary>
    Private Sub BtGerarConsulta_1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If GuiaVencto.IsSelected Then
            MontaPlanilhaVencto()
        ElseIf GuiaEmissao.IsSelected Then
            MontaPlanilhaEmissao()
        ElseIf GuiaContaBanco.IsSelected Then
            MontaPlanilhaContaBanco()
        ElseIf GuiaCliente.IsSelected Then
            MontaPlanilhaCliente()
        ElseIf GuiaRepresentante.IsSelected Then
            MontaPlanilhaRepresentante()
        ElseIf GuiaCidade.IsSelected Then
            MontaPlanilhaCidade()
        ElseIf GuiaCobranca.IsSelected Then
            MontaPlanilhaCobranca()
        ElseIf GuiaContaReceita.IsSelected Then
            ' The ContaReceita tab is served by the ContaCusto builder and grid, and the same
            ' pairing holds in every other handler here.
            MontaPlanilhaContaCusto()
        End If
    End Sub

    ''' <summary>
    ''' Delegates entirely to MostrarCores; no tab test is made here.
    ''' </summary>
    Private Sub bt_retirarCores_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MostrarCores()
    End Sub

    ''' <summary>
    ''' Paints red the rows of the selected tab's grid whose flag column holds exactly "V". Nothing
    ''' here removes the red style from rows that do not match, so a row painted earlier stays red
    ''' until another step resets it.
    ''' </summary>
    Private Sub EstiloVencto()
        If GuiaVencto.IsSelected Then

            ' The style is registered on the grid under the name "vermelho" and then looked up by
            ' that name again when applied, so the two strings must stay identical.
            Dim custoMediaInativo As C1.Win.C1FlexGrid.CellStyle

            custoMediaInativo = Me.fgVencto.Styles.Add("vermelho")
            custoMediaInativo.ForeColor = Color.Red
            Dim i As Integer

            ' The loop starts at row 1, so row 0 is never tested; a grid with one row or none runs
            ' no iterations.
            For i = 1 To Me.fgVencto.Rows.Count - 1
                ' Any exception while reading a row is swallowed and the loop moves on. For
                ' example, an empty cell returns Nothing, so ToString throws and that row is
                ' simply left uncoloured.
                Try
                    ' The flag is read from column 19 on this grid and on the Emissao grid, from
                    ' column 18 on most others, and from column 17 on Cobranca; the index must
                    ' match the grid's layout built by its sheet builder.
                    If Me.fgVencto.Item(i, 19).ToString = "V" Then
                        Dim CellRange As C1.Win.C1FlexGrid.CellRange
                        ' The range covers columns 1 through the last column of row i, so column 0
                        ' keeps its own style.
                        CellRange = Me.fgVencto.GetCellRange(i, 1, i, Me.fgVencto.Cols.Count - 1)
                        CellRange.Style = Me.fgVencto.Styles("vermelho")

                    End If
                Catch ex As Exception

                End Try
            Next
        ElseIf GuiaEmissao.IsSelected Then


            Dim custoMediaInativo As C1.Win.C1FlexGrid.CellStyle

            custoMediaInativo = Me.fgEmissao.Styles.Add("vermelho")
            custoMediaInativo.ForeColor = Color.Red
            Dim i As Integer

            For i = 1 To Me.fgEmissao.Rows.Count - 1
                Try
                    If Me.fgEmissao.Item(i, 19).ToString = "V" Then
                        Dim CellRange As C1.Win.C1FlexGrid.CellRange
                        CellRange = Me.fgEmissao.GetCellRange(i, 1, i, Me.fgEmissao.Cols.Count - 1)
                        CellRange.Style = Me.fgEmissao.Styles("vermelho")

                    End If
                Catch ex As Exception

                End Try
            Next

        ElseIf GuiaContaBanco.IsSelected Then


            Dim custoMediaInativo As C1.Win.C1FlexGrid.CellStyle

            custoMediaInativo = Me.fgContaBanco.Styles.Add("vermelho")
            custoMediaInativo.ForeColor = Color.Red
            Dim i As Integer

            For i = 1 To Me.fgContaBanco.Rows.Count - 1
                Try
                    ' The ContaBanco grid keeps its flag one column earlier than the Vencto and
                    ' Emissao grids.
                    If Me.fgContaBanco.Item(i, 18).ToString = "V" Then
                        Dim CellRange As C1.Win.C1FlexGrid.CellRange
                        CellRange = Me.fgContaBanco.GetCellRange(i, 1, i, Me.fgContaBanco.Cols.Count - 1)
                        CellRange.Style = Me.fgContaBanco.Styles("vermelho")

                    End If
                Catch ex As Exception

                End Try
            Next
        ElseIf GuiaCliente.IsSelected Then


            Dim custoMediaInativo As C1.Win.C1FlexGrid.CellStyle

            custoMediaInativo = Me.fgCliente.Styles.Add("vermelho")
            custoMediaInativo.ForeColor = Color.Red
            Dim i As Integer

            For i = 1 To Me.fgCliente.Rows.Count - 1
                Try
                    If Me.fgCliente.Item(i, 18).ToString = "V" Then
                        Dim CellRange As C1.Win.C1FlexGrid.CellRange
                        CellRange = Me.fgCliente.GetCellRange(i, 1, i, Me.fgCliente.Cols.Count - 1)
                        CellRange.Style = Me.fgCliente.Styles("vermelho")

                    End If
                Catch ex As Exception

                End Try
            Next
        ElseIf GuiaRepresentante.IsSelected Then


            Dim custoMediaInativo As C1.Win.C1FlexGrid.CellStyle

            custoMediaInativo = Me.fgRepresentante.Styles.Add("vermelho")
            custoMediaInativo.ForeColor = Color.Red
            Dim i As Integer

            For i = 1 To Me.fgRepresentante.Rows.Count - 1
                Try
                    If Me.fgRepresentante.Item(i, 18).ToString = "V" Then
                        Dim CellRange As C1.Win.C1FlexGrid.CellRange
                        CellRange = Me.fgRepresentante.GetCellRange(i, 1, i, Me.fgRepresentante.Cols.Count - 1)
                        CellRange.Style = Me.fgRepresentante.Styles("vermelho")

                    End If
                Catch ex As Exception

                End Try
            Next
        ElseIf GuiaCidade.IsSelected Then


            Dim custoMediaInativo As C1.Win.C1FlexGrid.CellStyle

            custoMediaInativo = Me.fgCidade.Styles.Add("vermelho")
            custoMediaInativo.ForeColor = Color.Red
            Dim i As Integer

            For i = 1 To Me.fgCidade.Rows.Count - 1
                Try
                    If Me.fgCidade.Item(i, 18).ToString = "V" Then
                        Dim CellRange As C1.Win.C1FlexGrid.CellRange
                        CellRange = Me.fgCidade.GetCellRange(i, 1, i, Me.fgCidade.Cols.Count - 1)
                        CellRange.Style = Me.fgCidade.Styles("vermelho")

                    End If
                Catch ex As Exception

                End Try
            Next

        ElseIf GuiaCobranca.IsSelected Then


            Dim custoMediaInativo As C1.Win.C1FlexGrid.CellStyle

            custoMediaInativo = Me.fgCobranca.Styles.Add("vermelho")
            custoMediaInativo.ForeColor = Color.Red
            Dim i As Integer

            For i = 1 To Me.fgCobranca.Rows.Count - 1
                Try
                    ' Cobranca is the only grid whose flag sits in column 17.
                    If Me.fgCobranca.Item(i, 17).ToString = "V" Then
                        Dim CellRange As C1.Win.C1FlexGrid.CellRange
                        CellRange = Me.fgCobranca.GetCellRange(i, 1, i, Me.fgCobranca.Cols.Count - 1)
                        CellRange.Style = Me.fgCobranca.Styles("vermelho")

                    End If
                Catch ex As Exception

                End Try
            Next

        ElseIf GuiaContaReceita.IsSelected Then

            Dim custoMediaInativo As C1.Win.C1FlexGrid.CellStyle

            custoMediaInativo = Me.fgContaCusto.Styles.Add("vermelho")
            custoMediaInativo.ForeColor = Color.Red
            Dim i As Integer

            For i = 1 To Me.fgContaCusto.Rows.Count - 1
                Try
                    ' The ContaCusto grid shown on the ContaReceita tab uses column 18 like most
                    ' other grids.
                    If Me.fgContaCusto.Item(i, 18).ToString = "V" Then
                        Dim CellRange As C1.Win.C1FlexGrid.CellRange
                        CellRange = Me.fgContaCusto.GetCellRange(i, 1, i, Me.fgContaCusto.Cols.Count - 1)
                        CellRange.Style = Me.fgContaCusto.Styles("vermelho")

                    End If
                Catch ex As Exception

                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' Collapses the selected tab's outline by one level and redraws it; this handler and the
    ''' expand handler test Emissao before Vencto, unlike the other handlers.
    ''' </summary>
    Private Sub bt_contrair_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If GuiaEmissao.IsSelected Then
            ' The level never drops below 0. For example, a level of 2 becomes 1 and the grid then
            ' shows level 1; at 0 it stays 0 and the grid is simply redrawn at 0.
            If Me.nivelContraidoEmissao > 0 Then
                Me.nivelContraidoEmissao -= 1
            End If
            ' Tree.Show is called even when the level did not change, so clicking at the limit
            ' still reapplies the outline view.
            Me.fgEmissao.Tree.Show(Me.nivelContraidoEmissao)
        ElseIf GuiaVencto.IsSelected Then
            If Me.nivelContraidoVencto > 0 Then
                Me.nivelContraidoVencto -= 1
            End If
            Me.fgVencto.Tree.Show(Me.nivelContraidoVencto)
        ElseIf GuiaContaBanco.IsSelected Then
            If Me.nivelContraidoContaBanco > 0 Then
                Me.nivelContraidoContaBanco -= 1
            End If
            Me.fgContaBanco.Tree.Show(Me.nivelContraidoContaBanco)
        ElseIf GuiaCliente.IsSelected Then
            If Me.nivelContraidoCliente > 0 Then
                Me.nivelContraidoCliente -= 1
            End If
            Me.fgCliente.Tree.Show(Me.nivelContraidoCliente)
        ElseIf GuiaRepresentante.IsSelected Then
            If Me.nivelContraidoRepresentante > 0 Then
                Me.nivelContraidoRepresentante -= 1
            End If
            Me.fgRepresentante.Tree.Show(Me.nivelContraidoRepresentante)
        ElseIf GuiaCidade.IsSelected Then
            If Me.nivelContraidoCidade > 0 Then
                Me.nivelContraidoCidade -= 1
            End If
            Me.fgCidade.Tree.Show(Me.nivelContraidoCidade)
        ElseIf GuiaCobranca.IsSelected Then
            If Me.nivelContraidoCobranca > 0 Then
                Me.nivelContraidoCobranca -= 1
            End If
            Me.fgCobranca.Tree.Show(Me.nivelContraidoCobranca)
        ElseIf GuiaContaReceita.IsSelected Then
            ' Uses the ContaCusto counter, matching the grid shown on the ContaReceita tab.
            If Me.nivelContraidoContaCusto > 0 Then
                Me.nivelContraidoContaCusto -= 1
            End If
            Me.fgContaCusto.Tree.Show(Me.nivelContraidoContaCusto)
        End If
    End Sub

    ''' <summary>
    ''' Expands the selected tab's outline by one level; it shares each tab's level field with the
    ''' collapse handler, so the two move one counter up and down.
    ''' </summary>
    Private Sub bt_expandir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If GuiaEmissao.IsSelected Then
            ' The test is "less than max + 1", so the level can reach one above maxNiveis. With
            ' maxNiveisEmissao = 3, clicks raise the level 0, 1, 2, 3, 4 and then stop at 4.
            If Me.nivelContraidoEmissao < Me.maxNiveisEmissao + 1 Then
                Me.nivelContraidoEmissao += 1
            End If
            ' As in collapse, the outline is redrawn on every click, including when the level is
            ' already at its cap.
            Me.fgEmissao.Tree.Show(Me.nivelContraidoEmissao)
        ElseIf GuiaVencto.IsSelected Then
            If Me.nivelContraidoVencto < Me.maxNiveisVencto + 1 Then
                Me.nivelContraidoVencto += 1
            End If
            Me.fgVencto.Tree.Show(Me.nivelContraidoVencto)
        ElseIf GuiaContaBanco.IsSelected Then
            If Me.nivelContraidoContaBanco < Me.maxNiveisContaBanco + 1 Then
                Me.nivelContraidoContaBanco += 1
            End If
            Me.fgContaBanco.Tree.Show(Me.nivelContraidoContaBanco)
        ElseIf GuiaCliente.IsSelected Then
            If Me.nivelContraidoCliente < Me.maxNiveisCliente + 1 Then
                Me.nivelContraidoCliente += 1
            End If
            Me.fgCliente.Tree.Show(Me.nivelContraidoCliente)
        ElseIf GuiaRepresentante.IsSelected Then
            If Me.nivelContraidoRepresentante < Me.maxNiveisRepresentante + 1 Then
                Me.nivelContraidoRepresentante += 1
            End If
            Me.fgRepresentante.Tree.Show(Me.nivelContraidoRepresentante)
        ElseIf GuiaCidade.IsSelected Then
            If Me.nivelContraidoCidade < Me.maxNiveisCidade + 1 Then
                Me.nivelContraidoCidade += 1
            End If
            Me.fgCidade.Tree.Show(Me.nivelContraidoCidade)
        ElseIf GuiaCobranca.IsSelected Then
            If Me.nivelContraidoCobranca < Me.maxNiveisCobranca + 1 Then
                Me.nivelContraidoCobranca += 1
            End If
            Me.fgCobranca.Tree.Show(Me.nivelContraidoCobranca)
        ElseIf GuiaContaReceita.IsSelected Then
            ' The cap comes from maxNiveisContaCusto, which must be kept in step with the
            ' ContaCusto grid's grouping depth.
            If Me.nivelContraidoContaCusto < Me.maxNiveisContaCusto + 1 Then
                Me.nivelContraidoContaCusto += 1
            End If
            Me.fgContaCusto.Tree.Show(Me.nivelContraidoContaCusto)
        End If
    End Sub

    ''' <summary>
    ''' Saves the selected tab's grid to an Excel file chosen by the user, using a shared save
    ''' dialog whose default name and filter are reset on every click.
    ''' </summary>
    Private Sub BtExportarExcel_1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If GuiaVencto.IsSelected Then
            Try
                ' The default name is set before ShowDialog, so the dialog opens with this name
                ' even if another tab's name was used last time.
                Me.DialogoBox.FileName = "Vencto.xls"     ' Default file name
                Me.DialogoBox.Filter = "Arquivos de Excel |*.xls"
                ' Cancelling the dialog skips the save and shows no message.
                If Me.DialogoBox.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Guards against an empty file name returned with OK; in that case nothing is
                    ' saved and no message appears.
                    If Me.DialogoBox.FileName.ToString.Length > 0 Then
                        ' SaveExcel writes the grid as displayed, so the red row style and current
                        ' outline state set by the other handlers affect what the user sees in the
                        ' file.
                        Me.fgVencto.SaveExcel(Me.DialogoBox.FileName.ToString)
                        ' The success message is shown only after SaveExcel returns without
                        ' throwing.
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If
            Catch
                ' A bare Catch handles every failure in the block, including ones from the dialog
                ' itself, with the same folder permission message.
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaEmissao.IsSelected Then
            Try
                Me.DialogoBox.FileName = "Emissao.xls"     ' Default file name
                Me.DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If Me.DialogoBox.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If Me.DialogoBox.FileName.ToString.Length > 0 Then
                        Me.fgEmissao.SaveExcel(Me.DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaContaBanco.IsSelected Then
            Try
                Me.DialogoBox.FileName = "ReceberContaBanco.xls"     ' Default file name
                Me.DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If Me.DialogoBox.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If Me.DialogoBox.FileName.ToString.Length > 0 Then
                        Me.fgContaBanco.SaveExcel(Me.DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaCliente.IsSelected Then
            Try
                Me.DialogoBox.FileName = "ReceberCliente.xls"     ' Default file name
                Me.DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If Me.DialogoBox.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If Me.DialogoBox.FileName.ToString.Length > 0 Then
                        Me.fgCliente.SaveExcel(Me.DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaRepresentante.IsSelected Then
            Try
                Me.DialogoBox.FileName = "ReceberRepresentante.xls"     ' Default file name
                Me.DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If Me.DialogoBox.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If Me.DialogoBox.FileName.ToString.Length > 0 Then
                        Me.fgRepresentante.SaveExcel(Me.DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaCidade.IsSelected Then
            Try
                Me.DialogoBox.FileName = "ReceberCidade.xls"     ' Default file name
                Me.DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If Me.DialogoBox.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If Me.DialogoBox.FileName.ToString.Length > 0 Then
                        Me.fgCidade.SaveExcel(Me.DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaCobranca.IsSelected Then
            Try
                Me.DialogoBox.FileName = "ReceberCobranca.xls"     ' Default file name
                Me.DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If Me.DialogoBox.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If Me.DialogoBox.FileName.ToString.Length > 0 Then
                        Me.fgCobranca.SaveExcel(Me.DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaContaReceita.IsSelected Then
            Try
                ' The default file name follows the tab name ContaReceita while the data comes
                ' from the ContaCusto grid.
                Me.DialogoBox.FileName = "ReceberContaReceita.xls"     ' Default file name
                Me.DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If Me.DialogoBox.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If Me.DialogoBox.FileName.ToString.Length > 0 Then
                        ' Exports fgContaCusto, the grid tied to the ContaReceita tab in every
                        ' handler here.
                        Me.fgContaCusto.SaveExcel(Me.DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If
            Catch
                ' Any failure on this tab falls through to the same folder permission message used
                ' by the other tabs.
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        End If
    End Sub

#End Region

End Class
