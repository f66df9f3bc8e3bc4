' Prepares the receivables report form when it loads. It copies the session, company and branch
' from the shared connection settings into fields, then sets a default period from January 1 of
' the current year to the last day of the current month. It sets the window title from the program
' description and the company's trade name, then fills each filter combo from Oracle queries. Each
' combo gets an extra "all" row with code -1, which is selected by default. Finally it reads the
' interest value from a system parameter and builds the due-date grid.
Imports SControle
Imports System.ComponentModel.ComponentResourceManager

Partial Public Class FormRelContasReceber
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The company and branch must be set before the queries below, because those queries build
    ''' their filters by concatenating them.
    ''' </summary>
    Private Sub FormRelContasReceber_Load(sender As Object, e As EventArgs)
        Classe.Sessao = BelvebexConecta.Default.Sessao
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial
        ' The text is built in day/month order, so the start date is always January 1 of the
        ' current year.
        data_inicial.Text = "01/01/" + Date.Now.Year.ToString
        ' Steps back to day 1, adds a month, then subtracts a day. For March 15: back 14 days
        ' gives March 1, plus one month gives April 1, minus one day gives March 31.
        data_final.Text = (Date.Now.AddDays(-(Date.Now.Day - 1)).AddMonths(1).AddDays(-1)).ToShortDateString

        ' Yields the trade name followed by "(company/branch)". It is used only in the window
        ' caption.
        Dim vEmpresaFilial As String = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial & "")
        tituloPrograma = Belvebex.Default.DescricaoPrograma
        Me.Text = tituloPrograma & " - " & vEmpresaFilial

        'Montagem das combos'
        Dim vSql As String

        ' Lists only the branches of the current company that the logged-in user is linked to.
        ' ORDER BY 2 sorts the whole union by the displayed name, so the "all" row sorts with the
        ' names rather than coming first.
        vSql = "select b.filial codigo_empresa, " &
               "b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa " &
               "from sist_empresa_usuario a, sist_empresa b " &
               "where(a.empresa = b.empresa) " &
               "and a.filial = b.filial " &
               "and a.usuario = " & BelvebexConecta.Default.CodigoUsuario &
               " and b.empresa = " & _empresa &
               " union all " &
               "select -1 codigo_empresa, " &
               "'Todas as filiais' nome_empresa from dual " &
               " order by 2"

        Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", vSql)
        ' The D suffix passes -1 as a Decimal, which selects the synthetic "all" row.
        cbFilial.SelectedValue = -1D

        ' Lists only representatives whose baixa is null. DECODE shows the legal name when the
        ' trade name is null.
        vSql = "select b.codigo, " &
        " decode(b.nome_fantasia,null,b.nome, b.nome_fantasia)||' ('||b.codigo||')' nome from v_coml_repres b " &
               " where b.baixa is null " &
               " union all " &
               " select -1 codigo, " &
               "'Todos os representantes' nome from dual " &
               " order by 2"

        Belvebex.Default.PreencherCbo(cbRepres, "codigo", "nome", vSql)
        cbRepres.SelectedValue = -1D

        ' Lists every city, with names built by the database function and no filter applied.
        vSql = "select a.codigo, " &
               " f_sist_retorna_cidade(codigo) nome from sist_cidade a " &
               " union all " &
               " select -1 codigo, " &
               "'Todas as cidades' nome from dual " &
               " order by 2"

        Belvebex.Default.PreencherCbo(cbCidade, "codigo", "nome", vSql)
        cbCidade.SelectedValue = -1D

        vSql = " select codigo, " &
        "decode(nome_fantasia,null,nome,nome_fantasia)||' ('||codigo||')' nome  " &
        "from v_coml_cliente " &
        " where baixa is null " &
        " union all " &
        " select -1 codigo, " &
        "'Todos os clientes' nome from dual " &
        " order by 2"

        Belvebex.Default.PreencherCbo(cbCliente, "codigo", "nome", vSql)
        cbCliente.SelectedValue = -1D

        ' Lists the company groups of the current company and branch only.
        vSql = "select codigo, descricao " &
               " from sist_grupo_empresa " &
               " where empresa = " & _empresa &
               " and filial = " & _filial &
               " union all " &
               " select -1, 'Todos' descricao from dual " &
               " order by 2 "

        Belvebex.Default.PreencherCbo(cbGrupoEmpresas, "codigo", "descricao", vSql)
        cbGrupoEmpresas.SelectedValue = -1D

        ' Lists every collection type, with no company or branch filter.
        vSql = "select codigo, nome from crec_cobranca " &
                            " union all " &
                            "select -1 codigo, 'Todas as cobranças' nome from dual " &
                            " order by 2"

        Belvebex.Default.PreencherCbo(cbCobranca, "codigo", "nome", vSql)
        cbCobranca.SelectedValue = -1D

        ' Lists only the bank accounts of the current branch that have no inactivation date.
        vSql = "select codigo, nome from cont_conta_banco " &
               " where data_inativo is null " &
               " and empresa = " & _empresa &
               " and filial = " & _filial &
               " union all " &
               " select -1 codigo, 'Todas as contas' nome from dual " &
               " order by 2"

        Belvebex.Default.PreencherCbo(cbContaBanco, "codigo", "nome", vSql)
        cbContaBanco.SelectedValue = -1D

        ' Lists the chart of accounts filtered by company only, not by branch.
        vSql = "select codigo, titulo from cust_plano_contas " &
               " where empresa = " & _empresa &
               " union all " &
               " select -1 codigo, 'Todas as contas' titulo from dual " &
               " order by 2"

        Belvebex.Default.PreencherCbo(cbContaReceita, "codigo", "titulo", vSql)
        ' The "all" defaults set on these combos stay in place until the user changes them.
        cbContaReceita.SelectedValue = -1D

        'Buscar o valor de juros'
        TxtJuros.Text = Classe.DBRetornaValor("select f_sist_valor_parametrodef(" & _empresa & ", " & _filial & ", 362, 'N') from dual")

        'Preenchendo a planilha de datas de vencimento'
        MontaPlanilhaVencto()
    End Sub

End Class
