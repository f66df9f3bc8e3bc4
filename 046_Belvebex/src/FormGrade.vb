''' <summary>
''' Shows the rows returned by a caller-supplied Oracle query in a grid so the user can pick one
''' row, and hands the pick back through public fields. The caller sets sql, _empresa, _filial,
''' Sessao and MeuEstilo before the form loads. Load titles the window with the company name, builds
''' the grid through Classe and then fills the "grade" table. Editing a cell stores the current
''' row's code and branch and enables Confirm. Closing by any route other than Confirm clears
''' _codigoSelecionado, so an empty string means nothing was chosen, and Erros reports an empty
''' query or a failed load.
''' </summary>
Public Class FormGrade
    Inherits System.Windows.Forms.Form

    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Dim ComboBelvebex As New Global.ComboBelvebex.ComboBelvebex
    Private c1TDBGridGrade As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Public _empresa As Int32
    Public _filial As Int32
    Public Sessao As String = ""
    Dim tituloPrograma As String = ""
    Dim ds As New DataSet
    Dim dsCopia As New DataSet
    Public MeuEstilo As Decimal = 1
    Public sql As String = ""
    Public _codigoSelecionado As String = ""
    ''' <summary>
    ''' Only _codigoSelecionado is cleared on cancel or close, so this keeps whatever value it last
    ''' held.
    ''' </summary>
    Public _filialSelecionada As Int32
    Dim Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection
    Public Erros As Boolean
    Private _confirmado As Boolean = False

    ''' <summary>
    ''' Classe gets the session before any database call is made through it.
    ''' </summary>
    Private Sub FormGrade_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Classe.Sessao = Sessao
        ' Oracle || joins the values into a label such as fantasia(empresa/filial).
        Dim NomeEmpresa As String = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)
        tituloPrograma = ""
        Me.Text = tituloPrograma & " - " & NomeEmpresa

        c1TDBGridGrade = Classe.CriaGrade(MeuEstilo)
        painelGrade.Controls.Add(c1TDBGridGrade)

        ' Confirm stays off until BeforeColEdit records a row.
        BtConfirmar.Enabled = False

        ' With no query the grid stays empty and the handlers are never attached.
        If TestaSql() = False Then
            MessageBox.Show("O SQL da grade não foi montado")
            Erros = True
            Exit Sub
        End If


        MontaGrade()

    End Sub
    ''' <summary>
    ''' True whenever sql has at least one character, so a whitespace-only string passes.
    ''' </summary>
    Private Function TestaSql() As Boolean
        Dim retorno As Boolean = True
        If sql.Length = 0 Then
            retorno = False
        End If
        Return retorno
    End Function
    Private Sub MontaGrade()
        Dim oradb As OracleClient.OracleConnection = Classe.ConexaoBanco
        Try
            ' Fill appends to an existing table, so rows from an earlier load are removed first;
            ' on the first call the table does not exist yet and the exception is swallowed.
            ds.Tables("grade").Clear()
        Catch
            'caso não consiga limpar o DS é por que não existe
        End Try
        Try
            'abrir conexão
            oradb.Open()
            Dim da As New OracleClient.OracleDataAdapter(sql, oradb)

            da.Fill(ds, "grade")
            oradb.Close()

            c1TDBGridGrade.SetDataBinding(ds, "grade")

            ' The query must return the columns codigo and descricao; if either is missing, the
            ' exception lands in the Catch below and sets Erros.
            c1TDBGridGrade.Columns.Item("codigo").Caption = "Código"
            c1TDBGridGrade.Columns.Item("descricao").Caption = "Descrição"

            Cols = c1TDBGridGrade.Splits(0).DisplayColumns

            c1TDBGridGrade.ExtendRightColumn = True
            'tam codigo
            Cols("codigo").Width = 80
            Cols("descricao").Width = 250
            ' The filial column is optional; when the query lacks it, this caption and width are
            ' skipped.
            Try
                c1TDBGridGrade.Columns.Item("filial").Caption = "Filial"
                Cols("filial").Width = 60
            Catch

            End Try
            Cols("codigo").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
            Cols("codigo").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far


            ' Each successful call attaches these handlers again.
            AddHandler c1TDBGridGrade.Click, AddressOf Me.c1TDBGridGrade_Click

            AddHandler c1TDBGridGrade.BeforeColEdit, AddressOf Me.c1TDBGridGrade_BeforeColEdit


        Catch ex As Exception
            oradb.Close()
            oradb.Dispose()
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Erros = True
        Finally
            oradb.Close()
            oradb.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the current row by position: 0 is the code, 1 the description and 2 the branch. For a
    ''' row (15, "Parafuso", 3) the label shows "15 - Parafuso" and _filialSelecionada becomes 3; a
    ''' missing or non-numeric column 2 throws, and the Catch clears the pick.
    ''' </summary>
    Private Sub c1TDBGridGrade_BeforeColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColEditEventArgs)


        Try
            _codigoSelecionado = c1TDBGridGrade.Item(c1TDBGridGrade.Row, 0).ToString
            _filialSelecionada = Convert.ToInt32(c1TDBGridGrade.Item(c1TDBGridGrade.Row, 2))
            LblSelecao.Text = c1TDBGridGrade.Item(c1TDBGridGrade.Row, 0).ToString & " - " & c1TDBGridGrade.Item(c1TDBGridGrade.Row, 1).ToString
            LblSelecao.Visible = True
            BtConfirmar.Enabled = True
        Catch
            _codigoSelecionado = ""
            LblSelecao.Text = ""
            LblSelecao.Visible = False
            BtConfirmar.Enabled = False
        End Try

    End Sub

    Private Sub c1TDBGridGrade_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub BtConfirmar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The flag is set before Close because OnFormClosing reads it.
        _confirmado = True
        Me.Close()
    End Sub

    Private Sub BtCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _codigoSelecionado = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the code unless Confirm closed the form, and then resets the flag so a reused
    ''' instance must be confirmed again.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If Not _confirmado Then
            _codigoSelecionado = ""
        End If
        _confirmado = False
        MyBase.OnFormClosing(e)
    End Sub

End Class
