' Saves an accounts-payable title and its split across cost accounts to Oracle, and keeps each
' cost row's amount and percentage in step with the title value while two grids are edited. Gravar
' first checks the totals through VerificaValores. It then builds parameterized commands bound to
' dataset column names and hands them to two data adapters, which push the "Titulos" and
' "cpag_titulo_conta_custo" tables in that order. Grid events convert between amount and
' percentage using the shared field valorTitulo, and ValoresTotais sums the cost table into
' valorCusto and percentual, which VerificaValores reads later. Other handlers reverse a payment
' through a stored procedure, fill the supplier and lookup drop-downs once, and load a predefined
' split from cust_rateio_contas.
Imports System.Data.OracleClient
Imports ClasseBelvebex
Imports ClasseBelvebex.Classe
Partial Public Class FormConsultaTituloPagar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False without touching the database when the totals are rejected; otherwise returns
    ''' True once both adapters have run. An exception from either Update escapes to the caller. No
    ''' transaction spans the two Update calls, so the title can be stored even when the cost rows
    ''' then fail.
    ''' </summary>
    Private Function Gravar() As Boolean

        Dim ok As Boolean = True

        ' VerificaValores reads valorCusto and percentual as the last ValoresTotais call left
        ' them. If no totals were ever computed, valorCusto is 0 and the check passes.
        ok = VerificaValores()

        If ok = False Then
            MessageBox.Show("Não é possível gravar. Você precisa corrigir os valores")
            Return ok
        End If

        ' The connection is not opened here. DbDataAdapter.Update opens a closed connection for
        ' the duration of the call and closes it again.
        Dim conn As OracleConnection = Classe.ConexaoBanco()
        Dim sql As String

        'Grava os dados do título
        sql = "update cpag_titulo set " & _
            " emissao = :emissao, " & _
            " vencto = :vencto, " & _
            " valor = :valor, " & _
            " saldo = :saldo, " & _
            " obs = :obs, " & _
            " fornecedor = :fornecedor, " & _
            " banco = :banco, " & _
            " data_cancto = :data_cancto, " & _
            " motivo_cancto = :motivo_cancto, " & _
            " nr_documento = :nr_documento, " & _
            " favorecido = :favorecido, " & _
            " data_custo = :data_custo, " & _
            " valor_multa = :valor_multa, " & _
            " valor_juros = :valor_juros, " & _
            " valor_despesas = :valor_despesas, " & _
            " valor_cartorio = :valor_cartorio, " & _
            " valor_desconto = :valor_desconto, " & _
            " autorizacao = :autorizacao, " & _
            " total_nota = :total_nota, " & _
            " cobranca = :cobranca, " & _
            " moeda = :moeda, " & _
            " condicao_pagto = :condicao_pagto, " & _
            " conta_banco = :conta_banco, " & _
            " calcula_cofins = :calcula_cofins, " & _
            " calcula_csll = :calcula_csll, " & _
            " calcula_ir = :calcula_ir, " & _
            " calcula_pis = :calcula_pis, " & _
            " base_impostos = :base_impostos, " & _
            " nota_fiscal = :nota_fiscal, " & _
            " login_alteracao = :login_alteracao " & _
            " where empresa = :empresa and filial = :filial and titulo = :titulo"

        ' Each parameter's last argument is its source column, so during Update the adapter takes
        ' that parameter's value from the row being saved. Renaming a dataset column breaks the
        ' binding without any compile error.
        Dim cmUpdateTitulo As OracleCommand = Nothing
        cmUpdateTitulo = New OracleCommand(sql, conn)
        cmUpdateTitulo.CommandType = System.Data.CommandType.Text
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":empresa", OracleType.Number, 10, "empresa"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":filial", OracleType.Number, 10, "filial"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":titulo", OracleType.VarChar, 10, "titulo"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":emissao", OracleType.DateTime, 20, "emissao"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":vencto", OracleType.DateTime, 20, "vencto"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":valor", OracleType.Number, 13, "valor"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":saldo", OracleType.Number, 13, "saldo"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":obs", OracleType.VarChar, 4000, "obs"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":fornecedor", OracleType.Number, 13, "fornecedor"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":banco", OracleType.Number, 13, "banco"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":data_cancto", OracleType.DateTime, 20, "data_cancto"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":motivo_cancto", OracleType.VarChar, 255, "motivo_cancto"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":nr_documento", OracleType.VarChar, 25, "nr_documento"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":favorecido", OracleType.VarChar, 30, "favorecido"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":data_custo", OracleType.DateTime, 20, "data_custo"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":valor_multa", OracleType.Number, 13, "valor_multa"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":valor_juros", OracleType.Number, 13, "valor_juros"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":valor_despesas", OracleType.Number, 13, "valor_despesas"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":valor_cartorio", OracleType.Number, 13, "valor_cartorio"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":valor_desconto", OracleType.Number, 13, "valor_desconto"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":autorizacao", OracleType.VarChar, 20, "autorizacao"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":total_nota", OracleType.Number, 17, "total_nota"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":cobranca", OracleType.Number, 17, "cobranca"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":moeda", OracleType.Number, 17, "moeda"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":condicao_pagto", OracleType.Number, 17, "condicao_pagto"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":conta_banco", OracleType.Number, 17, "conta_banco"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":calcula_cofins", OracleType.VarChar, 1, "calcula_cofins"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":calcula_csll", OracleType.VarChar, 1, "calcula_csll"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":calcula_ir", OracleType.VarChar, 1, "calcula_ir"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":calcula_pis", OracleType.VarChar, 1, "calcula_pis"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":base_impostos", OracleType.Number, 17, "base_impostos"))
        cmUpdateTitulo.Parameters.Add(New OracleParameter(":nota_fiscal", OracleType.VarChar, 10, "nota_fiscal"))
        ' AddWithValue gives a fixed value with no source column, so every row saved by this
        ' command is stamped with the user code read at this moment.
        cmUpdateTitulo.Parameters.AddWithValue(":login_alteracao", BelvebexConecta.Default.CodigoUsuario)

        ' Only the update command is assigned to the title adapter here. The cost adapter below
        ' also gets its insert and delete commands.
        adapterTitulos.UpdateCommand = cmUpdateTitulo


        'Grava os dados do rateio de contas de custos
        sql = "update cpag_titulo_conta_custo set " & _
             " conta_custo = :conta_custo, " & _
             " percentual = :percentual, " & _
             " login = :login " & _
             " where empresa = :empresa and filial = :filial and titulo = :titulo and conta_custo = :old_conta_custo"
        ' The WHERE clause matches on old_conta_custo rather than conta_custo, so a row whose
        ' account was changed in the grid is still found under its stored account. The dataset
        ' column old_conta_custo must hold that stored value for the update to hit a row.
        Dim cmUpdateCusto As OracleCommand = Nothing
        cmUpdateCusto = New OracleCommand(sql, conn)
        cmUpdateCusto.CommandType = System.Data.CommandType.Text
        cmUpdateCusto.Parameters.Add(New OracleParameter(":empresa", OracleType.Number, 10, "empresa"))
        cmUpdateCusto.Parameters.Add(New OracleParameter(":filial", OracleType.Number, 10, "filial"))
        cmUpdateCusto.Parameters.Add(New OracleParameter(":titulo", OracleType.VarChar, 10, "titulo"))
        cmUpdateCusto.Parameters.Add(New OracleParameter(":old_conta_custo", OracleType.Number, 13, "old_conta_custo"))
        cmUpdateCusto.Parameters.Add(New OracleParameter(":conta_custo", OracleType.Number, 13, "conta_custo"))
        cmUpdateCusto.Parameters.Add(New OracleParameter(":percentual", OracleType.Number, 13, "percentual"))
        cmUpdateCusto.Parameters.AddWithValue(":login", BelvebexConecta.Default.CodigoUsuario)

        'Insere os dados do rateio de contas de custos
        sql = "INSERT INTO cpag_titulo_conta_custo(empresa, filial, titulo, conta_custo, " & _
                "percentual, titulo_padrao, login) " & _
                " VALUES (:empresa, :filial, :titulo, :conta_custo, :percentual, :titulo_padrao, :login)"
        ' Besides the key fields, the insert also writes titulo_padrao from the row's column of
        ' that name, and stamps login the same way as the update.
        Dim cmInsertCusto As OracleCommand = Nothing

        cmInsertCusto = New OracleCommand(sql, conn)
        cmInsertCusto.CommandType = System.Data.CommandType.Text
        cmInsertCusto.Parameters.Add(New OracleParameter(":empresa", OracleType.Number, 10, "empresa"))
        cmInsertCusto.Parameters.Add(New OracleParameter(":filial", OracleType.Number, 10, "filial"))
        cmInsertCusto.Parameters.Add(New OracleParameter(":titulo", OracleType.VarChar, 10, "titulo"))
        cmInsertCusto.Parameters.Add(New OracleParameter(":conta_custo", OracleType.Number, 13, "conta_custo"))
        cmInsertCusto.Parameters.Add(New OracleParameter(":percentual", OracleType.Number, 13, "percentual"))
        cmInsertCusto.Parameters.Add(New OracleParameter(":titulo_padrao", OracleType.Number, 13, "titulo_padrao"))
        cmInsertCusto.Parameters.AddWithValue(":login", BelvebexConecta.Default.CodigoUsuario)


        'Delete do rateio de contas de custos
        sql = "DELETE from cpag_titulo_conta_custo where empresa = :empresa and filial = :filial and titulo = :titulo and conta_custo = :old_conta_custo"
        ' For a deleted row the adapter reads the row's original values, so old_conta_custo comes
        ' from what was loaded from the database.
        Dim cmDeleteCusto As OracleCommand = Nothing
        cmDeleteCusto = New OracleCommand(sql, conn)
        cmDeleteCusto.CommandType = System.Data.CommandType.Text
        cmDeleteCusto.Parameters.Add(New OracleParameter(":empresa", OracleType.Number, 10, "empresa"))
        cmDeleteCusto.Parameters.Add(New OracleParameter(":filial", OracleType.Number, 10, "filial"))
        cmDeleteCusto.Parameters.Add(New OracleParameter(":titulo", OracleType.VarChar, 10, "titulo"))
        cmDeleteCusto.Parameters.Add(New OracleParameter(":old_conta_custo", OracleType.Number, 13, "old_conta_custo"))

        adapterContaCusto.UpdateCommand = cmUpdateCusto
        adapterContaCusto.DeleteCommand = cmDeleteCusto
        adapterContaCusto.InsertCommand = cmInsertCusto


        cm.EndCurrentEdit()

        ' Titles go first and costs second. If the title update throws, the cost table is never
        ' sent and both tables keep their pending changes.
        adapterTitulos.Update(ds.Tables("Titulos"))
        ds.Tables("Titulos").AcceptChanges()

        ' The cost adapter chooses the update, insert or delete command for each row from that
        ' row's state.
        adapterContaCusto.Update(ds.Tables("cpag_titulo_conta_custo"))
        ds.Tables("cpag_titulo_conta_custo").AcceptChanges()

        Return ok

    End Function

    ''' <summary>
    ''' Copies the selected title's keys into the cost row being added: filial from title column 86,
    ''' empresa from column 0, the title from column 1, and title column 17 into cost column 6.
    ''' UpdateData then commits the row to the data source. NavContaCustos_ButtonClick does the same
    ''' copy without committing.
    ''' </summary>
    Private Sub c1TDBGridTitulosCusto_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim filial As Integer = 0
        Dim empresa As Integer = 0

        ' Convert.ToInt32 on the cell text throws FormatException when the cell is empty, for
        ' example when the title grid has no current row.
        filial = Convert.ToInt32(c1TDBGridTitulos.Item(c1TDBGridTitulos.Row, 86).ToString)
        empresa = Convert.ToInt32(c1TDBGridTitulos.Item(c1TDBGridTitulos.Row, 0).ToString)

        Dim titulo As String = c1TDBGridTitulos.Item(c1TDBGridTitulos.Row, 1).ToString
        Dim data_custo As String = c1TDBGridTitulos.Item(c1TDBGridTitulos.Row, 17).ToString

        c1TDBGridTitulosCusto.Item(c1TDBGridTitulosCusto.Row, 4) = filial
        c1TDBGridTitulosCusto.Item(c1TDBGridTitulosCusto.Row, 5) = empresa
        c1TDBGridTitulosCusto.Item(c1TDBGridTitulosCusto.Row, 6) = data_custo
        c1TDBGridTitulosCusto.Item(c1TDBGridTitulosCusto.Row, 7) = titulo

        c1TDBGridTitulosCusto.UpdateData()

    End Sub

    ''' <summary>
    ''' Column 8 holds the title value. Editing it copies the value into column 9, makes it the new
    ''' valorTitulo and re-derives every cost amount from its percentage. Totaliza runs after every
    ''' column edit, not only column 8.
    ''' </summary>
    Private Sub c1TDBGridTitulos_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs)

        If e.ColIndex = 8 Then
            c1TDBGridTitulos.Item(c1TDBGridTitulos.Row, 9) = c1TDBGridTitulos.Item(c1TDBGridTitulos.Row, 8)
            ' valorTitulo is the base for every amount and percentage conversion in this file, so
            ' it must be set before cost rows are edited.
            valorTitulo = Convert.ToDouble(c1TDBGridTitulos.Item(c1TDBGridTitulos.Row, 8))
            'Corrige todos os valores de custos pela percentual
            CorrigirValoresCustos()

        End If


        Totaliza()

    End Sub

    Private Sub CorrigirValoresCustos()

        'Recalcula o valor de todas as contas de custo a partir de seus percentuais
        Dim I As Integer
        For I = 0 To ds.Tables("cpag_titulo_conta_custo").Rows.Count - 1
            'Para cada conta de custo, recalcula seu valor.
            ds.Tables("cpag_titulo_conta_custo").Rows(I)("valor") = (Convert.ToDouble(ds.Tables("cpag_titulo_conta_custo").Rows(I)("percentual")) / 100 * valorTitulo)


        Next

        ' Refreshes valorCusto and percentual so that the save check sees the new amounts.
        ValoresTotais()

    End Sub


    ''' <summary>
    ''' Column 0 is the amount and column 1 the percentage, and editing one recalculates the other
    ''' from valorTitulo. With a title of 1,200, an amount of 300 gives 25, rounded to 6 places, and
    ''' a percentage of 12.5 gives 150.00, rounded to 2 places. When valorTitulo is 0 the Double
    ''' division gives Infinity or NaN instead of throwing.
    ''' </summary>
    Private Sub c1TDBGridTitulosCusto_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs)

        Dim percentual As Double = 0

        If e.ColIndex = 0 Then

            percentual = (Convert.ToDouble(c1TDBGridTitulosCusto.Item(c1TDBGridTitulosCusto.Row, 0)) / valorTitulo) * 100
            c1TDBGridTitulosCusto.Item(c1TDBGridTitulosCusto.Row, 1) = Math.Round(percentual, 6)

        ElseIf e.ColIndex = 1 Then

            ' In this branch the variable percentual holds an amount, not a percentage.
            percentual = valorTitulo * (Convert.ToDouble(c1TDBGridTitulosCusto.Item(c1TDBGridTitulosCusto.Row, 1)) / 100)
            c1TDBGridTitulosCusto.Item(c1TDBGridTitulosCusto.Row, 0) = Math.Round(percentual, 2)

        End If

        ' Pushes the edited cost row into its data source, where the totals are summed.
        c1TDBGridTitulosCusto.UpdateData()

        ' Totals are recomputed only for amount or percentage edits. Edits to other columns are
        ' still committed by UpdateData above.
        If e.ColIndex = 0 OrElse e.ColIndex = 1 Then

            ValoresTotais()

        End If

    End Sub

    ''' <summary>
    ''' Resets valorCusto and percentual to 0 first, so an empty cost table shows zero totals.
    ''' Compute's Sum returns DBNull when there are no rows, which is why each result is tested
    ''' before conversion. Any error in the Try leaves whatever totals were computed up to that
    ''' point.
    ''' </summary>
    Private Sub ValoresTotais()

        Dim data As Object
        Dim round As Double = 0
        valorCusto = 0
        percentual = 0

        Try

            data = ds.Tables("cpag_titulo_conta_custo").Compute("Sum(valor)", "")
            If data IsNot DBNull.Value Then
                valorCusto = Convert.ToDouble(data)
            End If

            data = ds.Tables("cpag_titulo_conta_custo").Compute("Sum(percentual)", "")
            If data IsNot DBNull.Value Then
                percentual = Convert.ToDouble(data)
            End If

            ' Turns the 0–100 sum into a fraction for the "p" format. For example, a sum of 100
            ' becomes 1, which displays as 100 %.
            percentual = percentual / 100

        Catch
        End Try

        ' Only the displayed amount is rounded. valorCusto keeps the unrounded sum that
        ' VerificaValores compares.
        round = Math.Round(valorCusto, 2)
        Me.TxtSomaValorCusto.Text = round.ToString("c")


        ' Rounding the fraction to two places keeps whole percentage points only. A sum of 99.6
        ' becomes 0.996, then 1.00, so it shows 100 % and percentual is set back to 100.
        round = Math.Round(percentual, 2)
        Me.TxtSomaPercentualCusto.Text = round.ToString("p")

        percentual = round * 100

    End Sub

    ''' <summary>
    ''' Only the navigator's Add button does anything. It pre-fills the same four key fields as
    ''' c1TDBGridTitulosCusto_OnAddNew, but does not call UpdateData, so the values stay pending in
    ''' the grid's current row.
    ''' </summary>
    Private Sub NavContaCustos_ButtonClick(sender As Object, e As C1.Win.C1InputPanel.InputNavigatorClickEventArgs)

        If e.Button = C1.Win.C1InputPanel.InputNavigatorButton.Add Then

            Dim filial As Integer = 0
            Dim empresa As Integer = 0

            filial = Convert.ToInt32(c1TDBGridTitulos.Item(c1TDBGridTitulos.Row, 86).ToString)
            empresa = Convert.ToInt32(c1TDBGridTitulos.Item(c1TDBGridTitulos.Row, 0).ToString)

            Dim titulo As String = c1TDBGridTitulos.Item(c1TDBGridTitulos.Row, 1).ToString
            Dim data_custo As String = c1TDBGridTitulos.Item(c1TDBGridTitulos.Row, 17).ToString

            c1TDBGridTitulosCusto.Item(c1TDBGridTitulosCusto.Row, 4) = filial
            c1TDBGridTitulosCusto.Item(c1TDBGridTitulosCusto.Row, 5) = empresa
            c1TDBGridTitulosCusto.Item(c1TDBGridTitulosCusto.Row, 6) = data_custo
            c1TDBGridTitulosCusto.Item(c1TDBGridTitulosCusto.Row, 7) = titulo

        End If

    End Sub


    'Essa função verifica os valores nas grades e nos totais
    Private Function VerificaValores() As Boolean

        ' The checks run only when valorCusto is greater than 0, so a title with no cost rows
        ' always passes. An amount mismatch is reported first, and the percentage limit is tested
        ' only when the amounts agree.
        Dim ok As Boolean = True
        'Verifica o valor dos 
        If valorCusto > 0 Then
            ' valorCusto is the unrounded sum of the row amounts. Rounded to cents, it must equal
            ' valorTitulo for the save to go ahead.
            If Math.Round(valorCusto, 2) <> Math.Round(valorTitulo, 2) Then
                MessageBox.Show("O valor do título está diferente do valor total de custos. Título: " & valorTitulo.ToString("c") & " Custos: " & valorCusto.ToString("c"))
                ok = False

            ElseIf percentual > 100 Then
                ' percentual holds the whole-percent value set by ValoresTotais. A raw sum of
                ' 100.4 rounds to 100 and passes, while 101 is rejected.
                MessageBox.Show("O percentual de custos não pode ser maior do que 100%. ")
                ok = False

            End If
        End If

        Return ok

    End Function


    Private Sub FormConsultaTituloPagar_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs)

        ' Pending changes are checked before the dataset is disposed, while the data can still be
        ' saved. A refused or failed save keeps the form open.
        cancelaFechamento = False
        VerificaGravacao()
        If cancelaFechamento Then
            e.Cancel = True
            Exit Sub
        End If
        ' The dataset is disposed only when closing goes ahead.
        ds.Dispose()
        MyBase.Dispose()

    End Sub

    ''' <summary>
    ''' Commits pending cell edits in both grids to their data sources.
    ''' </summary>
    Private Sub AtualizarGrade()
        c1TDBGridTitulos.UpdateData()
        c1TDBGridTitulosCusto.UpdateData()
    End Sub



    ''' <summary>
    ''' Replaces the cost split with the accounts of the split chosen in cbRateioCusto. It reads
    ''' conta and percentual ordered by account, clears the cost table, and appends one grid row per
    ''' account with the amount set to valorTitulo times percentual divided by 100. For example, 40
    ''' percent of 500 gives 200.
    ''' </summary>
    Private Sub BtInserirContas_Click(sender As Object, e As EventArgs)

        Dim dsRateio As New DataSet
        Dim empresa As Integer = 0
        Dim filial As Integer = 0

        empresa = Convert.ToInt32(c1TDBGridTitulos.Item(c1TDBGridTitulos.Row, 86).ToString)
        filial = Convert.ToInt32(c1TDBGridTitulos.Item(c1TDBGridTitulos.Row, 0).ToString)
        Dim titulo As String = c1TDBGridTitulos.Item(c1TDBGridTitulos.Row, 1).ToString
        Dim titulo_padrao As String = c1TDBGridTitulos.Item(c1TDBGridTitulos.Row, 17).ToString

        ' An empty selected value stops here, before any query is run.
        If cbRateioCusto.SelectedValue.ToString.Length = 0 Then
            MessageBox.Show("Favor selecionar a conta de rateio")
            Exit Sub

        End If
        Dim conn As OracleConnection = Classe.ConexaoBanco()
        Dim sql As String
        sql = "select conta, percentual " & _
              " from cust_rateio_contas " & _
              " where empresa = :empresa" & _
              " and rateio = :rateio" & _
              " order by conta "

        ' Any failure stops the loop with a message. Rows added before the failure remain in the grid.
        Try
            conn.Open()
            Dim da As New OracleDataAdapter(sql, conn)
            da.SelectCommand.Parameters.AddWithValue(":empresa", empresa)
            da.SelectCommand.Parameters.AddWithValue(":rateio", cbRateioCusto.SelectedValue.ToString)
            da.Fill(dsRateio, "RateioContas")
            conn.Close()
            ' The table is cleared before the loop, so the loaded accounts replace the existing
            ' cost rows instead of adding to them.
            ds.Tables("cpag_titulo_conta_custo").Clear()

            For i As Integer = 0 To dsRateio.Tables("RateioContas").Rows.Count - 1

                ' Moving one row past the last row targets the grid's add-new row, so each account
                ' is written into a fresh row.
                c1TDBGridTitulosCusto.MoveLast()
                c1TDBGridTitulosCusto.Row = c1TDBGridTitulosCusto.Row + 1

                c1TDBGridTitulosCusto.Columns("percentual").Text = dsRateio.Tables("RateioContas").Rows(i)("percentual").ToString
                c1TDBGridTitulosCusto.Columns("conta_custo").Text = dsRateio.Tables("RateioContas").Rows(i)("conta").ToString
                c1TDBGridTitulosCusto.Columns("empresa").Text = empresa.ToString
                c1TDBGridTitulosCusto.Columns("filial").Text = filial.ToString
                c1TDBGridTitulosCusto.Columns("titulo_padrao").Text = titulo_padrao
                c1TDBGridTitulosCusto.Columns("titulo").Text = titulo
                ' The amount is derived from the percentage text just written to the row, and it
                ' is not rounded.
                c1TDBGridTitulosCusto.Columns("valor").Text = (valorTitulo * (Convert.ToDouble(c1TDBGridTitulosCusto.Columns("percentual").Text) / 100)).ToString

            Next


        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Reverses the selected payment once the confirmation dialog returns True. It passes the title
    ''' keys, the payment row's column 18, its date in column 1, its amount in column 3 and the
    ''' chosen reversal date to pkgBelvebex.p_cpag_estorna_pagto. A non-empty p_mensagem is shown as
    ''' the outcome. Otherwise the query is re-run through BtConsultar_Click and success is
    ''' reported.
    ''' </summary>
    Private Sub c1TDBGridTitulosPagto_ButtonClick(sender As Object, e As EventArgs)

        Dim formTelaConfirmaEstornoPagto As New FormTelaConfirmaEstornoPagto
        formTelaConfirmaEstornoPagto.ShowDialog()
        If formTelaConfirmaEstornoPagto.retornoDialogo = False Then
            Exit Sub
        End If

        Dim empresa As Integer = 0
        Dim filial As Integer = 0

        ' If either conversion fails, the exception is ignored, empresa or filial stays 0, and the
        ' procedure is still called.
        Try
            empresa = System.Convert.ToInt32(c1TDBGridTitulos.Item(c1TDBGridTitulos.Row, 86).ToString)
            filial = System.Convert.ToInt32(c1TDBGridTitulos.Item(c1TDBGridTitulos.Row, 0).ToString)
        Catch
        End Try

        dataEstornar = formTelaConfirmaEstornoPagto.retornodataEstorno

        Dim cm As OracleCommand = Classe.ConexaoComando("pkgBelvebex.p_cpag_estorna_pagto")

        Classe.Sessao = BelvebexConecta.Default.Sessao

        Dim conn As OracleConnection = Classe.ConexaoBanco()
        cm.Connection = conn
        cm.CommandType = CommandType.StoredProcedure
        Try
            cm.Parameters.Add("p_empresa", OracleType.Number, 3).Value = empresa
            cm.Parameters.Add("p_filial", OracleType.Number, 3).Value = filial
            cm.Parameters.Add("p_titulo", OracleType.VarChar, 20).Value = c1TDBGridTitulos.Item(c1TDBGridTitulos.Row, 1).ToString
            cm.Parameters.Add("p_tipo_baixa", OracleType.Number, 20).Value = c1TDBGridTitulosPagto.Item(c1TDBGridTitulosPagto.Row, 18).ToString
            cm.Parameters.Add("p_login", OracleType.VarChar, 20).Value = BelvebexConecta.Default.CodigoUsuario
            cm.Parameters.Add("p_motivo_estorno", OracleType.VarChar, 20).Value = ""
            cm.Parameters.Add("p_data_baixa", OracleType.DateTime, 20).Value = Convert.ToDateTime(c1TDBGridTitulosPagto.Item(c1TDBGridTitulosPagto.Row, 1).ToString)
            cm.Parameters.Add("p_valor_pago", OracleType.Number, 20).Value = Convert.ToDouble(c1TDBGridTitulosPagto.Item(c1TDBGridTitulosPagto.Row, 3).ToString)
            cm.Parameters.Add("p_mensagem_cheque", OracleType.VarChar, 1000).Direction = ParameterDirection.Output
            cm.Parameters.Add("p_mensagem", OracleType.VarChar, 1000).Direction = ParameterDirection.Output
            cm.Parameters.Add("p_codigo_erro", OracleType.Number, 2).Direction = ParameterDirection.Output
            cm.Parameters.Add("p_data_estorno", OracleType.DateTime, 20).Value = dataEstornar

            conn.Open()
            cm.ExecuteNonQuery()

            ' An output is shown only when it is longer than one character. A null output converts
            ' to an empty string and is skipped.
            If cm.Parameters.Item("p_mensagem_cheque").Value.ToString.Length > 1 Then
                MessageBox.Show(cm.Parameters.Item("p_mensagem_cheque").Value.ToString)
            End If

            If cm.Parameters.Item("p_mensagem").Value.ToString.Length > 1 Then
                MessageBox.Show(cm.Parameters.Item("p_mensagem").Value.ToString)
            Else
                BtConsultar_Click(Nothing, Nothing)
                MessageBox.Show("Pagamento estornado com sucesso")
            End If

        Catch ex As Exception

            MessageBox.Show("Erro: " & ex.ToString)

        End Try

    End Sub

    ''' <summary>
    ''' Every cell passed to this handler is painted red and bold. The bold font is built from a new
    ''' Style's default font, not from the cell's own font.
    ''' </summary>
    Private Sub c1TDBGridTitulosPagto_FetchCellStyle(sender As Object, e As C1.Win.C1TrueDBGrid.FetchCellStyleEventArgs)
        Dim styleDescricao As New C1.Win.C1TrueDBGrid.Style
        Dim fonteNegrito As New Font(styleDescricao.Font, FontStyle.Bold)
        e.CellStyle.ForeColor = Color.Red
        e.CellStyle.Font = fonteNegrito
    End Sub

    ''' <summary>
    ''' Loads the supplier list if needed, then selects the supplier by the typed code. When no item
    ''' matches, the combo text stays empty, so the code is rejected, the combo is reset to "-1" and
    ''' the box is cleared. Exceptions are ignored and e.Cancel is never set, so focus always moves
    ''' on.
    ''' </summary>
    Private Sub TxtCodigoFornecedor_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)

        AlimentaFornecedores()

        Try
            If TxtCodigoFornecedor.Text.Length > 0 Then

                cbFornecedor.SelectedValue = TxtCodigoFornecedor.Text

                If cbFornecedor.Text.Length = 0 Then
                    MessageBox.Show("Código de fornecedor não existe.")
                    cbFornecedor.SelectedValue = "-1"
                    TxtCodigoFornecedor.Text = ""
                End If
            End If

        Catch
        End Try

    End Sub

    Private Sub FormConsultaTituloPagar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)

        Dim form As Form = DirectCast(sender, Form)

        ' Enter moves focus to the next control in tab order, going into nested controls and
        ' wrapping at the end. Because tabStopOnly is False, controls with TabStop off are also
        ' visited.
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            SelectNextControl(form.ActiveControl, True, False, True, True)
        End If

    End Sub

    Private Sub cbFornecedor_BeforeOpen(sender As Object, e As System.ComponentModel.CancelEventArgs)

        AlimentaFornecedores()

    End Sub

    ''' <summary>
    ''' The count returned by the query doubles as the run-once guard. After a non-zero count, later
    ''' calls do nothing; an empty view makes every call query again. The progress form is shown
    ''' with only its label, and its bar and percent label are made visible again afterwards for
    ''' later users of the shared default instance.
    ''' </summary>
    Private Sub AlimentaFornecedores()

        If totalFornecedores = 0 Then

            Dim sql As String = "select count(*) from v_cpag_fornecedor "

            totalFornecedores = Classe.RetornaNumero(sql)

            FormBarraProgresso.Default.MaximoBarra = Convert.ToInt32(totalFornecedores)
            FormBarraProgresso.Default.LblBarraProgresso.Text = "Alimentando tabela com " & totalFornecedores & " fornecedores..."
            FormBarraProgresso.Default.LblPercentual.Visible = False
            FormBarraProgresso.Default.BarraProgresso.Visible = False
            FormBarraProgresso.Default.LblBarraProgresso.Location = New System.Drawing.Point(FormBarraProgresso.Default.LblBarraProgresso.Location.X, 48)
            FormBarraProgresso.Default.Show()
            FormBarraProgresso.Default.Update()

            ' The same supplier data feeds both the cbFornecedor combo and the drop-down attached
            ' to the title grid's fornecedor column.
            ComboBelvebex.ComboFornecedor(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbFornecedor, True)

            ComboFornecedor = ComboBelvebex.DropDownFornecedor(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
            c1TDBGridTitulos.Columns("fornecedor").DropDown = ComboFornecedor
            c1TDBGridTitulos.Columns("fornecedor").ValueItems.Translate = True
            c1TDBGridTitulos.Splits(0).DisplayColumns("fornecedor").ButtonAlways = True
            c1TDBGridTitulos.Splits(0).DisplayColumns("fornecedor").AutoComplete = True
            c1TDBGridTitulos.Splits(0).DisplayColumns("fornecedor").AutoDropDown = True

            ' Restores the selection recorded by cbFornecedor_Close, because refilling the combo
            ' does not keep it.
            cbFornecedor.SelectedValue = fornecedorCombo

            FormBarraProgresso.Default.Visible = False
            FormBarraProgresso.Default.LblPercentual.Visible = True
            FormBarraProgresso.Default.BarraProgresso.Visible = True
            FormBarraProgresso.Default.Hide()

        End If

    End Sub

    ''' <summary>
    ''' Runs once per form, guarded by alimentouDropDown. Supplier setup goes through
    ''' AlimentaFornecedores, so that method's own guard still applies. The conta_banco list is the
    ''' only one that also takes the current filial.
    ''' </summary>
    Private Sub AlimentaDropDown()

        If alimentouDropDown = False Then

            AlimentaFornecedores()

            ComboBanco = ComboBelvebex.DropDownBanco(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
            c1TDBGridTitulos.Columns("banco").DropDown = ComboBanco
            c1TDBGridTitulos.Columns("banco").ValueItems.Translate = True
            c1TDBGridTitulos.Splits(0).DisplayColumns("banco").ButtonAlways = True
            c1TDBGridTitulos.Splits(0).DisplayColumns("banco").AutoComplete = True
            c1TDBGridTitulos.Splits(0).DisplayColumns("banco").AutoDropDown = True

            ComboCobranca = ComboBelvebex.DropDownCrecCobranca(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
            c1TDBGridTitulos.Columns("cobranca").DropDown = ComboCobranca
            c1TDBGridTitulos.Columns("cobranca").ValueItems.Translate = True
            c1TDBGridTitulos.Splits(0).DisplayColumns("cobranca").ButtonAlways = True
            c1TDBGridTitulos.Splits(0).DisplayColumns("cobranca").AutoComplete = True
            c1TDBGridTitulos.Splits(0).DisplayColumns("cobranca").AutoDropDown = True

            ComboMoeda = ComboBelvebex.DropDownSistMoeda(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
            c1TDBGridTitulos.Columns("moeda").DropDown = ComboMoeda
            c1TDBGridTitulos.Columns("moeda").ValueItems.Translate = True
            c1TDBGridTitulos.Splits(0).DisplayColumns("moeda").ButtonAlways = True
            c1TDBGridTitulos.Splits(0).DisplayColumns("moeda").AutoComplete = True
            c1TDBGridTitulos.Splits(0).DisplayColumns("moeda").AutoDropDown = True

            ComboCondicaoPagto = ComboBelvebex.DropDownComlCondicoesPagto(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
            c1TDBGridTitulos.Columns("condicao_pagto").DropDown = ComboCondicaoPagto
            c1TDBGridTitulos.Columns("condicao_pagto").ValueItems.Translate = True
            c1TDBGridTitulos.Splits(0).DisplayColumns("condicao_pagto").ButtonAlways = True
            c1TDBGridTitulos.Splits(0).DisplayColumns("condicao_pagto").AutoComplete = True
            c1TDBGridTitulos.Splits(0).DisplayColumns("condicao_pagto").AutoDropDown = True

            ComboContaBanco = ComboBelvebex.DropDownContContaBanco(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, BelvebexConecta.Default.CodigoFilial, True, Me)
            c1TDBGridTitulos.Columns("conta_banco").DropDown = ComboContaBanco
            c1TDBGridTitulos.Columns("conta_banco").ValueItems.Translate = True
            c1TDBGridTitulos.Splits(0).DisplayColumns("conta_banco").ButtonAlways = True
            c1TDBGridTitulos.Splits(0).DisplayColumns("conta_banco").AutoComplete = True
            c1TDBGridTitulos.Splits(0).DisplayColumns("conta_banco").AutoDropDown = True

            alimentouDropDown = True

        End If

    End Sub

    Private Sub cbFornecedor_Close(sender As Object, e As System.EventArgs)

        ' Records the chosen supplier for AlimentaFornecedores to restore. Convert.ToInt32 returns
        ' 0 for a Nothing value.
        fornecedorCombo = Convert.ToInt32(cbFornecedor.SelectedValue)

    End Sub

    Private Sub EscolhaBaixa_CheckedChanged(sender As Object, e As EventArgs)
        ' Checking the box resets cbSituacao to "-1". Unchecking it leaves the selection
        ' unchanged.
        If EscolhaBaixa.Checked Then
            cbSituacao.SelectedValue = "-1"
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposes the components container only on an explicit dispose, then lets the base form
        ' release its own resources.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
