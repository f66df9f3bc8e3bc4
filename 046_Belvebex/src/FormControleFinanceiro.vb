' Shows one user's financial entries for a chosen month in an editable grid, with a running
' balance on each row and totals of credits, debits and balance in text boxes. __Inicializa fills
' the "user_financeiro" table through an Oracle adapter filtered by month and login, and
' LeFinanceiro then binds that table to DGFinanceiro, hooks its row events and lays out the
' columns. Each row change or deletion reruns Calcula for the per-row balances and ValoresTotais
' for the totals. Picking another month clears and reloads the table, and Save hands the same
' adapter and dataset to Classe.Salva. The Default property keeps one shared instance.
Imports ClasseBelvebex

Public Class FormControleFinanceiro

#Region "        Declarações Locais"
    Public SControle As New SControle.SControle
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Private ds As New DataSet()
    ''' <summary>
    ''' The first instance built becomes the shared default, and closing it clears the slot so that
    ''' Default creates a new form next time.
    ''' </summary>
    Public Sub New()

        ' Chamada necessária para o Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização depois da chamada a InitializeComponent().
        If defaultInstance Is Nothing Then
            defaultInstance = Me
            AddHandler Me.FormClosed, AddressOf defaultInstance_FormClosed
        End If
    End Sub
    Private Shared defaultInstance As FormControleFinanceiro

    Public Shared ReadOnly Property [Default]() As FormControleFinanceiro
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New FormControleFinanceiro()
            End If
            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub
#End Region

#Region "        Form"
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call __Inicializa()
        Call LeFinanceiro()

    End Sub
    Private Sub __Inicializa()
        adapter = SControle.USER_FINANCEIRO(BelvebexConecta.Default.Sessao)
        ' The filter is always the first day of the month picked in DataConsultar, written as
        ' "01/month/year" without zero padding.
        adapter.SelectCommand.Parameters(":DATA").Value = "01/" & DataConsultar.Value.Month.ToString & "/" & DataConsultar.Value.Year.ToString
        adapter.SelectCommand.Parameters(":LOGIN").Value = BelvebexConecta.Default.CodigoUsuario
        ' The table name "user_financeiro" must match every later lookup in ds.Tables, the grid
        ' binding and Compute.
        adapter.Fill(ds, "user_financeiro")
        ControleRegistro = 0

        MyBase.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        MyBase.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        MyBase.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        MyBase.ForeColor = System.Drawing.Color.Sienna
        MyBase.BackColor = System.Drawing.Color.White
        MyBase.ClientSize = New System.Drawing.Size(680, 460)
        MyBase.ControlBox = True
        MyBase.KeyPreview = True
        MyBase.Margin = New System.Windows.Forms.Padding(4)
        MyBase.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        MyBase.ResumeLayout(False)
        MyBase.PerformLayout()
    End Sub
    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub
#End Region

#Region "        Rotinas"
    Dim adapter As System.Data.OracleClient.OracleDataAdapter
    Dim SaldoAnterior As Double
    ''' <summary>
    ''' Run only after __Inicializa has filled the table, because the column lookups below throw if
    ''' the bound table lacks those columns.
    ''' </summary>
    Sub LeFinanceiro()
        ds.Dispose()
        SaldoAnterior = 0

        DGFinanceiro.DataBindings.Clear()
        ' Only CelulaPadraoCred and CelulaPadraoNeutra get New instances here. CelulaPadraoDeb is
        ' the one New in its group, so the three names refer to two distinct styles.
        Dim CelulaPadraoDeb, CelulaPadraoCred As New DataGridViewCellStyle, CelulaPadraoNeutra As New DataGridViewCellStyle

        AddHandler ds.Tables("user_financeiro").RowChanged, AddressOf MudouLinha
        AddHandler ds.Tables("user_financeiro").RowDeleted, AddressOf ApagouLinha
        Call ValoresTotais()
        ' Binding has to come before Calcula and the column settings, because those read
        ' DGFinanceiro.Columns and Rows, which exist only once the grid is bound.
        DGFinanceiro.DataSource = ds.Tables("user_financeiro")

        CelulaPadraoDeb.Alignment = DataGridViewContentAlignment.MiddleRight
        CelulaPadraoDeb.ForeColor = Color.Red
        CelulaPadraoDeb.Format = "C2"
        CelulaPadraoCred.Alignment = DataGridViewContentAlignment.MiddleRight
        CelulaPadraoCred.ForeColor = Color.Blue
        CelulaPadraoCred.Format = "C2"
        CelulaPadraoNeutra.Format = "d"

        Call Calcula()

        DGFinanceiro.Columns("DESCRICAO").HeaderText = "Descrição"
        DGFinanceiro.Columns("DATA").HeaderText = "Data"
        DGFinanceiro.Columns("CREDITO").HeaderText = "Crédito"
        DGFinanceiro.Columns("DEBITO").HeaderText = "Débito"
        DGFinanceiro.Columns("Saldo").HeaderText = "Saldo"

        DGFinanceiro.Columns("CONTROLE").Visible = False
        DGFinanceiro.Columns("CODIGO").Visible = False
        DGFinanceiro.Columns("LOGIN").Visible = False

        DGFinanceiro.Columns("DEBITO").DefaultCellStyle = CelulaPadraoDeb
        DGFinanceiro.Columns("CREDITO").DefaultCellStyle = CelulaPadraoCred
        ' Saldo starts out blue, and Calcula then turns each negative balance red cell by cell.
        DGFinanceiro.Columns("Saldo").DefaultCellStyle = CelulaPadraoCred

        DGFinanceiro.Columns("DATA").FillWeight = 100
        DGFinanceiro.Columns("DATA").Width = 100
        DGFinanceiro.Columns("CREDITO").FillWeight = 100
        DGFinanceiro.Columns("CREDITO").Width = 100
        DGFinanceiro.Columns("DEBITO").FillWeight = 100
        DGFinanceiro.Columns("DEBITO").Width = 100
        DGFinanceiro.Columns("Saldo").FillWeight = 100
        DGFinanceiro.Columns("Saldo").Width = 100

        DGFinanceiro.Columns("DATA").DisplayIndex = 0
        DGFinanceiro.Columns("DESCRICAO").DisplayIndex = 1
        DGFinanceiro.Columns("CREDITO").DisplayIndex = 2
        DGFinanceiro.Columns("DEBITO").DisplayIndex = 3
        DGFinanceiro.Columns("Saldo").DisplayIndex = 4

    End Sub
#End Region

#Region "        Botões"
    Private Sub BtSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalvar.Click
        ' Passes the session, the adapter that loaded the data and the edited dataset to
        ' Classe.Salva to write the grid changes back.
        Classe.Salva(BelvebexConecta.Default.Sessao, adapter, ds, Nothing)
    End Sub
    Private Sub DGFinanceiro_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DGFinanceiro.UserAddedRow
        ' Stamps each row the user adds with the logged-in user's code, because the LOGIN column
        ' is hidden.
        If DGFinanceiro.Columns.Contains("LOGIN") Then DGFinanceiro.CurrentRow.Cells("LOGIN").Value = BelvebexConecta.Default.CodigoUsuario
    End Sub
    Private Sub DataConsultar_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataConsultar.CloseUp
        ' The table is cleared before refilling. Otherwise Fill would add the new month's rows to
        ' those already loaded.
        ds.Tables("user_financeiro").Clear()
        Call __Inicializa()
        Call LeFinanceiro()
    End Sub
    Private Sub DGFinanceiro_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles DGFinanceiro.UserDeletingRow
        If Not e.Row.IsNewRow Then
            ' The default button is No, so pressing Enter keeps the row. New rows are removed
            ' without asking.
            Dim result As DialogResult = MessageBox.Show("Confirma exclusão deste registro", "Excluir linha", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = DialogResult.No Then
                e.Cancel = True
            End If
        End If

    End Sub
#End Region

    Sub MudouLinha(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        Call Calcula()
        Call ValoresTotais()
    End Sub
    ''' <summary>
    ''' Works out a running balance in grid display order: each Saldo is the previous Saldo plus
    ''' CREDITO minus DEBITO. For example, credit 100 then debit 30 gives 100 and then 70. Null
    ''' amounts are written back as 0 first. Any exception, such as the empty new row's Nothing
    ''' value, ends the pass through the outer Try, and later rows keep their old balances.
    ''' </summary>
    Private Sub Calcula()
        'Cobre erro de valor nulo ao carregar
        SaldoAnterior = 0
        Try
            For Each LINHA As DataGridViewRow In DGFinanceiro.Rows
                Try
                    If DGFinanceiro.Rows(LINHA.Index).Cells("CREDITO").Value Is DBNull.Value Then DGFinanceiro.Rows(LINHA.Index).Cells("CREDITO").Value = 0
                Catch
                    DGFinanceiro.Rows(LINHA.Index).Cells("CREDITO").Value = 0
                End Try
                Try
                    If DGFinanceiro.Rows(LINHA.Index).Cells("DEBITO").Value Is DBNull.Value Then DGFinanceiro.Rows(LINHA.Index).Cells("DEBITO").Value = 0
                Catch
                    DGFinanceiro.Rows(LINHA.Index).Cells("DEBITO").Value = 0
                End Try

                DGFinanceiro.Rows(LINHA.Index).Cells("Saldo").Value = SaldoAnterior + Double.Parse(DGFinanceiro.Rows(LINHA.Index).Cells("CREDITO").Value.ToString) - Double.Parse(DGFinanceiro.Rows(LINHA.Index).Cells("DEBITO").Value.ToString)
                Dim CELULA As DataGridViewCell = DGFinanceiro.Rows(LINHA.Index).Cells("Saldo")
                SaldoAnterior = Convert.ToDouble(DGFinanceiro.Rows(LINHA.Index).Cells("Saldo").Value)

                If SaldoAnterior < 0 Then
                    DGFinanceiro.Rows(LINHA.Index).Cells("Saldo").Style.ForeColor = Color.Red
                Else
                    DGFinanceiro.Rows(LINHA.Index).Cells("Saldo").Style.ForeColor = Color.Blue
                End If
            Next
        Catch

        End Try


    End Sub
    Sub ApagouLinha(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        Call Calcula()
        Call ValoresTotais()
    End Sub
    Public ControleRegistro As Decimal
    Private Sub ValoresTotais()
        Dim Saldo As Double = 0
        Dim Creditos As Double = 0
        Dim Debitos As Double = 0

        ' Compute returns DBNull when there are no rows or only null values, so the total stays at
        ' 0. The sum covers the whole DataTable and does not depend on the grid's row order.
        Dim Soma As Object = ds.Tables("user_financeiro").Compute("Sum(Credito)", "")
        If Soma IsNot DBNull.Value Then
            Creditos = Convert.ToDouble(Soma)
        End If
        TxtCreditos.Text = Creditos.ToString("c")

        Soma = ds.Tables("user_financeiro").Compute("Sum(Debito)", "")
        If Soma IsNot DBNull.Value Then
            Debitos = Convert.ToDouble(Soma)
        End If
        TxtDebitos.Text = Debitos.ToString("c")
        ' For example, credits of 100 and debits of 30 give a balance of 70. All three totals are
        ' formatted as currency in the current culture.
        Saldo = Creditos - Debitos
        TxtSaldo.Text = Saldo.ToString("c")
    End Sub

#Region "        Controle DataGrid"
    Private Sub DGFinanceiro_CellParsing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellParsingEventArgs) Handles DGFinanceiro.CellParsing
        ' Column index 1 is taken to be the date column. Eight digits typed as DDMMYYYY get
        ' slashes added before parsing. Shorter text throws, and text that already has slashes
        ' becomes malformed and fails to parse. In both cases ParsingApplied stays False and the
        ' grid falls back to its own parsing.
        If e.ColumnIndex = 1 Then
            Try
                ' e.Value representa o texto inserido. Ele é interpretado, como um objeto DateTime, e é atribuído à propriedade "e.Value"
                Dim Texto As String = e.Value.ToString.Substring(0, 2) & "/" & e.Value.ToString.Substring(2, 2) & "/" & e.Value.ToString.Substring(4, 4)
                e.Value = DateTime.Parse(Texto)
                e.ParsingApplied = True
            Catch
            End Try
        End If
    End Sub

    Private Sub DGFinanceiro_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGFinanceiro.DataError
        ' When that fallback parsing also fails for column 1, the user is told which date formats
        ' are accepted.
        If e.ColumnIndex = 1 Then
            MessageBox.Show("Você precisa informar a data no formato DD/MM/YYYY ou DDMMYYYY")
        End If
    End Sub

#End Region

    Private Sub FormControleFinanceiro_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs before FormClosed, where the form itself is disposed.
        ds.Dispose()
    End Sub
End Class
