' Handles the filters, printing and column sorting of an invoice billing report form, where each
' tab shows one grid. On load it takes the session, company and branch from
' BelvebexConecta.Default. It then sets the period to the current month, fills every filter combo
' from a query that adds a -1 "all" row, attaches the sort handlers of the three ABC-curve grids
' and finally calls MontaPlanilha. The print button prints the grid of the selected tab. Its
' header carries the company name, period and print time, and its footer carries the note type and
' page count. The three curve grids share the column, direction and last-grid fields, so a header
' click toggles direction only when it repeats the previous column on the same grid.
Partial Public Class FormRelatNFArvore
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reference to the curve grid sorted last. It is Nothing until the first sort, so the first
    ''' click on any curve grid fails the same-grid test and starts descending.
    ''' </summary>
    Private _ultimaGrade As Object

    ''' <summary>
    ''' Prints the grid of the selected tab, checking the tabs in a fixed order. The first two
    ''' blocks do not exit after printing, so the checks after them still run. Each block from CFOP
    ''' onward returns right after its print. Every block parses data_inicial and data_final with
    ''' Convert.ToDateTime, so text that is not a date in the current culture raises an exception
    ''' before anything prints.
    ''' </summary>
    Private Sub BtImprimir_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' ActualSize prints the grid at its screen size instead of fitting it to the page, and
        ' ShowPageSetupDialog lets the user choose the page setup before the job starts. The same
        ' flags go to every grid below.
        Dim bgp As C1.Win.C1FlexGrid.PrintGridFlags = C1.Win.C1FlexGrid.PrintGridFlags.ActualSize Or C1.Win.C1FlexGrid.PrintGridFlags.ShowPageSetupDialog

        '/* tamanho da fonte -- CABEÇALHO ---------

        fg.PrintParameters.HeaderFont = New Font("Arial Narrow", 6, FontStyle.Bold)
        ' Only fg's PrintParameters receive these fonts. The other grids print with whatever fonts
        ' their own PrintParameters hold.
        fg.PrintParameters.FooterFont = New Font("Arial Narrow", 6, FontStyle.Italic)

        Dim bgp2 As String = ""
        Dim bgp3 As String = ""

        ' Company line for the header: the trade name followed by the company and branch codes in
        ' parentheses, e.g. a name then (1/2), built with Oracle's || concatenation. It is read
        ' from the database again on every print.
        bgp2 = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)
        bgp3 = "Tipo de Nota: " + cbTipoNota.Text.ToString

        'todo titulo quando é impresso em 2 linhas com o ' to ' as informações da 2 linha sobe para a primeira. 
        'Então coloco o '\t ' e coloco o ' to ' ficar ok
        '/* GuiaNotas
        If GuiaNotas.IsSelected Then
            ' PrintGrid splits header and footer at tab characters into left, centre and right
            ' sections, and replaces {0} and {1} with the page number and page count. Here the
            ' title and period go left and, after two tabs, the print time goes right. The footer
            ' leaves the left empty, centres the note type with the page count and puts the
            ' company tag on the right. The first argument names the print document.
            fg.PrintGrid("rel0217", bgp, bgp2 + "  [0217] Faturamento no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString _
                                                                                + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString _
                                                                                & vbTab & vbTab & "Impresso em: " + Convert.ToDateTime(DateTime.Now).ToString, _
                                                                                    vbTab & bgp3 + " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
        End If

        '/* Guia Produtos por NF / Tipo de nota
        If GuiaNFProdutosSTIPI.IsSelected Then
            ' This header has no tabs, so the print time follows the period inside the left
            ' section. Like the notes block, this one does not exit, so the checks below still
            ' run.
            fgProdutoNFSTIPI.PrintGrid("rel0217", bgp, bgp2 + " [0217] Faturamento no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString _
                                                                                + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString _
                                                                                + " Impresso em: " + Convert.ToDateTime(DateTime.Now).ToString, _
                                                                                    vbTab & bgp3 + " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
        End If

        ' Guia de CFOP
        If GuiaCFOP.IsSelected Then
            ' Same single-section header as the block above. From here on, each block exits after
            ' printing.
            fgCFOP.PrintGrid("rel0217", bgp, bgp2 + " [0217] Notas por CFOP no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString _
                                                      + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString _
                                                      + " Impresso em: " + Convert.ToDateTime(DateTime.Now).ToString, _
                                                        vbTab & bgp3 + " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
            Exit Sub
        End If


        '/* Guia de Produtos
        If GuiaProdutos.IsSelected Then
            ' Two tabs before the print time push it to the right section, as in the notes header.
            fgProduto.PrintGrid("rel0217", bgp, bgp2 + " [0217] Faturamento por produto no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString _
                                                                                + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString _
                                                                                & vbTab & vbTab & "Impresso em: " + Convert.ToDateTime(DateTime.Now).ToString, _
                                                                                    vbTab & bgp3 + " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
            Exit Sub
        End If

        '/* Guia do Curva ABC de Produto
        If GuiaCurvaProdutos.IsSelected Then
            ' The curve grids print whatever row order their last sort left, since the AfterSort
            ' handlers below re-sort them in place.
            fgCurvaProduto.PrintGrid("rel0217", bgp, bgp2 + "  [0217] Curva ABC de produtos (NF) no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString _
                                                                                + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString _
                                                                                 & vbTab & vbTab & "Impresso em: " + Convert.ToDateTime(DateTime.Now).ToString, _
                                                                                    vbTab & bgp3 + " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
            Exit Sub
        End If

        '/* Guia ABC de Clientes
        If GuiaCurvaABCClientes.IsSelected Then
            ' The header has no tabs here, so the print time stays in the left section, as for the
            ' representative curve below.
            fgCurvaClientes.PrintGrid("rel0217", bgp, bgp2 + "  [0217] Curva ABC Clientes (NF) no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString _
                                                                                + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString _
                                                                                 + " Impresso em: " + Convert.ToDateTime(DateTime.Now).ToString, _
                                                                                    vbTab & bgp3 + " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
            Exit Sub
        End If

        '/* Guia ABC de Representante
        If GuiaCurvaABCRepresentante.IsSelected Then
            fgCurvaRepresentante.PrintGrid("rel0217", bgp, bgp2 + "  [0217] Curva ABC Representante (NF) no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString _
                                                                                + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString _
                                                                                 + " Impresso em: " + Convert.ToDateTime(DateTime.Now).ToString, _
                                                                                    vbTab & bgp3 + " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
            Exit Sub
        End If

        '/* Guia Análise de Família
        If GuiaAnaliseFamilia.IsSelected Then
            fgCurvaFamiliaProduto.PrintGrid("rel0217", bgp, bgp2 + "  [0217] Análise família de produtos (NF) no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString _
                                                                                + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString _
                                                                                & vbTab & vbTab & "Impresso em: " + Convert.ToDateTime(DateTime.Now).ToString, _
                                                                                    vbTab & bgp3 + " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
            Exit Sub
        End If

        '/* Datatree
        If GuiaPedidosEmissao.IsSelected Then
            ' Same header layout as the notes tab: the period on the left and the print time on
            ' the right.
            fgEmissao.PrintGrid("rel0217", bgp, bgp2 + "  [0217] Faturamento emitido no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString _
                                                                                + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString _
                                                                                & vbTab & vbTab & "Impresso em: " + Convert.ToDateTime(DateTime.Now).ToString, _
                                                                                    vbTab & bgp3 + " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
            Exit Sub
        End If

        '/* Guia de Cliente
        If GuiaPedidosCliente.IsSelected Then
            fgCliente.PrintGrid("rel0217", bgp, bgp2 + "  [0217] Faturamento por cliente no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString _
                                                                                + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString _
                                                                                & vbTab & vbTab & "Impresso em: " + Convert.ToDateTime(DateTime.Now).ToString, _
                                                                                    vbTab & bgp3 + " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
            Exit Sub
        End If

        '/* Guia de Representantes
        If GuiaRepresentante.IsSelected Then
            fgRepresentante.PrintGrid("rel0217", bgp, bgp2 + "  [0217] Faturamento por representante no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString _
                                                                                + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString _
                                                                                & vbTab & vbTab & "Impresso em: " + Convert.ToDateTime(DateTime.Now).ToString, _
                                                                                    vbTab & bgp3 + " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
            Exit Sub
        End If

        '/* Guia de Situação
        If GuiaPedidosSituacao.IsSelected Then
            ' The situation combo is not in the header; only the note type reaches the footer.
            fgSituacao.PrintGrid("rel0217", bgp, bgp2 + "  [0217] Faturamento por situação no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString _
                                                                                + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString _
                                                                                & vbTab & vbTab & "Impresso em: " + Convert.ToDateTime(DateTime.Now).ToString, _
                                                                                    vbTab & bgp3 + " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
            Exit Sub
        End If

        '/* Guia de Cidade
        If GuiaPedidosCidade.IsSelected Then
            fgCidade.PrintGrid("rel0217", bgp, bgp2 + "  [0217] Faturamento por cidade no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString _
                                                                                + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString _
                                                                                & vbTab & vbTab & "Impresso em: " + Convert.ToDateTime(DateTime.Now).ToString, _
                                                                                    vbTab & bgp3 + " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
            Exit Sub
        End If

        '/* Guia do Cidade / produto
        If GuiaCidadeProduto.IsSelected Then
            fgCidadeProduto.PrintGrid("rel0217", bgp, bgp2 + " [0217] Faturamento cidade/produto no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString _
                                                                                + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString _
                                                                                & vbTab & vbTab & "Impresso em: " + Convert.ToDateTime(DateTime.Now).ToString, _
                                                                                    vbTab & bgp3 + " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
            Exit Sub
        End If
        '/* Guia de Estado
        If GuiaPedidosEstado.IsSelected Then
            ' This is the last tab checked; if none of the listed tabs is selected, nothing
            ' prints.
            fgEstado.PrintGrid("rel0217", bgp, bgp2 + "  [0217] Faturamento por estado no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString _
                                                                                + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString _
                                                                                & vbTab & vbTab & "Impresso em: " + Convert.ToDateTime(DateTime.Now).ToString, _
                                                                                    vbTab & bgp3 + " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")
            Exit Sub
        End If
    End Sub

    Private Sub fgCurvaProduto_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs)

        ' The column and direction are kept in form fields shared by all three curve grids, along
        ' with the last sorted grid, so another curve grid starts over at descending.
        If e.Col = _ultimaColuna AndAlso _ultimaGrade Is fgCurvaProduto Then
            ' Same column on the same grid as the last sort, so the stored direction flips. E.g.
            ' column 4 clicked three times gives Descending, Ascending, Descending.
            If order = C1.Win.C1FlexGrid.SortFlags.Descending Then
                order = C1.Win.C1FlexGrid.SortFlags.Ascending
            Else
                order = C1.Win.C1FlexGrid.SortFlags.Descending
            End If
        Else
            ' A new column, or a grid other than the one sorted last, always starts descending.
            order = C1.Win.C1FlexGrid.SortFlags.Descending
        End If
        ' Column and grid are saved before sorting, so the next click compares against this one.
        _ultimaColuna = e.Col
        _ultimaGrade = fgCurvaProduto
        ' Sorts again with the direction chosen here, so the final order follows this toggle and
        ' not the order the grid applied before raising AfterSort.
        fgCurvaProduto.Sort(order, e.Col)
        ' The totals routine runs after the final sort, so it works on the rows in their new
        ' order.
        TotalizaLinhasCurvaProduto()
    End Sub

    ''' <summary>
    ''' Same toggle as the product curve, keyed on fgCurvaClientes. A click here after sorting
    ''' another curve grid resets to descending, even on the same column index.
    ''' </summary>
    Private Sub fgCurvaClientes_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs)

        If e.Col = _ultimaColuna AndAlso _ultimaGrade Is fgCurvaClientes Then
            If order = C1.Win.C1FlexGrid.SortFlags.Descending Then
                order = C1.Win.C1FlexGrid.SortFlags.Ascending
            Else
                order = C1.Win.C1FlexGrid.SortFlags.Descending
            End If
        Else
            order = C1.Win.C1FlexGrid.SortFlags.Descending
        End If
        _ultimaColuna = e.Col
        _ultimaGrade = fgCurvaClientes
        ' Re-sorts with the direction chosen above, then recomputes this grid's totals on the new
        ' order.
        fgCurvaClientes.Sort(order, e.Col)
        TotalizaLinhasCurvaCliente()

    End Sub

    ''' <summary>
    ''' Same toggle again, keyed on fgCurvaRepresentante, sharing the column and direction fields
    ''' with the other two curve grids.
    ''' </summary>
    Private Sub fgCurvaRepresentante_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs)

        If e.Col = _ultimaColuna AndAlso _ultimaGrade Is fgCurvaRepresentante Then
            If order = C1.Win.C1FlexGrid.SortFlags.Descending Then
                order = C1.Win.C1FlexGrid.SortFlags.Ascending
            Else
                order = C1.Win.C1FlexGrid.SortFlags.Descending
            End If
        Else
            order = C1.Win.C1FlexGrid.SortFlags.Descending
        End If
        _ultimaColuna = e.Col
        _ultimaGrade = fgCurvaRepresentante
        ' Re-sorts with the chosen direction before the representative totals are recomputed.
        fgCurvaRepresentante.Sort(order, e.Col)
        TotalizaLinhasCurvaRepres()

    End Sub

    ''' <summary>
    ''' Prepares the form before the first report build. The session and company context come first,
    ''' because the window title and several queries below depend on _empresa and _filial.
    ''' </summary>
    Private Sub FormRelatNF_Load(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs)

        'Recebendo a sessão ativa
        Me.Classe.Sessao = BelvebexConecta.Default.Sessao
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial

        ' First day of the current month: go back Day minus 1 days, e.g. day 17 minus 16 days
        ' gives day 1.
        data_inicial.Text = DateTime.Now.AddDays(-DateTime.Now.Day + 1).ToShortDateString
        ' Last day of the current month: from day 1 add a month, then step back a day. E.g. a
        ' 30-day month gives day 30 and a 31-day month gives day 31.
        data_final.Text = DateTime.Now.AddDays(-DateTime.Now.Day + 1).AddMonths(1).AddDays(-1).ToShortDateString
        Dim _texto As String = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)
        ' The company label is appended to the caption, so the title shows which company the
        ' report covers.
        Me.Text += " - " & _texto

        ' Branches of the current company that the logged-in user is linked to in
        ' sist_empresa_usuario, plus a -1 "Todas as filiais" row. Ordering by column 2 sorts by
        ' the displayed name, so the -1 row takes its alphabetical place.
        _texto = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a, sist_empresa b " & _
                "where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " & BelvebexConecta.Default.CodigoUsuario & _
                " and b.empresa = " & _empresa & _
                " union all select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual " & _
                " order by 2"

        Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", _texto)
        ' SelectedValue picks the item whose value is equal, and a boxed Decimal is never equal to
        ' a boxed Integer. The literal type therefore has to match the value column: numeric
        ' sentinels here use -1D, and text ones use the string "-1".
        cbFilial.SelectedValue = -1D

        ' Active representatives only (baixa is null). Each is shown by trade name when present,
        ' otherwise by name, with the code in parentheses.
        _texto = "select b.codigo, " & _
                " decode(b.nome_fantasia,null,b.nome, b.nome_fantasia)||' ('||b.codigo||')' nome" & _
                " from v_coml_repres b " & _
                " where b.baixa is null " & _
                " union all " & _
                " select -1 codigo, 'Todos os representantes' nome from dual " & _
                " order by 2"

        Belvebex.Default.PreencherCbo(cbRepres, "codigo", "nome", _texto)
        cbRepres.SelectedValue = -1D

        ' Only note types with considerar = 'F' are offered.
        _texto = "select codigo, nome " & _
                " from fisc_nota_tipo " & _
                " where considerar = 'F' " & _
                " union all" & _
                " select -1 codigo, 'Todos os tipos' nome from dual " & _
                " order by 2"

        Belvebex.Default.PreencherCbo(cbTipoNota, "codigo", "nome", _texto)
        cbTipoNota.SelectedValue = -1D

        ' Active products of the current company whose type is V or S. Here produto is text, so
        ' the sentinel is the string '-1' and the default below is set as a String.
        _texto = "select produto, desc_produto||' ('||produto||')' descricao  " & _
                 " from v_enge_produto_cadastro " & _
                 " where data_inativo is null " & _
                 " and empresa = " & _empresa & _
                 " and tipo_produto in ('V','S')" & _
                 " union all" & _
                 " select '-1' produto, 'Todos os produtos' descricao from dual " & _
                 " order by 2"

        Belvebex.Default.PreencherCbo(cbProduto, "produto", "descricao", _texto)
        cbProduto.SelectedValue = "-1"

        ' A fixed list built from dual rows: 0 Normal, 1 Cancelada, -1 all situations. The default
        ' below is "0", so the form opens filtered to normal notes rather than all situations.
        _texto = "select '0' codigo, 'Normal' nome from dual " & _
                 " union all" & _
                 " select '1' codigo, 'Cancelada' nome from dual " & _
                 " union all" & _
                 " select '-1' codigo, 'Todas as situações' nome from dual " & _
                 " order by 2"

        Belvebex.Default.PreencherCbo(cbSituacao, "codigo", "nome", _texto)
        cbSituacao.SelectedValue = "0"

        ' Cidade
        _texto = "select a.codigo, " & _
                " f_sist_retorna_cidade(codigo) nome" & _
                " from sist_cidade a " & _
                " union all " & _
                " select -1 codigo, 'Todas as cidades' nome from dual " & _
                " order by " & 2
        ' The query above ends with " order by " & 2, which turns the integer into text and yields
        ' " order by 2". City names come from f_sist_retorna_cidade.
        Belvebex.Default.PreencherCbo(cbCidade, "codigo", "nome", _texto)
        cbCidade.SelectedValue = -1D

        ' Estado
        _texto = " select codigo, descricao||' ('||sigla||')' nome " & _
                " from sist_estado " & _
                " union all " & _
                " select -1 codigo, 'Todos os estados' nome from dual " & _
                " order by " & 2
        ' States are labelled as their description with the abbreviation in parentheses.
        Belvebex.Default.PreencherCbo(cbUFCliente, "codigo", "nome", _texto)
        cbUFCliente.SelectedValue = -1D

        ' Cliente
        _texto = " select codigo," & _
                " decode(nome_fantasia,null,nome,nome_fantasia) nome " & _
                " from v_coml_cliente " & _
                " where baixa is null " & _
                " union all " & _
                " select -1 codigo, 'Todos os clientes' nome from dual " & _
                " order by 2"

        ' Active clients only, shown by trade name when present, otherwise by name.
        Belvebex.Default.PreencherCbo(cbCliente, "codigo", "nome", _texto)
        cbCliente.SelectedValue = -1D


        ' Grupo de Empresas
        _texto = "select codigo, descricao " & _
                 " from sist_grupo_empresa " & _
                 " where empresa = " & _empresa & " and filial = " & _filial & _
                 " union all " & _
                 " select -1, 'Todos' descricao from dual " & _
                 " order by 2 "
        ' Groups are limited to the current company and branch. The sentinel's first column has no
        ' alias, which works because a UNION takes its column names from the first select.
        Belvebex.Default.PreencherCbo(cbGrupoEmpresas, "codigo", "descricao", _texto)
        cbGrupoEmpresas.SelectedValue = -1D


        ' The handlers are attached here rather than through Handles clauses, so the three curve
        ' grids react to sorting only after Load has run.
        AddHandler fgCurvaProduto.AfterSort, AddressOf fgCurvaProduto_AfterSort
        AddHandler fgCurvaClientes.AfterSort, AddressOf fgCurvaClientes_AfterSort
        AddHandler fgCurvaRepresentante.AfterSort, AddressOf fgCurvaRepresentante_AfterSort

        ' Makes the notes tab current; it is also the first tab the print button checks.
        GuiaNotas.Select()

        ' Builds the report last, once every filter combo has been filled and set to its default.
        MontaPlanilha()

    End Sub

    ''' <summary>
    ''' Standard designer cleanup: when disposing is True it releases the components container, then
    ''' the base Form disposes its controls.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then

            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
