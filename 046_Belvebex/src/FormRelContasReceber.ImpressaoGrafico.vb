' Prints or charts whichever receivables breakdown tab is currently selected on the form, and
' disposes the form's components. The print handler builds a company header once, then sends the
' matching grid to the C1FlexGrid print preview with a shared period header and page footer. The
' chart handler opens a new FormGrafico and gives it that tab's chart table, using a per-tab
' column for the X axis and valor_aberto for Y. Both handlers test the tabs in the same fixed
' order and act only on the first selected one.
Imports C1.Win.C1FlexGrid


Partial Public Class FormRelContasReceber
    Inherits System.Windows.Forms.Form

    Private Sub BtImprimir_1_Click(sender As System.Object, e As System.EventArgs)
        Dim strCabecalho As String = ""
        ' Runs one query on sist_empresa for the current _empresa and _filial before any tab is
        ' checked, concatenating fantasia with empresa and filial in parentheses; the result
        ' prefixes the header of whichever grid is printed.
        strCabecalho = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)
        ' Only the first selected tab in this chain is printed; if none is selected, the query
        ' above has still run but nothing is printed.
        If GuiaVencto.IsSelected = True Then
            ' Fonts are set before PrintGrid so the header and footer of this run use them; each
            ' branch sets them only on its own grid.
            Me.fgVencto.PrintParameters.HeaderFont = New System.Drawing.Font("Arial Narrow", 6, System.Drawing.FontStyle.Bold)
            Me.fgVencto.PrintParameters.FooterFont = New System.Drawing.Font("Arial Narrow", 6, System.Drawing.FontStyle.Italic)
            ' In C1FlexGrid print headers and footers, tabs split the text into left, center and
            ' right sections, so the header puts the period on the left and the print timestamp on
            ' the right. The footer fills {0} and {1} with the page number and page count, giving
            ' " - Página 2 de 5" on page 2 of a 5-page run. Convert.ToDateTime throws if either
            ' date box holds text that does not parse as a date.
            Me.fgVencto.PrintGrid("rel0952", PrintGridFlags.FitToPage Or PrintGridFlags.ShowPreviewDialog, strCabecalho & "  [0952] Contas a receber no período de: " & System.Convert.ToDateTime(Me.data_inicial.Text).ToShortDateString & " à " & System.Convert.ToDateTime(Me.data_final.Text).ToShortDateString & vbTab & vbTab & "Impresso em: " & System.Convert.ToDateTime(DateTime.Now).ToString, vbTab & " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
        ElseIf GuiaEmissao.IsSelected = True Then
            Me.fgEmissao.PrintParameters.HeaderFont = New System.Drawing.Font("Arial Narrow", 6, System.Drawing.FontStyle.Bold)
            Me.fgEmissao.PrintParameters.FooterFont = New System.Drawing.Font("Arial Narrow", 6, System.Drawing.FontStyle.Italic)
            Me.fgEmissao.PrintGrid("rel0952", PrintGridFlags.FitToPage Or PrintGridFlags.ShowPreviewDialog, strCabecalho & "  [0952] Contas a receber no período de: " & System.Convert.ToDateTime(Me.data_inicial.Text).ToShortDateString & " à " & System.Convert.ToDateTime(Me.data_final.Text).ToShortDateString & vbTab & vbTab & "Impresso em: " & System.Convert.ToDateTime(DateTime.Now).ToString, vbTab & " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
        ElseIf GuiaContaBanco.IsSelected = True Then
            Me.fgContaBanco.PrintParameters.HeaderFont = New System.Drawing.Font("Arial Narrow", 6, System.Drawing.FontStyle.Bold)
            Me.fgContaBanco.PrintParameters.FooterFont = New System.Drawing.Font("Arial Narrow", 6, System.Drawing.FontStyle.Italic)
            Me.fgContaBanco.PrintGrid("rel0952", PrintGridFlags.FitToPage Or PrintGridFlags.ShowPreviewDialog, strCabecalho & "  [0952] Contas a receber no período de: " & System.Convert.ToDateTime(Me.data_inicial.Text).ToShortDateString & " à " & System.Convert.ToDateTime(Me.data_final.Text).ToShortDateString & vbTab & vbTab & "Impresso em: " & System.Convert.ToDateTime(DateTime.Now).ToString, vbTab & " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
        ElseIf GuiaCliente.IsSelected = True Then
            Me.fgCliente.PrintParameters.HeaderFont = New System.Drawing.Font("Arial Narrow", 6, System.Drawing.FontStyle.Bold)
            Me.fgCliente.PrintParameters.FooterFont = New System.Drawing.Font("Arial Narrow", 6, System.Drawing.FontStyle.Italic)
            Me.fgCliente.PrintGrid("rel0952", PrintGridFlags.FitToPage Or PrintGridFlags.ShowPreviewDialog, strCabecalho & "  [0952] Contas a receber no período de: " & System.Convert.ToDateTime(Me.data_inicial.Text).ToShortDateString & " à " & System.Convert.ToDateTime(Me.data_final.Text).ToShortDateString & vbTab & vbTab & "Impresso em: " & System.Convert.ToDateTime(DateTime.Now).ToString, vbTab & " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
        ElseIf GuiaRepresentante.IsSelected = True Then
            Me.fgRepresentante.PrintParameters.HeaderFont = New System.Drawing.Font("Arial Narrow", 6, System.Drawing.FontStyle.Bold)
            Me.fgRepresentante.PrintParameters.FooterFont = New System.Drawing.Font("Arial Narrow", 6, System.Drawing.FontStyle.Italic)
            Me.fgRepresentante.PrintGrid("rel0952", PrintGridFlags.FitToPage Or PrintGridFlags.ShowPreviewDialog, strCabecalho & "  [0952] Contas a receber no período de: " & System.Convert.ToDateTime(Me.data_inicial.Text).ToShortDateString & " à " & System.Convert.ToDateTime(Me.data_final.Text).ToShortDateString & vbTab & vbTab & "Impresso em: " & System.Convert.ToDateTime(DateTime.Now).ToString, vbTab & " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
        ElseIf GuiaCidade.IsSelected = True Then
            Me.fgCidade.PrintParameters.HeaderFont = New System.Drawing.Font("Arial Narrow", 6, System.Drawing.FontStyle.Bold)
            Me.fgCidade.PrintParameters.FooterFont = New System.Drawing.Font("Arial Narrow", 6, System.Drawing.FontStyle.Italic)
            Me.fgCidade.PrintGrid("rel0952", PrintGridFlags.FitToPage Or PrintGridFlags.ShowPreviewDialog, strCabecalho & "  [0952] Contas a receber no período de: " & System.Convert.ToDateTime(Me.data_inicial.Text).ToShortDateString & " à " & System.Convert.ToDateTime(Me.data_final.Text).ToShortDateString & vbTab & vbTab & "Impresso em: " & System.Convert.ToDateTime(DateTime.Now).ToString, vbTab & " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
        ElseIf GuiaCobranca.IsSelected = True Then
            Me.fgCobranca.PrintParameters.HeaderFont = New System.Drawing.Font("Arial Narrow", 6, System.Drawing.FontStyle.Bold)
            Me.fgCobranca.PrintParameters.FooterFont = New System.Drawing.Font("Arial Narrow", 6, System.Drawing.FontStyle.Italic)
            Me.fgCobranca.PrintGrid("rel0952", PrintGridFlags.FitToPage Or PrintGridFlags.ShowPreviewDialog, strCabecalho & "  [0952] Contas a receber no período de: " & System.Convert.ToDateTime(Me.data_inicial.Text).ToShortDateString & " à " & System.Convert.ToDateTime(Me.data_final.Text).ToShortDateString & vbTab & vbTab & "Impresso em: " & System.Convert.ToDateTime(DateTime.Now).ToString, vbTab & " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
        ElseIf GuiaContaReceita.IsSelected = True Then
            ' The GuiaContaReceita tab prints the fgContaCusto grid; every other branch prints the
            ' grid named after its own tab.
            Me.fgContaCusto.PrintParameters.HeaderFont = New System.Drawing.Font("Arial Narrow", 6, System.Drawing.FontStyle.Bold)
            Me.fgContaCusto.PrintParameters.FooterFont = New System.Drawing.Font("Arial Narrow", 6, System.Drawing.FontStyle.Italic)
            Me.fgContaCusto.PrintGrid("rel0952", PrintGridFlags.FitToPage Or PrintGridFlags.ShowPreviewDialog, strCabecalho & "  [0952] Contas a receber no período de: " & System.Convert.ToDateTime(Me.data_inicial.Text).ToShortDateString & " à " & System.Convert.ToDateTime(Me.data_final.Text).ToShortDateString & vbTab & vbTab & "Impresso em: " & System.Convert.ToDateTime(DateTime.Now).ToString, vbTab & " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
        End If

    End Sub


    ''' <summary>
    ''' Creates a fresh FormGrafico on each click and shows it modelessly, so several chart windows
    ''' can be open at once. Each branch sets the same three members before calling Show: the data
    ''' table, the X column name and the Y column name. The column names must exist in the table
    ''' passed in. Every branch uses valor_aberto for Y.
    ''' </summary>
    Private Sub BtGrafico_Click(sender As System.Object, e As System.EventArgs)
        Dim frmGrafico As New FormGrafico

        ' Tabs are tested in the same order as the print handler; if no tab matches, the chart
        ' form is created but never shown.
        If Me.GuiaVencto.IsSelected = True Then

            frmGrafico.dt = New DataTable
            ' The chart gets the dtVenctoGrafico table, not the grid, so it shows whatever that
            ' table holds when the button is clicked.
            frmGrafico.dt = Me.dtVenctoGrafico
            ' Due date is the X column for this tab; the other branches use the emission date,
            ' bank account, client name, representative name, city, collection type or cost
            ' account description.
            frmGrafico.CampoX = "vencto"
            frmGrafico.CampoY = "valor_aberto"
            frmGrafico.Show()

        ElseIf Me.GuiaEmissao.IsSelected = True Then

            frmGrafico.dt = New DataTable
            frmGrafico.dt = Me.dtEmissaoGrafico
            frmGrafico.CampoX = "emissao"
            frmGrafico.CampoY = "valor_aberto"
            frmGrafico.Show()

        ElseIf Me.GuiaContaBanco.IsSelected = True Then

            frmGrafico.dt = New DataTable
            frmGrafico.dt = Me.dtContaBancoGrafico
            frmGrafico.CampoX = "conta_banco"
            frmGrafico.CampoY = "valor_aberto"
            frmGrafico.Show()

        ElseIf Me.GuiaCliente.IsSelected = True Then

            frmGrafico.dt = New DataTable
            frmGrafico.dt = Me.dtClienteGrafico
            frmGrafico.CampoX = "nome_cliente"
            frmGrafico.CampoY = "valor_aberto"
            frmGrafico.Show()

        ElseIf Me.GuiaRepresentante.IsSelected = True Then

            frmGrafico.dt = New DataTable
            frmGrafico.dt = Me.dtRepresentanteGrafico
            frmGrafico.CampoX = "nome_repres"
            frmGrafico.CampoY = "valor_aberto"
            frmGrafico.Show()

        ElseIf Me.GuiaCidade.IsSelected = True Then

            frmGrafico.dt = New DataTable
            frmGrafico.dt = Me.dtCidadeGrafico
            frmGrafico.CampoX = "desc_cidade"
            frmGrafico.CampoY = "valor_aberto"
            frmGrafico.Show()

        ElseIf Me.GuiaCobranca.IsSelected = True Then

            frmGrafico.dt = New DataTable
            frmGrafico.dt = Me.dtCobrancaGrafico
            frmGrafico.CampoX = "desc_cobranca"
            frmGrafico.CampoY = "valor_aberto"
            frmGrafico.Show()

        ElseIf Me.GuiaContaReceita.IsSelected = True Then

            frmGrafico.dt = New DataTable
            ' As with printing, the GuiaContaReceita tab charts the dtContaCustoGrafico table,
            ' with desc_conta_custo on the X axis.
            frmGrafico.dt = Me.dtContaCustoGrafico
            frmGrafico.CampoX = "desc_conta_custo"
            frmGrafico.CampoY = "valor_aberto"
            frmGrafico.Show()
        End If

    End Sub

    ''' <summary>
    ''' Standard form teardown: the components container is disposed only when disposing is True.
    ''' The base Form.Dispose is always called last so the window and its handle are released after
    ''' the components.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
