Imports System.Reflection

''' <summary>
''' The module buttons of the main form: a click opens that module's menu of programs, and a
''' program chosen in it opens.
''' </summary>
Public Class ModulosTests

    ''' <summary>Presses and clicks a button as the mouse does, and lets the screen paint.</summary>
    Private Sub Clica(ByVal botao As Control)
        ' Both flags are needed because OnMouseDown and OnClick are protected instance members of
        ' Control, so a search of public members alone would not find them.
        Dim membros As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        ' The press comes before the click, with the left button at point 5,5, so a handler that
        ' reacts to the press sees the same order of events as a real mouse click.
        GetType(Control).GetMethod("OnMouseDown", membros).Invoke(botao, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        GetType(Control).GetMethod("OnClick", membros).Invoke(botao, {EventArgs.Empty})
        ' Pumping the message queue lets the context menu show and paint, so its Visible state can
        ' be read right after.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub BotaoFinanceiroMostraOsProgramasFinanceirosEAbreOEscolhido()
        ' The test logs out and back in as admin to start from a known session. An empty result
        ' from Entra means no message appeared during the login.
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Dim vistas As List(Of String) = Nothing
        Executa(Sub()
                    Dim principal As Global.Belvebex.Belvebex = Global.Belvebex.Belvebex.Default
                    ' Messages shown during the click are collected here, and the menu click's
                    ' messages are added later, so the test can end by asserting that none
                    ' appeared.
                    vistas = Mensagens(Sub() Clica(principal.BotaoFinanceiro))
                    Dim menu As ContextMenuStrip = principal.MenuFinanceiroCS
                    Assert.True(menu.Visible)
                    Dim programas As List(Of String) = Itens(menu.Items)
                    Assert.Contains("0723-Recebimento de títulos", programas)
                    Assert.Contains("9501-Consulta de títulos a pagar", programas)
                    ' The agenda program is left out of this menu, which shows the menu is
                    ' filtered to the financial module's programs.
                    Assert.DoesNotContain("1585-Agenda corporativa", programas)

                    Dim modulo As ToolStripMenuItem = DirectCast(menu.Items("Financeiro"), ToolStripMenuItem)
                    ' Each level is opened in turn because the items of a submenu are reached
                    ' through the DropDownItems of its parent.
                    modulo.ShowDropDown()
                    Dim consultas As ToolStripMenuItem = DirectCast(modulo.DropDownItems("Consultas"), ToolStripMenuItem)
                    consultas.ShowDropDown()
                    vistas.AddRange(Mensagens(Sub()
                                                  ' The program is picked by its code prefix. DoEvents
                                                  ' lets the form it opens be created before Aberto
                                                  ' searches for it.
                                                  consultas.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text.StartsWith("9501")).PerformClick()
                                                  Application.DoEvents()
                                              End Sub))
                    Dim tela As Form = Aberto("FormConsultaTituloPagar")
                    Assert.NotNull(tela)
                    ' The opened form and the menu are both closed, so no window stays open after
                    ' the test.
                    tela.Close()
                    menu.Close()
                End Sub)
        ' This is checked after Executa returns, so it covers messages from both the button click
        ' and the menu choice.
        Assert.Empty(vistas)
    End Sub
End Class
