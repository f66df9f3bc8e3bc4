' Toggles the background colors of the total and subtotal rows on the report grid of whichever tab
' is currently selected, switching between an all-white look and a multi-color palette. A single
' routine serves every tab. It walks the tabs in a fixed order, takes the first one whose
' IsSelected is True, and rewrites that tab's C1FlexGrid GrandTotal and Subtotal0 to Subtotal4
' cell styles. Each tab has its own Boolean flag recording which look is showing, and a call flips
' only the flag of the grid it painted. Because these styles are grid-level objects shared by
' every row that uses them, one assignment recolors all matching total rows at once.
Imports ClasseBelvebex, SControle
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports System.Windows.Forms
Imports System.Data.OracleClient
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Schedule
Imports SMarketing
Imports C1.WIn.C1Command
Imports C1.Win.C1SuperTooltip
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Imports SCompras
Imports C1.Win.C1BarCode
Partial Public Class FormRelContasReceber
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works as a toggle with no return value. It reads the selected tab's flag, paints either the
    ''' white set or the colored set onto that grid's six total styles, then stores the opposite
    ''' flag value so the next call does the reverse. Two calls in a row on the same tab leave the
    ''' grid and its flag as they started. If no tab in the chain reports IsSelected, no branch runs
    ''' and no grid or flag changes.
    ''' </summary>
    Private Sub MostrarCores()

        ' The If/ElseIf chain restyles at most one grid per call. If more than one tab reported
        ' IsSelected, the first one in this order would win and the rest would be ignored.
        If GuiaVencto.IsSelected = True Then
            ' A True flag means the colored palette is showing on fgVencto, so this branch puts
            ' every total style back on a white background. Worked example, starting from a False
            ' flag: the first call takes the Else branch, paints GrandTotal DarkSeaGreen and
            ' Subtotal0 Tan, and sets the flag True. The second call lands here, repaints all six
            ' styles White, and sets the flag False again.
            If mostraCoresVencto = True Then
                ' The indexer returns the grid's existing GrandTotal CellStyle object, and the
                ' With block edits it in place. This is why the change reaches every grand-total
                ' row without touching individual cells.
                With fgVencto.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    ' A new bold Font is built from the grid's current Font on every call. Family
                    ' and size follow fgVencto.Font and only the weight is forced, so a later
                    ' change to the grid font is picked up at the next toggle.
                    .Font = New Font(fgVencto.Font, FontStyle.Bold)
                End With
                ' In the white state Subtotal0 looks exactly like the grand total, so subtotal
                ' levels can no longer be told apart by color.
                With fgVencto.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgVencto.Font, FontStyle.Bold)
                End With
                With fgVencto.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgVencto.Font, FontStyle.Bold)
                End With
                ' Subtotal2 through Subtotal4 get the same white, black and bold settings as the
                ' levels above them. After this branch, all six styles share one look.
                With fgVencto.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgVencto.Font, FontStyle.Bold)
                End With
                With fgVencto.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgVencto.Font, FontStyle.Bold)
                End With
                ' Subtotal4 is the deepest subtotal style this routine touches in either state.
                With fgVencto.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgVencto.Font, FontStyle.Bold)
                End With
                ' The flag is written only after all six styles have been assigned. If an
                ' assignment throws partway through, the flag keeps its previous value.
                mostraCoresVencto = False
            Else
                ' The colored set is DarkSeaGreen for the grand total, then Tan, Wheat,
                ' AntiqueWhite, Khaki and LemonChiffon for Subtotal0 through Subtotal4. Each level
                ' gets its own background.
                With fgVencto.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.DarkSeaGreen
                    ' ForeColor stays Black and the font stays bold in both branches, so the
                    ' toggle only ever changes BackColor.
                    .ForeColor = Color.Black
                    .Font = New Font(fgVencto.Font, FontStyle.Bold)
                End With
                ' Because Subtotal0 gets Tan while deeper levels get other tones, nested groups on
                ' the grid can be told apart by background alone.
                With fgVencto.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.Tan
                    .ForeColor = Color.Black
                    .Font = New Font(fgVencto.Font, FontStyle.Bold)
                End With
                With fgVencto.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Wheat
                    .ForeColor = Color.Black
                    .Font = New Font(fgVencto.Font, FontStyle.Bold)
                End With
                With fgVencto.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.AntiqueWhite
                    .ForeColor = Color.Black
                    .Font = New Font(fgVencto.Font, FontStyle.Bold)
                End With
                With fgVencto.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.Khaki
                    .ForeColor = Color.Black
                    .Font = New Font(fgVencto.Font, FontStyle.Bold)
                End With
                With fgVencto.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.LemonChiffon
                    .ForeColor = Color.Black
                    .Font = New Font(fgVencto.Font, FontStyle.Bold)
                End With
                ' Records that the palette is now showing, so the next call while this tab is
                ' selected takes the white branch.
                mostraCoresVencto = True
            End If

        ElseIf GuiaEmissao.IsSelected = True Then
            ' Same toggle as the Vencto tab, applied to fgEmissao with its own flag. The two grids
            ' can therefore be in opposite states, for example Vencto colored while Emissao is
            ' white.
            If mostraCoresEmissao = True Then
                ' Only fgEmissao's styles are edited here; the other grids keep whatever colors
                ' they already had.
                With fgEmissao.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    ' The font prototype is fgEmissao.Font rather than another grid's font, so
                    ' each grid keeps its own family and size when the bold weight is applied.
                    .Font = New Font(fgEmissao.Font, FontStyle.Bold)
                End With
                With fgEmissao.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgEmissao.Font, FontStyle.Bold)
                End With
                With fgEmissao.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgEmissao.Font, FontStyle.Bold)
                End With
                With fgEmissao.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgEmissao.Font, FontStyle.Bold)
                End With
                With fgEmissao.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgEmissao.Font, FontStyle.Bold)
                End With
                With fgEmissao.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgEmissao.Font, FontStyle.Bold)
                End With
                ' As in the Vencto branch, the flag is written last, after the white set has been
                ' fully applied to this grid.
                mostraCoresEmissao = False
            Else
                ' The palette matches the Vencto branch value for value. To keep the tabs
                ' consistent, a change to any color here has to be repeated in every other branch.
                With fgEmissao.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.DarkSeaGreen
                    .ForeColor = Color.Black
                    .Font = New Font(fgEmissao.Font, FontStyle.Bold)
                End With
                With fgEmissao.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.Tan
                    .ForeColor = Color.Black
                    .Font = New Font(fgEmissao.Font, FontStyle.Bold)
                End With
                With fgEmissao.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Wheat
                    .ForeColor = Color.Black
                    .Font = New Font(fgEmissao.Font, FontStyle.Bold)
                End With
                With fgEmissao.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.AntiqueWhite
                    .ForeColor = Color.Black
                    .Font = New Font(fgEmissao.Font, FontStyle.Bold)
                End With
                With fgEmissao.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.Khaki
                    .ForeColor = Color.Black
                    .Font = New Font(fgEmissao.Font, FontStyle.Bold)
                End With
                With fgEmissao.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.LemonChiffon
                    .ForeColor = Color.Black
                    .Font = New Font(fgEmissao.Font, FontStyle.Bold)
                End With
                ' From here on, a call while the Emissao tab is selected goes to the white branch.
                mostraCoresEmissao = True
            End If

        ElseIf GuiaContaBanco.IsSelected = True Then
            ' The ContaBanco tab follows the same pattern, using fgContaBanco and
            ' mostraCoresContaBanco. Its flag is independent of the flags used by the tabs above.
            If mostraCoresContaBanco = True Then
                With fgContaBanco.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    ' fgContaBanco.Font is the prototype, so a grid with a different base font
                    ' from the others still gets its own family and size in bold.
                    .Font = New Font(fgContaBanco.Font, FontStyle.Bold)
                End With
                With fgContaBanco.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaBanco.Font, FontStyle.Bold)
                End With
                With fgContaBanco.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaBanco.Font, FontStyle.Bold)
                End With
                With fgContaBanco.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaBanco.Font, FontStyle.Bold)
                End With
                With fgContaBanco.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaBanco.Font, FontStyle.Bold)
                End With
                With fgContaBanco.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaBanco.Font, FontStyle.Bold)
                End With
                ' The flag is set False only once every fgContaBanco total style is white again.
                mostraCoresContaBanco = False
            Else
                ' These are the same six colors as the other tabs, applied to fgContaBanco's own
                ' style collection.
                With fgContaBanco.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.DarkSeaGreen
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaBanco.Font, FontStyle.Bold)
                End With
                With fgContaBanco.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.Tan
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaBanco.Font, FontStyle.Bold)
                End With
                With fgContaBanco.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Wheat
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaBanco.Font, FontStyle.Bold)
                End With
                With fgContaBanco.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.AntiqueWhite
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaBanco.Font, FontStyle.Bold)
                End With
                With fgContaBanco.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.Khaki
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaBanco.Font, FontStyle.Bold)
                End With
                With fgContaBanco.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.LemonChiffon
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaBanco.Font, FontStyle.Bold)
                End With
                ' Flipping this flag has no effect on what the other tabs' next toggle will do.
                mostraCoresContaBanco = True
            End If


        ElseIf GuiaCliente.IsSelected = True Then
            ' The Cliente tab toggles fgCliente's total styles through mostraCoresCliente, the
            ' same way as the earlier branches.
            If mostraCoresCliente = True Then
                With fgCliente.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgCliente.Font, FontStyle.Bold)
                End With
                With fgCliente.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgCliente.Font, FontStyle.Bold)
                End With
                With fgCliente.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgCliente.Font, FontStyle.Bold)
                End With
                With fgCliente.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgCliente.Font, FontStyle.Bold)
                End With
                With fgCliente.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgCliente.Font, FontStyle.Bold)
                End With
                With fgCliente.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgCliente.Font, FontStyle.Bold)
                End With
                ' The Cliente grid now shows white totals, and the next call while this tab is
                ' selected will color them.
                mostraCoresCliente = False
            Else
                ' Grand-total and subtotal styles of fgCliente receive the shared palette,
                ' starting with DarkSeaGreen for the grand total.
                With fgCliente.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.DarkSeaGreen
                    .ForeColor = Color.Black
                    .Font = New Font(fgCliente.Font, FontStyle.Bold)
                End With
                With fgCliente.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.Tan
                    .ForeColor = Color.Black
                    .Font = New Font(fgCliente.Font, FontStyle.Bold)
                End With
                With fgCliente.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Wheat
                    .ForeColor = Color.Black
                    .Font = New Font(fgCliente.Font, FontStyle.Bold)
                End With
                With fgCliente.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.AntiqueWhite
                    .ForeColor = Color.Black
                    .Font = New Font(fgCliente.Font, FontStyle.Bold)
                End With
                With fgCliente.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.Khaki
                    .ForeColor = Color.Black
                    .Font = New Font(fgCliente.Font, FontStyle.Bold)
                End With
                With fgCliente.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.LemonChiffon
                    .ForeColor = Color.Black
                    .Font = New Font(fgCliente.Font, FontStyle.Bold)
                End With
                ' With the flag True, the next call while the Cliente tab is selected switches
                ' fgCliente back to white.
                mostraCoresCliente = True
            End If

        ElseIf GuiaRepresentante.IsSelected = True Then
            ' The Representante tab uses fgRepresentante and mostraCoresRepresentante. Only this
            ' grid's styles change, and only when none of the tabs earlier in the chain is
            ' selected.
            If mostraCoresRepresentante = True Then
                With fgRepresentante.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgRepresentante.Font, FontStyle.Bold)
                End With
                With fgRepresentante.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgRepresentante.Font, FontStyle.Bold)
                End With
                With fgRepresentante.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgRepresentante.Font, FontStyle.Bold)
                End With
                With fgRepresentante.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgRepresentante.Font, FontStyle.Bold)
                End With
                With fgRepresentante.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgRepresentante.Font, FontStyle.Bold)
                End With
                With fgRepresentante.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgRepresentante.Font, FontStyle.Bold)
                End With
                ' The white set is now fully applied to fgRepresentante, so the flag is cleared.
                mostraCoresRepresentante = False
            Else
                ' The colored branch for fgRepresentante uses the same six background values as
                ' every other tab.
                With fgRepresentante.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.DarkSeaGreen
                    .ForeColor = Color.Black
                    .Font = New Font(fgRepresentante.Font, FontStyle.Bold)
                End With
                With fgRepresentante.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.Tan
                    .ForeColor = Color.Black
                    .Font = New Font(fgRepresentante.Font, FontStyle.Bold)
                End With
                With fgRepresentante.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Wheat
                    .ForeColor = Color.Black
                    .Font = New Font(fgRepresentante.Font, FontStyle.Bold)
                End With
                With fgRepresentante.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.AntiqueWhite
                    .ForeColor = Color.Black
                    .Font = New Font(fgRepresentante.Font, FontStyle.Bold)
                End With
                With fgRepresentante.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.Khaki
                    .ForeColor = Color.Black
                    .Font = New Font(fgRepresentante.Font, FontStyle.Bold)
                End With
                With fgRepresentante.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.LemonChiffon
                    .ForeColor = Color.Black
                    .Font = New Font(fgRepresentante.Font, FontStyle.Bold)
                End With
                ' After this, the Representante grid shows the palette until the routine is called
                ' again with this tab selected.
                mostraCoresRepresentante = True
            End If

        ElseIf GuiaCidade.IsSelected = True Then
            ' The Cidade tab pairs fgCidade with mostraCoresCidade; its branch body is identical
            ' to the others apart from the grid and flag names.
            If mostraCoresCidade = True Then
                With fgCidade.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgCidade.Font, FontStyle.Bold)
                End With
                With fgCidade.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgCidade.Font, FontStyle.Bold)
                End With
                With fgCidade.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgCidade.Font, FontStyle.Bold)
                End With
                With fgCidade.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgCidade.Font, FontStyle.Bold)
                End With
                With fgCidade.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgCidade.Font, FontStyle.Bold)
                End With
                With fgCidade.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgCidade.Font, FontStyle.Bold)
                End With
                ' Clearing this flag after the last white assignment keeps it in step with
                ' fgCidade's six total styles.
                mostraCoresCidade = False
            Else
                ' fgCidade's total rows take the palette in one pass, because each assignment
                ' edits a shared style rather than individual rows.
                With fgCidade.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.DarkSeaGreen
                    .ForeColor = Color.Black
                    .Font = New Font(fgCidade.Font, FontStyle.Bold)
                End With
                With fgCidade.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.Tan
                    .ForeColor = Color.Black
                    .Font = New Font(fgCidade.Font, FontStyle.Bold)
                End With
                With fgCidade.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Wheat
                    .ForeColor = Color.Black
                    .Font = New Font(fgCidade.Font, FontStyle.Bold)
                End With
                With fgCidade.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.AntiqueWhite
                    .ForeColor = Color.Black
                    .Font = New Font(fgCidade.Font, FontStyle.Bold)
                End With
                With fgCidade.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.Khaki
                    .ForeColor = Color.Black
                    .Font = New Font(fgCidade.Font, FontStyle.Bold)
                End With
                With fgCidade.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.LemonChiffon
                    .ForeColor = Color.Black
                    .Font = New Font(fgCidade.Font, FontStyle.Bold)
                End With
                ' The Cidade flag now reads True, so its next toggle restores white backgrounds.
                mostraCoresCidade = True
            End If

        ElseIf GuiaCobranca.IsSelected = True Then
            ' The Cobranca tab toggles fgCobranca through mostraCoresCobranca, following the same
            ' white/colored alternation.
            If mostraCoresCobranca = True Then
                With fgCobranca.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgCobranca.Font, FontStyle.Bold)
                End With
                With fgCobranca.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgCobranca.Font, FontStyle.Bold)
                End With
                With fgCobranca.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgCobranca.Font, FontStyle.Bold)
                End With
                With fgCobranca.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgCobranca.Font, FontStyle.Bold)
                End With
                With fgCobranca.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgCobranca.Font, FontStyle.Bold)
                End With
                With fgCobranca.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgCobranca.Font, FontStyle.Bold)
                End With
                ' Every fgCobranca total style is white at this point, and the flag records that.
                mostraCoresCobranca = False
            Else
                ' The palette for fgCobranca repeats the exact colors of the other branches, so
                ' all grids look alike once colored.
                With fgCobranca.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.DarkSeaGreen
                    .ForeColor = Color.Black
                    .Font = New Font(fgCobranca.Font, FontStyle.Bold)
                End With
                With fgCobranca.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.Tan
                    .ForeColor = Color.Black
                    .Font = New Font(fgCobranca.Font, FontStyle.Bold)
                End With
                With fgCobranca.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Wheat
                    .ForeColor = Color.Black
                    .Font = New Font(fgCobranca.Font, FontStyle.Bold)
                End With
                With fgCobranca.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.AntiqueWhite
                    .ForeColor = Color.Black
                    .Font = New Font(fgCobranca.Font, FontStyle.Bold)
                End With
                With fgCobranca.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.Khaki
                    .ForeColor = Color.Black
                    .Font = New Font(fgCobranca.Font, FontStyle.Bold)
                End With
                With fgCobranca.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.LemonChiffon
                    .ForeColor = Color.Black
                    .Font = New Font(fgCobranca.Font, FontStyle.Bold)
                End With
                ' The next call while the Cobranca tab is selected will take the white branch.
                mostraCoresCobranca = True
            End If

        ElseIf GuiaContaReceita.IsSelected = True Then
            ' Selecting the ContaReceita tab restyles fgContaCusto and flips
            ' mostraCoresContaCusto. This tab is the one case where the tab, grid and flag names
            ' do not share a word, so renaming any one of them means updating this branch to
            ' match.
            If mostraCoresContaCusto = True Then
                ' The styles edited are fgContaCusto's, not those of any grid belonging to the
                ' other tabs.
                With fgContaCusto.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaCusto.Font, FontStyle.Bold)
                End With
                With fgContaCusto.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaCusto.Font, FontStyle.Bold)
                End With
                With fgContaCusto.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaCusto.Font, FontStyle.Bold)
                End With
                With fgContaCusto.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaCusto.Font, FontStyle.Bold)
                End With
                With fgContaCusto.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaCusto.Font, FontStyle.Bold)
                End With
                With fgContaCusto.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaCusto.Font, FontStyle.Bold)
                End With
                ' The flag is cleared only after fgContaCusto's six styles are all white.
                mostraCoresContaCusto = False
            Else
                ' The colored set for fgContaCusto uses the same six backgrounds as the other
                ' tabs.
                With fgContaCusto.Styles(CellStyleEnum.GrandTotal)
                    .BackColor = Color.DarkSeaGreen
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaCusto.Font, FontStyle.Bold)
                End With
                With fgContaCusto.Styles(CellStyleEnum.Subtotal0)
                    .BackColor = Color.Tan
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaCusto.Font, FontStyle.Bold)
                End With
                With fgContaCusto.Styles(CellStyleEnum.Subtotal1)
                    .BackColor = Color.Wheat
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaCusto.Font, FontStyle.Bold)
                End With
                With fgContaCusto.Styles(CellStyleEnum.Subtotal2)
                    .BackColor = Color.AntiqueWhite
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaCusto.Font, FontStyle.Bold)
                End With
                With fgContaCusto.Styles(CellStyleEnum.Subtotal3)
                    .BackColor = Color.Khaki
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaCusto.Font, FontStyle.Bold)
                End With
                With fgContaCusto.Styles(CellStyleEnum.Subtotal4)
                    .BackColor = Color.LemonChiffon
                    .ForeColor = Color.Black
                    .Font = New Font(fgContaCusto.Font, FontStyle.Bold)
                End With
                ' The flag is set True last. If none of the listed tabs was selected, the chain
                ' reaches its end without running any branch and no state changes.
                mostraCoresContaCusto = True
            End If
        End If

    End Sub

End Class
