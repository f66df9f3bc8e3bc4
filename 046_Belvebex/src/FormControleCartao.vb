''' <summary>
''' Lets the user review the current company's unsettled card receivables (rows of crec_cartao with
''' no credit date), fill in credit date, fee, account and related fields in an editable grid, and
''' write the changes back to Oracle. Load builds the grid and calls Preenche, which fills the
''' shared DataSet table "cartao" through adapterCadastro. Load also wires grid and table events so
''' that the received value and the three totals stay current while editing. Gravar validates the
''' rows, reuses the same adapter with a hand-built update command, then clears and reloads the
''' table. Closing goes through VerificaGravacao, which offers to save and keeps the form open while
''' unsaved changes remain.
''' </summary>
Public Class FormControleCartao
#Region "Vairaveis"
    ''' <summary>
    ''' Created by Preenche and reused by Gravar for the update, so Preenche must have succeeded
    ''' before any save.
    ''' </summary>
    Private adapterCadastro As System.Data.OracleClient.OracleDataAdapter
    Private c1TDBGridCadastro As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection

    'instanciando objetos 
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Private SControle As New SControle.SControle

    Private ComboBelvebex As New ComboBelvebex.ComboBelvebex
    ''' <summary>
    ''' Holds the single table "cartao", which is the grid's data source, the source of the totals
    ''' and what GetChanges inspects before closing.
    ''' </summary>
    Private ds As New DataSet

    ''' <summary>
    ''' The company code is concatenated into both the select and the update SQL. The branch code is
    ''' copied into filial_conta whenever an account is edited.
    ''' </summary>
    Dim _empresa, _filial As Integer
    Private ComboCliente As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Private ComboConta As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Public MeuEstilo As Decimal = 1
    Private Sessao As String = ""
#End Region
    ''' <summary>
    ''' Asks about saving only when the DataSet has changes. Answering No accepts the changes, so
    ''' FormClosing's HasChanges check passes and the form closes. Answering Yes leaves the changes
    ''' in place if Gravar's validation fails, which keeps the form open. Exceptions, including
    ''' those from the update, are shown here rather than thrown.
    ''' </summary>
    Private Sub VerificaGravacao()
        Dim Resp As DialogResult = Windows.Forms.DialogResult.No
        Dim dsAlteracoes As DataSet = Nothing
        ' Without this, an edit still open in a cell would not be in the DataSet and GetChanges
        ' would miss it.
        AtualizarGrade()
        Try
            dsAlteracoes = ds.GetChanges()
            If Not dsAlteracoes Is Nothing Then
                Resp = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If Resp = DialogResult.Yes Then
                    Gravar()
                Else
                    ds.Tables("cartao").AcceptChanges()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub FormControleCartao_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Text = Belvebex.Default.DescricaoPrograma
        Me.Cursor = Cursors.AppStarting
        Sessao = BelvebexConecta.Default.Sessao
        Classe.Sessao = BelvebexConecta.Default.Sessao
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial
        ' The grid is created and added before the data loads, so it exists even when Load closes
        ' the form early and FormClosing still calls AtualizarGrade.
        c1TDBGridCadastro = Classe.CriaGrade(MeuEstilo)
        painelCadastro.Controls.Add(c1TDBGridCadastro)
        Preenche()
        ' The table exists only if Preenche's query succeeded. On failure Preenche shows the
        ' error, and the form is closed instead of configuring columns that do not exist.
        If ds.Tables("cartao") Is Nothing Then
            Me.Cursor = Cursors.Default
            ' Closed once Load has returned: a form disposed inside Load cannot finish showing.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If
        ' Rows cannot be added or deleted, so the adapter only ever receives modified rows and
        ' needs only an update command.
        c1TDBGridCadastro.AllowAddNew = False
        c1TDBGridCadastro.AllowDelete = False
        DirectCast(c1TDBGridCadastro, C1.Win.C1TrueDBGrid.BaseGrid.Frame).DataSource = ds.Tables("cartao")
        c1TDBGridCadastro.Columns("filial").Caption = "Filial"
        c1TDBGridCadastro.Columns("codigo").Caption = "Código"
        c1TDBGridCadastro.Columns("data").Caption = "Data"
        c1TDBGridCadastro.Columns("data_prevista").Caption = "Previsão"
        c1TDBGridCadastro.Columns("tipo").Caption = "Tipo cartão"
        c1TDBGridCadastro.Columns("cliente").Caption = "Cliente"
        c1TDBGridCadastro.Columns("titulo").Caption = "Título"
        c1TDBGridCadastro.Columns("pedido").Caption = "Pedido"
        c1TDBGridCadastro.Columns("nota_fiscal").Caption = "NF"
        c1TDBGridCadastro.Columns("valor_pagto").Caption = "Valor pagto"
        c1TDBGridCadastro.Columns("valor_taxa").Caption = "Valor taxa"
        c1TDBGridCadastro.Columns("valor_recebido").Caption = "Valor recebido"
        c1TDBGridCadastro.Columns("data_credito").Caption = "Data crédito"
        c1TDBGridCadastro.Columns("conta").Caption = "Conta"
        c1TDBGridCadastro.Columns("filial_conta").Caption = "Filial conta"
        c1TDBGridCadastro.Columns("valor_pagto").NumberFormat = "###,###,##0.00"
        c1TDBGridCadastro.Columns("valor_taxa").NumberFormat = "###,###,##0.00"
        c1TDBGridCadastro.Columns("valor_recebido").NumberFormat = "###,###,##0.00"
        Cols = c1TDBGridCadastro.Splits(0).DisplayColumns
        c1TDBGridCadastro.ExtendRightColumn = True
        Cols("filial").Width = 35
        Cols("filial_conta").Width = 45
        Cols("codigo").Width = 45
        Cols("cliente").Width = 250
        Cols("data").Width = 65
        Cols("data_prevista").Width = 65
        Cols("tipo").Width = 100
        Cols("titulo").Width = 100
        Cols("pedido").Width = 100
        Cols("nota_fiscal").Width = 100
        Cols("valor_pagto").Width = 80
        Cols("valor_taxa").Width = 80
        Cols("valor_recebido").Width = 100
        Cols("data_credito").Width = 70
        Cols("conta").Width = 200
        Cols("cliente").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols("cliente").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols("conta").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols("conta").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols("nota_fiscal").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols("nota_fiscal").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        ' Key, origin and computed columns are read-only, which leaves data_prevista, tipo,
        ' cliente, valor_taxa, data_credito and conta as the editable fields.
        Cols("filial").Locked = True
        Cols("codigo").Locked = True
        Cols("data").Locked = True
        Cols("titulo").Locked = True
        Cols("pedido").Locked = True
        Cols("nota_fiscal").Locked = True
        Cols("valor_pagto").Locked = True
        Cols("valor_recebido").Locked = True
        Cols("filial_conta").Locked = True
        ComboCliente = Me.ComboBelvebex.DropDownCliente(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, Me)
        c1TDBGridCadastro.Columns("cliente").DropDown = ComboCliente
        c1TDBGridCadastro.Columns("cliente").ValueItems.Translate = True
        c1TDBGridCadastro.Splits(0).DisplayColumns("cliente").ButtonAlways = True
        c1TDBGridCadastro.Splits(0).DisplayColumns("cliente").AutoComplete = True
        c1TDBGridCadastro.Splits(0).DisplayColumns("cliente").AutoDropDown = True
        ComboConta = Me.ComboBelvebex.DropDownContContaBanco(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial, True, Me)
        c1TDBGridCadastro.Columns("conta").DropDown = ComboConta
        c1TDBGridCadastro.Columns("conta").ValueItems.Translate = True
        c1TDBGridCadastro.Splits(0).DisplayColumns("conta").ButtonAlways = True
        c1TDBGridCadastro.Splits(0).DisplayColumns("conta").AutoComplete = True
        c1TDBGridCadastro.Splits(0).DisplayColumns("conta").AutoDropDown = True
        ' The tipo column stores the one-letter code "C" or "D" and displays Crédito or Débito.
        ' That single character matches the VarChar size 1 of the :tipo parameter in Gravar.
        With c1TDBGridCadastro.Columns("tipo").ValueItems
            .Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
            .Values.Clear()
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("C", "Crédito"))
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("D", "Débito"))
            .Translate = True
        End With
        c1TDBGridCadastro.Splits(0).DisplayColumns("tipo").ButtonAlways = True
        AddHandler c1TDBGridCadastro.AfterColUpdate, AddressOf c1TDBGridCadastro_AfterColUpdate
        ' Every committed row change recalculates the totals, so the total boxes follow the user's
        ' edits.
        AddHandler ds.Tables("cartao").RowChanged, AddressOf MudouLinha
        ValoresTotais()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Recomputes all three totals from the whole table on each call rather than adjusting them by
    ''' the changed row.
    ''' </summary>
    Public Sub MudouLinha(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        ValoresTotais()
    End Sub

    ''' <summary>
    ''' Sum returns DBNull when the table is empty or every value in the column is null, so each
    ''' total then falls back to 0. Values are shown in the current culture's currency format.
    ''' Example: valor_pagto 100 and 50 with valor_taxa 3 and null give vendas 150 and taxas 3.
    ''' </summary>
    Private Sub ValoresTotais()
        Dim vVendas As Double = 0
        Dim vReceber As Double = 0
        Dim vTaxas As Double = 0
        Dim teste As Object
        teste = ds.Tables("cartao").Compute("Sum(valor_pagto)", "")
        If teste IsNot DBNull.Value Then
            vVendas = Convert.ToDouble(teste)
        End If
        TxtValorVendas.Text = vVendas.ToString("c")
        teste = ds.Tables("cartao").Compute("Sum(valor_taxa)", "")
        If teste IsNot DBNull.Value Then
            vTaxas = Convert.ToDouble(teste)
        End If
        TxtValorTaxas.Text = vTaxas.ToString("c")
        teste = ds.Tables("cartao").Compute("Sum(valor_recebido)", "")
        If teste IsNot DBNull.Value Then
            vReceber = Convert.ToDouble(teste)
        End If
        TxtValorReceber.Text = vReceber.ToString("c")
    End Sub

    Private Sub Preenche()
        Dim titulo As String = ""
        Try
            ' valor_recebido is computed here rather than read: it is 0 while valor_taxa is null,
            ' otherwise valor_pagto minus valor_taxa, with a null payment counted as 0. Example:
            ' payment 100 and fee 3.5 give 96.5. Only rows with no data_credito are listed,
            ' ordered by date and then code.
            titulo = "select a.filial, a.codigo, a.data, a.data_prevista, a.tipo, a.cliente, a.titulo, a.pedido, " & _
                        " a.nota_fiscal, a.valor_pagto, a.valor_taxa, decode(a.valor_taxa,null,0,nvl(a.valor_pagto,0) - nvl(a.valor_taxa,0)) valor_recebido, " & _
                        " a.data_credito, a.conta, a.filial_conta " & _
                        " from crec_cartao a " & _
                        " where a.empresa = " & _empresa & " and a.data_credito is null " & _
                        " order by a.data, a.codigo"
            adapterCadastro = SControle.SQL_CONSULTA(Sessao, titulo)
            ' Fill adds rows to any already in "cartao", so every reload clears the table first.
            adapterCadastro.Fill(ds, "cartao")
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub Gravar()
        Dim cancela As Boolean
        cancela = False
        ' A row counts as settled when its data_credito text is longer than one character, that
        ' is, when a date is present. Such rows need an account (ordinal 13, conta) and a fee
        ' (ordinal 10, valor_taxa). Errors are set on the row so the grid can flag the cell, and a
        ' passing check clears the earlier message with an empty string.
        For i = 0 To ds.Tables("cartao").Rows.Count - 1
            If ds.Tables("cartao").Rows(i).Item("data_credito").ToString.Length > 1 Then
                If ds.Tables("cartao").Rows(i).Item("conta").ToString.Length = 0 Then
                    ds.Tables("cartao").Rows(i).SetColumnError(13, "Falta informar a conta")
                    cancela = True
                Else
                    ds.Tables("cartao").Rows(i).SetColumnError(13, "")
                End If
                If ds.Tables("cartao").Rows(i).Item("valor_taxa").ToString.Length = 0 Then
                    ds.Tables("cartao").Rows(i).SetColumnError(10, "Falta informar o valor da taxa")
                    cancela = True
                Else
                    ds.Tables("cartao").Rows(i).SetColumnError(10, "")
                End If
            End If
        Next
        ' Nothing is written if any settled row fails. The user sees one message and must correct
        ' the flagged cells.
        If cancela = False Then
            Dim conn As OracleClient.OracleConnection
            conn = Classe.ConexaoBanco
            Dim sql_update As String
            sql_update = "update crec_cartao set " & _
                    " data_credito = :data_credito, " & _
                    " data_prevista = :data_prevista, " & _
                    " valor_taxa = :valor_taxa, " & _
                    " tipo = :tipo, " & _
                    " cliente = :cliente, " & _
                    " conta = :conta, " & _
                    " filial_conta = :filial_conta " & _
                    " where codigo = :codigo and empresa = " & _empresa & " and filial = :filial"
            Dim cmd_update As OracleClient.OracleCommand = Nothing
            cmd_update = New OracleClient.OracleCommand(sql_update, conn)
            cmd_update.CommandType = CommandType.Text
            ' Each parameter is tied to its DataTable column by source column name, so the adapter
            ' fills it from each modified row. filial and codigo identify the row together with
            ' the concatenated company code.
            cmd_update.Parameters.Add(New OracleClient.OracleParameter(":filial", OracleClient.OracleType.Number, 10, "filial"))
            cmd_update.Parameters.Add(New OracleClient.OracleParameter(":codigo", OracleClient.OracleType.Number, 10, "codigo"))
            cmd_update.Parameters.Add(New OracleClient.OracleParameter(":data_credito", OracleClient.OracleType.DateTime, 10, "data_credito"))
            cmd_update.Parameters.Add(New OracleClient.OracleParameter(":data_prevista", OracleClient.OracleType.DateTime, 10, "data_prevista"))
            cmd_update.Parameters.Add(New OracleClient.OracleParameter(":valor_taxa", OracleClient.OracleType.Number, 10, "valor_taxa"))
            cmd_update.Parameters.Add(New OracleClient.OracleParameter(":cliente", OracleClient.OracleType.Number, 10, "cliente"))
            cmd_update.Parameters.Add(New OracleClient.OracleParameter(":conta", OracleClient.OracleType.Number, 10, "conta"))
            cmd_update.Parameters.Add(New OracleClient.OracleParameter(":filial_conta", OracleClient.OracleType.Number, 10, "filial_conta"))
            cmd_update.Parameters.Add(New OracleClient.OracleParameter(":tipo", OracleClient.OracleType.VarChar, 1, "tipo"))
            Try
                ' If Update throws, the connection is still disposed and the exception leaves
                ' Gravar before the reload and the success message.
                adapterCadastro.UpdateCommand = cmd_update
                adapterCadastro.Update(ds.Tables("cartao"))
                ds.Tables("cartao").AcceptChanges()
            Finally
                conn.Dispose()
            End Try
            ' Reloading drops rows that now have a credit date, because the query lists only rows
            ' whose data_credito is null. It also brings back valor_recebido as computed by the
            ' query.
            ds.Tables("cartao").Clear()
            Preenche()
            MessageBox.Show("Cadastro salvo com sucesso")
        Else
            MessageBox.Show("Favor corrigir os erros para então efetuar a gravação")
        End If
    End Sub

    Private Sub AtualizarGrade()
        ' Pushes the value being edited in the current cell into the bound row.
        c1TDBGridCadastro.UpdateData()
    End Sub

    ''' <summary>
    ''' Column ordinals follow the select list: 9 is valor_pagto, 10 valor_taxa, 11 valor_recebido,
    ''' 13 conta and 14 filial_conta.
    ''' </summary>
    Private Sub c1TDBGridCadastro_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs)
        If e.ColIndex = 13 Then
            ' Editing the account stamps the user's branch into filial_conta, which Gravar writes
            ' together with the account.
            c1TDBGridCadastro(c1TDBGridCadastro.Row, 14) = _filial
        End If

        If e.ColIndex = 10 Then
            Dim valor_receber As Double = 0
            Try
                ' Example: payment 250 and fee 7.5 give 242.5. An empty or null cell makes the
                ' conversion throw, so the received value becomes 0, the same result the query
                ' gives for a null fee.
                valor_receber = System.Convert.ToDouble(c1TDBGridCadastro(c1TDBGridCadastro.Row, 9)) - System.Convert.ToDouble(c1TDBGridCadastro(c1TDBGridCadastro.Row, 10))
                c1TDBGridCadastro(c1TDBGridCadastro.Row, 11) = valor_receber
            Catch
                c1TDBGridCadastro(c1TDBGridCadastro.Row, 11) = 0
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Discards unsaved edits without asking and reloads from the database. The Clear is wrapped so
    ''' that an error there, such as an absent table, does not stop the reload.
    ''' </summary>
    Private Sub bt_atualizar_tela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ds.Tables("cartao").Clear()
        Catch

        End Try

        Preenche()
    End Sub

    Private Sub bt_gravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim resp As DialogResult = Windows.Forms.DialogResult.No
        ' The default button here is No, whereas the close prompt defaults to Yes.
        resp = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If resp = DialogResult.Yes Then
            Gravar()
        End If
    End Sub

    Private Sub FormControleCartao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        Me.Dispose()
    End Sub

    Private Sub FormControleCartao_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' If changes remain after the prompt, because validation or the save failed, the close is
        ' cancelled. Otherwise the DataSet is released before FormClosed disposes the form.
        VerificaGravacao()
        If ds.HasChanges() Then
            e.Cancel = True
        Else
            ds.Dispose()
        End If
    End Sub
End Class
