' Handles two toolbar actions for a tabbed report form: stepping the tree outline of the visible
' tab's grid up by one level, and saving that grid to an .xls file. Each tab has its own grid and
' its own collapse-level field, so tabs keep their depth independently. The collapse handler
' lowers the selected tab's level, passes it to the grid's Tree.Show, and on several grids hides
' the detail columns once the level reaches zero. The export handler reuses the single DialogoBox
' save dialog, giving it a tab-specific default name before each display.
Partial Public Class FormRelatNFArvore
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each tab is tested in turn and, when selected, its level field is lowered by one and pushed
    ''' into Tree.Show. Only that selected tab's field changes, so switching tabs and clicking again
    ''' starts from that tab's own remembered depth. Repeated clicks walk one tab's outline up one
    ''' level at a time until it stops at the top.
    ''' </summary>
    Private Sub bt_contrair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If GuiaNotas.IsSelected Then
            ' The guard keeps the level from going below zero: from 2 a click gives 1, then 0, and
            ' further clicks leave it at 0 and just reapply Tree.Show(0).
            If nivelContraido > 0 Then nivelContraido -= 1
            fg.Tree.Show(nivelContraido)
        End If
        ' These checks are separate If blocks, not an ElseIf chain, so every selected-tab test is
        ' evaluated on each click.
        If GuiaNFProdutosSTIPI.IsSelected Then
            If nivelContraidoNFProdutosSTIPI > 0 Then nivelContraidoNFProdutosSTIPI -= 1
            fgProdutoNFSTIPI.Tree.Show(nivelContraidoNFProdutosSTIPI)
        End If
        If GuiaCFOP.IsSelected Then
            If nivelContraidoCFOP > 0 Then nivelContraidoCFOP -= 1
            fgCFOP.Tree.Show(nivelContraidoCFOP)
        End If
        If GuiaAnaliseFamilia.IsSelected Then
            If nivelContraidoFamilia > 0 Then nivelContraidoFamilia -= 1
            fgCurvaFamiliaProduto.Tree.Show(nivelContraidoFamilia)
            ' Columns 3 to 5 are tied to the level just set: at level 0 they are hidden, at 1 or
            ' more they are shown again. Example: from level 1 a click gives 0, so Tree.Show(0)
            ' runs and the three columns disappear.
            If nivelContraidoFamilia < 1 Then
                fgCurvaFamiliaProduto.Cols(3).Visible = False
                fgCurvaFamiliaProduto.Cols(4).Visible = False
                fgCurvaFamiliaProduto.Cols(5).Visible = False
            Else
                fgCurvaFamiliaProduto.Cols(3).Visible = True
                fgCurvaFamiliaProduto.Cols(4).Visible = True
                fgCurvaFamiliaProduto.Cols(5).Visible = True
            End If
        End If
        If GuiaPedidosEmissao.IsSelected Then
            If nivelContraidoEmissao > 0 Then nivelContraidoEmissao -= 1
            fgEmissao.Tree.Show(nivelContraidoEmissao)
            ' For this grid the toggle covers five columns, 3 through 7, hidden together at level
            ' 0 and restored together at any higher level.
            If nivelContraidoEmissao < 1 Then
                fgEmissao.Cols(3).Visible = False
                fgEmissao.Cols(4).Visible = False
                fgEmissao.Cols(5).Visible = False
                fgEmissao.Cols(6).Visible = False
                fgEmissao.Cols(7).Visible = False
            Else
                fgEmissao.Cols(3).Visible = True
                fgEmissao.Cols(4).Visible = True
                fgEmissao.Cols(5).Visible = True
                fgEmissao.Cols(6).Visible = True
                fgEmissao.Cols(7).Visible = True
            End If
        End If
        If GuiaPedidosCliente.IsSelected Then
            If nivelContraidoCliente > 0 Then nivelContraidoCliente -= 1
            fgCliente.Tree.Show(nivelContraidoCliente)
            ' Same five-column rule as the emission grid, driven by this tab's own level field.
            If nivelContraidoCliente < 1 Then
                fgCliente.Cols(3).Visible = False
                fgCliente.Cols(4).Visible = False
                fgCliente.Cols(5).Visible = False
                fgCliente.Cols(6).Visible = False
                fgCliente.Cols(7).Visible = False
            Else
                fgCliente.Cols(3).Visible = True
                fgCliente.Cols(4).Visible = True
                fgCliente.Cols(5).Visible = True
                fgCliente.Cols(6).Visible = True
                fgCliente.Cols(7).Visible = True
            End If
        End If
        If GuiaRepresentante.IsSelected Then
            If nivelContraidoRepres > 0 Then nivelContraidoRepres -= 1
            fgRepresentante.Tree.Show(nivelContraidoRepres)
            ' Again columns 3 to 7 follow this tab's level, with level 0 hiding them and anything
            ' above showing them.
            If nivelContraidoRepres < 1 Then
                fgRepresentante.Cols(3).Visible = False
                fgRepresentante.Cols(4).Visible = False
                fgRepresentante.Cols(5).Visible = False
                fgRepresentante.Cols(6).Visible = False
                fgRepresentante.Cols(7).Visible = False
            Else
                fgRepresentante.Cols(3).Visible = True
                fgRepresentante.Cols(4).Visible = True
                fgRepresentante.Cols(5).Visible = True
                fgRepresentante.Cols(6).Visible = True
                fgRepresentante.Cols(7).Visible = True
            End If
        End If
        If GuiaPedidosSituacao.IsSelected Then
            If nivelContraidoSituacao > 0 Then nivelContraidoSituacao -= 1
            fgSituacao.Tree.Show(nivelContraidoSituacao)
            ' The situation grid applies the same five-column toggle based on its own level.
            If nivelContraidoSituacao < 1 Then
                fgSituacao.Cols(3).Visible = False
                fgSituacao.Cols(4).Visible = False
                fgSituacao.Cols(5).Visible = False
                fgSituacao.Cols(6).Visible = False
                fgSituacao.Cols(7).Visible = False
            Else
                fgSituacao.Cols(3).Visible = True
                fgSituacao.Cols(4).Visible = True
                fgSituacao.Cols(5).Visible = True
                fgSituacao.Cols(6).Visible = True
                fgSituacao.Cols(7).Visible = True
            End If
        End If
        If GuiaPedidosCidade.IsSelected Then
            If nivelContraidoCidade > 0 Then nivelContraidoCidade -= 1
            fgCidade.Tree.Show(nivelContraidoCidade)
            ' The city grid hides or shows columns 3 to 7 by the same level test.
            If nivelContraidoCidade < 1 Then
                fgCidade.Cols(3).Visible = False
                fgCidade.Cols(4).Visible = False
                fgCidade.Cols(5).Visible = False
                fgCidade.Cols(6).Visible = False
                fgCidade.Cols(7).Visible = False
            Else
                fgCidade.Cols(3).Visible = True
                fgCidade.Cols(4).Visible = True
                fgCidade.Cols(5).Visible = True
                fgCidade.Cols(6).Visible = True
                fgCidade.Cols(7).Visible = True
            End If
        End If
        If GuiaCidadeProduto.IsSelected Then
            If nivelContraidoCidadeProduto > 0 Then nivelContraidoCidadeProduto -= 1
            fgCidadeProduto.Tree.Show(nivelContraidoCidadeProduto)
            ' Unlike the order-based grids, this one toggles only columns 3 to 5.
            If nivelContraidoCidadeProduto < 1 Then
                fgCidadeProduto.Cols(3).Visible = False
                fgCidadeProduto.Cols(4).Visible = False
                fgCidadeProduto.Cols(5).Visible = False
            Else
                fgCidadeProduto.Cols(3).Visible = True
                fgCidadeProduto.Cols(4).Visible = True
                fgCidadeProduto.Cols(5).Visible = True
            End If
        End If

        ' This block and the products block form one If/ElseIf, so the products tab is examined
        ' only when the state tab is not selected.
        If GuiaPedidosEstado.IsSelected Then
            If nivelContraidoEstado > 0 Then nivelContraidoEstado -= 1
            fgEstado.Tree.Show(nivelContraidoEstado)
            ' Columns 3 to 7 of the state grid follow the same level-zero rule as the other
            ' order-based grids.
            If nivelContraidoEstado < 1 Then
                fgEstado.Cols(3).Visible = False
                fgEstado.Cols(4).Visible = False
                fgEstado.Cols(5).Visible = False
                fgEstado.Cols(6).Visible = False
                fgEstado.Cols(7).Visible = False
            Else
                fgEstado.Cols(3).Visible = True
                fgEstado.Cols(4).Visible = True
                fgEstado.Cols(5).Visible = True
                fgEstado.Cols(6).Visible = True
                fgEstado.Cols(7).Visible = True
            End If
        ElseIf GuiaProdutos.IsSelected Then
            If nivelContraidoProduto > 0 Then nivelContraidoProduto -= 1
            ' The products grid only re-shows its outline at the new level; its columns are left
            ' untouched at every level.
            fgProduto.Tree.Show(nivelContraidoProduto)
        End If
    End Sub
    Private Sub bt_retirarCores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The click is forwarded unchanged to MostrarCores, which decides everything the button
        ' does.
        MostrarCores()
    End Sub
    ''' <summary>
    ''' Exactly one branch runs: the If/ElseIf chain exports the first selected tab in the listed
    ''' order, and nothing happens when none of these tabs is selected. Three curve tabs appear here
    ''' but not in the collapse handler, so they can be exported but not stepped by level.
    ''' </summary>
    Private Sub BtExportarExcel_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If GuiaNotas.IsSelected Then
            Try
                ' The shared dialog keeps the previous path, so the default name and filter are
                ' reset on every export; without this, a name chosen for another tab would be
                ' offered again.
                DialogoBox.FileName = "Notas.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                ' Saving happens only when the user confirms and a non-empty name comes back;
                ' cancelling skips both the save and the success message.
                If DialogoBox.ShowDialog = DialogResult.OK AndAlso DialogoBox.FileName.ToString.Length > 0 Then
                    fg.SaveExcel(DialogoBox.FileName.ToString)
                    MessageBox.Show("Relatório exportado com sucesso")
                End If
            Catch
                ' Any exception from showing the dialog or from SaveExcel lands here, so failures
                ' other than folder permissions also produce this permission message.
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaNFProdutosSTIPI.IsSelected Then
            Try
                DialogoBox.FileName = "NotasProdutosSTIPI.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog = DialogResult.OK AndAlso DialogoBox.FileName.ToString.Length > 0 Then
                    ' Saves the ST/IPI products grid, the tab handled second in both this chain
                    ' and the collapse handler.
                    fgProdutoNFSTIPI.SaveExcel(DialogoBox.FileName.ToString)
                    MessageBox.Show("Relatório exportado com sucesso")
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaCFOP.IsSelected Then
            Try
                DialogoBox.FileName = "NotasCFOP.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog = DialogResult.OK AndAlso DialogoBox.FileName.ToString.Length > 0 Then
                    fgCFOP.SaveExcel(DialogoBox.FileName.ToString)
                    MessageBox.Show("Relatório exportado com sucesso")
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaProdutos.IsSelected Then
            Try
                DialogoBox.FileName = "NotasProdutos.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog = DialogResult.OK AndAlso DialogoBox.FileName.ToString.Length > 0 Then
                    fgProduto.SaveExcel(DialogoBox.FileName.ToString)
                    MessageBox.Show("Relatório exportado com sucesso")
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaCurvaProdutos.IsSelected Then
            Try
                DialogoBox.FileName = "CurvaProdutosNF.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog = DialogResult.OK AndAlso DialogoBox.FileName.ToString.Length > 0 Then
                    fgCurvaProduto.SaveExcel(DialogoBox.FileName.ToString)
                    MessageBox.Show("Relatório exportado com sucesso")
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaCurvaABCClientes.IsSelected Then
            Try
                DialogoBox.FileName = "CurvaClientesNF.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog = DialogResult.OK AndAlso DialogoBox.FileName.ToString.Length > 0 Then
                    fgCurvaClientes.SaveExcel(DialogoBox.FileName.ToString)
                    MessageBox.Show("Relatório exportado com sucesso")
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaCurvaABCRepresentante.IsSelected Then
            Try
                DialogoBox.FileName = "CurvaABCRepres.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog = DialogResult.OK AndAlso DialogoBox.FileName.ToString.Length > 0 Then
                    fgCurvaRepresentante.SaveExcel(DialogoBox.FileName.ToString)
                    MessageBox.Show("Relatório exportado com sucesso")
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaAnaliseFamilia.IsSelected Then
            Try
                DialogoBox.FileName = "AnaliseFamiliaNF.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog = DialogResult.OK AndAlso DialogoBox.FileName.ToString.Length > 0 Then
                    fgCurvaFamiliaProduto.SaveExcel(DialogoBox.FileName.ToString)
                    MessageBox.Show("Relatório exportado com sucesso")
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaPedidosEmissao.IsSelected Then
            Try
                DialogoBox.FileName = "NotasEmissao.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog = DialogResult.OK AndAlso DialogoBox.FileName.ToString.Length > 0 Then
                    fgEmissao.SaveExcel(DialogoBox.FileName.ToString)
                    MessageBox.Show("Relatório exportado com sucesso")
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaPedidosCliente.IsSelected Then
            Try
                DialogoBox.FileName = "NotasCliente.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog = DialogResult.OK AndAlso DialogoBox.FileName.ToString.Length > 0 Then
                    fgCliente.SaveExcel(DialogoBox.FileName.ToString)
                    MessageBox.Show("Relatório exportado com sucesso")
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaRepresentante.IsSelected Then
            Try
                DialogoBox.FileName = "NotasRepresentante.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog = DialogResult.OK AndAlso DialogoBox.FileName.ToString.Length > 0 Then
                    fgRepresentante.SaveExcel(DialogoBox.FileName.ToString)
                    MessageBox.Show("Relatório exportado com sucesso")
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaPedidosSituacao.IsSelected Then
            Try
                DialogoBox.FileName = "NotasSituacao.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog = DialogResult.OK AndAlso DialogoBox.FileName.ToString.Length > 0 Then
                    fgSituacao.SaveExcel(DialogoBox.FileName.ToString)
                    MessageBox.Show("Relatório exportado com sucesso")
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaPedidosCidade.IsSelected Then
            Try
                DialogoBox.FileName = "NotasCidade.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog = DialogResult.OK AndAlso DialogoBox.FileName.ToString.Length > 0 Then
                    fgCidade.SaveExcel(DialogoBox.FileName.ToString)
                    MessageBox.Show("Relatório exportado com sucesso")
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaCidadeProduto.IsSelected Then
            ' The city-product grid is saved with whichever of its columns 3 to 5 are visible at
            ' the moment.
            Try
                DialogoBox.FileName = "NotasCidadeProduto.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog = DialogResult.OK AndAlso DialogoBox.FileName.ToString.Length > 0 Then
                    fgCidadeProduto.SaveExcel(DialogoBox.FileName.ToString)
                    MessageBox.Show("Relatório exportado com sucesso")
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaPedidosEstado.IsSelected Then
            Try
                DialogoBox.FileName = "NotasEstado.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog = DialogResult.OK AndAlso DialogoBox.FileName.ToString.Length > 0 Then
                    fgEstado.SaveExcel(DialogoBox.FileName.ToString)
                    MessageBox.Show("Relatório exportado com sucesso")
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        End If
    End Sub
End Class
