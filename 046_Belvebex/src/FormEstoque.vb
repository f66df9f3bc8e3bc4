' Lets the user enter a batch of stock movements in a runtime-built grid and post them through
' Oracle stored procedures in the pkgEstoque package. On load it fills the four selection combos
' and binds both the grid and the navigator to one "Movto" DataTable in ds. The combo Validating
' handlers copy the current selections into the underscore fields. Choosing a product in the grid
' calls EstoqueDoProduto, which fills the two read-only stock columns and sets filialRetorno.
' Saving sends every row to MovimentaEstoque inside one transaction, so a stock must be chosen
' before products are looked up, and a lookup must succeed before saving.
Imports System.Data.OracleClient
Imports SControle

Partial Public Class FormEstoque
    ''' <summary>
    ''' Shared instance handed out by Default; it is cleared when that form closes, so the next
    ''' access builds a fresh form.
    ''' </summary>
    Private Shared defaultInstance As FormEstoque
    Dim adapterMovtoEstoque As OracleDataAdapter
    ''' <summary>
    ''' Created by Classe.CriaGrade in the Load handler rather than placed on the form, so its event
    ''' handlers are attached there with AddHandler.
    ''' </summary>
    Dim c1TDBGridMovtoEstoque As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection
    Dim ComboProduto As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Dim SControle As New SControle.SControle
    Dim ComboBelvebex As New ComboBelvebex.ComboBelvebex
    ''' <summary>
    ''' Copied from BelvebexConecta on load and passed to every combo and query helper.
    ''' </summary>
    Dim Sessao As String = ""
    '
    ' Variáveis da movimentação
    '
    Dim ds As New DataSet()
    ''' <summary>
    ''' Used only for CriaGrade; the combo helpers are given BelvebexConecta.Default.MeuEstilo
    ''' instead.
    ''' </summary>
    Public MeuEstilo As Decimal = 1
    ''' <summary>
    ''' -1 marks a value not chosen yet; VerificaQtdeEstoque refuses the lookup while _estoque is
    ''' still -1.
    ''' </summary>
    Dim _empresa As Integer = -1
    Dim _filial As Integer = -1
    Dim _estoque As Integer = -1
    Dim _localEstoque As Integer = -1
    ''' <summary>
    ''' Kept as text, unlike the other selections, and stays empty until cbLocalConsumo is
    ''' validated.
    ''' </summary>
    Dim _localConsumo As String = ""
    Dim _operacaoEstoque As Integer = -1
    ''' <summary>
    ''' Set from p_filial_retorno by the latest successful product lookup and sent as p_filial on
    ''' save in place of _filial; it stays -1 if no lookup has succeeded.
    ''' </summary>
    Dim filialRetorno As Integer = -1

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Shared ReadOnly Property [Default]() As FormEstoque
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New FormEstoque()
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If
            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

    ''' <summary>
    ''' Fills the combos, builds the Movto table and grid, then applies captions, widths and locks
    ''' by column name, so the column names in the query must match those used below.
    ''' </summary>
    Private Sub FormEstoque_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial
        Sessao = BelvebexConecta.Default.Sessao
        Classe.Sessao = Sessao
        ComboBelvebex.ComboLocalEstoque(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial, Me.cbLocalEstoque)
        ComboBelvebex.ComboTipoEstoque(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, Me.cbEstoque)
        ComboBelvebex.ComboOperacaoEstoque(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, Me.cbOperacao)
        ComboBelvebex.ComboRhumSetor(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, Me.cbLocalConsumo)
        ' Each combo starts on "-1", the same value the Validating handlers read back as no
        ' selection.
        Me.cbLocalEstoque.SelectedValue = "-1"
        Me.cbEstoque.SelectedValue = "-1"
        Me.cbOperacao.SelectedValue = "-1"
        Me.cbLocalConsumo.SelectedValue = "-1"
        ' Only codigo comes from the table; the literal columns give a numeric zero for the two
        ' stock columns and qtde, and empty text for docto, giving the table the five columns the
        ' grid uses.
        Dim sql As String = "select codigo, 0 estoque_total, 0 qtde_no_local, 0 qtde, '' docto " & _
                " from enge_produto_mestre " & _
                " where codigo = '---1' "
        adapterMovtoEstoque = SControle.SQL_CONSULTA(Classe.Sessao, sql)
        ' The grid and the navigator share this one DataTable, so the rows typed in the grid are
        ' the rows btGravar_Click walks through.
        adapterMovtoEstoque.Fill(ds, "Movto")
        c1TDBGridMovtoEstoque = Classe.CriaGrade(MeuEstilo)
        Me.painelMovto.Controls.Add(c1TDBGridMovtoEstoque)
        c1TDBGridMovtoEstoque.DataSource = ds.Tables("Movto")
        Me.NavMovtoEstoque.DataSource = ds.Tables("Movto")
        '
        ' CUSTOMIZAÇÕES DA GRADE
        '
        c1TDBGridMovtoEstoque.AllowFilter = False
        c1TDBGridMovtoEstoque.FilterBar = False
        Cols = c1TDBGridMovtoEstoque.Splits(0).DisplayColumns
        '
        ' Colunas visíveis
        '
        c1TDBGridMovtoEstoque.Columns("codigo").Caption = "Produto"
        c1TDBGridMovtoEstoque.Columns("estoque_total").Caption = "Estoque total"
        c1TDBGridMovtoEstoque.Columns("qtde_no_local").Caption = "Estoque no local"
        c1TDBGridMovtoEstoque.Columns("qtde").Caption = "Qtde"
        c1TDBGridMovtoEstoque.Columns("docto").Caption = "Docto"
        Cols("codigo").Width = 450
        Cols("estoque_total").Width = 90
        Cols("qtde_no_local").Width = 90
        Cols("qtde").Width = 90
        Cols("docto").Width = 90
        ' Both stock columns are filled by VerificaQtdeEstoque, so the user can neither type in
        ' them nor tab into them.
        Cols("estoque_total").Locked = True
        Cols("qtde_no_local").Locked = True
        Cols("estoque_total").AllowFocus = False
        Cols("qtde_no_local").AllowFocus = False
        ' The product dropdown feeds the codigo column, and AfterColUpdate on that column triggers
        ' the stock lookup.
        ComboProduto = ComboBelvebex.DropDownEngeProduto(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        c1TDBGridMovtoEstoque.Columns("codigo").DropDown = ComboProduto
        c1TDBGridMovtoEstoque.Columns("codigo").ValueItems.Translate = True
        c1TDBGridMovtoEstoque.Splits(0).DisplayColumns.Item("codigo").ButtonAlways = True
        c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("codigo").AutoComplete = True
        c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("codigo").AutoDropDown = True
        AddHandler c1TDBGridMovtoEstoque.AfterColUpdate, AddressOf c1TDBGridMovtoEstoque_AfterColUpdate
        AddHandler c1TDBGridMovtoEstoque.Validating, AddressOf c1TDBGridMovtoEstoque_Validating
    End Sub

    ''' <summary>
    ''' When focus leaves the grid, the cursor is moved one row past the last row and back to column
    ''' 0; the event is never cancelled.
    ''' </summary>
    Private Sub c1TDBGridMovtoEstoque_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Me.c1TDBGridMovtoEstoque.MoveLast()
        Me.c1TDBGridMovtoEstoque.Row = Me.c1TDBGridMovtoEstoque.Row + 1
        Me.c1TDBGridMovtoEstoque.Col = 0
    End Sub

    ''' <summary>
    ''' Only edits to column 0, the product, trigger a lookup; any exception is swallowed and leaves
    ''' the row as it was.
    ''' </summary>
    Private Sub c1TDBGridMovtoEstoque_AfterColUpdate(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs)
        If e.ColIndex = 0 Then
            Try
                Dim produto As String = c1TDBGridMovtoEstoque(c1TDBGridMovtoEstoque.Row, 0).ToString
                VerificaQtdeEstoque(produto)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Calls EstoqueDoProduto for one product and writes the returned totals into the current grid
    ''' row, or deletes the row if the procedure reports an error.
    ''' </summary>
    Private Sub VerificaQtdeEstoque(ByVal _produto As String)
        Dim retorno As Boolean = False
        ' Without a chosen stock nothing is queried; focus is sent back to the stock combo in the
        ' Else branch below.
        If _estoque = -1 Then
            MessageBox.Show("Favor informar o estoque")
            retorno = True
        End If
        If retorno = False Then
            Dim estoque_total As Double = 0.0
            Dim estoque_local As Double = 0.0
            Dim mensagem_erro As String = ""
            Dim erro As String = "N"
            ' A new connection and command are built for each lookup and disposed before the
            ' method returns.
            Dim Connection As OracleConnection = Classe.ConexaoBanco
            Dim Command As OracleCommand = Classe.ConexaoComando("pkgEstoque.EstoqueDoProduto")
            Command.Connection = Connection
            Command.CommandType = CommandType.StoredProcedure
            Command.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa
            Command.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial
            Command.Parameters.Add("p_estoque", OracleType.Number, 10).Value = _estoque
            Command.Parameters.Add("p_local_estoque", OracleType.Number, 20).Value = _localEstoque
            Command.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = _produto
            ' The procedure returns the two stock quantities, an error flag with its message, and
            ' the branch to use when saving.
            Command.Parameters.Add("p_estoque_total", OracleType.Number, 20).Direction = ParameterDirection.Output
            Command.Parameters.Add("p_estoque_local", OracleType.Number, 20).Direction = ParameterDirection.Output
            Command.Parameters.Add("p_mensagem_erro", OracleType.VarChar, 4000).Direction = ParameterDirection.Output
            Command.Parameters.Add("p_erro", OracleType.VarChar, 1).Direction = ParameterDirection.Output
            Command.Parameters.Add("p_filial_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output
            Try
                'pkgEstoque.EstoqueDoProduto
                Connection.Open()
                Command.ExecuteNonQuery()
                Connection.Close()
                estoque_total = Convert.ToDouble(Command.Parameters("p_estoque_total").Value.ToString)
                estoque_local = Convert.ToDouble(Command.Parameters("p_estoque_local").Value.ToString)
                mensagem_erro = Command.Parameters("p_mensagem_erro").Value.ToString
                erro = Command.Parameters("p_erro").Value.ToString
                ' Overwritten on every lookup, so the product looked up last decides the branch
                ' used for the whole batch.
                filialRetorno = Convert.ToInt32(Command.Parameters("p_filial_retorno").Value.ToString)
            Catch op As Exception
                MessageBox.Show("Erro: " & op.ToString)
                Command.Dispose()
                Connection.Dispose()
                Connection.Close()
                Exit Sub
            End Try
            Command.Dispose()
            Connection.Dispose()
            Connection.Close()

            ' The error flag "S" removes the current row, so a rejected product never reaches the
            ' save loop.
            If erro = "S" Then
                MessageBox.Show("Erro: " & mensagem_erro)
                c1TDBGridMovtoEstoque.Delete()
            Else
                ' Grid columns 1 and 2 are estoque_total and qtde_no_local, following the column
                ' order of the Load query.
                c1TDBGridMovtoEstoque(c1TDBGridMovtoEstoque.Row, 1) = estoque_total
                c1TDBGridMovtoEstoque(c1TDBGridMovtoEstoque.Row, 2) = estoque_local
            End If
        Else
            Me.cbEstoque.Focus()
        End If
    End Sub

    ''' <summary>
    ''' An empty or non-numeric selection resets _estoque to -1 and puts focus back on the combo,
    ''' but validation itself is not cancelled.
    ''' </summary>
    Private Sub cbEstoque_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            If Me.cbEstoque.SelectedValue.ToString.Length = 0 Then
                _estoque = -1
            Else
                _estoque = Convert.ToInt32(Me.cbEstoque.SelectedValue)
            End If
        Catch
            _estoque = -1
        End Try
        If _estoque = -1 Then
            Me.cbEstoque.Focus()
        End If
    End Sub

    ''' <summary>
    ''' If the selection cannot be converted, the previous _operacaoEstoque is kept silently; the
    ''' same holds for the local stock handler below.
    ''' </summary>
    Private Sub cbOperacao_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            _operacaoEstoque = Convert.ToInt32(Me.cbOperacao.SelectedValue)
        Catch
        End Try
    End Sub

    Private Sub cbLocalEstoque_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            _localEstoque = Convert.ToInt32(Me.cbLocalEstoque.SelectedValue)
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' After the user confirms, posts every grid row through MovimentaEstoque inside one
    ''' transaction, committing only if every row passes.
    ''' </summary>
    Private Sub btGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim resp As DialogResult = DialogResult.No
        resp = MessageBox.Show("Confirma a gravação? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If resp = DialogResult.Yes Then
            '
            ' Update na grade
            '
            c1TDBGridMovtoEstoque.UpdateData()
            '
            ' Gravação do movimento
            '
            Dim emissao As String = Me.pdEmissao.Value.Day & "/" & Me.pdEmissao.Value.Month & "/" & Me.pdEmissao.Value.Year
            Dim produto As String = ""
            Dim quantidade As Double = 0.0
            Dim docto As String = ""
            Dim mensagem_erro As String = ""
            Dim erro As String = "N"
            Dim Connection As OracleConnection = Classe.ConexaoBanco
            Connection.Open()
            Dim Command As OracleCommand = Classe.ConexaoComando("pkgEstoque.MovimentaEstoque")
            ' All rows share this transaction, so a failure at any row rolls back the rows already
            ' sent.
            Dim Transacao As OracleTransaction = Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            Command.Connection = Connection
            Command.CommandType = CommandType.StoredProcedure
            Command.Transaction = Transacao
            ' Each row is read straight from the DataTable; an unreadable value falls back to an
            ' empty string or 0.0.
            For lin As Integer = 0 To (ds.Tables("Movto").Rows.Count - 1)
                Try
                    produto = ds.Tables("Movto").Rows(lin).Item("codigo").ToString
                Catch
                    produto = ""
                End Try
                Try
                    quantidade = Convert.ToDouble(ds.Tables("Movto").Rows(lin).Item("qtde").ToString)
                Catch
                    quantidade = 0.0
                End Try
                Try
                    docto = ds.Tables("Movto").Rows(lin).Item("docto").ToString
                Catch
                    docto = ""
                End Try
                ' A row with no product stops the loop and sets erro, which leads to a rollback
                ' below.
                If produto.Length = 0 OrElse produto = "" Then
                    MessageBox.Show("Favor informar o produto")
                    c1TDBGridMovtoEstoque.Select()
                    erro = "S"
                    Exit For
                End If
                ' A quantity of zero, including one that failed to convert, also stops the loop.
                If quantidade.ToString.Length = 0 OrElse quantidade = 0 Then
                    MessageBox.Show("Favor informar a quantidade")
                    c1TDBGridMovtoEstoque.Select()
                    erro = "S"
                    Exit For
                End If
                ' Parameters are added afresh for each row and cleared at the end of the loop
                ' body, so the same parameter names are never added twice to the command.
                Command.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa
                ' The branch comes from the last product lookup, not from _filial.
                Command.Parameters.Add("p_filial", OracleType.Number, 5).Value = filialRetorno
                Command.Parameters.Add("p_estoque", OracleType.Number, 10).Value = _estoque
                Command.Parameters.Add("p_local_estoque", OracleType.Number, 20).Value = _localEstoque
                Command.Parameters.Add("p_local_consumo", OracleType.VarChar, 20).Value = _localConsumo
                Command.Parameters.Add("p_operacao", OracleType.Number, 20).Value = _operacaoEstoque
                Command.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = produto
                Command.Parameters.Add("p_qtde", OracleType.Number, 20).Value = quantidade
                Command.Parameters.Add("p_docto", OracleType.VarChar, 20).Value = docto
                Command.Parameters.Add("p_login", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoUsuario
                Command.Parameters.Add("p_obs", OracleType.VarChar, 20).Value = TxtObs.Text
                Command.Parameters.Add("p_data", OracleType.VarChar, 20).Value = emissao
                Command.Parameters.Add("p_mensagem_erro", OracleType.VarChar, 4000).Direction = ParameterDirection.Output
                Command.Parameters.Add("p_erro", OracleType.VarChar, 1).Direction = ParameterDirection.Output
                Try
                    Command.ExecuteNonQuery()
                    mensagem_erro = Command.Parameters("p_mensagem_erro").Value.ToString
                    erro = Command.Parameters("p_erro").Value.ToString
                    ' The procedure signals failure through p_erro = "S" rather than by raising an
                    ' exception.
                    If erro = "S" Then
                        MessageBox.Show("Erro: " & mensagem_erro)
                        Exit For
                    End If
                Catch op As System.Exception
                    erro = "S"
                    MessageBox.Show("Erro: " & op.ToString)
                    Exit For
                End Try
                Command.Parameters.Clear()
            Next
            ' On success the rows are cleared, so the grid is empty for the next batch.
            If erro = "N" Then
                Transacao.Commit()
                Command.Dispose()
                MessageBox.Show("Movimentação efetuada com sucesso")
                ds.Tables("Movto").Rows.Clear()
                c1TDBGridMovtoEstoque.UpdateData()
            Else
                Transacao.Rollback()
                Command.Dispose()
            End If
            Connection.Dispose()
            Connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the previous value if SelectedValue is Nothing and ToString throws.
    ''' </summary>
    Private Sub cbLocalConsumo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            _localConsumo = Me.cbLocalConsumo.SelectedValue.ToString
        Catch
        End Try

    End Sub
End Class
