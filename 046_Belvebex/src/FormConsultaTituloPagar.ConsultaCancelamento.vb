' Searches accounts-payable titles and manages their cancellation and reactivation. A WHERE clause
' is built from the filter controls, and the matching rows are loaded into the "Titulos" table of
' the shared dataset ds and totalled. Both the consult button and a grid row change end in
' MostrarPagtos. It enables the cancel and reactivate buttons from the row's situacao and reloads
' that title's payments, movements, cheques, accounting split and cost-centre split into other
' tables of ds. Grid cells are read by position in sqlTitulo's select list (0 filial, 1 titulo, 2
' situacao, 8 valor, 52 lote_cancto, 86 empresa), so reordering that list breaks every handler
' here.
Partial Public Class FormConsultaTituloPagar
    Inherits System.Windows.Forms.Form

    'Alimenta Classe

    Private Sub PreencheTitulo(ByVal filtroInicial As String)
        ' strWhere collects clauses that each begin with " and ", so they can be appended after
        ' the fixed join conditions of sqlTitulo in any combination.
        Dim strWhere As String = ""
        ' Set when a title number or invoice number is given. Such a search then ignores the
        ' situation, payment condition, supplier and date filters, while filial and serie still
        ' apply.
        Dim FiltradoTitulo As Boolean = False

        ' A non-empty filtroInicial takes precedence over the text box. BtConsultar_Click passes
        ' TxtFiltroTitulo.Text itself, so both branches produce the same clause there.
        If filtroInicial.Length > 0 Then
            ' The comparison is case-insensitive because both sides are upper-cased. Doubling
            ' single quotes keeps a quote typed by the user inside the SQL string literal.
            strWhere = " and upper(a.titulo) =  '" & filtroInicial.ToUpper().Replace("'", "''") & "'"
            FiltradoTitulo = True
        Else
            If TxtFiltroTitulo.Text.Length > 0 Then
                strWhere = " and upper(a.titulo) =  '" & TxtFiltroTitulo.Text.ToUpper().Replace("'", "''") & "'"
                FiltradoTitulo = True
            End If
        End If
        If TxtFiltroNota.Text.Length > 0 Then
            strWhere = strWhere & " and a.nota_fiscal = '" & TxtFiltroNota.Text.Replace("'", "''") & "'"
            FiltradoTitulo = True
        End If

        Dim empresa As Integer
        Dim filial As Integer

        Try
            ' Any selected value other than "000000" filters by branch. The branch number is
            ' characters 4 to 6 of the value, so "001002" gives filial 2. A null selection or a
            ' non-numeric substring throws, the catch swallows it, and the search runs without a
            ' branch filter.
            If cbFilial.SelectedValue.ToString <> "000000" Then
                empresa = BelvebexConecta.Default.CodigoEmpresa
                filial = Integer.Parse(cbFilial.SelectedValue.ToString.Substring(3, 3))
                If empresa <> 0 Then
                    strWhere = strWhere & " and a.filial = " & filial
                End If
            End If
        Catch
        End Try

        If TxtFiltroSerie.Text.Length > 0 Then
            strWhere = strWhere & " and a.serie = '" & TxtFiltroSerie.Text.Replace("'", "''") & "'"
        End If

        If FiltradoTitulo = False Then

            Try
                ' A negative code means no filter. A value that does not convert throws inside the
                ' Try and is skipped the same way.
                If Convert.ToInt32(cbSituacao.SelectedValue.ToString()) >= 0 Then
                    strWhere = strWhere & " and a.situacao = " & cbSituacao.SelectedValue.ToString()
                End If
            Catch
            End Try
            Try
                If Convert.ToInt32(cbCondicao.SelectedValue.ToString()) >= 0 Then
                    strWhere = strWhere & " and a.condicao_pagto = " & cbCondicao.SelectedValue.ToString()
                End If
            Catch
            End Try

            Try
                ' A name fragment wins over the supplier combo. Typing part of a name, for example
                ' "sil", matches every supplier whose upper-cased name contains "SIL", and the
                ' combo selection is ignored.
                If TxtParteNome.Text.Length > 0 Then
                    strWhere = strWhere & " and upper(f.nome) like('%" & TxtParteNome.Text.ToUpper().Replace("'", "''") & "%')"
                Else
                    If Convert.ToInt32(cbFornecedor.SelectedValue.ToString()) >= 0 Then
                        strWhere = strWhere & " and a.fornecedor = " & cbFornecedor.SelectedValue.ToString()
                    End If
                End If
            Catch
            End Try

            ' Only one date range is applied, checked in this order: due date, then issue date,
            ' then payment date. The bounds are formatted with the current culture's short date
            ' pattern and sent as quoted literals. trunc drops the time of day, so a row on the
            ' final day still falls inside the range.
            If EscolhaVencto.Checked Then
                strWhere = strWhere & " and trunc(a.vencto) between '" & VenctoInicial.Value.ToShortDateString & "' and '" & VenctoFinal.Value.ToShortDateString & "'"
            ElseIf EscolhaEmissao.Checked Then
                strWhere = strWhere & " and trunc(a.emissao) between '" & EmissaoInicial.Value.ToShortDateString & "' and '" & EmissaoFinal.Value.ToShortDateString & "'"
            ElseIf EscolhaBaixa.Checked Then
                Try

                    ' A title qualifies when at least one of its payments in cpag_titulo_pagto,
                    ' matched by empresa, filial and titulo, has a payment date inside the range.
                    ' Titles with several payments are still returned once.
                    strWhere = strWhere & " and exists (select 1 from cpag_titulo_pagto  where cpag_titulo_pagto.empresa = a.empresa " & _
                                          " and cpag_titulo_pagto.filial = a.filial " & _
                                          " and cpag_titulo_pagto.titulo = a.titulo " & vbTab & _
                                          "and trunc(cpag_titulo_pagto.data_baixa) between '" & _
                                          BaixaInicial.Value.ToShortDateString() & "' and '" & BaixaFinal.Value.ToShortDateString() & "')"
                Catch
                End Try
            End If

        End If

        ' The (+) markers are Oracle outer joins, so a title still appears when its situation,
        ' account, functional area, type or supplier has no match. The company filter always
        ' applies, and rows come back ordered by due date.
        Me.sqlTitulo = "select a.filial, a.titulo, a.situacao, a.emissao, a.vencto, a.data_custo, a.data_contabil, a.fornecedor, a.valor, a.saldo, " & _
                       " b.nome||' ('||a.situacao||')' situacao_titulo, " & _
                       " a.cobranca, a.total_nota, a.nota_fiscal, " & _
                       " a.ordem_compra, a.moeda, a.aviso, a.titulo_padrao, " & _
                       " e.nome||' ('||a.tipo_titulo||')' desc_tipo_titulo, " & _
                       " a.condicao_pagto, " & _
                       " a.conta_banco, a.obs, a.imagem, a.bordero, a.emissao_bordero, " & _
                       " a.banco, a.num_titulo_banco, a.motivo_cancto, " & _
                       " to_char(a.data_cancto, 'dd/mm/yyyy') data_cancto, a.nr_documento, " & _
                       " f_sist_nome_usuario(a.login) desc_usuario, a.favorecido, " & _
                       " a.calcula_ir, a.retem_iss, a.calcula_pis, a.calcula_cofins, a.calcula_csll, " & _
                       " a.valor_irrf, a.valor_pis, a.valor_cofins, a.valor_csll, a.valor_iss, a.credito_pis, " & _
                       " a.credito_cofins, a.credito_csll, a.credito_irrf, a.credito_iss, a.credito_ipi, a.credito_icms, " & _
                       " a.escrita_fiscal, a.retencao_inss, a.lote_contabil, a.lote_cancto, a.filial_lote, a.data_sistema, " & _
                       " f_sist_nome_usuario(a.login_alteracao) desc_usuario_alteracao, a.pis_cofins_csll, " & _
                       " a.valor_multa, a.valor_juros, a.valor_despesas, a.valor_cartorio, a.valor_desconto, a.codigo_barras, " & _
                       " a.filial_conta, a.filial_bordero, a.conta_contabil, a.valor_icms, a.ccontabil_inss, a.ccontabil_irrf, " & _
                       " a.ccontabil_iss, a.ccusto_inss, a.ccusto_irrf, a.ccusto_iss, a.af_inss, a.af_irrf, a.af_iss, a.ccontabil_pis, " & _
                       " a.ccontabil_cofins, a.ccontabil_csll, a.ccusto_pis, a.ccusto_cofins, a.ccusto_csll, a.af_pis, a.af_cofins, " & _
                       " a.af_csll, a.autorizacao, a.empresa, c.titulo desc_conta_contabil, a.area_funcional, d.descricao desc_area_funcional, " & _
                       " a.base_impostos " & _
                       " from cpag_titulo a, crec_titulo_situacao b, cont_plano_contas c, cont_area_funcional d, cpag_titulo_tipo e, sist_correntista f " & _
                       " where a.situacao = b.codigo(+) " & _
                       " and a.empresa = c.empresa(+) " & _
                       " and a.conta_contabil = c.codigo(+) " & _
                       " and a.empresa = d.empresa(+) " & _
                       " and a.area_funcional = d.area_funcional(+) " & _
                       " and a.tipo_titulo = e.codigo(+) " & _
                       " and a.fornecedor = f.codigo(+) " & _
                       " and a.empresa = " & BelvebexConecta.Default.CodigoEmpresa & strWhere & _
                       " order by a.vencto"

        ' SQL_CONSULTA returns an adapter for the query. Fill appends to "Titulos", which is why
        ' callers clear that table first.
        Me.adapterTitulos = Me.SControle.SQL_CONSULTA(Me.Sessao, Me.sqlTitulo)
        Me.adapterTitulos.Fill(ds, "Titulos")

        ' The totals are recomputed after every search so the summary boxes match the rows just
        ' loaded.
        Call Totaliza()
    End Sub

    ''' <summary>
    ''' Sums valor, saldo and total_nota over every row in "Titulos" and shows each in the current
    ''' culture's currency format. The three boxes are made writable only while their text is set.
    ''' </summary>
    Private Sub Totaliza()
        TxtTotValor.ReadOnly = False
        TxtTotSaldo.ReadOnly = False
        TxtTotNota.ReadOnly = False

        Dim tot As Object = ds.Tables("Titulos").Compute("Sum(Valor)", "")
        Dim valor As Double = 0
        If tot IsNot DBNull.Value Then
            valor = Convert.ToDouble(tot)
        End If
        TxtTotValor.Text = valor.ToString("c")

        tot = ds.Tables("Titulos").Compute("Sum(saldo)", "")
        valor = 0
        If tot IsNot DBNull.Value Then
            valor = Convert.ToDouble(tot)
        End If
        TxtTotSaldo.Text = valor.ToString("c")

        tot = ds.Tables("Titulos").Compute("Sum(total_nota)", "")
        valor = 0
        If tot IsNot DBNull.Value Then
            valor = Convert.ToDouble(tot)
        End If
        TxtTotNota.Text = valor.ToString("c")

        TxtTotValor.ReadOnly = True
        TxtTotSaldo.ReadOnly = True
        TxtTotNota.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Reloads the detail tables of the title under the grid cursor, each from its own query. Each
    ''' query has its own Try, so a failing query shows its error and the remaining ones still load.
    ''' empresa and filial come from the grid row, not from the filial argument.
    ''' </summary>
    Private Sub PreenchePagtosTitulo(ByVal filial As String, ByVal titulo As String)

        Try
            ' Emptied first because Fill appends. Without this, switching rows would mix details
            ' from several titles. If a table does not exist yet, the exception is ignored.
            ds.Tables("TitulosPagto").Clear()
            ds.Tables("TitulosMovto").Clear()
            ds.Tables("TitulosCheque").Clear()
            ds.Tables("RateioContabil").Clear()
            ds.Tables("cpag_titulo_conta_custo").Clear()
        Catch
        End Try

        Dim sql1 As String
        Dim sql2 As String
        Dim sql3 As String
        Dim sql4 As String
        Dim sql5 As String

        Dim empresa As Integer = 0
        Dim filial2 As Integer = 0

        Try
            ' Position 86 is a.empresa and position 0 is a.filial. If either cell does not
            ' convert, its value stays 0 and the queries below return no rows for that company or
            ' branch.
            empresa = Convert.ToInt32(c1TDBGridTitulos(c1TDBGridTitulos.Row, 86).ToString())
            filial2 = Convert.ToInt32(c1TDBGridTitulos(c1TDBGridTitulos.Row, 0).ToString())
        Catch
        End Try

        Try
            ' valor_total is the paid amount plus interest, expenses and fine, minus discounts.
            ' For example, 100 + 5 + 2 + 1 - 3 gives 105. The constant "Estornar" column supplies
            ' a label for every payment row.
            sql1 = "select 'Estornar' Estornar_pagto, a.data_baixa, a.data_sistema, " & _
                   " a.valor_pago, a.juros, a.descontos, a.despesas, " & _
                   " a.valor_pago + a.juros + a.despesas + a.multa - a.descontos valor_total, " & _
                   " b.descricao||' ('||a.tipo_baixa||')' desc_tipo_baixa, " & _
                   " a.historico, a.filial_conta, a.conta, a.credito,  " & _
                   " f_sist_nome_usuario(a.login) desc_usuario, " & _
                   " a.titulo_permuta, a.filial_lote, a.lote_contabil, a.lote_baixa, a.tipo_baixa " & _
                   " from cpag_titulo_pagto a, crec_tipo_baixa b " & _
                   " where a.titulo = '" & titulo.Replace("'", "''") & "'" & _
                   " and a.tipo_baixa = b.codigo(+) " & _
                   " and a.empresa = " & empresa & _
                   " and a.filial = " & filial2 & _
                   " order by a.data_baixa"

            ' adapterPagto is reused for the next three queries, so after this method it holds the
            ' adapter of the last one.
            Me.adapterPagto = Me.SControle.SQL_CONSULTA(Me.Sessao, sql1)
            Me.adapterPagto.Fill(ds, "TitulosPagto")
        Catch mens As Exception
            MessageBox.Show(mens.ToString())
        End Try

        Try
            sql2 = "select trunc(a.data) data, F_SIST_NOME_USUARIO(a.login) desc_usuario, a.movto " & _
                   " from cpag_Titulo_movto a " & _
                   " where a.empresa = " & empresa & _
                   " and a.filial = " & filial2 & _
                   " and a.titulo = '" & titulo.Replace("'", "''") & "'" & _
                   " order by a.data desc"

            Me.adapterPagto = Me.SControle.SQL_CONSULTA(Me.Sessao, sql2)
            Me.adapterPagto.Fill(ds, "TitulosMovto")
        Catch mens As Exception
            MessageBox.Show(mens.ToString())
        End Try

        Try
            ' Cheques are linked to the title through crec_cheque_titulo_pago. The title's branch
            ' is matched on filial_titulo, while the cheque's own branch is joined separately to
            ' crec_cheque.
            sql3 = "select a.codigo_cheque, b.cheque, b.banco, b.agencia, " & _
                   " b.conta, b.vencto, b.valor, b.correntista " & _
                   " from crec_cheque_titulo_pago a, crec_cheque b " & _
                   " where a.empresa = b.empresa " & _
                   " and a.filial = b.filial " & _
                   " and a.codigo_cheque = b.codigo " & _
                   " and a.empresa = " & empresa & _
                   " and a.filial_titulo = " & filial2 & _
                   " and a.titulo = '" & titulo.Replace("'", "''") & "'" & _
                   " order by a.titulo"
            Me.adapterPagto = Me.SControle.SQL_CONSULTA(Me.Sessao, sql3)
            Me.adapterPagto.Fill(ds, "TitulosCheque")
        Catch mens As Exception
            MessageBox.Show(mens.ToString())
        End Try

        Try
            sql4 = "select a.conta_contabil, a.conta_custo, a.valor_custo " & _
                   " from cpag_titulo_custo_contabil a " & _
                   " where a.empresa = " & empresa & _
                   " and a.filial = " & filial2 & _
                   " and a.titulo = '" & titulo.Replace("'", "''") & "'" & _
                   " order by a.conta_contabil"

            Me.adapterPagto = Me.SControle.SQL_CONSULTA(Me.Sessao, sql4)
            Me.adapterPagto.Fill(ds, "RateioContabil")
        Catch mens As Exception
            MessageBox.Show(mens.ToString())
        End Try

        Try
            ' The amount per cost centre is derived from the title's value and the stored
            ' percentage, rounded to two decimals. A title of 1000 with 12.5 percent gives 125.00.
            ' Users are outer-joined, and decode falls back to the login code when the user has no
            ' name.
            sql5 = "select round(b.valor * (a.percentual / 100),2) valor, a.percentual, a.conta_custo, " & _
                   " a.conta_custo old_conta_custo, a.empresa, a.filial, a.titulo_padrao, a.titulo, " & _
                   " a.login, decode(c.nome_usuario,null,c.login,c.nome_usuario) desc_login " & _
                   " from cpag_titulo_conta_custo a, cpag_titulo b, sist_usuario c " & _
                   " where a.empresa = " & empresa & _
                   " and a.filial = " & filial2 & _
                   " and a.titulo = '" & titulo.Replace("'", "''") & "'" & _
                   " and a.empresa = b.empresa " & _
                   " and a.filial = b.filial " & _
                   " and a.titulo = b.titulo " & _
                   " and a.login = c.codigo(+) " & _
                   " order by a.conta_custo"
            ' Loaded through a separate adapter field, so this adapter is not replaced by the
            ' payment queries above.
            Me.adapterContaCusto = Me.SControle.SQL_CONSULTA(Me.Sessao, sql5)
            Me.adapterContaCusto.Fill(ds, "cpag_titulo_conta_custo")
        Catch mens As Exception
            MessageBox.Show(mens.ToString())
        End Try

        ' Records which title the detail tables now belong to, before the totals over them are
        ' recalculated.
        Me.tituloConsultado = titulo

        Call Me.ValoresTotais()
    End Sub

    ''' <summary>
    ''' Runs VerificaGravacao while the previous results are still in the grid. Only afterwards does
    ''' it clear "Titulos", search again and load the details of the new current row.
    ''' </summary>
    Private Sub BtConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Me.AlimentaDropDown()
        Try
            ' Position 8 is a.valor. If the grid is empty or the cell is not numeric, valorTitulo
            ' falls back to 0.
            Me.valorTitulo = System.Convert.ToDouble(c1TDBGridTitulos(c1TDBGridTitulos.Row, 8).ToString())
        Catch
            Me.valorTitulo = 0
        End Try
        Call Me.VerificaGravacao()
        Try
            ds.Tables("Titulos").Clear()
        Catch
        End Try
        PreencheTitulo(TxtFiltroTitulo.Text)

        MostrarPagtos()

    End Sub

    ''' <summary>
    ''' VerificaAlteracaoCustos runs before MostrarPagtos clears and reloads the detail tables for
    ''' the new row.
    ''' </summary>
    Private Sub c1TDBGridTitulos_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs)
        Call Me.VerificaAlteracaoCustos()
        MostrarPagtos()
    End Sub

    ''' <summary>
    ''' Refreshes the button state and the detail tables for the grid's current row. Any failure,
    ''' such as an empty grid, leaves both buttons disabled and the details empty.
    ''' </summary>
    Private Sub MostrarPagtos()
        Try
            Me.valorTitulo = System.Convert.ToDouble(c1TDBGridTitulos(c1TDBGridTitulos.Row, 8).ToString())
        Catch
            Me.valorTitulo = 0
        End Try
        ' Both buttons start disabled. If the situacao cell cannot be read, neither can be used.
        BtCancelar.Enabled = False
        BtReativar.Enabled = False

        Try
            ' Situation codes of 10 or more block cancellation and lock the motive box. Codes of
            ' 20 or more also allow reactivation. So situation 15 leaves both buttons off, 25
            ' enables only Reativar, and 5 enables only Cancelar.
            If Convert.ToInt32(c1TDBGridTitulos(c1TDBGridTitulos.Row, 2).ToString()) >= 10 Then
                Me.TxtMotivoCancto.ReadOnly = True
                BtCancelar.Enabled = False
                If Convert.ToInt32(c1TDBGridTitulos(c1TDBGridTitulos.Row, 2).ToString()) >= 20 Then
                    BtReativar.Enabled = True
                End If
            Else
                Me.TxtMotivoCancto.ReadOnly = False
                BtCancelar.Enabled = True
                BtReativar.Enabled = False
            End If
        Catch
        End Try

        Try
            ds.Tables("TitulosPagto").Clear()
        Catch
        End Try
        Try
            ' Passes filial and titulo from columns 0 and 1. The called method rereads empresa and
            ' filial from the grid itself.
            PreenchePagtosTitulo(c1TDBGridTitulos(c1TDBGridTitulos.Row, 0).ToString(), c1TDBGridTitulos(c1TDBGridTitulos.Row, 1).ToString())
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default button. Only a Yes answer saves through Gravar,
    ''' and the success message appears only when Gravar returns True.
    ''' </summary>
    Private Sub BtGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim gravou As Boolean = True
        Try
            Dim dr As DialogResult = DialogResult.No
            dr = MessageBox.Show("Deseja gravar?", _
                                 "Salvar Cadastro", _
                                 MessageBoxButtons.YesNo, _
                                 MessageBoxIcon.Question, _
                                 MessageBoxDefaultButton.Button2)
            If dr = DialogResult.Yes Then
                Try
                    ' valorTitulo is refreshed from the current row before Gravar, so the save
                    ' sees the value of the title now selected.
                    Me.valorTitulo = System.Convert.ToDouble(c1TDBGridTitulos(c1TDBGridTitulos.Row, 8).ToString())
                Catch
                    Me.valorTitulo = 0
                End Try

                gravou = Me.Gravar()
                If gravou Then
                    MessageBox.Show("Cadastro salvo com sucesso")
                End If
            Else
                Exit Sub
            End If
        Catch exc As Exception
            MessageBox.Show(exc.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

#Region "Método de Cancelamento"

    ''' <summary>
    ''' Cancels the selected title through the stored procedure p_cpag_cancela_titulo. A
    ''' cancellation motive is required, and two questions are asked: one confirms the cancellation,
    ''' the other chooses its scope.
    ''' </summary>
    Private Sub BtCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim rs As DialogResult
        Dim cancelar As Integer
        Dim empresa As Integer = 0
        Dim filial As Integer = 0
        Dim sqlcmt As OracleClient.OracleCommand
        Dim conn As OracleClient.OracleConnection
        Dim titulo As String
        Dim erro As Exception

        If Me.TxtMotivoCancto.Text.Length = 0 Then
            MessageBox.Show("Favor informar o motivo do cancelamento")
            Exit Sub
        End If

        rs = DialogResult.No
        rs = MessageBox.Show("Deseja cancelar?", "Confirme o cancelamento", _
                             MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

        If rs = DialogResult.Yes Then
            cancelar = 0
            rs = DialogResult.No
            ' The answer sets p_cancelar. Yes sends 1, asking to cancel every open installment
            ' sharing the same titulo padrao. No, the default, sends 2.
            rs = MessageBox.Show("Deseja cancelar todas as parcelas em aberto do título padrão(da mesma nota/pedido)?", "Cancelar títulos da mesma nota", _
                                  MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If rs = DialogResult.Yes Then
                cancelar = 1
            Else
                cancelar = 2
            End If

            Try
                ' Company from position 86 and branch from position 0. Either stays 0 if its cell
                ' does not convert.
                empresa = Convert.ToInt32(c1TDBGridTitulos(c1TDBGridTitulos.Row, 86).ToString())
                filial = Convert.ToInt32(c1TDBGridTitulos(c1TDBGridTitulos.Row, 0).ToString())
            Catch
            End Try
            titulo = c1TDBGridTitulos(c1TDBGridTitulos.Row, 1).ToString()

            ' The session must be set on Classe before ConexaoBanco and ConexaoComando build the
            ' connection and command.
            Classe.Sessao = BelvebexConecta.Default.Sessao
            conn = Classe.ConexaoBanco()
            sqlcmt = Classe.ConexaoComando("p_cpag_cancela_titulo")
            sqlcmt.Connection = conn
            sqlcmt.CommandType = CommandType.StoredProcedure

            ' Values are passed as typed parameters, so the motive text goes to the procedure
            ' unchanged, without quote escaping.
            sqlcmt.Parameters.Add("p_empresa", OracleClient.OracleType.Number, 20).Value = empresa
            sqlcmt.Parameters.Add("p_filial", OracleClient.OracleType.Number, 20).Value = filial
            sqlcmt.Parameters.Add("p_motivo_cancto", OracleClient.OracleType.VarChar, 2000).Value = Me.TxtMotivoCancto.Text
            sqlcmt.Parameters.Add("p_login", OracleClient.OracleType.Number, 5).Value = BelvebexConecta.Default.CodigoUsuario
            sqlcmt.Parameters.Add("p_titulo", OracleClient.OracleType.VarChar, 20).Value = titulo
            sqlcmt.Parameters.Add("p_cancelar", OracleClient.OracleType.Number, 2).Value = cancelar
            Try
                ' Pending edits are saved first. Gravar's result is not checked, so the procedure
                ' runs even if that save reports failure.
                Me.Gravar()
                conn.Open()
                sqlcmt.ExecuteNonQuery()
                conn.Close()
                MessageBox.Show("Título cancelado com sucesso")

                ' Reruns the search so the grid and buttons reflect the title's new situation.
                Me.BtConsultar_Click(Nothing, Nothing)
            Catch erro
                sqlcmt.Dispose()
                conn.Close()
                conn.Dispose()
                MessageBox.Show(erro.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            Finally
                sqlcmt.Dispose()
            End Try

        Else
            Exit Sub
        End If
    End Sub


#End Region
    'Reativar Titulo
    Private Sub BtReativar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Resposta As DialogResult
        Dim empresa As Integer
        Dim filial As Integer
        Dim Titulo As String
        Dim strsql As String
        Dim Retorno As Boolean

        'para não deixar reativar algo cujo cancelamento já está contabilizado
        If c1TDBGridTitulos(c1TDBGridTitulos.Row, 52).ToString.Length > 0 Then
            MessageBox.Show("Não é possível reativar, pois o cancelamento já foi contabilizado")
            Exit Sub
        End If

        Resposta = DialogResult.No
        Resposta = MessageBox.Show("Deseja Reativar?", "Confirme a reativação", _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If Resposta = DialogResult.Yes Then
            empresa = 0
            filial = 0
            Titulo = ""

            Try
                empresa = Convert.ToInt32(c1TDBGridTitulos(c1TDBGridTitulos.Row, 86).ToString())
                filial = Convert.ToInt32(c1TDBGridTitulos(c1TDBGridTitulos.Row, 0).ToString())
            Catch
            End Try
            Titulo = c1TDBGridTitulos(c1TDBGridTitulos.Row, 1).ToString()

            Classe.Sessao = BelvebexConecta.Default.Sessao
            ' Reactivation clears the cancellation date and motive and sets situacao to 0. It
            ' restores saldo to the full valor, so amounts previously settled on the title are no
            ' longer deducted. login is stamped with the current user.
            strsql = "update cpag_titulo set situacao = 0, data_cancto = null, " & _
                     " motivo_cancto = null, saldo = valor, " & _
                     " login = " & BelvebexConecta.Default.CodigoUsuario & _
                     " where empresa = " & empresa & _
                     " and filial = " & filial & _
                     " and titulo = '" & Titulo.Replace("'", "''") & "'"
            ' DBdml reports success as a Boolean. On True the search is rerun to refresh the grid;
            ' on False only a message is shown.
            Retorno = Classe.DBdml(strsql)

            If Retorno Then

                MessageBox.Show("Título reativado com sucesso")
                Me.BtConsultar_Click(Nothing, Nothing)
            Else
                MessageBox.Show("Não foi possível reativar o título")
            End If

        End If

    End Sub


End Class
