' Handles the lookup and editing rules of the correntista form: the active/inactive combos for
' contabilista and representante, defaults for a new representante, a default ledger account, and
' the grid search. It also covers required-field and PIS checks and the SQL behind the lookup
' grid. BtConsultar_Click clears the dataset tables, stores the code to search in codigoConsultar,
' builds the query in MontaGradeConsulta and calls Preenche. It then takes codigoSelecionado from
' the grid and calls ConsultaCorrentista. FiltraGrade narrows the already loaded
' consulta_correntista table in memory instead of querying again. The methods share ds,
' codigoSelecionado, codigoPrograma and outrosErros.
Partial Public Class FormCorrentista
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' When the combo shows "N", the current date and time go into the inactivation field. Any
    ''' other value clears that field and writes DBNull into the baixa column of the row at the
    ''' current binding position. If SelectedValue is Nothing, ToString throws, and the Catch forces
    ''' the combo back to "S".
    ''' </summary>
    Private Sub CbContAtivo_Close(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If CbContAtivo.SelectedValue.ToString = "N" Then
                ContInativadoEm.Text = Date.Now.ToString()
                CbContAtivo.SelectedValue = "N"
            Else
                ContInativadoEm.Text = ""
                ' Nulls baixa on the bound row itself, so the stored inactivation date is removed
                ' as well as the text shown.
                ds.Tables("cont_contabilista").Rows(BindingContext(ds, "cont_contabilista").Position)("baixa") = DBNull.Value
                CbContAtivo.SelectedValue = "S"
            End If
        Catch
            CbContAtivo.SelectedValue = "S"
        End Try
    End Sub

    ''' <summary>
    ''' Same rule as the contabilista combo, applied to the coml_repres table and its inactivation
    ''' field.
    ''' </summary>
    Private Sub CbReprAtivo_Close(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If CbReprAtivo.SelectedValue.ToString = "N" Then
                ReprInativadoEm.Text = Date.Now.ToString()
                CbReprAtivo.SelectedValue = "N"
            Else
                ReprInativadoEm.Text = ""
                ds.Tables("coml_repres").Rows(BindingContext(ds, "coml_repres").Position)("baixa") = DBNull.Value
                CbReprAtivo.SelectedValue = "S"
            End If
        Catch
            CbReprAtivo.SelectedValue = "S"
        End Try
    End Sub

    ''' <summary>
    ''' Enables the edit panel and disables the insert panel, so the insert button cannot be pressed
    ''' again while the new entry is open. The defaults are set after AddNew so they apply to the
    ''' newly added position rather than the one that was current before.
    ''' </summary>
    Private Sub BtInserirRepresentante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        painelRepresentante.Enabled = True
        painelInsereRepresentante.Enabled = False
        cmRepresentante.AddNew()
        CbReprAtivo.SelectedValue = "S"
        ReprComissao.Text = "0.00"
        ReprComissaoFaturamento.Text = "0.00"
        ReprComissaoFixa.Text = "0.00"
        ReprComissaoLiquidacao.Text = "0.00"
        ReprComissaoReduzida.Text = "0.00"
        ReprCotaVenda.Text = "0.00"
        ' The new representante is stamped with the code of the logged-in user.
        ReprLogin.Text = BelvebexConecta.Default.CodigoUsuario
        cbFerias.SelectedValue = "N"
    End Sub


    ''' <summary>
    ''' On entering the combo with nothing selected or no text, it preselects ContaContabil(279). An
    ''' existing choice is kept.
    ''' </summary>
    Private Sub CbFornContaContabil_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        If CbFornContaContabil.SelectedValue Is Nothing OrElse CbFornContaContabil.Text.Length = 0 Then
            CbFornContaContabil.SelectedValue = ContaContabil(279)
        End If
    End Sub

    Private Sub CbReprContaContabil_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        If CbReprContaContabil.SelectedValue Is Nothing OrElse CbReprContaContabil.Text.Length = 0 Then
            CbReprContaContabil.SelectedValue = ContaContabil(279)
        End If
    End Sub

    ''' <summary>
    ''' With an empty search, the filter is removed and the record is reloaded from the binding
    ''' position. Otherwise the filter keeps rows whose nome contains the typed text, and the first
    ''' match is loaded. Either way it ends in ConsultaCorrentista.
    ''' </summary>
    Private Sub FiltraGrade()
        Dim filtroParte1 As String = ""
        Dim filtroParte2 As String = ""

        If TxtPesquisa.Text.Length < 1 Then
            ds.Tables("consulta_correntista").DefaultView.RowFilter = Nothing
            codigoSelecionado = _
                ds.Tables("consulta_correntista").Rows(BindingContext(ds, "consulta_correntista").Position)("codigo").ToString
            ConsultaCorrentista()
            Exit Sub
        Else
            filtroParte1 = "nome like '%"
            filtroParte2 = "%"
        End If


        Try
            ' The filter text is uppercased and single quotes are doubled. For example, typing
            ' d'ar gives the filter nome like '%D''AR%'.
            ds.Tables("consulta_correntista").DefaultView.RowFilter = _
                            filtroParte1.ToUpper + TxtPesquisa.Text.ToUpper.Replace("'", "''") + filtroParte2 + "'"
            If ds.Tables("consulta_correntista").DefaultView.Count > 0 Then
                Dim DataRow1 As DataRow
                ' ToTable copies the filtered view, so Rows(0) of the copy is the first visible
                ' match in view order.
                DataRow1 = ds.Tables("consulta_correntista").DefaultView.ToTable().Rows(0)
                codigoSelecionado = DataRow1.Table.Rows(0).Item("codigo").ToString()
                ConsultaCorrentista()
            Else
                codigoSelecionado = _
                    ds.Tables("consulta_correntista").Rows(BindingContext(ds, "consulta_correntista").Position)("codigo").ToString
                ConsultaCorrentista()
            End If
        Catch
            Exit Sub
        End Try
    End Sub   ' FiltraGrade

    ''' <summary>
    ''' Checks fields in a fixed order and stops at the first empty one, showing its message.
    ''' outrosErros is reset first and set to True on any failure, so callers read the result from
    ''' that field.
    ''' </summary>
    Private Sub ValidaCampos()
        outrosErros = False

        If CorrCpfCnpj.Text.Length = 0 Then
            MessageBox.Show("Favor informar o CPF/CNPJ")
            outrosErros = True
            Exit Sub
        End If

        If CorrInscEstadual.Text.Length = 0 Then
            MessageBox.Show("Favor informar a inscrição estadual")
            outrosErros = True
            Exit Sub
        End If

        If CorrNome.Text.Length = 0 Then
            MessageBox.Show("Favor informar o nome do correntista")
            outrosErros = True
            Exit Sub
        End If

        If CorrEndereco.Text.Length = 0 Then
            MessageBox.Show("Favor informar o endereço do correntista")
            outrosErros = True
            Exit Sub
        End If

        If CorrBairro.Text.Length = 0 Then
            MessageBox.Show("Favor informar o bairro do correntista")
            outrosErros = True
            Exit Sub
        End If

        If CorrNumero.Text.Length = 0 Then
            MessageBox.Show("Favor informar o número do correntista")
            outrosErros = True
            Exit Sub
        End If

        ' OrElse tests for Nothing first, so ToString is never called on an empty selection.
        If CbCidade.SelectedValue Is Nothing OrElse CbCidade.SelectedValue.ToString.Length = 0 Then
            MessageBox.Show("Favor informar a cidade do correntista")
            outrosErros = True
            Exit Sub
        End If

        If CorrCep.Text.Length = 0 Then
            MessageBox.Show("Favor informar o CEP do correntista")
            outrosErros = True
            Exit Sub
        End If

        If CorrDDDFone.Text.Length = 0 Then
            MessageBox.Show("Favor informar o DDD do telefone do correntista")
            outrosErros = True
            Exit Sub
        End If

        If CorrTelefone.Text.Length = 0 Then
            MessageBox.Show("Favor informar o telefone do correntista")
            outrosErros = True
            Exit Sub
        End If

        ' Supplier fields are required only when codigoPrograma is 247. Each check sits in a Try
        ' because a Nothing SelectedValue makes ToString throw, and that case shows the same
        ' message as an empty value.
        If codigoPrograma = 247 Then
            Try
                If CbFornContaContabil.SelectedValue.ToString.Length = 0 Then
                    MessageBox.Show("Favor informar a conta contábil do fornecedor")
                    outrosErros = True
                    Exit Sub
                End If
            Catch
                MessageBox.Show("Favor informar a conta contábil do fornecedor")
                outrosErros = True
                Exit Sub
            End Try

            Try
                If CbFornTipo.SelectedValue.ToString.Length = 0 Then
                    MessageBox.Show("Favor informar o tipo do fornecedor")
                    outrosErros = True
                    Exit Sub
                End If
            Catch
                MessageBox.Show("Favor informar o tipo do fornecedor")
                outrosErros = True
                Exit Sub
            End Try

            Try
                If CbFornCondicaoPagto.SelectedValue.ToString.Length = 0 Then
                    MessageBox.Show("Favor informar a condição de pagamento do fornecedor")
                    outrosErros = True
                    Exit Sub
                End If
            Catch
                MessageBox.Show("Favor informar a condição de pagamento do fornecedor")
                outrosErros = True
                Exit Sub
            End Try

            Try
                If FornPrazoFrete.Text.Length = 0 Then
                    MessageBox.Show("Favor informar o prazo de frete do fornecedor")
                    outrosErros = True
                    Exit Sub
                End If
            Catch
                MessageBox.Show("Favor informar o prazo de frete do fornecedor")
                outrosErros = True
                Exit Sub
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Runs only when codigoPrograma is 247. A non-empty number is sent to the database function
    ''' f_rhum_valida_pis, with quotes doubled. A result of "FALSE" sets the error icon and shows a
    ''' message; any other result, or an empty field, clears the icon.
    ''' </summary>
    Private Sub ValidaPIS()
        If codigoPrograma = 247 Then
            If FornNITINSSPIS.Text.Length > 0 Then
                Dim sValor As String
                sValor = Classe.DBRetornaValor("select f_rhum_valida_pis('" & FornNITINSSPIS.Text.Replace("'", "''") & "') from dual")
                If sValor = "FALSE" Then
                    ErrorProviderPIS.SetError(FornNITINSSPIS, "Número do PIS inválido")
                    MessageBox.Show("Número do PIS inválido")
                Else
                    ErrorProviderPIS.SetError(FornNITINSSPIS, "")
                End If
            Else
                ErrorProviderPIS.SetError(FornNITINSSPIS, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' e.Cancel is never set, so focus can leave the field even when the PIS number is rejected.
    ''' </summary>
    Private Sub FornNITINSSPIS_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ValidaPIS()
    End Sub

    Private Sub BtConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' VerificaGravacao runs before the tables are cleared, while the current record is still
        ' loaded.
        Me.VerificaGravacao()
        ds.Tables("cpag_fornecedor_veiculo").Clear()
        ds.Tables("sist_correntista_atividade").Clear()
        ds.Tables("cpag_fornecedor_veiculo").Clear()
        ds.Tables("cont_contabilista").Clear()
        ds.Tables("coml_repres_regiao").Clear()
        ds.Tables("coml_repres").Clear()
        ds.Tables("cpag_fornecedor").Clear()
        ds.Tables("sist_correntista").Clear()
        ds.Tables("consulta_Correntista").Clear()

        ' A code typed here limits the query to that single correntista; MontaGradeConsulta reads
        ' it.
        Me.codigoConsultar = Me.TxtPesquisaCodigo.Text
        Me.MontaGradeConsulta()
        Me.Preenche()

        ' Column 0 of the grid holds a.codigo, because the query selects it first.
        Me.codigoSelecionado = c1TDBGridPesquisa(c1TDBGridPesquisa.Row, 0).ToString
        Me.ConsultaCorrentista()
    End Sub

    ''' <summary>
    ''' Builds the lookup query and stores the resulting adapter. Parameter 292 for the current
    ''' company and branch, with 'N' passed as the last argument, is read first. When it is "S",
    ''' only correntistas linked to the current company in SIST_CORRENTISTA_EMPRESA are listed.
    ''' </summary>
    Private Sub MontaGradeConsulta()
        Dim StrSql As String
        Dim StrSql1, StrSql2, StrSql3 As String

        Me.parametro292 = _
            Me.Classe.DBRetornaValor( _
                "select f_sist_valor_parametrodef(" & CStr(BelvebexConecta.Default.CodigoEmpresa) & ", " & _
                CStr(BelvebexConecta.Default.CodigoFilial) & ", 292, 'N')" & _
                " from dual")

        StrSql1 = ""
        If Me.parametro292 = "S" Then
            StrSql1 = "AND a.CODIGO IN (SELECT CORRENTISTA FROM SIST_CORRENTISTA_EMPRESA WHERE EMPRESA = " & _
                        CStr(BelvebexConecta.Default.CodigoEmpresa) & ")"
        End If

        StrSql2 = ""
        StrSql3 = ""

        If TxtPesquisa.Text.Length > 0 Then
            ' upper() on both sides makes the name search case-insensitive. For example, "ana"
            ' adds: and upper(a.nome) like upper('%ana%').
            StrSql2 = " and upper(a.nome) like upper('%" + TxtPesquisa.Text.Replace("'", "''") + "%')"
        End If

        If Me.codigoConsultar.Length > 0 Then
            ' The code match is exact, and quotes are doubled inside the literal.
            StrSql3 = " and a.codigo = '" & Me.codigoConsultar.Replace("'", "''") & "'"
        End If

        ' The (+) outer joins keep every correntista, even those with no role row. Each role
        ' column shows 'Não' when there is no row, 'Sim' when a row exists with null baixa, and
        ' 'Não' when baixa is set. funcionario maps 'N' to 'Não' and any other result to 'Sim'.
        StrSql = _
            "select a.codigo, a.nome, a.endereco||', '||a.numero endereco, " & _
            " decode(a.cidade,null,null,f_sist_retorna_cidade_estado(a.cidade)) desc_cidade, " & _
            " a.cpf_cnpj, '('||a.ddd_fone||')'||a.fone telefone, " & _
            " decode(b.codigo,null,'Não', decode(b.baixa,null,'Sim', 'Não')) cliente, " & _
            " decode(c.codigo,null,'Não', decode(c.baixa,null,'Sim', 'Não')) Fornecedor, " & _
            " decode(d.codigo,null,'Não', decode(d.baixa,null,'Sim', 'Não')) representante, " & _
            " decode(f.codigo,null,'Não', decode(f.baixa,null,'Sim', 'Não')) contabilista, " & _
            " decode(f_sist_correntista_funcionario(" & CStr(BelvebexConecta.Default.CodigoEmpresa) & ", " & _
            CStr(BelvebexConecta.Default.CodigoFilial) & ", a.codigo),'N','Não','Sim') funcionario " & _
            " from sist_correntista a, coml_cliente b, cpag_fornecedor c, coml_repres d, cont_contabilista f " & _
            " where a.codigo = b.codigo(+) " & _
            " and a.codigo = c.codigo(+) " & _
            " and a.codigo = d.codigo(+) " & _
            " and a.codigo = f.codigo(+) " & _
            StrSql1 & StrSql2 & StrSql3 & _
            " order by a.nome "

        adapterConsultaCorrentista = Me.SControle.SQL_CONSULTA(Me.Sessao, StrSql)
    End Sub

    ''' <summary>
    ''' Disposes the designer components only on an explicit dispose, then calls the base class. Any
    ''' exception raised along the way is swallowed.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (Me.components Is Nothing) Then
                    Me.components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        Catch
        End Try
    End Sub

End Class
