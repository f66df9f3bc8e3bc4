' Shows a customer's loyalty-points statement in a grid built in code, and lets the user print it
' or export it to Excel. Load sets the date pickers to the current month and fills the customer
' combo. The query button calls an Oracle stored procedure for the chosen customer and period and
' writes its rows into the grid as tab-separated text, framed by heading lines and followed by
' totals taken from direct SQL sums. A DataSet table, loaded and saved through a data adapter and
' edited in a second grid, can be refilled, checked for pending edits and saved. The form is
' reached through a shared default instance that is created again after each close.
Imports System.Data.OracleClient

Partial Public Class FormControleFidelidade
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Dim ComboBelvebex As New ComboBelvebex.ComboBelvebex
    ''' <summary>
    ''' Holds the "mark_pontos_fidelidade" table that Preenche fills, VerificaGravacao inspects and
    ''' Gravar saves.
    ''' </summary>
    Dim ds As New DataSet
    Public MeuEstilo As Decimal = 1
    ''' <summary>
    ''' Company code cached at Load and used by the summary queries in ExtratoPontos; the stored
    ''' procedure reads the company from BelvebexConecta directly instead.
    ''' </summary>
    Dim _empresa As Integer
    ''' <summary>
    ''' Doubles as a "clients already loaded" flag for AlimentaClientes: it stays 0 until the count
    ''' query returns, so a count of 0 makes the combo reload on every open.
    ''' </summary>
    Dim totalClientes As Decimal
    Dim adapterMarkPontosFidelidade As OracleDataAdapter
    Dim c1TDBGridMarkPontosFidelidade As C1.Win.C1TrueDBGrid.C1TrueDBGrid

    Private Shared defaultInstance As FormControleFidelidade
    ''' <summary>
    ''' Creates the form lazily on first access and hooks FormClosed so a closed, disposed form is
    ''' never handed out again.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormControleFidelidade
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New FormControleFidelidade
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If

            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        ' Clearing the reference makes the next access to Default build a new form.
        defaultInstance = Nothing
    End Sub

    Public Sub New()
        InitializeComponent()

        ' Define propriedades do FlexGrid
        InicializaFlex()
    End Sub

    Dim _flex As C1.Win.C1FlexGrid.C1FlexGrid
    Dim Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection

    ''' <summary>
    ''' Builds the statement grid in code and places it inside painelPlanilha.
    ''' </summary>
    Private Sub InicializaFlex()

        _flex = New C1.Win.C1FlexGrid.C1FlexGrid
        ' BeginInit/EndInit and Suspend/ResumeLayout group the property changes so the grid and
        ' form lay out once, at the end.
        CType(_flex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_flex
        '
        _flex.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        _flex.BackColor = System.Drawing.SystemColors.Window
        _flex.ColumnInfo = "10,1,0,0,0,75,Columns:"
        _flex.Location = New System.Drawing.Point(8, 32)
        _flex.Name = "_flex"
        _flex.Size = New System.Drawing.Size(536, 280)
        ' Named cell styles are passed as one string in which a tab character separates each style
        ' definition.
        _flex.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,C" & _
            "ontrolDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:Cont" & _
            "rolDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{Bac" & _
            "kColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Su" & _
            "btotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        _flex.TabIndex = 0
        ' Docking to Fill makes the grid follow the panel's size, so it takes precedence over the
        ' anchor, location and size set above.
        _flex.Dock = DockStyle.Fill
        _flex.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        painelPlanilha.Controls.Add(_flex)

        CType(_flex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


    ''' <summary>
    ''' Commits the edit in progress in the grid first, because a cell still being edited does not
    ''' show up in GetChanges; the user is asked only when the table really has pending changes.
    ''' </summary>
    Private Sub VerificaGravacao()

        Dim z As DataSet = Nothing
        Dim resposta As DialogResult = DialogResult.No

        AtualizarGrade()

        Try
            z = ds.GetChanges()
            If z IsNot Nothing Then
                resposta = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", _
                      MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                If resposta = Windows.Forms.DialogResult.Yes Then
                    Gravar()
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Sends the inserts, updates and deletes to the database, then marks the rows unchanged so a
    ''' later GetChanges no longer reports them.
    ''' </summary>
    Private Sub Gravar()
        adapterMarkPontosFidelidade.Update(ds.Tables("mark_pontos_fidelidade"))
        ds.Tables("mark_pontos_fidelidade").AcceptChanges()
    End Sub
    Private Sub AtualizarGrade()
        c1TDBGridMarkPontosFidelidade.UpdateData()
    End Sub

    Private Sub FormControleFidelidade_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        Classe.Sessao = BelvebexConecta.Default.Sessao

        Dim datainicial, datafinal As DateTime

        ' Built from its year, month and day parts, so it is the first day of the current month
        ' whatever order the current culture uses for day and month.
        datainicial = New DateTime(DateTime.Now.Year, DateTime.Now.Month, 1)
        datafinal = datainicial.AddMonths(1).AddDays(-1)

        data_inicial.Value = datainicial
        data_final.Value = datafinal

        AlimentaClientes()
    End Sub
    ''' <summary>
    ''' The count query runs first so the waiting message can show how many clients there are; it
    ''' counts every row of the view, while the combo lists only rows with no baixa.
    ''' </summary>
    Private Sub AlimentaClientes()

        If totalClientes = 0 Then
            Dim cmd As String = "select count(*) from v_coml_cliente "
            totalClientes = Classe.RetornaNumero(cmd)

            FormBarraProgresso.Default.MaximoBarra = Convert.ToInt32(totalClientes)
            FormBarraProgresso.Default.LblBarraProgresso.Text = "Alimentando tabela com " & totalClientes & " clientes..."
            ' With the bar and percentage hidden and the label moved down, the progress form acts
            ' as a plain wait message; Update paints it before the blocking combo fill starts.
            FormBarraProgresso.Default.LblPercentual.Visible = False
            FormBarraProgresso.Default.BarraProgresso.Visible = False
            FormBarraProgresso.Default.LblBarraProgresso.Location = New System.Drawing.Point(FormBarraProgresso.Default.LblBarraProgresso.Location.X, 48)
            FormBarraProgresso.Default.Show()
            FormBarraProgresso.Default.Update()

            ' Each display name is followed by the code in brackets, and ordering by column 2
            ' sorts by that combined name.
            cmd = "select codigo, nome||' ('||codigo||') ' nome from v_coml_cliente where baixa is null  order by 2"

            Belvebex.Default.PreencherC1Combo(cbCliente, "codigo", "nome", cmd)

            FormBarraProgresso.Default.Visible = False
            FormBarraProgresso.Default.Hide()

        End If

    End Sub
    Private Sub Preenche()
        Try
            adapterMarkPontosFidelidade.Fill(ds, "mark_pontos_fidelidade")

        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela de mark_pontos_fidelidade. " & ex.ToString)
        End Try

    End Sub

    Private Sub BtExportarExcel_1_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            DialogoBox.FileName = "PontosFidelidade.xls"
            DialogoBox.Filter = "Arquivos de Excel |*.xls"
            If DialogoBox.ShowDialog = Windows.Forms.DialogResult.OK Then
                If DialogoBox.FileName.ToString.Length > 0 Then
                    _flex.SaveExcel(DialogoBox.FileName.ToString)
                    MessageBox.Show("Relatório exportado com sucesso")
                End If

            End If

        Catch
            MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
        End Try
    End Sub
    Private Sub BtGravarFormato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim Resp As DialogResult = Windows.Forms.DialogResult.No

            Resp = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", _
               MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If Resp = Windows.Forms.DialogResult.Yes Then
                AtualizarGrade()
                Gravar()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub BtRefreshFidelidade_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Clearing first keeps Fill from merging the new rows with the ones already loaded.
        ds.Tables("mark_pontos_fidelidade").Clear()
        Preenche()
    End Sub
    Private Sub btPDF_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
    ''' <summary>
    ''' Runs every time the dropdown opens, but does nothing once the client count has been loaded.
    ''' </summary>
    Private Sub cbCliente_BeforeOpen(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        AlimentaClientes()
    End Sub
    Private Sub BtGerarConsulta_1_Click(ByVal sender As Object, ByVal e As EventArgs)
        ExtratoPontos()
    End Sub
    ''' <summary>
    ''' Builds the statement as grid rows: AddItem splits each line on tabs, so a line that starts
    ''' with a tab leaves hidden column 0 empty, and three leading tabs put text in column 3, the
    ''' Histórico column.
    ''' </summary>
    Private Sub ExtratoPontos()
        Dim datainicial As String = ""
        Dim datafinal As String = ""
        If cbCliente.SelectedValue Is Nothing Then
            MessageBox.Show("Selecione um cliente.")
            Exit Sub
        End If
        Cursor.Current = Cursors.AppStarting
        Me.Cursor = Cursors.AppStarting
        Dim conn As OracleConnection = Classe.ConexaoBanco
        Dim linha As String = ""
        ' Setting the row count to 1 throws away any earlier statement and keeps only row 0, which
        ' receives the column titles.
        _flex.Cols.Count = 6
        _flex.Rows.Count = 1
        _flex(0, 1) = "Código"
        _flex(0, 2) = "Data"
        _flex(0, 3) = "Histórico"
        _flex(0, 4) = "Pontos"
        _flex(0, 5) = "Vencto"

        datainicial = data_inicial.Text.ToString
        datafinal = data_final.Text.ToString


        linha = vbTab & vbTab & vbTab & "Extrato de pontos no período de " & datainicial & " à " & datafinal
        _flex.AddItem(linha)
        _flex.AddItem("")
        linha = vbTab & vbTab & vbTab & "Cliente: " & cbCliente.Text
        _flex.AddItem(linha)
        _flex.AddItem("")

        Dim cmd As OracleCommand = Classe.ConexaoComando("pkgBelvebex.ExtratoPontosFidelidade")
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure

        cmd.Parameters.Add("p_empresa", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoEmpresa
        cmd.Parameters.Add("p_filial", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoFilial
        ' The dates are passed as the pickers' display text, and the provider converts that text
        ' to DateTime values.
        cmd.Parameters.Add("p_data_inicial", OracleType.DateTime).Value = data_inicial.Text
        cmd.Parameters.Add("p_data_final", OracleType.DateTime).Value = data_final.Text
        cmd.Parameters.Add("p_cliente", OracleType.Number, 20).Value = cbCliente.SelectedValue.ToString

        ' The procedure returns its rows through this output ref cursor, and ExecuteReader reads
        ' them through it.
        cmd.Parameters.Add("cursor_pontos", OracleType.Cursor).Direction = ParameterDirection.Output
        Dim reader As OracleDataReader
        Dim saldo, adquiridos, resgatados As Double
        Dim comando As String

        conn.Open()
        Try
            reader = Classe.DBReader()
            reader = cmd.ExecuteReader
            While reader.Read
                ' Ten parts, alternating tab and value, so codigo, data, historico, pontos and
                ' vencto land in columns 1 to 5.
                Dim itens(9) As String
                itens(0) = vbTab
                itens(1) = reader.Item("codigo").ToString
                itens(2) = vbTab
                itens(3) = reader.Item("data").ToString
                itens(4) = vbTab
                itens(5) = reader.Item("historico").ToString
                itens(6) = vbTab
                itens(7) = reader.Item("pontos").ToString
                itens(8) = vbTab
                itens(9) = reader.Item("vencto").ToString

                linha = String.Concat(itens)

                _flex.AddItem(linha)
            End While
        Catch et As Exception
            cmd.Dispose()
            conn.Close()
            conn.Dispose()
            MessageBox.Show("Erro: " & et.ToString)
        Finally
            cmd.Dispose()
            conn.Close()
            conn.Dispose()
        End Try

        _flex.AddItem("")
        linha = vbTab & vbTab & vbTab & "R E S U M O   D E   P O N T O S"
        _flex.AddItem(linha)
        _flex.AddItem("")

        saldo = 0.0
        adquiridos = 0.0
        resgatados = 0.0

        comando = "select nvl(to_char(sum(pontos)),0) pontos from mark_pontos_fidelidade " &
                   " where empresa = " & _empresa & " and cliente = " & Convert.ToInt64(cbCliente.SelectedValue) & " and tipo = 0"
        adquiridos = Convert.ToDouble(Classe.DBRetornaValor(comando))

        comando = "select nvl(to_char(sum(pontos)),0) pontos from mark_pontos_fidelidade " &
                   " where empresa = " & _empresa & " and cliente = " & Convert.ToInt64(cbCliente.SelectedValue) & " and tipo = 1"
        resgatados = Convert.ToDouble(Classe.DBRetornaValor(comando))

        Try
            ' A plain sum: with 150 acquired and -40 redeemed it shows 110, but this equals
            ' acquired minus redeemed only if tipo 1 rows hold negative points.
            saldo = adquiridos + resgatados
        Catch

        End Try

        ' The label lands in column 3 and the value in column 4, under Pontos.
        linha = vbTab & vbTab & vbTab & "Pontos adquiridos " & vbTab & adquiridos
        _flex.AddItem(linha)

        linha = vbTab & vbTab & vbTab & "Pontos resgatados " & vbTab & resgatados
        _flex.AddItem(linha)

        linha = vbTab & vbTab & vbTab & "Saldo " & vbTab & saldo
        _flex.AddItem(linha)

        ' This format applies to column 4, which holds both the statement points and the summary
        ' values.
        _flex.Cols(4).Format = "###,##0.00%"
        _flex.Cols(0).Visible = False
        _flex.AllowEditing = False
        _flex.AutoSizeCols()
        Cursor.Current = Cursors.Default
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub BtImprimir_1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim style As C1.Win.C1FlexGrid.PrintGridFlags = C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth Or C1.Win.C1FlexGrid.PrintGridFlags.ShowPageSetupDialog
        _flex.PrintParameters.HeaderFont = New Font("Arial Narrow", 6, FontStyle.Bold)
        _flex.PrintParameters.FooterFont = New Font("Arial Narrow", 6, FontStyle.Italic)
        ' The page setup dialog opens before printing, and the grid is shrunk to fit the page
        ' width. {0} and {1} become the page number and page count. The picker texts are parsed
        ' back into dates with the current culture so they print as short dates.
        _flex.PrintGrid("Pontos fidelidade", style, "Relatório do período de: " & Convert.ToDateTime(data_inicial.Text).ToShortDateString & " à " & Convert.ToDateTime(data_final.Text).ToShortDateString & vbTab & vbTab & "Impresso em: " & Convert.ToDateTime(DateTime.Now).ToString & " - Página {0} de {1}", vbTab & vbTab & "Belvebex Tecnologia")
    End Sub


End Class
