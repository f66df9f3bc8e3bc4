' Expand and contract buttons move the tree outline level of the report grid on the selected tab
' by one per click. Each grid keeps its own level field on the form, so each tab resumes at the
' level it was left at. bt_expandir_Click raises a level to at most its maximum plus one,
' bt_contrair_Click lowers it to no less than 0, and both then pass it to that grid's Tree.Show.
' For most grids, level 0 also hides the figure columns from index 3 and any higher level shows
' them, so both handlers must apply that rule the same way. The colours button hands its work to
' MostrarCores.
Imports C1.Win.C1FlexGrid
Imports System.drawing
Imports ClasseBelvebex

Partial Public Class FormRelatPedidoArvore
    Inherits System.Windows.Forms.Form

    
    ''' <summary>
    ''' Raises the level of the selected tab's grid by one and re-shows its outline at that level.
    ''' The cap lets a level reach one past its maximum: with maxNiveis = 3, clicks take
    ''' nivelContraido from 2 to 3 to 4, and later clicks keep it at 4. Each tab test is a separate
    ''' If, so every tab whose IsSelected is true is updated in the same click.
    ''' </summary>
    Private Sub bt_expandir_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If Me.GuiaPedidos.IsSelected Then
            ' The cap check comes before Tree.Show, so a click at the cap still re-shows the
            ' outline at the unchanged level.
            If Me.nivelContraido < maxNiveis + 1 Then
                Me.nivelContraido = Me.nivelContraido + 1
            End If
            ' C1FlexGrid's Tree.Show expands outline nodes up to the given level and collapses the
            ' deeper ones. This grid, unlike most of the others, has no columns toggled.
            Me.fg.Tree.Show(Me.nivelContraido)
        End If

        If Me.GuiaAnaliseFamilia.IsSelected Then
            If Me.nivelContraidoFamilia < maxNiveisFamilia + 1 Then
                Me.nivelContraidoFamilia = Me.nivelContraidoFamilia + 1
            End If
            Me.fgCurvaFamiliaProduto.Tree.Show(Me.nivelContraidoFamilia)
            ' Level 0 hides columns 3 to 5 of the family grid, and any level of 1 or more shows
            ' them. The contract handler runs the same test, so visibility follows whatever level
            ' was shown last.
            If Me.nivelContraidoFamilia < 1 Then
                Me.fgCurvaFamiliaProduto.Cols(3).visible = False
                Me.fgCurvaFamiliaProduto.Cols(4).visible = False
                Me.fgCurvaFamiliaProduto.Cols(5).visible = False
            Else
                Me.fgCurvaFamiliaProduto.Cols(3).visible = True
                Me.fgCurvaFamiliaProduto.Cols(4).visible = True
                Me.fgCurvaFamiliaProduto.Cols(5).visible = True
            End If
        End If

        ' The issue-date grid follows the same pattern but toggles five columns, 3 to 7. The
        ' client, situation, city and state grids below use the same range.
        If Me.GuiaPedidosEmissao.IsSelected Then
            If Me.nivelContraidoEmissao < maxNiveisEmissao + 1 Then
                Me.nivelContraidoEmissao = Me.nivelContraidoEmissao + 1
            End If
            Me.fgEmissao.Tree.Show(Me.nivelContraidoEmissao)
            If Me.nivelContraidoEmissao < 1 Then
                Me.fgEmissao.Cols(3).visible = False
                Me.fgEmissao.Cols(4).visible = False
                Me.fgEmissao.Cols(5).visible = False
                Me.fgEmissao.Cols(6).visible = False
                Me.fgEmissao.Cols(7).visible = False
            Else
                Me.fgEmissao.Cols(3).visible = True
                Me.fgEmissao.Cols(4).visible = True
                Me.fgEmissao.Cols(5).visible = True
                Me.fgEmissao.Cols(6).visible = True
                Me.fgEmissao.Cols(7).visible = True
            End If
        End If

        ' Client grid: same steps, with its own level field and its own maximum, maxNiveisCliente.
        If Me.GuiaPedidosCliente.IsSelected Then
            If Me.nivelContraidoCliente < maxNiveisCliente + 1 Then
                Me.nivelContraidoCliente = Me.nivelContraidoCliente + 1
            End If
            Me.fgCliente.Tree.Show(Me.nivelContraidoCliente)
            If Me.nivelContraidoCliente < 1 Then
                Me.fgCliente.Cols(3).visible = False
                Me.fgCliente.Cols(4).visible = False
                Me.fgCliente.Cols(5).visible = False
                Me.fgCliente.Cols(6).visible = False
                Me.fgCliente.Cols(7).visible = False
            Else
                Me.fgCliente.Cols(3).visible = True
                Me.fgCliente.Cols(4).visible = True
                Me.fgCliente.Cols(5).visible = True
                Me.fgCliente.Cols(6).visible = True
                Me.fgCliente.Cols(7).visible = True
            End If

        End If

        If Me.GuiaPedidosSituacao.IsSelected Then

            ' Each grid is capped by its own maximum, here maxNiveisSituacao, so one grid reaching
            ' its limit does not stop another from expanding.
            If Me.nivelContraidoSituacao < maxNiveisSituacao + 1 Then
                Me.nivelContraidoSituacao = Me.nivelContraidoSituacao + 1
            End If
            Me.fgSituacao.Tree.Show(Me.nivelContraidoSituacao)
            If Me.nivelContraidoSituacao < 1 Then
                Me.fgSituacao.Cols(3).visible = False
                Me.fgSituacao.Cols(4).visible = False
                Me.fgSituacao.Cols(5).visible = False
                Me.fgSituacao.Cols(6).visible = False
                Me.fgSituacao.Cols(7).visible = False
            Else
                Me.fgSituacao.Cols(3).visible = True
                Me.fgSituacao.Cols(4).visible = True
                Me.fgSituacao.Cols(5).visible = True
                Me.fgSituacao.Cols(6).visible = True
                Me.fgSituacao.Cols(7).visible = True
            End If

        End If

        ' City grid: same steps, capped by maxNiveisCidade and toggling columns 3 to 7.
        If Me.GuiaPedidosCidade.IsSelected Then

            If Me.nivelContraidoCidade < maxNiveisCidade + 1 Then
                Me.nivelContraidoCidade = Me.nivelContraidoCidade + 1
            End If
            Me.fgCidade.Tree.Show(Me.nivelContraidoCidade)
            If Me.nivelContraidoCidade < 1 Then
                Me.fgCidade.Cols(3).visible = False
                Me.fgCidade.Cols(4).visible = False
                Me.fgCidade.Cols(5).visible = False
                Me.fgCidade.Cols(6).visible = False
                Me.fgCidade.Cols(7).visible = False
            Else
                Me.fgCidade.Cols(3).visible = True
                Me.fgCidade.Cols(4).visible = True
                Me.fgCidade.Cols(5).visible = True
                Me.fgCidade.Cols(6).visible = True
                Me.fgCidade.Cols(7).visible = True
            End If

        End If

        ' This If has an ElseIf that drives fgProduto. The ElseIf runs only while the products tab
        ' is the selected one.
        If Me.GuiaPedidosEstado.IsSelected Then

            ' Worked case: with maxNiveisEstado = 2 and the level at 0, three clicks give 1, 2 and
            ' 3, and a fourth click leaves it at 3.
            If Me.nivelContraidoEstado < maxNiveisEstado + 1 Then
                Me.nivelContraidoEstado = Me.nivelContraidoEstado + 1
            End If
            Me.fgEstado.Tree.Show(Me.nivelContraidoEstado)
            If Me.nivelContraidoEstado < 1 Then
                Me.fgEstado.Cols(3).visible = False
                Me.fgEstado.Cols(4).visible = False
                Me.fgEstado.Cols(5).visible = False
                Me.fgEstado.Cols(6).visible = False
                Me.fgEstado.Cols(7).visible = False
            Else
                Me.fgEstado.Cols(3).visible = True
                Me.fgEstado.Cols(4).visible = True
                Me.fgEstado.Cols(5).visible = True
                Me.fgEstado.Cols(6).visible = True
                Me.fgEstado.Cols(7).visible = True
            End If


        ElseIf Me.GuiaProdutos.IsSelected Then

            ' This branch runs only while the products tab is selected, so other tabs leave the
            ' product grid's level alone. It is capped by maxNiveis, which the orders grid also
            ' uses, not by a limit of its own.
            If Me.nivelContraidoProduto < maxNiveis + 1 Then
                Me.nivelContraidoProduto = Me.nivelContraidoProduto + 1
            End If
            ' fgProduto has no column toggling, so its columns stay as they are at every level,
            ' including 0.
            Me.fgProduto.Tree.Show(Me.nivelContraidoProduto)

        End If

    End Sub

    ''' <summary>
    ''' Lowers the grouping level by one on the selected tab only. It mirrors bt_expandir_Click
    ''' branch for branch, including the column hiding at level 0 and the fgProduto ElseIf on the
    ''' state tab.
    ''' </summary>
    Private Sub bt_contrair_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Contracting stops at 0. With nivelContraido = 1, one click gives 0, and further clicks
        ' keep 0 while still re-showing the outline.
        If Me.GuiaPedidos.IsSelected Then


            If Me.nivelContraido > 0 Then
                Me.nivelContraido = Me.nivelContraido - 1
            End If
            Me.fg.Tree.Show(Me.nivelContraido)


        End If

        ' For the family grid, dropping to 0 hides columns 3 to 5 again, undoing what the expand
        ' handler showed.
        If Me.GuiaAnaliseFamilia.IsSelected Then
            If Me.nivelContraidoFamilia > 0 Then
                Me.nivelContraidoFamilia = Me.nivelContraidoFamilia - 1
            End If
            Me.fgCurvaFamiliaProduto.Tree.Show(Me.nivelContraidoFamilia)
            If Me.nivelContraidoFamilia < 1 Then
                Me.fgCurvaFamiliaProduto.Cols(3).visible = False
                Me.fgCurvaFamiliaProduto.Cols(4).visible = False
                Me.fgCurvaFamiliaProduto.Cols(5).visible = False
            Else
                Me.fgCurvaFamiliaProduto.Cols(3).visible = True
                Me.fgCurvaFamiliaProduto.Cols(4).visible = True
                Me.fgCurvaFamiliaProduto.Cols(5).visible = True
            End If
        End If

        ' Going from 1 to 0 here hides columns 3 to 7, and a later expand click shows them again.
        If Me.GuiaPedidosEmissao.IsSelected Then
            If Me.nivelContraidoEmissao > 0 Then
                Me.nivelContraidoEmissao = Me.nivelContraidoEmissao - 1
            End If
            Me.fgEmissao.Tree.Show(Me.nivelContraidoEmissao)
            If Me.nivelContraidoEmissao < 1 Then
                Me.fgEmissao.Cols(3).visible = False
                Me.fgEmissao.Cols(4).visible = False
                Me.fgEmissao.Cols(5).visible = False
                Me.fgEmissao.Cols(6).visible = False
                Me.fgEmissao.Cols(7).visible = False
            Else
                Me.fgEmissao.Cols(3).visible = True
                Me.fgEmissao.Cols(4).visible = True
                Me.fgEmissao.Cols(5).visible = True
                Me.fgEmissao.Cols(6).visible = True
                Me.fgEmissao.Cols(7).visible = True
            End If

        End If

        ' Client grid: the same floor of 0 and the same column rule as in the expand handler.
        If Me.GuiaPedidosCliente.IsSelected Then
            If Me.nivelContraidoCliente > 0 Then
                Me.nivelContraidoCliente = Me.nivelContraidoCliente - 1
            End If
            Me.fgCliente.Tree.Show(Me.nivelContraidoCliente)
            If Me.nivelContraidoCliente < 1 Then
                Me.fgCliente.Cols(3).visible = False
                Me.fgCliente.Cols(4).visible = False
                Me.fgCliente.Cols(5).visible = False
                Me.fgCliente.Cols(6).visible = False
                Me.fgCliente.Cols(7).visible = False
            Else
                Me.fgCliente.Cols(3).visible = True
                Me.fgCliente.Cols(4).visible = True
                Me.fgCliente.Cols(5).visible = True
                Me.fgCliente.Cols(6).visible = True
                Me.fgCliente.Cols(7).visible = True
            End If

        End If

        ' Situation grid: the level is lowered first and visibility is then decided from the new
        ' value.
        If Me.GuiaPedidosSituacao.IsSelected Then
            If Me.nivelContraidoSituacao > 0 Then
                Me.nivelContraidoSituacao = Me.nivelContraidoSituacao - 1
            End If
            Me.fgSituacao.Tree.Show(Me.nivelContraidoSituacao)
            If Me.nivelContraidoSituacao < 1 Then
                Me.fgSituacao.Cols(3).visible = False
                Me.fgSituacao.Cols(4).visible = False
                Me.fgSituacao.Cols(5).visible = False
                Me.fgSituacao.Cols(6).visible = False
                Me.fgSituacao.Cols(7).visible = False
            Else
                Me.fgSituacao.Cols(3).visible = True
                Me.fgSituacao.Cols(4).visible = True
                Me.fgSituacao.Cols(5).visible = True
                Me.fgSituacao.Cols(6).visible = True
                Me.fgSituacao.Cols(7).visible = True
            End If

        End If

        ' City grid: same steps. At 0 only the outline's top level shows and columns 3 to 7 are
        ' hidden.
        If Me.GuiaPedidosCidade.IsSelected Then
            If Me.nivelContraidoCidade > 0 Then
                Me.nivelContraidoCidade = Me.nivelContraidoCidade - 1
            End If
            Me.fgCidade.Tree.Show(Me.nivelContraidoCidade)
            If Me.nivelContraidoCidade < 1 Then
                Me.fgCidade.Cols(3).visible = False
                Me.fgCidade.Cols(4).visible = False
                Me.fgCidade.Cols(5).visible = False
                Me.fgCidade.Cols(6).visible = False
                Me.fgCidade.Cols(7).visible = False
            Else
                Me.fgCidade.Cols(3).visible = True
                Me.fgCidade.Cols(4).visible = True
                Me.fgCidade.Cols(5).visible = True
                Me.fgCidade.Cols(6).visible = True
                Me.fgCidade.Cols(7).visible = True
            End If

        End If

        ' Like the expand handler, this block's ElseIf on the products tab is what updates
        ' fgProduto.
        If Me.GuiaPedidosEstado.IsSelected Then
            ' From the highest level the expand handler can reach, maxNiveisEstado + 1, it takes
            ' that many clicks to get back to 0. For example, with a maximum of 2, three clicks
            ' take the level from 3 to 0.
            If Me.nivelContraidoEstado > 0 Then
                Me.nivelContraidoEstado = Me.nivelContraidoEstado - 1
            End If
            Me.fgEstado.Tree.Show(Me.nivelContraidoEstado)
            If Me.nivelContraidoEstado < 1 Then
                Me.fgEstado.Cols(3).visible = False
                Me.fgEstado.Cols(4).visible = False
                Me.fgEstado.Cols(5).visible = False
                Me.fgEstado.Cols(6).visible = False
                Me.fgEstado.Cols(7).visible = False
            Else
                Me.fgEstado.Cols(3).visible = True
                Me.fgEstado.Cols(4).visible = True
                Me.fgEstado.Cols(5).visible = True
                Me.fgEstado.Cols(6).visible = True
                Me.fgEstado.Cols(7).visible = True
            End If

        ElseIf Me.GuiaProdutos.IsSelected Then


            ' The same floor of 0 applies here. The branch runs only on clicks made while the
            ' products tab is selected.
            If Me.nivelContraidoProduto > 0 Then
                Me.nivelContraidoProduto = Me.nivelContraidoProduto - 1
            End If
            ' As in the expand handler, only the outline changes here, and no fgProduto columns
            ' are hidden at level 0.
            Me.fgProduto.Tree.Show(Me.nivelContraidoProduto)


        End If

    End Sub 

    ''' <summary>
    ''' Delegates to MostrarCores and changes no level field or column visibility itself.
    ''' </summary>
    Private Sub bt_retirarCores_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call MostrarCores()
    End Sub


End Class
