' Shows a sales agenda for the current month in a grid read from an Oracle view, and lets the user
' regenerate it, change agenda dates and attach notes. On load, the period pickers are set from
' the database, Preenche fills the DataSet table "Agenda", and the grid, two note text boxes and a
' CurrencyManager are all bound to that one table. Gerar runs a stored procedure, then clears and
' refills the table. Gravar inserts pending notes, pushes changed dates through the adapter that
' Preenche last created, and refills. The representative list loads the first time the combo or
' code box is used, and its value filters the next refill.
Imports C1.Win.C1TrueDBGrid
Imports System.Data.OracleClient


Public Class FormAgendaEvvanor

    ''' <summary>
    ''' Clearing the shared reference lets the next call to Default build a fresh form instead of
    ''' returning the disposed one.
    ''' </summary>
    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

    ''' <summary>
    ''' Lazily creates one shared form and hooks FormClosed so that closing it resets the cache. A
    ''' form built with New also registers itself here if none exists yet.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormAgendaEvvanor
        Get
            If defaultInstance Is Nothing Then

                defaultInstance = New FormAgendaEvvanor

                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed

            End If
            Return defaultInstance
        End Get
    End Property
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Dim SControle As New SControle.SControle
    Dim ComboBelvebex As New ComboBelvebex.ComboBelvebex
    Dim ds As New DataSet
    ''' <summary>
    ''' Replaced on every Preenche call; Gravar attaches its UpdateCommand to whichever adapter the
    ''' last fill produced.
    ''' </summary>
    Dim adapterAgenda As OracleDataAdapter
    ''' <summary>
    ''' Passed to Classe.CriaGrade when the grid is built.
    ''' </summary>
    Public MeuEstilo As Decimal = 1
    Dim c1TDBGridAgenda As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim Cols As C1DisplayColumnCollection
    Dim Sessao As String = ""
    ''' <summary>
    ''' Currency manager for the "Agenda" table in this form's binding context. EndCurrentEdit on it
    ''' commits values still pending in the bound text boxes before changes are read.
    ''' </summary>
    Dim cm As CurrencyManager
    Dim dataBase As DateTime
    ''' <summary>
    ''' Zero doubles as the "list not loaded yet" flag for AlimentaRepresentante.
    ''' </summary>
    Dim totalRepresentantes As Decimal
    ''' <summary>
    ''' Built once on the first styled cell and reused, so painting does not create a new Font per
    ''' cell.
    ''' </summary>
    Dim fonteNegrito As Font

#Region "Métodos Formulário"
    Private Shared defaultInstance As FormAgendaEvvanor

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        If defaultInstance Is Nothing Then defaultInstance = Me
    End Sub

#End Region

#Region "Propriedades Formulário"

#End Region

#Region "Métodos Rotina"
    ''' <summary>
    ''' Commits grid and text box edits, then asks whether to save only if the DataSet has pending
    ''' changes. Yes saves through Gravar. No calls AcceptChanges, which keeps the edited values on
    ''' screen but stops them from counting as changes. Its prompt defaults to Yes, unlike the
    ''' Gravar button's prompt.
    ''' </summary>
    Private Sub VerificaGravacao()

        Dim Result As DialogResult = DialogResult.No
        Dim dsTemp As DataSet = Nothing

        ' The grid's in-cell edit must be pushed into the table first, or GetChanges would miss
        ' the cell being typed in.
        AtualizarGrade()

        cm.EndCurrentEdit()

        Try

            dsTemp = ds.GetChanges

            If dsTemp IsNot Nothing Then

                Result = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro",
                                      MessageBoxButtons.YesNo,
                                      MessageBoxIcon.Question,
                                      MessageBoxDefaultButton.Button1)

                If Result = DialogResult.Yes Then

                    Gravar()

                Else

                    ds.Tables("Agenda").AcceptChanges()

                End If

            End If

        Catch ex As Exception

            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
    ''' <summary>
    ''' Order matters here. The pickers must hold the base date before Preenche runs. Preenche must
    ''' create the "Agenda" table before the grid, text boxes and currency manager can bind to it.
    ''' Columns can only be captioned, sized and locked after binding.
    ''' </summary>
    Private Sub FormAgendaEvvanor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        System.Windows.Forms.Cursor.Current = Cursors.AppStarting
        Me.Cursor = Cursors.AppStarting

        Sessao = BelvebexConecta.Default.Sessao

        Classe.Sessao = BelvebexConecta.Default.Sessao

        Dim dia As String = ""
        Dim sSQL As String = ""

        ' Asks the database for the first day of the current month, so the period follows the
        ' server clock rather than the client's. If the query fails, the picker keeps its designer
        ' value.
        sSQL = " select to_char(trunc(sysdate, 'month'),'DD/MM/YYYY') data from dual"
        Try
            dia = Classe.DBRetornaValor(sSQL)
            PeriodoInicial.Value = Convert.ToDateTime(dia)
        Catch
        End Try
        dataBase = PeriodoInicial.Value


        ' Last day of the same month; a failure is likewise ignored, leaving the picker unchanged.
        sSQL = " select last_day(to_char(trunc(sysdate, 'month'),'DD/MM/YYYY')) data from dual"
        Try
            dia = Classe.DBRetornaValor(sSQL)
            PeriodoFinal.Value = Convert.ToDateTime(dia)
        Catch
        End Try


        'Carrega combo de representante
        sSQL = "select -1 codigo, 'Todos' nome from dual  order by 2"
        Belvebex.Default.PreencherC1Combo(Me.cbRepresentante, "codigo", "nome", sSQL)
        cbRepresentante.SelectedValue = -1

        c1TDBGridAgenda = Classe.CriaGrade(MeuEstilo)

        painelClientes.Controls.Add(c1TDBGridAgenda)

        ' Fills before binding because "Agenda" does not exist in the DataSet until the first Fill
        ' creates it.
        Preenche()

        c1TDBGridAgenda.AllowAddNew = False
        c1TDBGridAgenda.AllowDelete = False

        c1TDBGridAgenda.DataSource = ds.Tables("Agenda")

        c1TDBGridAgenda.Columns("data_agenda").Caption = "Agenda"
        c1TDBGridAgenda.Columns("cliente").Caption = "Cliente"
        c1TDBGridAgenda.Columns("nome_cliente").Caption = "Razão social"
        c1TDBGridAgenda.Columns("nome_fantasia").Caption = "Nome fantasia"
        c1TDBGridAgenda.Columns("cidade_cliente").Caption = "Cidade"
        c1TDBGridAgenda.Columns("pessoa_contato").Caption = "Contato"
        c1TDBGridAgenda.Columns("fone").Caption = "Telefone"
        c1TDBGridAgenda.Columns("grupo_produto").Caption = "Grupo"
        c1TDBGridAgenda.Columns("descricao_grupo").Caption = "Descrição grupo"
        c1TDBGridAgenda.Columns("ultimo_pedido").Caption = "Últ.pedido"
        c1TDBGridAgenda.Columns("ultima_compra").Caption = "Últ.compra"
        c1TDBGridAgenda.Columns("ultimo_prazo").Caption = "Últ.prazo"
        c1TDBGridAgenda.Columns("ultima_qtde").Caption = "Últ.qtde"
        c1TDBGridAgenda.Columns("ultimo_preco").Caption = "Últ.preço"
        c1TDBGridAgenda.Columns("frete").Caption = "Frete"
        c1TDBGridAgenda.Columns("caminhao").Caption = "Caminhão"
        c1TDBGridAgenda.Columns("vencto_cadastro").Caption = "Vencto cadastro"
        c1TDBGridAgenda.Columns("potencial").Caption = "Meta"
        c1TDBGridAgenda.Columns("consumo").Caption = "Consumo"
        c1TDBGridAgenda.Columns("nome_preposto").Caption = "Digitador"
        c1TDBGridAgenda.Columns("nome_repres").Caption = "Vendedor Externo"
        c1TDBGridAgenda.Columns("desc_segmento").Caption = "Segmento"

        c1TDBGridAgenda.Columns("mes_ano_1_valor").NumberFormat = "###,###,##0.00"
        c1TDBGridAgenda.Columns("mes_ano_2_valor").NumberFormat = "###,###,##0.00"
        c1TDBGridAgenda.Columns("mes_ano_3_valor").NumberFormat = "###,###,##0.00"
        c1TDBGridAgenda.Columns("mes_ano_4_valor").NumberFormat = "###,###,##0.00"
        c1TDBGridAgenda.Columns("mes_ano_5_valor").NumberFormat = "###,###,##0.00"
        c1TDBGridAgenda.Columns("mes_ano_6_valor").NumberFormat = "###,###,##0.00"
        c1TDBGridAgenda.Columns("potencial").NumberFormat = "###,###,##0.00"
        c1TDBGridAgenda.Columns("consumo").NumberFormat = "###,###,##0.00"
        c1TDBGridAgenda.Columns("ultimo_preco").NumberFormat = "###,###,##0.00"
        c1TDBGridAgenda.Columns("ultima_qtde").NumberFormat = "###,###,##0.00"

        AjustaTituloMeses()

        Cols = c1TDBGridAgenda.Splits(0).DisplayColumns

        ' codigo is kept as the key for updates and notes. The two note columns are edited through
        ' the bound text boxes instead of the grid.
        Cols("codigo").Visible = False
        Cols("informacao").Visible = False
        Cols("adicionar_informacao").Visible = False

        Cols("data_agenda").Width = 70
        Cols("cliente").Width = 60
        Cols("nome_cliente").Width = 180
        Cols("nome_fantasia").Width = 160
        Cols("cidade_cliente").Width = 180
        Cols("pessoa_contato").Width = 120
        Cols("desc_segmento").Width = 120
        Cols("nome_repres").Width = 150
        Cols("nome_preposto").Width = 180
        Cols("fone").Width = 80
        Cols("grupo_produto").Width = 40
        Cols("descricao_grupo").Width = 150
        Cols("ultimo_pedido").Width = 80
        Cols("ultima_compra").Width = 80
        Cols("ultimo_prazo").Width = 80
        Cols("ultima_qtde").Width = 80
        Cols("ultimo_preco").Width = 80
        Cols("frete").Width = 80
        Cols("caminhao").Width = 90
        Cols("vencto_Cadastro").Width = 90
        Cols("potencial").Width = 80
        Cols("mes_ano_1_valor").Width = 80
        Cols("mes_ano_2_valor").Width = 80
        Cols("mes_ano_3_valor").Width = 80
        Cols("mes_ano_4_valor").Width = 80
        Cols("mes_ano_5_valor").Width = 80
        Cols("mes_ano_6_valor").Width = 80

        ' Everything read-only except data_agenda and nome_preposto. Gravar writes back only
        ' data_agenda, as data_para_compra.
        Cols("cliente").Locked = True
        Cols("nome_cliente").Locked = True
        Cols("nome_fantasia").Locked = True
        Cols("cidade_cliente").Locked = True
        Cols("pessoa_contato").Locked = True
        Cols("nome_repres").Locked = True
        Cols("desc_segmento").Locked = True
        Cols("fone").Locked = True
        Cols("grupo_produto").Locked = True
        Cols("descricao_grupo").Locked = True
        Cols("ultimo_pedido").Locked = True
        Cols("ultima_compra").Locked = True
        Cols("ultimo_prazo").Locked = True
        Cols("ultima_qtde").Locked = True
        Cols("ultimo_preco").Locked = True
        Cols("frete").Locked = True
        Cols("caminhao").Locked = True
        Cols("vencto_Cadastro").Locked = True
        Cols("potencial").Locked = True
        Cols("consumo").Locked = True
        Cols("mes_ano_1_valor").Locked = True
        Cols("mes_ano_2_valor").Locked = True
        Cols("mes_ano_3_valor").Locked = True
        Cols("mes_ano_4_valor").Locked = True
        Cols("mes_ano_5_valor").Locked = True
        Cols("mes_ano_6_valor").Locked = True


        TxtInformacao.DataSource = ds.Tables("Agenda")
        TxtInformacao.DataField = "informacao"

        TxtAdicionarInforme.DataSource = ds.Tables("Agenda")
        TxtAdicionarInforme.DataField = "adicionar_informacao"

        ' Taken from the form's BindingContext, so it tracks the same current row the text boxes
        ' display.
        cm = CType(Me.BindingContext(ds.Tables("Agenda")), CurrencyManager)

        AddHandler c1TDBGridAgenda.FetchCellStyle, AddressOf c1TDBGridAgenda_FetchCellStyle
        ' Only display columns 3, 5 and 20 ask FetchCellStyle for a style, so only those cells can
        ' turn red. In the query's column order, these are descricao_grupo, nome_cliente and
        ' potencial.
        c1TDBGridAgenda.Splits(0).DisplayColumns(3).FetchStyle = True
        c1TDBGridAgenda.Splits(0).DisplayColumns(5).FetchStyle = True
        c1TDBGridAgenda.Splits(0).DisplayColumns(20).FetchStyle = True

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Loads agenda rows for the start date, appending them to "Agenda". Callers that refill clear
    ''' the table first, since Fill here only adds rows. On error, the message is shown and the
    ''' table is left as it was.
    ''' </summary>
    Private Sub Preenche()
        Dim comando As String = ""
        Dim data As String = ""

        ' Day, month and year without zero padding; the view's data_base is compared to this
        ' string using Oracle's implicit conversion.
        data = CStr(PeriodoInicial.Value.Day) + "/" + CStr(PeriodoInicial.Value.Month) + "/" + CStr(PeriodoInicial.Value.Year)

        Try

            Dim Condicao As String
            Dim Detalhe As String

            Condicao = ""
            Detalhe = ""

            ' -1 means all representatives. Any other code keeps rows assigned to that code plus
            ' rows with no representative. For example, selecting 12 adds "and (a.repres is null
            ' or a.repres = 12)".
            If cbRepresentante.SelectedValue.ToString = "-1" Then

                Condicao = ""

            Else

                Detalhe = cbRepresentante.SelectedValue.ToString
                Condicao = " and (a.repres is null or a.repres = " + Detalhe + ")"

            End If

            comando = "select a.codigo, a.data_agenda, a.grupo_produto, a.descricao_grupo, " & _
                      " a.cliente, a.nome_cliente, a.nome_fantasia, " & _
                      " a.cidade_cliente, a.pessoa_contato, a.fone,  " & _
                      " a.nome_repres, a.desc_segmento, " & _
                      " a.ultimo_pedido, a.ultima_compra, a.ultimo_prazo, a.ultima_qtde, a.ultimo_preco, " & _
                      " a.frete, a.caminhao, a.vencto_cadastro, a.potencial, a.consumo, a.mes_ano_1_valor, a.mes_ano_2_valor, " & _
                      " a.mes_ano_3_valor, a.mes_ano_4_valor, a.mes_ano_5_valor, a.mes_ano_6_valor, " & _
                      " a.informacao, a.adicionar_informacao, a.nome_preposto " & _
                      " from v_coml_agenda_evvanor a" & _
                      " where a.empresa = " & BelvebexConecta.Default.CodigoEmpresa & " and a.filial = " & BelvebexConecta.Default.CodigoFilial & _
                      " and trunc(a.data_base) = '" & data & "'" & Condicao & _
                      " order by a.data_agenda, a.descricao_grupo, a.nome_cliente"

            adapterAgenda = SControle.SQL_CONSULTA(Sessao, comando)

            adapterAgenda.Fill(ds, "Agenda")

        Catch Exc As Exception

            MessageBox.Show(Exc.ToString)

        End Try

    End Sub


    ''' <summary>
    ''' Sets the six monthly column headers. Generic "Mês 1" to "Mês 6" captions go on first. They
    ''' are overwritten from the month labels stored on the first matching coml_agenda_evvanor row
    ''' for the start date. With no matching row the generic captions stay, and any read error is
    ''' swallowed.
    ''' </summary>
    Private Sub AjustaTituloMeses()

        ' This local string hides the date picker of the same name, which is why the picker is
        ' reached through Me below.
        Dim PeriodoInicial As String
        Dim comando As String

        PeriodoInicial = CStr(Me.PeriodoInicial.Value.Day) + "/" + CStr(Me.PeriodoInicial.Value.Month) + "/" + CStr(Me.PeriodoInicial.Value.Year)

        comando = "select a.mes_ano_1, a.mes_ano_2, a.mes_ano_3, a.mes_ano_4, a.mes_ano_5, a.mes_ano_6 " & _
                  " from coml_agenda_evvanor a, v_coml_cliente b, admm_grupo c " & _
                  " where a.empresa = " & BelvebexConecta.Default.CodigoEmpresa & _
                  " and a.filial = " & BelvebexConecta.Default.CodigoFilial & _
                  " and trunc(a.data_base) = '" & PeriodoInicial & "'" & _
                  " and a.cliente = b.codigo " & _
                  " and a.empresa = c.empresa " & _
                  " and a.grupo_produto = c.codigo " & _
                  " and rownum = 1"

        Try

            c1TDBGridAgenda.Columns("mes_ano_1_valor").Caption = "Mês 1"
            c1TDBGridAgenda.Columns("mes_ano_2_valor").Caption = "Mês 2"
            c1TDBGridAgenda.Columns("mes_ano_3_valor").Caption = "Mês 3"
            c1TDBGridAgenda.Columns("mes_ano_4_valor").Caption = "Mês 4"
            c1TDBGridAgenda.Columns("mes_ano_5_valor").Caption = "Mês 5"
            c1TDBGridAgenda.Columns("mes_ano_6_valor").Caption = "Mês 6"

        Catch

        End Try

        Dim conn As OracleConnection = Classe.ConexaoBanco()
        Dim comm As OracleCommand = Classe.ConexaoComando(comando)
        comm.Connection = conn
        comm.CommandType = CommandType.Text

        Try
            conn.Open()

            Dim dr As OracleDataReader = Classe.DBReader()

            dr = comm.ExecuteReader()

            While dr.Read

                c1TDBGridAgenda.Columns("mes_ano_1_valor").Caption = dr.GetString(0)
                c1TDBGridAgenda.Columns("mes_ano_2_valor").Caption = dr.GetString(1)
                c1TDBGridAgenda.Columns("mes_ano_3_valor").Caption = dr.GetString(2)
                c1TDBGridAgenda.Columns("mes_ano_4_valor").Caption = dr.GetString(3)
                c1TDBGridAgenda.Columns("mes_ano_5_valor").Caption = dr.GetString(4)
                c1TDBGridAgenda.Columns("mes_ano_6_valor").Caption = dr.GetString(5)

            End While

            dr.Close()

        Catch

        Finally

            ' The Finally block releases the command and connection whether the read succeeded,
            ' failed or returned nothing.
            comm.Dispose()
            conn.Close()
            conn.Dispose()

        End Try

    End Sub
#End Region

#Region "Botão Gerar Agenda"

    ''' <summary>
    ''' Rebuilds the agenda on the server for the selected start date, then reloads the grid and
    ''' headers. On failure it resets the cursor, reports the error and returns early, so the grid
    ''' keeps its old rows. The Finally block still disposes the command on that early exit.
    ''' </summary>
    Private Sub btGerarAgenda_Click(sender As Object, e As EventArgs)

        System.Windows.Forms.Cursor.Current = Cursors.AppStarting
        Me.Cursor = Cursors.AppStarting

        Dim conn As OracleConnection = Classe.ConexaoBanco()
        Dim comm As OracleCommand = Classe.ConexaoComando("p_coml_agenda_evvanor")
        comm.Connection = conn
        comm.CommandType = CommandType.StoredProcedure

        comm.Parameters.Add("p_empresa", OracleType.Int16).Value = BelvebexConecta.Default.CodigoEmpresa
        comm.Parameters.Add("p_filial", OracleType.Int16).Value = BelvebexConecta.Default.CodigoFilial
        ' The same date goes to both date parameters, as a short date string in the client
        ' culture.
        comm.Parameters.Add("v_data_base", OracleType.VarChar).Value = PeriodoInicial.Value.ToShortDateString
        comm.Parameters.Add("v_data_base_pedido", OracleType.VarChar).Value = PeriodoInicial.Value.ToShortDateString
        comm.Parameters.Add("p_login", OracleType.Int16).Value = BelvebexConecta.Default.CodigoUsuario


        Try

            conn.Open()
            comm.ExecuteNonQuery()
            conn.Close()

        Catch exc As Exception

            comm.Dispose()
            conn.Close()
            conn.Dispose()

            System.Windows.Forms.Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default

            MessageBox.Show(exc.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        Finally

            comm.Dispose()

        End Try


        ' Cleared before Preenche because Fill appends; without this, the regenerated rows would
        ' be added beneath the old ones.
        ds.Tables("Agenda").Clear()

        Preenche()
        AjustaTituloMeses()

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Me.Cursor = Cursors.Default

    End Sub
#End Region

#Region "Botão gravar"
    ''' <summary>
    ''' Save button: the prompt defaults to No (Button2), so pressing Enter does not save.
    ''' </summary>
    Private Sub BtGravar_Click(sender As Object, e As EventArgs)
        Try
            Dim Result = DialogResult.No

            Result = MessageBox.Show("Deseja gravar?", "Salvar Cadastro",
                                     MessageBoxButtons.YesNo,
                                     MessageBoxIcon.Question,
                                     MessageBoxDefaultButton.Button2)

            If Result = DialogResult.Yes Then
                Gravar()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Saves in two stages. First, each row with a pending note gets an insert into
    ''' coml_agenda_evvanor_informe. Then the adapter's UpdateCommand writes data_agenda into
    ''' data_para_compra for every modified row. The grid disallows adding and deleting, so only
    ''' modified rows reach Update. Afterwards the table is reloaded so the screen shows the saved
    ''' state.
    ''' </summary>
    Private Sub Gravar()

        Dim conString As OracleConnection = Classe.ConexaoBanco
        Dim sSQL As String = "update coml_agenda_evvanor set " & _
                             " data_para_compra = :data_agenda " & _
                             " where codigo = :codigo" & _
                             " and empresa = " & BelvebexConecta.Default.CodigoEmpresa & _
                             " and filial = " & BelvebexConecta.Default.CodigoFilial
        Dim insertCmd As OracleCommand = Nothing

        Dim cont As Integer
        Dim comando As String
        Dim ret As Boolean

        insertCmd = New OracleCommand(sSQL, conString)
        insertCmd.CommandType = CommandType.Text
        ' Source columns bind each modified row's codigo and data_agenda values into the
        ' parameters when the adapter runs the update.
        insertCmd.Parameters.Add(New OracleParameter(":codigo", OracleType.Number, 10, "codigo"))
        insertCmd.Parameters.Add(New OracleParameter(":data_agenda", OracleType.DateTime, 10, "data_agenda"))
        adapterAgenda.UpdateCommand = insertCmd

        ' Pulls a note still being typed in a bound text box into the row before the loop reads
        ' it.
        cm.EndCurrentEdit()


        For cont = 0 To ds.Tables("Agenda").Rows.Count - 1

            ' Notes of one character or fewer are skipped and stay in the row.
            If ds.Tables("Agenda").Rows(cont).Item("adicionar_informacao").ToString.Length > 1 Then

                comando = "insert into coml_agenda_evvanor_informe(empresa, filial, codigo_agenda, informe, data, login) " & _
                          " values (" & BelvebexConecta.Default.CodigoEmpresa & ", " & BelvebexConecta.Default.CodigoFilial & ", " & _
                          ds.Tables("Agenda").Rows(cont).Item("codigo").ToString & ", '" & _
                          ds.Tables("Agenda").Rows(cont).Item("adicionar_informacao").ToString.Replace("'", "''") & "', " & _
                          " sysdate, " & BelvebexConecta.Default.CodigoUsuario & ")"

                ret = Classe.DBdml(comando)

                ' A failed insert stops the save. Notes already inserted in earlier iterations
                ' stay in the database, and no date updates are sent.
                If ret = False Then

                    MessageBox.Show("Não inseriu")
                    conString.Dispose()
                    Exit Sub
                End If

                ' Clearing the note keeps it from being inserted again. It also marks the row as
                ' modified, so the update below runs for it. A failed insert stops the save before
                ' the note is cleared.
                ds.Tables("Agenda").Rows(cont).Item("adicionar_informacao") = DBNull.Value

            End If

        Next

        adapterAgenda.Update(ds.Tables("Agenda"))
        ' Marks the saved rows as unchanged before the table is cleared and reloaded.
        ds.Tables("Agenda").AcceptChanges()

        conString.Dispose()

        ds.Tables("Agenda").Clear()

        Preenche()

        MessageBox.Show("Cadastro salvo com sucesso")


    End Sub

#End Region

#Region "Atualizar Grid"
    ''' <summary>
    ''' Pushes the grid's uncommitted cell edit into the bound DataTable.
    ''' </summary>
    Private Sub AtualizarGrade()
        c1TDBGridAgenda.UpdateData()
    End Sub
#End Region

#Region "Validando"
    Private Sub TxtInformacao_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)

    End Sub


    ''' <summary>
    ''' Paints a cell red and bold when mes_ano_1_valor (column 22) is below potencial (column 20),
    ''' by position in the query's column order. For example, a potencial of 1000 with 750 in month
    ''' 1 is flagged, while 1200 is not. Empty values skip the comparison, so blank cells never
    ''' throw here. The text is parsed with the current culture.
    ''' </summary>
    Private Sub c1TDBGridAgenda_FetchCellStyle(sender As Object, e As FetchCellStyleEventArgs)
        If fonteNegrito Is Nothing Then
            Dim st As New Style
            fonteNegrito = New Font(st.Font, FontStyle.Bold)
        End If
        Dim f As Font = fonteNegrito

        If c1TDBGridAgenda.Item(e.Row, 22).ToString <> "" AndAlso c1TDBGridAgenda.Item(e.Row, 20).ToString <> "" AndAlso Convert.ToDouble(c1TDBGridAgenda.Item(e.Row, 22).ToString) < Convert.ToDouble(c1TDBGridAgenda.Item(e.Row, 20).ToString) Then

            e.CellStyle.ForeColor = Color.Red
            e.CellStyle.Font = f

        End If

    End Sub


#End Region

#Region "Procedimentos de Representante"

    ''' <summary>
    ''' Loads the full representative list into the combo only once, while showing a progress form
    ''' with just its label visible. If the count query returns zero, the flag stays zero and the
    ''' load repeats on each call. Afterwards the selection is reset to -1.
    ''' </summary>
    Private Sub AlimentaRepresentante()

        Dim sSQL As String

        If totalRepresentantes = 0 Then

            sSQL = "select count(*) from v_coml_repres "

            totalRepresentantes = Classe.RetornaNumero(sSQL)

            FormBarraProgresso.Default.MaximoBarra = CInt(totalRepresentantes)
            FormBarraProgresso.Default.LblBarraProgresso.Text = "Alimentando tabela com " + CStr(totalRepresentantes) + " representantes..."
            FormBarraProgresso.Default.LblPercentual.Visible = False
            FormBarraProgresso.Default.BarraProgresso.Visible = False
            ' The bar and percentage are hidden, so the label is moved to y 48 within the progress
            ' form.
            FormBarraProgresso.Default.LblBarraProgresso.Location = New Point(FormBarraProgresso.Default.LblBarraProgresso.Location.X, 48)
            FormBarraProgresso.Default.Show()
            FormBarraProgresso.Default.Update()

            ComboBelvebex.ComboRepresentante(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbRepresentante, True)

            FormBarraProgresso.Default.Visible = False
            FormBarraProgresso.Default.Hide()

            cbRepresentante.SelectedValue = "-1"

        End If

    End Sub

    Private Sub TxtCodigoRepres_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)

        AlimentaRepresentante()

        Try
            If TxtCodigoRepres.Text.Length > 0 Then
                cbRepresentante.SelectedValue = TxtCodigoRepres.Text
                If cbRepresentante.Text.Length = 0 Then
                    MessageBox.Show("Código de representante não existe.")
                    cbRepresentante.SelectedValue = "-1"
                    TxtCodigoRepres.Text = ""
                    Exit Sub
                End If
            End If

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Ensures the full list is present before the dropdown opens; after the first load this does
    ''' nothing.
    ''' </summary>
    Private Sub cbRepresentante_BeforeOpen(sender As Object, e As System.ComponentModel.CancelEventArgs)
        AlimentaRepresentante()

    End Sub

#End Region

End Class
