Imports C1.Win.C1FlexGrid.Util
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Command
Imports C1.Win.C1Input.C1DateEdit
Imports C1.Win.C1SuperTooltip


Partial Public Class FormRelatPedidoArvore
    Inherits Form

    ' State of the coloured look on grid fgProduto, kept apart from mostraCores.
    Private mostraCoresProdutos As Boolean

    ''' <summary>
    ''' Toggles the group-level highlighting on the selected tab's grid only, between a six-colour
    ''' palette and plain white. Grids on other tabs keep whatever look they had.
    ''' </summary>
    Private Sub MostrarCores()
        ' CorEstilo holds no style of its own. Each assignment below points it at one named style
        ' inside the grid being handled, so the three writes after it change that grid's style
        ' directly. When none of the tested tabs is selected, it is never assigned.
        Dim CorEstilo As CellStyle

        ' Tabs are tested in this order and only the first selected one is handled. If none of
        ' them is selected, no style changes and no flag flips.
        If GuiaPedidos.IsSelected Then
            ' True means the palette is showing now, so this branch sets the grid back to white.
            ' The flag is flipped after all styles are set, and the next call does the opposite.
            If mostraCores Then
                ' Styles returns the grid's own named style, so changing it restyles every row at
                ' that level. The subtotal rows do not need to be rebuilt.
                CorEstilo = fg.Styles(CellStyleEnum.Subtotal0)
                ' The off state is a fixed White, not whatever background this level had before
                ' the first call. After one round trip, the grid's earlier subtotal colour is
                ' therefore not restored.
                CorEstilo.BackColor = Color.White
                ' Black is written in the white branch as well, so the result does not depend on
                ' which branch ran before. Either branch leaves this level with a black
                ' foreground.
                CorEstilo.ForeColor = Color.Black
                ' Bold is set in both states, so grouping rows stay apart from detail rows even
                ' when white. The font is copied from the grid's font at toggle time, so a later
                ' change to the grid font only reaches these rows on the next toggle.
                CorEstilo.Font = New Font(fg.Font, FontStyle.Bold)

                ' Subtotal1 gets the same three writes as Subtotal0. The six blocks in this branch
                ' do not depend on each other, so their order does not change how the grid looks
                ' at the end.
                CorEstilo = fg.Styles(CellStyleEnum.Subtotal1)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                ' Each level gets a new Font built from fg.Font. The six levels end up holding
                ' separate Font objects of the same family and size rather than one shared
                ' instance.
                CorEstilo.Font = New Font(fg.Font, FontStyle.Bold)

                ' This style is written whether or not the grid has any rows at this level.
                ' Nothing in the method checks the grid's contents before changing its styles.
                CorEstilo = fg.Styles(CellStyleEnum.Subtotal2)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fg.Font, FontStyle.Bold)

                ' Subtotal3 is White here and AntiqueWhite in the palette branch, so a row at this
                ' level alternates between those two backgrounds on successive calls while this
                ' tab is selected.
                CorEstilo = fg.Styles(CellStyleEnum.Subtotal3)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fg.Font, FontStyle.Bold)

                ' Subtotal4 goes White like the levels above it. While the palette is off, all
                ' grouping levels on fg look alike, and only the bold font sets them apart from
                ' detail rows.
                CorEstilo = fg.Styles(CellStyleEnum.Subtotal4)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fg.Font, FontStyle.Bold)

                ' The orders and products tabs style six levels, Subtotal0 to Subtotal5, and leave
                ' GrandTotal untouched. The other tabs style GrandTotal plus Subtotal0 to
                ' Subtotal4.
                CorEstilo = fg.Styles(CellStyleEnum.Subtotal5)
                ' Once this block runs, the state left by the white branch is BackColor White,
                ' ForeColor Black and a bold copy of fg.Font on every level from Subtotal0 to
                ' Subtotal5.
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fg.Font, FontStyle.Bold)

                ' Clearing the flag sends the next call on this tab to the palette branch. Trace:
                ' with the flag True, a call turns six levels white and sets the flag False; a
                ' second call colours the same six levels and sets it True.
                mostraCores = False
            Else
                ' The palette runs from the outermost level inward: Subtotal0 DarkSeaGreen,
                ' Subtotal1 Tan, Subtotal2 Wheat, Subtotal3 AntiqueWhite, Subtotal4 Khaki,
                ' Subtotal5 LemonChiffon. Adding a level means adding a colour here and in the
                ' products branch.
                CorEstilo = fg.Styles(CellStyleEnum.Subtotal0)
                ' Only BackColor differs from the white branch for this level. To change a level's
                ' colour, edit just its BackColor line here, and the matching line in the products
                ' branch if both grids should stay alike.
                CorEstilo.BackColor = Color.DarkSeaGreen
                ' ForeColor is black in both states, so only the background shows the toggle.
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fg.Font, FontStyle.Bold)

                CorEstilo = fg.Styles(CellStyleEnum.Subtotal1)
                ' A Subtotal1 row shows Tan while mostraCores is True, and shows White after the
                ' next call made with this tab selected.
                CorEstilo.BackColor = Color.Tan
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fg.Font, FontStyle.Bold)

                CorEstilo = fg.Styles(CellStyleEnum.Subtotal2)
                ' Subtotal2 takes Wheat here. Nothing else in the method reads these colours, so
                ' each BackColor value can be changed on its own without touching the other
                ' levels.
                CorEstilo.BackColor = Color.Wheat
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fg.Font, FontStyle.Bold)

                CorEstilo = fg.Styles(CellStyleEnum.Subtotal3)
                CorEstilo.BackColor = Color.AntiqueWhite
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fg.Font, FontStyle.Bold)

                CorEstilo = fg.Styles(CellStyleEnum.Subtotal4)
                ' Subtotal4 takes Khaki here. On the tabs with the shifted palette, Khaki belongs
                ' to Subtotal3 instead.
                CorEstilo.BackColor = Color.Khaki
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fg.Font, FontStyle.Bold)

                CorEstilo = fg.Styles(CellStyleEnum.Subtotal5)
                ' Subtotal5 is the last level styled in this branch. After it, every level this
                ' tab handles has its palette colour.
                CorEstilo.BackColor = Color.LemonChiffon
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fg.Font, FontStyle.Bold)

                ' Setting True makes the next call on this tab take the white branch. No other
                ' tab's flag is touched here, so the other grids keep their current look.
                mostraCores = True
            End If
        ElseIf GuiaProdutos.IsSelected Then
            ' This tab has its own flag, mostraCoresProdutos, so a toggle on the orders tab does not
            ' change which branch runs here.
            If mostraCoresProdutos Then
                ' Every write in this branch goes to fgProduto's own Styles and takes
                ' fgProduto.Font, never fg's. If the two grids use different fonts, each grid's
                ' subtotal rows follow its own font.
                CorEstilo = fgProduto.Styles(CellStyleEnum.Subtotal0)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgProduto.Font, FontStyle.Bold)

                ' This branch, like the orders branch, writes only Subtotal0 to Subtotal5.
                ' GrandTotal rows on fgProduto therefore keep whatever look they already have
                ' through every toggle.
                CorEstilo = fgProduto.Styles(CellStyleEnum.Subtotal1)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgProduto.Font, FontStyle.Bold)

                CorEstilo = fgProduto.Styles(CellStyleEnum.Subtotal2)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgProduto.Font, FontStyle.Bold)

                CorEstilo = fgProduto.Styles(CellStyleEnum.Subtotal3)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgProduto.Font, FontStyle.Bold)

                CorEstilo = fgProduto.Styles(CellStyleEnum.Subtotal4)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgProduto.Font, FontStyle.Bold)

                CorEstilo = fgProduto.Styles(CellStyleEnum.Subtotal5)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgProduto.Font, FontStyle.Bold)

                ' Clearing mostraCoresProdutos routes the next call made while this tab is
                ' selected to the palette branch below.
                mostraCoresProdutos = False
            Else
                ' This uses the same six colours on the same six levels as the orders tab, so
                ' those two grids match level for level.
                CorEstilo = fgProduto.Styles(CellStyleEnum.Subtotal0)
                ' mostraCoresProdutos starts as False, like any Boolean field. Until it is first
                ' assigned, this palette branch is the one that runs on the products tab.
                CorEstilo.BackColor = Color.DarkSeaGreen
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgProduto.Font, FontStyle.Bold)

                CorEstilo = fgProduto.Styles(CellStyleEnum.Subtotal1)
                CorEstilo.BackColor = Color.Tan
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgProduto.Font, FontStyle.Bold)

                CorEstilo = fgProduto.Styles(CellStyleEnum.Subtotal2)
                CorEstilo.BackColor = Color.Wheat
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgProduto.Font, FontStyle.Bold)

                CorEstilo = fgProduto.Styles(CellStyleEnum.Subtotal3)
                CorEstilo.BackColor = Color.AntiqueWhite
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgProduto.Font, FontStyle.Bold)

                CorEstilo = fgProduto.Styles(CellStyleEnum.Subtotal4)
                CorEstilo.BackColor = Color.Khaki
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgProduto.Font, FontStyle.Bold)

                CorEstilo = fgProduto.Styles(CellStyleEnum.Subtotal5)
                CorEstilo.BackColor = Color.LemonChiffon
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgProduto.Font, FontStyle.Bold)
                ' After this line the products grid can show the palette while mostraCores is
                ' still False. The orders and products grids may therefore show opposite looks at
                ' the same moment.
                mostraCoresProdutos = True
            End If
        ElseIf GuiaAnaliseFamilia.IsSelected Then
            ' From here each tab has its own flag, so toggling one of these grids never affects
            ' another tab.
            If mostraCoresFamilia Then
                ' GrandTotal is styled here too, and Subtotal5 is never touched on this tab. A
                ' Subtotal5 level would keep its default look in both states.
                CorEstilo = fgCurvaFamiliaProduto.Styles(CellStyleEnum.GrandTotal)
                ' GrandTotal is the C1FlexGrid style for grand-total rows. Because this branch
                ' writes it, that row turns white along with the subtotal levels instead of
                ' keeping its own look.
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold)

                ' Subtotal0 on this grid pairs with Tan in the palette branch. Turning the palette
                ' off maps it to White, like every other level written here.
                CorEstilo = fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal0)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold)

                CorEstilo = fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal1)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold)

                CorEstilo = fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal2)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold)

                CorEstilo = fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal3)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold)

                ' Subtotal4 is the last level written in this branch. That makes six styles in
                ' total, the same count as the orders tab but starting one level higher.
                CorEstilo = fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal4)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold)

                ' Clearing mostraCoresFamilia sends the next call made while this tab is selected
                ' to the palette branch.
                mostraCoresFamilia = False
            Else
                ' The palette is shifted one level outward here. GrandTotal is DarkSeaGreen,
                ' Subtotal0 Tan, Subtotal1 Wheat, Subtotal2 AntiqueWhite, Subtotal3 Khaki and
                ' Subtotal4 LemonChiffon. For example, Subtotal0 rows are Tan here but
                ' DarkSeaGreen on the orders tab.
                CorEstilo = fgCurvaFamiliaProduto.Styles(CellStyleEnum.GrandTotal)
                CorEstilo.BackColor = Color.DarkSeaGreen
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold)

                CorEstilo = fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal0)
                CorEstilo.BackColor = Color.Tan
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold)

                CorEstilo = fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal1)
                ' Since each colour sits one level outward compared with the orders tab, Subtotal1
                ' here is Wheat, the same colour Subtotal2 has on fg.
                CorEstilo.BackColor = Color.Wheat
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold)

                CorEstilo = fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal2)
                CorEstilo.BackColor = Color.AntiqueWhite
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold)

                CorEstilo = fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal3)
                CorEstilo.BackColor = Color.Khaki
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold)

                CorEstilo = fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal4)
                ' LemonChiffon, which belongs to Subtotal5 on the orders and products grids, lands
                ' on Subtotal4 here. That makes it the innermost colour this tab uses.
                CorEstilo.BackColor = Color.LemonChiffon
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold)
                ' This is set only after all six styles are applied, so the flag matches the grid
                ' once the call returns.
                mostraCoresFamilia = True
            End If
        ElseIf GuiaPedidosEmissao.IsSelected Then
            ' This uses its own flag and the same layout as the family tab: GrandTotal plus
            ' Subtotal0 to Subtotal4, and the white branch runs first when the flag is True.
            If mostraCoresEmissao Then
                ' fgEmissao has its own style collection, so these writes do not reach
                ' fgCurvaFamiliaProduto, even though both grids receive identical values.
                CorEstilo = fgEmissao.Styles(CellStyleEnum.GrandTotal)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEmissao.Font, FontStyle.Bold)

                CorEstilo = fgEmissao.Styles(CellStyleEnum.Subtotal0)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEmissao.Font, FontStyle.Bold)

                CorEstilo = fgEmissao.Styles(CellStyleEnum.Subtotal1)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEmissao.Font, FontStyle.Bold)

                CorEstilo = fgEmissao.Styles(CellStyleEnum.Subtotal2)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEmissao.Font, FontStyle.Bold)

                CorEstilo = fgEmissao.Styles(CellStyleEnum.Subtotal3)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEmissao.Font, FontStyle.Bold)

                CorEstilo = fgEmissao.Styles(CellStyleEnum.Subtotal4)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEmissao.Font, FontStyle.Bold)

                ' Clearing mostraCoresEmissao makes the next call on this tab apply the palette.
                ' The family tab's flag is not affected.
                mostraCoresEmissao = False
            Else
                ' Same shifted palette as the family tab, so equal levels get equal colours across
                ' these tabs.
                CorEstilo = fgEmissao.Styles(CellStyleEnum.GrandTotal)
                ' The grand-total row on fgEmissao takes DarkSeaGreen, the colour Subtotal0 has on
                ' the orders and products grids.
                CorEstilo.BackColor = Color.DarkSeaGreen
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEmissao.Font, FontStyle.Bold)

                CorEstilo = fgEmissao.Styles(CellStyleEnum.Subtotal0)
                CorEstilo.BackColor = Color.Tan
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEmissao.Font, FontStyle.Bold)

                CorEstilo = fgEmissao.Styles(CellStyleEnum.Subtotal1)
                CorEstilo.BackColor = Color.Wheat
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEmissao.Font, FontStyle.Bold)

                CorEstilo = fgEmissao.Styles(CellStyleEnum.Subtotal2)
                CorEstilo.BackColor = Color.AntiqueWhite
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEmissao.Font, FontStyle.Bold)

                CorEstilo = fgEmissao.Styles(CellStyleEnum.Subtotal3)
                CorEstilo.BackColor = Color.Khaki
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEmissao.Font, FontStyle.Bold)

                CorEstilo = fgEmissao.Styles(CellStyleEnum.Subtotal4)
                CorEstilo.BackColor = Color.LemonChiffon
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEmissao.Font, FontStyle.Bold)

                ' Trace for this tab: with the flag False, a call sets GrandTotal to DarkSeaGreen
                ' through Subtotal4 to LemonChiffon and the flag to True. A second call turns all
                ' six white and the flag back to False.
                mostraCoresEmissao = True
            End If
        ElseIf GuiaPedidosCliente.IsSelected Then
            ' Own flag, same layout as the family tab: GrandTotal plus Subtotal0 to Subtotal4.
            If mostraCoresCliente Then
                ' This branch writes the same six styles, in the same order and with the same
                ' values, as the GuiaPedidosEmissao branch. Only the grid and the flag differ.
                CorEstilo = fgCliente.Styles(CellStyleEnum.GrandTotal)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCliente.Font, FontStyle.Bold)

                CorEstilo = fgCliente.Styles(CellStyleEnum.Subtotal0)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCliente.Font, FontStyle.Bold)

                CorEstilo = fgCliente.Styles(CellStyleEnum.Subtotal1)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCliente.Font, FontStyle.Bold)

                CorEstilo = fgCliente.Styles(CellStyleEnum.Subtotal2)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCliente.Font, FontStyle.Bold)

                CorEstilo = fgCliente.Styles(CellStyleEnum.Subtotal3)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCliente.Font, FontStyle.Bold)

                CorEstilo = fgCliente.Styles(CellStyleEnum.Subtotal4)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCliente.Font, FontStyle.Bold)

                ' Clearing mostraCoresCliente sends the next call made while this tab is selected
                ' to the palette branch below.
                mostraCoresCliente = False
            Else
                ' Same shifted palette as the family tab, with GrandTotal DarkSeaGreen through
                ' Subtotal4 LemonChiffon.
                CorEstilo = fgCliente.Styles(CellStyleEnum.GrandTotal)
                CorEstilo.BackColor = Color.DarkSeaGreen
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCliente.Font, FontStyle.Bold)

                ' Subtotal0 on fgCliente becomes Tan, the same as on the family and
                ' GuiaPedidosEmissao grids, so equal levels match across these tabs.
                CorEstilo = fgCliente.Styles(CellStyleEnum.Subtotal0)
                CorEstilo.BackColor = Color.Tan
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCliente.Font, FontStyle.Bold)

                CorEstilo = fgCliente.Styles(CellStyleEnum.Subtotal1)
                CorEstilo.BackColor = Color.Wheat
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCliente.Font, FontStyle.Bold)

                CorEstilo = fgCliente.Styles(CellStyleEnum.Subtotal2)
                CorEstilo.BackColor = Color.AntiqueWhite
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCliente.Font, FontStyle.Bold)

                CorEstilo = fgCliente.Styles(CellStyleEnum.Subtotal3)
                CorEstilo.BackColor = Color.Khaki
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCliente.Font, FontStyle.Bold)

                CorEstilo = fgCliente.Styles(CellStyleEnum.Subtotal4)
                CorEstilo.BackColor = Color.LemonChiffon
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCliente.Font, FontStyle.Bold)

                ' Setting mostraCoresCliente to True leaves the other flags as they were, so
                ' switching tabs and calling again affects only the tab then selected.
                mostraCoresCliente = True
            End If
        ElseIf GuiaPedidosSituacao.IsSelected Then
            ' Own flag, same layout as the family tab: GrandTotal plus Subtotal0 to Subtotal4.
            If mostraCoresSituacao Then
                ' fgSituacao gets the same white layout as the other GrandTotal-based tabs: six
                ' styles, all white with a black bold font.
                CorEstilo = fgSituacao.Styles(CellStyleEnum.GrandTotal)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgSituacao.Font, FontStyle.Bold)

                CorEstilo = fgSituacao.Styles(CellStyleEnum.Subtotal0)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgSituacao.Font, FontStyle.Bold)

                CorEstilo = fgSituacao.Styles(CellStyleEnum.Subtotal1)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgSituacao.Font, FontStyle.Bold)

                CorEstilo = fgSituacao.Styles(CellStyleEnum.Subtotal2)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgSituacao.Font, FontStyle.Bold)

                CorEstilo = fgSituacao.Styles(CellStyleEnum.Subtotal3)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgSituacao.Font, FontStyle.Bold)

                CorEstilo = fgSituacao.Styles(CellStyleEnum.Subtotal4)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgSituacao.Font, FontStyle.Bold)

                ' Clearing mostraCoresSituacao routes the next call on this tab to the palette
                ' branch.
                mostraCoresSituacao = False
            Else
                ' Same shifted palette as the family tab, with GrandTotal DarkSeaGreen through
                ' Subtotal4 LemonChiffon.
                CorEstilo = fgSituacao.Styles(CellStyleEnum.GrandTotal)
                CorEstilo.BackColor = Color.DarkSeaGreen
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgSituacao.Font, FontStyle.Bold)

                ' Subtotal0 on fgSituacao is Tan while the palette is on. Its foreground and font
                ' stay the same as in the white branch.
                CorEstilo = fgSituacao.Styles(CellStyleEnum.Subtotal0)
                CorEstilo.BackColor = Color.Tan
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgSituacao.Font, FontStyle.Bold)

                CorEstilo = fgSituacao.Styles(CellStyleEnum.Subtotal1)
                CorEstilo.BackColor = Color.Wheat
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgSituacao.Font, FontStyle.Bold)

                CorEstilo = fgSituacao.Styles(CellStyleEnum.Subtotal2)
                CorEstilo.BackColor = Color.AntiqueWhite
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgSituacao.Font, FontStyle.Bold)

                CorEstilo = fgSituacao.Styles(CellStyleEnum.Subtotal3)
                CorEstilo.BackColor = Color.Khaki
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgSituacao.Font, FontStyle.Bold)

                CorEstilo = fgSituacao.Styles(CellStyleEnum.Subtotal4)
                CorEstilo.BackColor = Color.LemonChiffon
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgSituacao.Font, FontStyle.Bold)

                ' Setting the flag True makes the next call on this tab restore white on all six
                ' styles.
                mostraCoresSituacao = True
            End If
        ElseIf GuiaPedidosCidade.IsSelected Then
            ' Own flag, same layout as the family tab: GrandTotal plus Subtotal0 to Subtotal4.
            If mostraCoresCidade Then
                ' fgCidade's styles are handled with its own Font, so a bold copy of that grid's
                ' font is applied to each level.
                CorEstilo = fgCidade.Styles(CellStyleEnum.GrandTotal)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCidade.Font, FontStyle.Bold)

                CorEstilo = fgCidade.Styles(CellStyleEnum.Subtotal0)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCidade.Font, FontStyle.Bold)

                CorEstilo = fgCidade.Styles(CellStyleEnum.Subtotal1)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCidade.Font, FontStyle.Bold)

                CorEstilo = fgCidade.Styles(CellStyleEnum.Subtotal2)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCidade.Font, FontStyle.Bold)

                CorEstilo = fgCidade.Styles(CellStyleEnum.Subtotal3)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCidade.Font, FontStyle.Bold)

                CorEstilo = fgCidade.Styles(CellStyleEnum.Subtotal4)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCidade.Font, FontStyle.Bold)

                ' Clearing mostraCoresCidade sends the next call made while this tab is selected
                ' to the palette branch.
                mostraCoresCidade = False
            Else
                ' Same shifted palette as the family tab, with GrandTotal DarkSeaGreen through
                ' Subtotal4 LemonChiffon.
                CorEstilo = fgCidade.Styles(CellStyleEnum.GrandTotal)
                CorEstilo.BackColor = Color.DarkSeaGreen
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCidade.Font, FontStyle.Bold)

                CorEstilo = fgCidade.Styles(CellStyleEnum.Subtotal0)
                CorEstilo.BackColor = Color.Tan
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCidade.Font, FontStyle.Bold)

                CorEstilo = fgCidade.Styles(CellStyleEnum.Subtotal1)
                CorEstilo.BackColor = Color.Wheat
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCidade.Font, FontStyle.Bold)

                CorEstilo = fgCidade.Styles(CellStyleEnum.Subtotal2)
                CorEstilo.BackColor = Color.AntiqueWhite
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCidade.Font, FontStyle.Bold)

                CorEstilo = fgCidade.Styles(CellStyleEnum.Subtotal3)
                CorEstilo.BackColor = Color.Khaki
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCidade.Font, FontStyle.Bold)

                CorEstilo = fgCidade.Styles(CellStyleEnum.Subtotal4)
                CorEstilo.BackColor = Color.LemonChiffon
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgCidade.Font, FontStyle.Bold)

                ' Trace: with this tab selected and mostraCoresCidade False, every earlier ElseIf
                ' test fails and the palette block runs, so Subtotal2 becomes AntiqueWhite and the
                ' flag becomes True. A repeat call turns all six styles white.
                mostraCoresCidade = True
            End If
        ElseIf GuiaPedidosEstado.IsSelected Then
            ' Own flag, same layout as the family tab: GrandTotal plus Subtotal0 to Subtotal4.
            If mostraCoresEstado Then
                ' GuiaPedidosEstado is the eighth and last tab tested. Its white branch writes the
                ' same six styles as the other GrandTotal-based tabs.
                CorEstilo = fgEstado.Styles(CellStyleEnum.GrandTotal)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEstado.Font, FontStyle.Bold)

                CorEstilo = fgEstado.Styles(CellStyleEnum.Subtotal0)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEstado.Font, FontStyle.Bold)

                CorEstilo = fgEstado.Styles(CellStyleEnum.Subtotal1)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEstado.Font, FontStyle.Bold)

                CorEstilo = fgEstado.Styles(CellStyleEnum.Subtotal2)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEstado.Font, FontStyle.Bold)

                CorEstilo = fgEstado.Styles(CellStyleEnum.Subtotal3)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEstado.Font, FontStyle.Bold)

                CorEstilo = fgEstado.Styles(CellStyleEnum.Subtotal4)
                CorEstilo.BackColor = Color.White
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEstado.Font, FontStyle.Bold)

                ' Clearing mostraCoresEstado makes the next call on this tab apply the palette
                ' below.
                mostraCoresEstado = False
            Else
                ' Same shifted palette as the family tab, with GrandTotal DarkSeaGreen through
                ' Subtotal4 LemonChiffon.
                CorEstilo = fgEstado.Styles(CellStyleEnum.GrandTotal)
                ' fgEstado takes DarkSeaGreen on GrandTotal, matching the grand-total rows of the
                ' other grids that use the shifted palette.
                CorEstilo.BackColor = Color.DarkSeaGreen
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEstado.Font, FontStyle.Bold)

                CorEstilo = fgEstado.Styles(CellStyleEnum.Subtotal0)
                CorEstilo.BackColor = Color.Tan
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEstado.Font, FontStyle.Bold)

                CorEstilo = fgEstado.Styles(CellStyleEnum.Subtotal1)
                CorEstilo.BackColor = Color.Wheat
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEstado.Font, FontStyle.Bold)

                CorEstilo = fgEstado.Styles(CellStyleEnum.Subtotal2)
                CorEstilo.BackColor = Color.AntiqueWhite
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEstado.Font, FontStyle.Bold)

                CorEstilo = fgEstado.Styles(CellStyleEnum.Subtotal3)
                CorEstilo.BackColor = Color.Khaki
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEstado.Font, FontStyle.Bold)

                CorEstilo = fgEstado.Styles(CellStyleEnum.Subtotal4)
                CorEstilo.BackColor = Color.LemonChiffon
                CorEstilo.ForeColor = Color.Black
                CorEstilo.Font = New Font(fgEstado.Font, FontStyle.Bold)

                ' In this method each of the eight flags changes only in its own branch, so each
                ' tab's grid alternates independently of the others.
                mostraCoresEstado = True
            End If
        End If
    End Sub


End Class
