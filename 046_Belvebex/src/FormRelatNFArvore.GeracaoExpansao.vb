' Two click handlers drive a tabbed report form whose pages each hold a tree-style FlexGrid. The
' generate handler checks which tab is selected and calls that tab's builder routine. The expand
' handler opens the active tab's grid one outline level further. Each tab keeps its own
' current-level counter and maximum-level field on the form, and these persist between clicks. For
' most tabs, the counter also decides whether detail columns are hidden or shown.
Imports ClasseBelvebex.Classes
Imports System.Data.Odbc
Imports System.Data.OracleClient
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid

Partial Public Class FormRelatNFArvore

#Region "VB"
    Inherits System.Windows.Forms.Form
#End Region

    ''' <summary>
    ''' Tabs are tested in a fixed order and only the first selected one runs its builder. Because
    ''' the chain ends in Else, a selected tab not listed here, or no selected tab at all, falls
    ''' through to the product curve builder.
    ''' </summary>
    Private Sub BtGerarConsulta_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If GuiaNotas.IsSelected = True Then

            Call MontaPlanilha()

        ElseIf GuiaProdutos.IsSelected = True Then

            Call MontaPlanilhaProdutos()

        ElseIf GuiaAnaliseFamilia.IsSelected = True Then

            Call MontaPlanilhaCurvaFamiliaProduto()

        ElseIf GuiaPedidosEmissao.IsSelected = True Then

            Call MontaPlanilhaEmissao()

        ElseIf GuiaPedidosCliente.IsSelected = True Then

            Call MontaPlanilhaCliente()

        ElseIf GuiaRepresentante.IsSelected = True Then

            Call MontaPlanilhaRepresentante()

        ElseIf GuiaPedidosSituacao.IsSelected = True Then

            Call MontaPlanilhaSituacao()

        ElseIf GuiaPedidosCidade.IsSelected = True Then

            Call MontaPlanilhaCidade()

        ElseIf GuiaPedidosEstado.IsSelected = True Then

            Call MontaPlanilhaEstado()

        ElseIf GuiaNFProdutosSTIPI.IsSelected = True Then

            Call MontaPlanilhaNFProdutosSTIPI()

        ElseIf GuiaCurvaABCClientes.IsSelected = True Then

            Call MontaPlanilhaCurvaClientes()

        ElseIf GuiaCurvaABCRepresentante.IsSelected = True Then

            Call MontaPlanilhaCurvaRepres()

        ElseIf GuiaCFOP.IsSelected = True Then

            Call MontaPlanilhaCFOP()

        ElseIf GuiaCidadeProduto.IsSelected = True Then

            Call MontaPlanilhaCidadeProduto()

        Else

            ' This is the default branch, so it also covers the product ABC curve tab, which has
            ' no explicit test of its own.
            Call MontaPlanilhaCurvaProdutos()

        End If

    End Sub


    ''' <summary>
    ''' Each tab block is a separate If, so only the selected tab's grid and counter change. The
    ''' exception is the products tab, which is chained by ElseIf to the state tab at the end. The
    ''' handler only increases counters and never lowers them.
    ''' </summary>
    Private Sub bt_expandir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        If GuiaNotas.IsSelected = True Then


            ' The counter is capped at maxNiveis + 1. For example, with maxNiveis = 2 the counter
            ' climbs 0, 1, 2, 3 and then stays at 3, so later clicks just reapply Show(3) without
            ' changing the grid.
            If nivelContraido < (maxNiveis + 1) Then
                nivelContraido = nivelContraido + 1
            End If

            ' Tree.Show expands outline nodes down to the given level and collapses those below
            ' it, so the grid view always matches the stored counter.
            fg.Tree.Show(nivelContraido)

        End If

        If GuiaNFProdutosSTIPI.IsSelected = True Then


            ' This tab uses the same capped increment with its own pair of fields, so its depth is
            ' independent of the notes grid.
            If nivelContraidoNFProdutosSTIPI < (maxNiveisNFProdutosSTIPI + 1) Then
                nivelContraidoNFProdutosSTIPI = nivelContraidoNFProdutosSTIPI + 1
            End If

            fgProdutoNFSTIPI.Tree.Show(nivelContraidoNFProdutosSTIPI)

        End If

        If GuiaCFOP.IsSelected = True Then


            ' The CFOP grid follows the same rule: one level deeper per click, up to its own
            ' maximum plus one.
            If nivelContraidoCFOP < (maxNiveisCFOP + 1) Then
                nivelContraidoCFOP = nivelContraidoCFOP + 1
            End If

            fgCFOP.Tree.Show(nivelContraidoCFOP)

        End If

        ' The family analysis tab also ties column visibility to depth, so the column state is
        ' recomputed after every expansion.
        If GuiaAnaliseFamilia.IsSelected = True Then


            If nivelContraidoFamilia < (maxNiveisFamilia + 1) Then
                nivelContraidoFamilia = nivelContraidoFamilia + 1
            End If

            fgCurvaFamiliaProduto.Tree.Show(nivelContraidoFamilia)

            ' Columns 3 to 5 stay hidden while the counter is still below 1 after the increment. A
            ' counter at -1 becomes 0 and the columns stay hidden; a counter at 0 becomes 1 and
            ' they appear.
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

        If GuiaPedidosEmissao.IsSelected = True Then

            If nivelContraidoEmissao < (maxNiveisEmissao + 1) Then
                nivelContraidoEmissao = nivelContraidoEmissao + 1
            End If

            fgEmissao.Tree.Show(nivelContraidoEmissao)

            ' The emission grid hides or shows five columns (3 to 7) by the same threshold of 1.
            ' These columns are made visible again once the tree shows at least level 1.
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

        If GuiaPedidosCliente.IsSelected = True Then

            ' The client tab repeats the pattern with its own counter and maximum, and the same
            ' five-column rule.
            If nivelContraidoCliente < (maxNiveisCliente + 1) Then
                nivelContraidoCliente = nivelContraidoCliente + 1
            End If

            fgCliente.Tree.Show(nivelContraidoCliente)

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

        If GuiaRepresentante.IsSelected = True Then


            ' The representative grid uses the same increment-then-cap logic before deciding on
            ' the visibility of columns 3 to 7.
            If nivelContraidoRepres < (maxNiveisRepres + 1) Then
                nivelContraidoRepres = nivelContraidoRepres + 1
            End If

            fgRepresentante.Tree.Show(nivelContraidoRepres)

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

        If GuiaPedidosSituacao.IsSelected = True Then

            ' The situation tab follows the same sequence: raise the counter, show that level,
            ' then set columns 3 to 7 by the threshold of 1.
            If nivelContraidoSituacao < (maxNiveisSituacao + 1) Then
                nivelContraidoSituacao = nivelContraidoSituacao + 1
            End If

            fgSituacao.Tree.Show(nivelContraidoSituacao)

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

        If GuiaPedidosCidade.IsSelected = True Then


            ' The city grid uses the same five-column threshold. Here the visibility check comes
            ' straight after Tree.Show.
            If nivelContraidoCidade < (maxNiveisCidade + 1) Then
                nivelContraidoCidade = nivelContraidoCidade + 1
            End If

            fgCidade.Tree.Show(nivelContraidoCidade)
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

        If GuiaCidadeProduto.IsSelected = True Then


            If nivelContraidoCidadeProduto < (maxNiveisCidadeProduto + 1) Then
                nivelContraidoCidadeProduto = nivelContraidoCidadeProduto + 1
            End If
            ' Unlike the other grouped tabs, columns 3 to 5 are shown on every click whatever the
            ' level, and before the tree is redrawn.
            fgCidadeProduto.Cols(3).Visible = True
            fgCidadeProduto.Cols(4).Visible = True
            fgCidadeProduto.Cols(5).Visible = True
            fgCidadeProduto.Tree.Show(nivelContraidoCidadeProduto)
        End If

        ' This If is joined to the products test below by ElseIf, so the products block runs only
        ' when the state tab is not selected.
        If GuiaPedidosEstado.IsSelected = True Then


            ' The state counter is capped at its own maximum plus one, like the other tabs.
            If nivelContraidoEstado < (maxNiveisEstado + 1) Then
                nivelContraidoEstado = nivelContraidoEstado + 1
            End If
            fgEstado.Tree.Show(nivelContraidoEstado)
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
        ElseIf GuiaProdutos.IsSelected = True Then
            ' The product grid's counter is capped by maxNiveis, the same maximum the notes tab
            ' uses, rather than a product-specific field. No columns are toggled on this tab.
            If nivelContraidoProduto < (maxNiveis + 1) Then
                nivelContraidoProduto = nivelContraidoProduto + 1
            End If

            fgProduto.Tree.Show(nivelContraidoProduto)
        End If

    End Sub

End Class
