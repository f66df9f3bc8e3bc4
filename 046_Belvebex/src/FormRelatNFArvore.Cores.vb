' Switches the subtotal and grand-total row styling of one report grid between a plain white look
' and a coloured look, picking the grid by which tab is selected. MostrarCores is the only method
' here. It walks an ElseIf chain over twelve tabs, handles only the first tab whose IsSelected is
' true, and does nothing if none is. Every tab has its own Boolean field that records whether its
' grid now shows the colours, so repeated calls alternate white, coloured, white for that grid
' alone. All changes go to entries in the grid's Styles collection, so every row using a style
' changes at once without any row being visited.
Imports C1.Win.C1FlexGrid
Imports System.Data.OleDb
Imports ClasseBelvebex.ClasseBelvebex.UnidadeMedida
Imports SCompras.SCompras
Imports ClasseBelvebex.ClasseBelvebex
Imports ClasseBelvebex.ClasseBelvebex.EnviaEMail
Imports System.Net.Mail
Imports System.Net.NetworkCredential
Imports SControle

Partial Public Class FormRelatNFArvore
    Inherits System.Windows.Forms.Form

    ' State of the coloured look on grid fgProduto, kept apart from mostraCores.
    Private mostraCoresProdutos As Boolean

#Region " Methods "

    ''' <summary>
    ''' Toggles the look of the grid on the selected tab. Callers pass neither a target grid nor a
    ''' wanted state, so the outcome depends only on which tab is selected and on that tab's flag at
    ''' the moment of the call. Two calls in a row on the same tab bring back the look from before
    ''' the first call, as long as nothing else touches those styles or that flag in between.
    ''' Example: GuiaCFOP is selected and mostraCoresCFOP is False. The first call colours fgCFOP
    ''' and sets the flag True; the second call turns it white and sets it False.
    ''' </summary>
    Private Sub MostrarCores()
        ' Invoice grid fg, with its own field mostraCores.
        If (GuiaNotas.IsSelected) Then
            ' A True flag means the coloured palette is showing, so this half removes it. The six
            ' levels Subtotal0 to Subtotal5 of fg get a white background and black bold text, and
            ' the flag then drops to False.
            If (mostraCores) Then
                ' Styles(CellStyleEnum.Subtotal0) returns the style object held by the grid
                ' itself. Setting its properties therefore changes every row drawn with that
                ' style. No loop over rows is needed, and a row given this style later shows the
                ' same look.
                With Me.fg.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    ' A new Font is built from the grid's font as it is at call time, with
                    ' FontStyle.Bold. Both halves do exactly this and both set ForeColor to Black,
                    ' so between the two looks only BackColor differs. If fg.Font is changed
                    ' afterwards, these styles keep the old face and size until the next call
                    ' rebuilds them.
                    .Font = New System.Drawing.Font(fg.Font, FontStyle.Bold)    'Fonte
                End With
                ' Subtotal1 gets the same three settings as Subtotal0. All six levels must be set
                ' back to white here because the coloured half paints all six; a level left out
                ' would keep its colour after the toggle.
                With Me.fg.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(fg.Font, FontStyle.Bold)    'Fonte
                End With
                ' Subtotal2 set to white. This is the level the coloured half paints Wheat on this
                ' grid.
                With Me.fg.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(fg.Font, FontStyle.Bold)    'Fonte
                End With
                ' Subtotal3 set to white. This undoes the AntiqueWhite the coloured half gives it.
                With Me.fg.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(fg.Font, FontStyle.Bold)    'Fonte
                End With
                ' Subtotal4 set to white. This undoes Khaki.
                With Me.fg.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(fg.Font, FontStyle.Bold)    'Fonte
                End With
                ' Subtotal5 is the deepest level this grid styles; it goes back from LemonChiffon
                ' to white.
                With Me.fg.Styles(CellStyleEnum.Subtotal5)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(fg.Font, FontStyle.Bold)    'Fonte
                End With
                ' The flag is reset only after all six styles are written, so flag and styles stay
                ' in step for fg. The next call with GuiaNotas selected takes the coloured half.
                mostraCores = False
            Else
                ' Coloured half: each subtotal level gets its own background so nested group
                ' totals can be told apart. On fg the mapping is Subtotal0 DarkSeaGreen, Subtotal1
                ' Tan, Subtotal2 Wheat, Subtotal3 AntiqueWhite, Subtotal4 Khaki and Subtotal5
                ' LemonChiffon. Text stays black and bold, as in the white half.
                With Me.fg.Styles(CellStyleEnum.Subtotal0)
                    ' Example: a row styled Subtotal0 turns DarkSeaGreen, while a Subtotal2 row in
                    ' the same grid turns Wheat. A row whose style is none of these six is not
                    ' touched by this method and keeps its look.
                    .BackColor = Color.DarkSeaGreen                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(fg.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fg.Styles(CellStyleEnum.Subtotal1)
                    ' Tan for Subtotal1. The order of colours is fixed by level, not by the data,
                    ' so the same level always gets the same colour on fg.
                    .BackColor = Color.Tan                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(fg.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fg.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.Wheat                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(fg.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fg.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.AntiqueWhite                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(fg.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fg.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.Khaki                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(fg.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fg.Styles(CellStyleEnum.Subtotal5)
                    ' LemonChiffon on Subtotal5 ends the palette for this grid. The GrandTotal
                    ' style of fg is set in neither half, so a grand-total row keeps its existing
                    ' look through both toggles.
                    .BackColor = Color.LemonChiffon                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(fg.Font, FontStyle.Bold)    'Fonte
                End With
                ' From here on, the next call on this tab runs the white half.
                mostraCores = True
            End If
        ElseIf (GuiaNFProdutosSTIPI.IsSelected) Then
            ' Same toggle for fgProdutoNFSTIPI, driven by mostraCoresNFProdutosSTIPI. Because this
            ' flag is separate from mostraCores, fg and this grid can show opposite looks at the
            ' same time. This branch reads and writes only its own flag.
            If (mostraCoresNFProdutosSTIPI) Then
                ' Fonts here are built from fgProdutoNFSTIPI.Font, not fg.Font, so the bold text
                ' follows this grid's own base face and size. When blocks are copied between
                ' branches, the grid name must change in both the With target and the Font source,
                ' or another grid gets restyled.
                With Me.fgProdutoNFSTIPI.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProdutoNFSTIPI.Font, FontStyle.Bold)    'Fonte
                End With
                ' Subtotal1 set to white on fgProdutoNFSTIPI. As on fg, all six levels must be
                ' reset to fully undo the coloured half.
                With Me.fgProdutoNFSTIPI.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProdutoNFSTIPI.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgProdutoNFSTIPI.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProdutoNFSTIPI.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgProdutoNFSTIPI.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProdutoNFSTIPI.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgProdutoNFSTIPI.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProdutoNFSTIPI.Font, FontStyle.Bold)    'Fonte
                End With
                ' Subtotal5 set to white. This grid, like fg, uses the Subtotal0 to Subtotal5
                ' range and never touches GrandTotal.
                With Me.fgProdutoNFSTIPI.Styles(CellStyleEnum.Subtotal5)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProdutoNFSTIPI.Font, FontStyle.Bold)    'Fonte
                End With
                ' The flag is cleared after the white styles are written. The next call with this
                ' tab selected applies the six colours.
                mostraCoresNFProdutosSTIPI = False
            Else
                ' Same six-level palette and order as fg, from Subtotal0 DarkSeaGreen to Subtotal5
                ' LemonChiffon. A given subtotal level therefore has the same colour on both
                ' grids.
                With Me.fgProdutoNFSTIPI.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.DarkSeaGreen                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProdutoNFSTIPI.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgProdutoNFSTIPI.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Tan                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProdutoNFSTIPI.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgProdutoNFSTIPI.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.Wheat                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProdutoNFSTIPI.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgProdutoNFSTIPI.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.AntiqueWhite                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProdutoNFSTIPI.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgProdutoNFSTIPI.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.Khaki                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProdutoNFSTIPI.Font, FontStyle.Bold)    'Fonte
                End With
                ' LemonChiffon on Subtotal5 is the last colour written for this grid before the
                ' flag flips.
                With Me.fgProdutoNFSTIPI.Styles(CellStyleEnum.Subtotal5)
                    .BackColor = Color.LemonChiffon                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProdutoNFSTIPI.Font, FontStyle.Bold)    'Fonte
                End With
                ' The flag is set only here and at the end of the white half, and nothing else in
                ' this method touches it. Its value after a call is therefore the opposite of its
                ' value before.
                mostraCoresNFProdutosSTIPI = True
            End If
        ElseIf (GuiaCFOP.IsSelected) Then
            ' GuiaCFOP branch: grid fgCFOP with flag mostraCoresCFOP. This is the third grid that
            ' styles Subtotal0 to Subtotal5 and leaves GrandTotal alone. Trace: if the flag is
            ' True on entry, the six styles go white and the flag ends False.
            If (mostraCoresCFOP) Then
                ' The white background goes on Subtotal0 of fgCFOP's own Styles collection. fg and
                ' the other grids keep their styles even though they use the same enum member.
                With Me.fgCFOP.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCFOP.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCFOP.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCFOP.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCFOP.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCFOP.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCFOP.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCFOP.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCFOP.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCFOP.Font, FontStyle.Bold)    'Fonte
                End With
                ' Subtotal5 on fgCFOP set to white, completing the six-level reset.
                With Me.fgCFOP.Styles(CellStyleEnum.Subtotal5)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCFOP.Font, FontStyle.Bold)    'Fonte
                End With
                ' False here means fgCFOP is plain. The next call while GuiaCFOP is selected lands
                ' in the Else half below.
                mostraCoresCFOP = False
            Else
                ' Coloured half for fgCFOP. Afterwards Subtotal0 rows are DarkSeaGreen and
                ' Subtotal5 rows are LemonChiffon, matching fg and fgProdutoNFSTIPI level by
                ' level.
                With Me.fgCFOP.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.DarkSeaGreen                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCFOP.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCFOP.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Tan                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCFOP.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCFOP.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.Wheat                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCFOP.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCFOP.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.AntiqueWhite                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCFOP.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCFOP.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.Khaki                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCFOP.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCFOP.Styles(CellStyleEnum.Subtotal5)
                    .BackColor = Color.LemonChiffon                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCFOP.Font, FontStyle.Bold)    'Fonte
                End With
                ' Marks fgCFOP as coloured. Switching to another tab and calling again leaves this
                ' flag and fgCFOP's styles as they are.
                mostraCoresCFOP = True
            End If
        ElseIf (GuiaProdutos.IsSelected) Then
            ' Grid fgProduto, with its own field mostraCoresProdutos, so toggling GuiaNotas
            ' does not change which half runs here.
            If (mostraCoresProdutos) Then
                ' mostraCoresProdutos is declared in this file with no initializer, so it holds
                ' the Boolean default False when the form is created. Unless it is set before the
                ' first call on GuiaProdutos, that call skips this white half and applies the
                ' colours below.
                With Me.fgProduto.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgProduto.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgProduto.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgProduto.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgProduto.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProduto.Font, FontStyle.Bold)    'Fonte
                End With
                ' Subtotal5 on fgProduto set to white. This is the sixth and last level reset in
                ' this half.
                With Me.fgProduto.Styles(CellStyleEnum.Subtotal5)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProduto.Font, FontStyle.Bold)    'Fonte
                End With
                ' Back to False: fgProduto is plain again, and the next call on this tab colours
                ' it.
                mostraCoresProdutos = False
            Else
                ' Colours for fgProduto follow the same Subtotal0 to Subtotal5 order as fg,
                ' fgProdutoNFSTIPI and fgCFOP. GrandTotal is not set here either, so this is the
                ' last branch with that layout.
                With Me.fgProduto.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.DarkSeaGreen                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgProduto.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Tan                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgProduto.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.Wheat                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgProduto.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.AntiqueWhite                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgProduto.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.Khaki                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgProduto.Styles(CellStyleEnum.Subtotal5)
                    .BackColor = Color.LemonChiffon                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgProduto.Font, FontStyle.Bold)    'Fonte
                End With
                ' Marks fgProduto as coloured; mostraCores on the fg grid is unaffected.
                mostraCoresProdutos = True
            End If
        ElseIf (GuiaAnaliseFamilia.IsSelected) Then
            ' From GuiaAnaliseFamilia onward the set of styles changes to GrandTotal plus
            ' Subtotal0 to Subtotal4. It is still six styles, but Subtotal5 is left alone, so rows
            ' carrying Subtotal5 on fgCurvaFamiliaProduto keep their look in both halves.
            If (mostraCoresFamilia) Then
                ' GrandTotal gets the same white background, black text and bold font as the
                ' subtotal levels. In the plain look the grand-total row differs from subtotal
                ' rows only in properties this method does not set.
                With Me.fgCurvaFamiliaProduto.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCurvaFamiliaProduto.Font, FontStyle.Bold)    'Fonte
                End With
                ' Subtotal0 set to white on fgCurvaFamiliaProduto. In the coloured half this level
                ' is Tan, not DarkSeaGreen.
                With Me.fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCurvaFamiliaProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCurvaFamiliaProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCurvaFamiliaProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCurvaFamiliaProduto.Font, FontStyle.Bold)    'Fonte
                End With
                ' Subtotal4 is the deepest level reset on this grid, matching the coloured half,
                ' which stops at Subtotal4 too.
                With Me.fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCurvaFamiliaProduto.Font, FontStyle.Bold)    'Fonte
                End With
                ' Flag cleared; fgCurvaFamiliaProduto is plain and the next call on this tab
                ' colours it.
                mostraCoresFamilia = False
            Else
                ' The palette shifts by one level on this grid. GrandTotal takes DarkSeaGreen,
                ' which the first four grids give to Subtotal0, and each SubtotalN here takes the
                ' colour that Subtotal(N+1) has on those grids. Example: Subtotal0 is DarkSeaGreen
                ' on fg but Tan here; Subtotal4 is Khaki on fg but LemonChiffon here.
                With Me.fgCurvaFamiliaProduto.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.DarkSeaGreen                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCurvaFamiliaProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal0)
                    ' Tan on Subtotal0 here is the colour that Subtotal1 gets on fg,
                    ' fgProdutoNFSTIPI, fgCFOP and fgProduto.
                    .BackColor = Color.Tan                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCurvaFamiliaProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Wheat                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCurvaFamiliaProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.AntiqueWhite                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCurvaFamiliaProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.Khaki                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCurvaFamiliaProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCurvaFamiliaProduto.Styles(CellStyleEnum.Subtotal4)
                    ' LemonChiffon lands on Subtotal4, the last style this branch writes. No level
                    ' beyond Subtotal4 is coloured on this grid.
                    .BackColor = Color.LemonChiffon                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCurvaFamiliaProduto.Font, FontStyle.Bold)    'Fonte
                End With
                ' Marks fgCurvaFamiliaProduto as coloured. Reading this flag is the only way the
                ' method knows which half to run next time.
                mostraCoresFamilia = True
            End If
        ElseIf (GuiaPedidosEmissao.IsSelected) Then
            ' GuiaPedidosEmissao branch: grid fgEmissao with flag mostraCoresEmissao. This and
            ' every later branch use the same layout as fgCurvaFamiliaProduto: GrandTotal and
            ' Subtotal0 to Subtotal4, with Subtotal5 untouched.
            If (mostraCoresEmissao) Then
                ' GrandTotal of fgEmissao set to white first. The order of the six blocks does not
                ' matter for the result, since each writes a different style object.
                With Me.fgEmissao.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEmissao.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgEmissao.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEmissao.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgEmissao.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEmissao.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgEmissao.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEmissao.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgEmissao.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEmissao.Font, FontStyle.Bold)    'Fonte
                End With
                ' Subtotal4 set to white, the last of the six styles reset on fgEmissao.
                With Me.fgEmissao.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEmissao.Font, FontStyle.Bold)    'Fonte
                End With
                ' Flag cleared after the reset; the next call on GuiaPedidosEmissao colours
                ' fgEmissao.
                mostraCoresEmissao = False
            Else
                ' Coloured half for fgEmissao: GrandTotal DarkSeaGreen, Subtotal0 Tan, Subtotal1
                ' Wheat, Subtotal2 AntiqueWhite, Subtotal3 Khaki, Subtotal4 LemonChiffon. This is
                ' the same shifted mapping as fgCurvaFamiliaProduto.
                With Me.fgEmissao.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.DarkSeaGreen                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEmissao.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgEmissao.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.Tan                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEmissao.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgEmissao.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Wheat                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEmissao.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgEmissao.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.AntiqueWhite                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEmissao.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgEmissao.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.Khaki                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEmissao.Font, FontStyle.Bold)    'Fonte
                End With
                ' LemonChiffon on Subtotal4 closes the palette for fgEmissao.
                With Me.fgEmissao.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.LemonChiffon                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEmissao.Font, FontStyle.Bold)    'Fonte
                End With
                ' Marks fgEmissao as coloured. A later call with a different tab selected does not
                ' reach this branch, so the colours stay.
                mostraCoresEmissao = True
            End If
        ElseIf (GuiaPedidosCliente.IsSelected) Then
            ' GuiaPedidosCliente branch: grid fgCliente with flag mostraCoresCliente. Trace: the
            ' flag is False, so the Else half runs, GrandTotal becomes DarkSeaGreen and Subtotal4
            ' LemonChiffon, and the flag ends True.
            If (mostraCoresCliente) Then
                ' GrandTotal on fgCliente set to white. In the coloured half this style carries
                ' the first colour of the palette.
                With Me.fgCliente.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCliente.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCliente.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCliente.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCliente.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCliente.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCliente.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCliente.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCliente.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCliente.Font, FontStyle.Bold)    'Fonte
                End With
                ' Subtotal4 on fgCliente set to white, finishing the six-style reset for this
                ' grid.
                With Me.fgCliente.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCliente.Font, FontStyle.Bold)    'Fonte
                End With
                ' Flag cleared; fgCliente is plain.
                mostraCoresCliente = False
            Else
                ' Coloured half for fgCliente, using the shifted mapping that starts with
                ' DarkSeaGreen on GrandTotal.
                With Me.fgCliente.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.DarkSeaGreen                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCliente.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCliente.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.Tan                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCliente.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCliente.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Wheat                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCliente.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCliente.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.AntiqueWhite                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCliente.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCliente.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.Khaki                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCliente.Font, FontStyle.Bold)    'Fonte
                End With
                ' Subtotal4 takes LemonChiffon, the last colour written for fgCliente.
                With Me.fgCliente.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.LemonChiffon                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCliente.Font, FontStyle.Bold)    'Fonte
                End With
                ' Marks fgCliente as coloured; the other grids' flags are untouched.
                mostraCoresCliente = True
            End If
        ElseIf (GuiaRepresentante.IsSelected) Then
            ' GuiaRepresentante branch: grid fgRepresentante, paired with the flag
            ' mostraCoresRepres. Unlike most other branches, the flag's name here does not repeat
            ' the tab's name in full, so the three names must be kept together when this branch is
            ' edited.
            If (mostraCoresRepres) Then
                ' GrandTotal on fgRepresentante set to white, first of six styles reset.
                With Me.fgRepresentante.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgRepresentante.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgRepresentante.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgRepresentante.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgRepresentante.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgRepresentante.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgRepresentante.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgRepresentante.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgRepresentante.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgRepresentante.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgRepresentante.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgRepresentante.Font, FontStyle.Bold)    'Fonte
                End With
                ' Flag cleared after all six styles on fgRepresentante are white.
                mostraCoresRepres = False
            Else
                ' Coloured half for fgRepresentante: GrandTotal DarkSeaGreen down to Subtotal4
                ' LemonChiffon, the same mapping as the other GrandTotal-based grids.
                With Me.fgRepresentante.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.DarkSeaGreen                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgRepresentante.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgRepresentante.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.Tan                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgRepresentante.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgRepresentante.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Wheat                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgRepresentante.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgRepresentante.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.AntiqueWhite                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgRepresentante.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgRepresentante.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.Khaki                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgRepresentante.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgRepresentante.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.LemonChiffon                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgRepresentante.Font, FontStyle.Bold)    'Fonte
                End With
                ' Marks fgRepresentante as coloured.
                mostraCoresRepres = True
            End If
        ElseIf (GuiaPedidosSituacao.IsSelected) Then
            ' GuiaPedidosSituacao branch: grid fgSituacao with flag mostraCoresSituacao, using the
            ' GrandTotal plus Subtotal0 to Subtotal4 layout.
            If (mostraCoresSituacao) Then
                ' GrandTotal on fgSituacao set to white. Text stays black and bold, as in the
                ' coloured half.
                With Me.fgSituacao.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgSituacao.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgSituacao.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgSituacao.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgSituacao.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgSituacao.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgSituacao.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgSituacao.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgSituacao.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgSituacao.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgSituacao.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgSituacao.Font, FontStyle.Bold)    'Fonte
                End With
                ' Flag cleared; the next call on GuiaPedidosSituacao colours fgSituacao.
                mostraCoresSituacao = False
            Else
                ' Coloured half for fgSituacao, starting with DarkSeaGreen on GrandTotal and Tan
                ' on Subtotal0.
                With Me.fgSituacao.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.DarkSeaGreen                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgSituacao.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgSituacao.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.Tan                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgSituacao.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgSituacao.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Wheat                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgSituacao.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgSituacao.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.AntiqueWhite                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgSituacao.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgSituacao.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.Khaki                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgSituacao.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgSituacao.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.LemonChiffon                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgSituacao.Font, FontStyle.Bold)    'Fonte
                End With
                ' Marks fgSituacao as coloured.
                mostraCoresSituacao = True
            End If
        ElseIf (GuiaPedidosCidade.IsSelected) Then
            ' GuiaPedidosCidade branch: grid fgCidade with flag mostraCoresCidade. It is separate
            ' from GuiaCidadeProduto further down, so toggling fgCidade leaves fgCidadeProduto and
            ' its flag as they are.
            If (mostraCoresCidade) Then
                ' GrandTotal on fgCidade set to white, first of the six styles reset.
                With Me.fgCidade.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidade.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidade.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidade.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidade.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidade.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidade.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidade.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidade.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidade.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidade.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidade.Font, FontStyle.Bold)    'Fonte
                End With
                ' Flag cleared after the six white styles on fgCidade.
                mostraCoresCidade = False
            Else
                ' Coloured half for fgCidade, the same shifted mapping as the other
                ' GrandTotal-based grids.
                With Me.fgCidade.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.DarkSeaGreen                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidade.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidade.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.Tan                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidade.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidade.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Wheat                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidade.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidade.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.AntiqueWhite                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidade.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidade.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.Khaki                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidade.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidade.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.LemonChiffon                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidade.Font, FontStyle.Bold)    'Fonte
                End With
                ' Marks fgCidade as coloured.
                mostraCoresCidade = True
            End If
        ElseIf (GuiaCidadeProduto.IsSelected) Then
            ' GuiaCidadeProduto branch: grid fgCidadeProduto with its own flag
            ' mostraCoresCidadeProduto. Sequence example: colouring fgCidade on GuiaPedidosCidade,
            ' then switching here and calling, runs this branch from its own flag's value, not
            ' from mostraCoresCidade.
            If (mostraCoresCidadeProduto) Then
                ' GrandTotal on fgCidadeProduto set to white.
                With Me.fgCidadeProduto.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidadeProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidadeProduto.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidadeProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidadeProduto.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidadeProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidadeProduto.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidadeProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidadeProduto.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidadeProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidadeProduto.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidadeProduto.Font, FontStyle.Bold)    'Fonte
                End With
                ' Flag cleared; fgCidadeProduto is plain.
                mostraCoresCidadeProduto = False
            Else
                ' Coloured half for fgCidadeProduto: GrandTotal DarkSeaGreen, then Subtotal0 to
                ' Subtotal4 from Tan to LemonChiffon.
                With Me.fgCidadeProduto.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.DarkSeaGreen                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidadeProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidadeProduto.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.Tan                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidadeProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidadeProduto.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Wheat                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidadeProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidadeProduto.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.AntiqueWhite                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidadeProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidadeProduto.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.Khaki                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidadeProduto.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgCidadeProduto.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.LemonChiffon                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgCidadeProduto.Font, FontStyle.Bold)    'Fonte
                End With
                ' Marks fgCidadeProduto as coloured.
                mostraCoresCidadeProduto = True
            End If
        ElseIf (GuiaPedidosEstado.IsSelected) Then
            ' GuiaPedidosEstado is the last test in the chain. If none of the twelve tabs is
            ' selected, the method returns without changing any style or flag.
            If (mostraCoresEstado) Then
                ' GrandTotal on fgEstado set to white, first of the six styles reset on this grid.
                With Me.fgEstado.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEstado.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgEstado.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEstado.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgEstado.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEstado.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgEstado.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEstado.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgEstado.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEstado.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgEstado.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEstado.Font, FontStyle.Bold)    'Fonte
                End With
                ' Flag cleared after the reset; the next call on this tab colours fgEstado.
                mostraCoresEstado = False
            Else
                ' Coloured half for fgEstado, with the same GrandTotal-first mapping as the seven
                ' grids before it.
                With Me.fgEstado.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.DarkSeaGreen                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEstado.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgEstado.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.Tan                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEstado.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgEstado.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Wheat                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEstado.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgEstado.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.AntiqueWhite                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEstado.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgEstado.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.Khaki                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEstado.Font, FontStyle.Bold)    'Fonte
                End With
                With Me.fgEstado.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.LemonChiffon                    'Fundo Solido
                    .ForeColor = Color.Black                    'Cor da Fonte
                    .Font = New System.Drawing.Font(Me.fgEstado.Font, FontStyle.Bold)    'Fonte
                End With
                ' Marks fgEstado as coloured, which ends the last branch of the chain.
                mostraCoresEstado = True
            End If
        End If
    End Sub

#End Region

End Class
