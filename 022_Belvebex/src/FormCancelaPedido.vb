Imports C1.Win.C1FlexGrid
Imports System.Data.OracleClient
Imports ClasseBelvebex
Imports ComboBelvebex
Imports SControle
Imports System.Runtime.InteropServices



''' <summary>
''' Lets an operator cancel a sale (order) issued by the configured accredited establishment and
''' then launches the printing of a receipt. On load it fills a hidden, filterable lookup grid with
''' the establishment's orders whose situation is not 1, and the search button shows that grid.
''' Double-clicking a row copies the order number into tbPedido and hides the grid again. The OK
''' handler runs a chain of lookups (the order, the billing type of the card's conveniada, then the
''' receivable title), decides whether cancellation is refused, allowed or needs confirmation, and
''' then issues the updates. Each database step opens its own connection from Classe and disposes it
''' right after, so the steps share only local variables and the vendedor obtained at load.
''' </summary>
Public Class FormCancelaPedido


#Region "Variaveis"

    ''' <summary>
    ''' Supplies connections, commands, the lookup grid factory and the application path. Its Sessao
    ''' is set from settings before the lookup is filled.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Private ComboBelvebex As New ComboBelvebex.ComboBelvebex
    ''' <summary>
    ''' Provides SQL_CONSULTA, which returns the adapter used to fill the lookup grid.
    ''' </summary>
    Public SControle As New SControle.SControle
    Private Sessao As String = ""
    ''' <summary>
    ''' Lookup grid created at load by Classe.CriaGrade and bound to the sist_combo_pedido table. It
    ''' is visible only while searching.
    ''' </summary>
    Private c1TDBGridConsultaPedido As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private fg As New C1FlexGrid
    ''' <summary>
    ''' Holds the sist_combo_pedido table filled by AlimentaComboConsultaPedido and bound to the
    ''' lookup grid.
    ''' </summary>
    Private ds As New DataSet
    Private dsLote As New DataSet
    Private dtLote As New DataTable
    Private adapter As OracleDataAdapter
    Private Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection
    Private adapterComboPedido As OracleDataAdapter
    Public Erro As Boolean
    ''' <summary>
    ''' Login of the seller obtained at load. It is written to usuario_ultima_atualizacao when the
    ''' order is cancelled, and Nothing is sent as an empty string.
    ''' </summary>
    Public vendedor As String

#End Region

#Region "Metodos"

    ''' <summary>
    ''' Loads the lookup rows: orders of the configured establishment not in situation 1 (the value
    ''' the OK handler writes on cancellation), joined to the cardholder view by card number to get
    ''' the associate and dependent names. Ordering by to_number puts the highest order number
    ''' first, where a text sort would place "99" above "100".
    ''' </summary>
    Private Sub AlimentaComboConsultaPedido()
        Dim sql1 As String = ""
        Sessao = Global.Belvebex.My.Settings.Sessao
        Classe.Sessao = Sessao
        sql1 = "select a.pedido pedido, a.nr_cartao cartao, a.emissao emissao," & _
                "a.valor valor, b.nome_associado associado, b.nome_dependente dependente " & _
                " from coml_pedido a, v_coml_cliente_dependente b where b.nro_cartao = a.nr_cartao" & _
                " and a.credenciada = " & Global.Belvebex.My.Settings.CodigoCredenciada.ToString & " and a.situacao <> 1 order by to_number(a.pedido) desc"
        ' The adapter comes from SControle for the current session. Fill adds the rows under the
        ' table name the Load handler binds the grid to.
        adapterComboPedido = SControle.SQL_CONSULTA(Sessao, sql1)
        adapterComboPedido.Fill(ds, "sist_combo_pedido")
    End Sub

    ''' <summary>
    ''' Validates both text boxes, then checks in turn the order's situation, the billing type and
    ''' the receivable title, and only after that asks for confirmation and writes. Each refusal
    ''' shows a message and closes the form, so the operator must reopen it to try another order.
    ''' </summary>
    Private Sub btOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOk.Click

        If tbPedido.Text.Length = 0 Then
            MessageBox.Show("Informe um número de venda", "Número da Venda", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If tbMotivo.Text.Length = 0 Then
            MessageBox.Show("Informe um motivo para cancelamento da venda", "Motivo Cancelamento", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim sql As String = ""
        Dim credenciada As String = ""
        Dim valor As Double = 0.0
        Dim cartao As String = ""
        Dim con As OracleConnection
        Dim cmd As OracleCommand
        Dim drx As OracleDataReader

        ' Stays "0" if the order is not found; "0" is the only value that passes the situation
        ' checks without a prompt.
        Dim situacao As String = "0"

        ' The order number is bound as a parameter, while company and establishment come from
        ' settings. An order from another establishment therefore yields no row and leaves
        ' credenciada empty. If several rows are read, the last one's values win.
        sql = "select credenciada, valor, nr_cartao, situacao from coml_pedido where pedido = :pedido" & _
                " and empresa = " & Global.Belvebex.My.Settings.CodigoEmpresa.ToString & _
                " and credenciada = " & Global.Belvebex.My.Settings.CodigoCredenciada.ToString
        con = Classe.ConexaoBanco
        cmd = Classe.ConexaoComando(sql)
        cmd.Parameters.AddWithValue("pedido", tbPedido.Text)
        cmd.Connection = con
        cmd.CommandType = CommandType.Text
        Try
            con.Open()
            drx = Classe.DBReader
            drx = cmd.ExecuteReader
            While drx.Read()
                credenciada = drx.Item("credenciada").ToString
                cartao = drx.Item("nr_cartao").ToString
                valor = Convert.ToDouble(drx.Item("valor"))
                situacao = drx.Item("situacao").ToString
            End While
        Catch ex As Exception
            ' Unlike the later steps, an error here does not leave the method; the checks go on
            ' with the values read so far or the defaults.
            MessageBox.Show("Erro: " & ex.ToString)
            cmd.Dispose()
            con.Dispose()
            con.Close()
        End Try
        cmd.Dispose()
        con.Dispose()
        con.Close()

        '----------------------------------------------------------------------------
        'Checa o tipo de cobrança do conveniada do pedido.

        Dim tipoCobranca As String = "C"
        ' Reads the billing type of the conveniada behind the card. tipoCobranca keeps "C" when
        ' the card has no match, which sends the order down the per-order receivable path.
        sql = "select b.tipo_cobranca tipo_cobranca, a.conveniada cod_conveniada" & _
              " from v_coml_cliente_dependente a, v_coml_conveniada b" & _
              " where a.nro_cartao is not null" & _
              " and b.codigo = A.CONVENIADA" & _
              " and a.nro_cartao = :cartao"
        con = Classe.ConexaoBanco
        cmd = Classe.ConexaoComando(sql)
        cmd.Parameters.AddWithValue("cartao", cartao)
        cmd.Connection = con
        cmd.CommandType = CommandType.Text
        Try
            con.Open()
            Dim drConveniada As OracleDataReader
            drConveniada = Classe.DBReader
            drConveniada = cmd.ExecuteReader
            While drConveniada.Read()
                tipoCobranca = drConveniada.Item("tipo_cobranca").ToString
            End While
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.ToString)
            cmd.Dispose()
            con.Dispose()
            con.Close()
            Exit Sub
        End Try
        cmd.Dispose()
        con.Dispose()
        con.Close()

        '-----------------------------------------------------------------------------

        Dim stTitulo As String = String.Empty
        ' Billing types other than "C" use a title shared with the monthly closing, linked through
        ' coml_pedido_titulo. Finding one sets situacao to "9" and keeps the title number for the
        ' later balance adjustment.
        If tipoCobranca <> "C" Then
            '--select para verificar se o titulo ja foi inserido no fechamento mensal
            sql = "select a.pedido, a.nr_cartao cartao, a.emissao emissao," & _
                "a.valor valor, b.titulo titulo from coml_pedido a, coml_pedido_titulo b" & _
                " where a.pedido = :pedido" & _
                " and a.credenciada = " & Global.Belvebex.My.Settings.CodigoCredenciada.ToString & _
                " and a.empresa = " & Global.Belvebex.My.Settings.CodigoEmpresa.ToString & _
                " and b.pedido = a.pedido and b.titulo is not null"

            con = Classe.ConexaoBanco
            cmd = Classe.ConexaoComando(sql)
            cmd.Parameters.AddWithValue("pedido", tbPedido.Text)
            cmd.Connection = con
            cmd.CommandType = CommandType.Text
            Try
                con.Open()
                drx = Classe.DBReader
                drx = cmd.ExecuteReader
                While drx.Read()
                    situacao = "9"
                    stTitulo = drx.Item("titulo").ToString
                End While
            Catch ex As Exception
                MessageBox.Show("Erro: " & ex.ToString)
                cmd.Dispose()
                con.Dispose()
                con.Close()
                Exit Sub
            End Try
            cmd.Dispose()
            con.Dispose()
            con.Close()
        Else
            ' With "C" billing the order has its own rows in crec_titulo. Any such row with a
            ' situation other than 0 sets situacao to "9", which blocks cancellation below.
            sql = "select a.pedido pedido, a.empresa empresa, a.pedido pedido from coml_pedido a" & _
                  " where a.pedido = :pedido" & _
                  " and a.credenciada = " & Global.Belvebex.My.Settings.CodigoCredenciada.ToString & _
                  " and a.empresa = " & Global.Belvebex.My.Settings.CodigoEmpresa.ToString & _
                  " and exists (select pedido from crec_titulo where situacao <> 0" & _
                  " and empresa = a.empresa and pedido = a.pedido)"
            con = Classe.ConexaoBanco
            cmd = Classe.ConexaoComando(sql)
            cmd.Parameters.AddWithValue("pedido", tbPedido.Text)
            cmd.Connection = con
            cmd.CommandType = CommandType.Text
            Try
                con.Open()
                drx = Classe.DBReader
                drx = cmd.ExecuteReader
                While drx.Read()
                    situacao = "9"
                End While
            Catch ex As Exception
                MessageBox.Show("Erro: " & ex.ToString)
                cmd.Dispose()
                con.Dispose()
                con.Close()
                Exit Sub
            End Try
            cmd.Dispose()
            con.Dispose()
            con.Close()
        End If
        ' "1" refuses the order as already cancelled. For billing other than "C", any other value
        ' asks whether to cancel a sale already in the monthly closing. For "C", only "9" refuses.
        ' Example: "C" billing, order situation "0" and a crec_titulo row with situation 2 give
        ' situacao "9", so the order is refused.
        If situacao <> "0" Then
            If situacao = "1" Then
                MessageBox.Show("Esta venda já foi cancelada!", "Cancelamento", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                Close()
                Exit Sub
            Else
                If tipoCobranca <> "C" Then
                    If MessageBox.Show("Venda já inserida no fechamento mensal. Deseja cancelar assim mesmo?", "Confirmação", _
                                                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Close()
                        Exit Sub
                    End If
                Else
                    If situacao = "9" Then
                        MessageBox.Show("Situação da venda não permite o cancelamento!", "Cancelamento", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Close()
                        Exit Sub
                    End If

                End If
            End If
        End If
        ' credenciada is filled only when the first query found the order under this company and
        ' establishment, so an empty value means the order does not belong to this establishment.
        If String.IsNullOrEmpty(credenciada) Then
            MessageBox.Show("Venda não emitida por esta credenciada!", "Cancelamento", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Close()
            Exit Sub
        End If

        '--------------select para setar a situação do cabeçalho
        situacao = "0"
        Dim stValorTitulo As Double = 0.0
        Dim stSaldoTitulo As Double = 0.0
        ' situacao is reset just before this query, so only this title row decides the next check.
        ' nvl turns a null situation, value or saldo into 0. With "C" billing, stTitulo is never
        ' assigned in this method.
        sql = "select nvl(situacao,0) situacao, nvl(valor,0) valor, nvl(saldo,0) saldo from crec_titulo where titulo = :titulo" & _
                " and empresa = " & Global.Belvebex.My.Settings.CodigoEmpresa.ToString
        con = Classe.ConexaoBanco
        cmd = Classe.ConexaoComando(sql)
        cmd.Parameters.AddWithValue("titulo", stTitulo)
        cmd.Connection = con
        cmd.CommandType = CommandType.Text
        Try
            con.Open()
            drx = Classe.DBReader
            drx = cmd.ExecuteReader
            While drx.Read()
                situacao = drx.Item("situacao").ToString
                stValorTitulo = Convert.ToDouble(drx.Item("valor").ToString)
                stSaldoTitulo = Convert.ToDouble(drx.Item("saldo").ToString)
            End While
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.ToString)
            cmd.Dispose()
            con.Dispose()
            con.Close()
            Exit Sub
        End Try
        cmd.Dispose()
        con.Dispose()
        con.Close()


        ' A title with any situation other than 0 stops the cancellation, whatever the billing
        ' type.
        If situacao <> "0" Then
            MessageBox.Show("Situação do titulo a receber não permite o cancelamento!", "Cancelamento", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
            Close()
            Exit Sub
        End If


        'Pergunta ao usuario se deseja realmente cancelar o atendimento, 
        'caso resposta positiva atualiza o banco
        If MessageBox.Show("Cancelamento da Venda: " & tbPedido.Text & vbLf & _
                            "Valor: R$ " & valor.ToString & vbLf & _
                            "Cartão Associado: " & cartao, "Confirmação", _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            ' Marks the order cancelled with situation 1, the value the lookup excludes, and
            ' stamps the date, the seller and the reason.
            sql = "update coml_pedido set situacao = 1, data_canc = sysdate, usuario_ultima_atualizacao = :vendedor" & _
                  ", motivo_canc = :motivo" & _
                  " where pedido = :pedido" & _
                  " and empresa = " & Global.Belvebex.My.Settings.CodigoEmpresa.ToString & _
                  " and credenciada = " & Global.Belvebex.My.Settings.CodigoCredenciada.ToString
            con = Classe.ConexaoBanco
            cmd = Classe.ConexaoComando(sql)
            cmd.Parameters.AddWithValue("vendedor", If(vendedor, ""))
            cmd.Parameters.AddWithValue("motivo", tbMotivo.Text)
            cmd.Parameters.AddWithValue("pedido", tbPedido.Text)
            Try
                cmd.Connection = con
                cmd.CommandType = CommandType.Text
                con.Open()
                cmd.ExecuteNonQuery()
                con.Close()
            Catch ex As Exception
                ' Each write runs on its own connection with no shared transaction, so leaving
                ' here after a failed update keeps the writes already executed.
                MessageBox.Show("Erro: " & ex.ToString)
                cmd.Dispose()
                con.Dispose()
                con.Close()
                Exit Sub
            End Try
            cmd.Dispose()
            con.Dispose()
            con.Close()


            ' Sets situation 1 on the order's link rows to titles, if there are any.
            sql = "update coml_pedido_titulo set situacao = 1" & _
                  " where pedido = :pedido" & _
                  " and empresa = " & Global.Belvebex.My.Settings.CodigoEmpresa.ToString
            con = Classe.ConexaoBanco
            cmd = Classe.ConexaoComando(sql)
            cmd.Parameters.AddWithValue("pedido", tbPedido.Text)
            Try
                cmd.Connection = con
                cmd.CommandType = CommandType.Text
                con.Open()
                cmd.ExecuteNonQuery()
                con.Close()
            Catch ex As Exception
                MessageBox.Show("Erro: " & ex.ToString)
                cmd.Dispose()
                con.Dispose()
                con.Close()
                Exit Sub
            End Try
            cmd.Dispose()
            con.Dispose()
            con.Close()

            ' With "C" billing, the order's own receivables are cancelled with situation 20, the
            ' date and the reason.
            If tipoCobranca = "C" Then
                sql = "update crec_titulo set situacao = 20, data_cancto = sysdate, motivo_cancto = :motivo" & _
                      " where pedido = :pedido" & _
                      " and empresa = " & Global.Belvebex.My.Settings.CodigoEmpresa.ToString
                con = Classe.ConexaoBanco
                cmd = Classe.ConexaoComando(sql)
                cmd.Parameters.AddWithValue("motivo", tbMotivo.Text)
                cmd.Parameters.AddWithValue("pedido", tbPedido.Text)
                Try
                    cmd.Connection = con
                    cmd.CommandType = CommandType.Text
                    con.Open()
                    cmd.ExecuteNonQuery()
                    con.Close()
                Catch ex As Exception
                    MessageBox.Show("Erro: " & ex.ToString)
                    cmd.Dispose()
                    con.Dispose()
                    con.Close()
                    Exit Sub
                End Try
                cmd.Dispose()
                con.Dispose()
                con.Close()
            End If

            ' With a shared title, the order's value is taken off both the title's total and its
            ' open balance. Example: title valor 150.00 and saldo 150.00 with an order valor of
            ' 40.5 gives 109.50 and 109.50.
            If tipoCobranca <> "C" Then
                stValorTitulo -= valor
                stSaldoTitulo -= valor
                ' The amounts are concatenated into the SQL as literals. "F" with the invariant
                ' culture gives two decimals and a dot separator, so a comma-decimal culture
                ' cannot turn the value into "109,50" inside the statement.
                sql = "update crec_titulo set valor = " & stValorTitulo.ToString("F", Globalization.CultureInfo.InvariantCulture) & ", " & _
                      "saldo = " & stSaldoTitulo.ToString("F", Globalization.CultureInfo.InvariantCulture) & _
                      " where titulo = :titulo" & _
                      " and empresa = " & Global.Belvebex.My.Settings.CodigoEmpresa.ToString
                con = Classe.ConexaoBanco
                cmd = Classe.ConexaoComando(sql)
                cmd.Parameters.AddWithValue("titulo", stTitulo)
                Try
                    cmd.Connection = con
                    cmd.CommandType = CommandType.Text
                    con.Open()
                    cmd.ExecuteNonQuery()
                    con.Close()
                Catch ex As Exception
                    MessageBox.Show("Erro: " & ex.ToString)
                    cmd.Dispose()
                    con.Dispose()
                    con.Close()
                    Exit Sub
                End Try
                cmd.Dispose()
                con.Dispose()
                con.Close()
            End If


            MessageBox.Show("Venda cancelada!", "Cancelamento", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The settings carry the order number and print type "2" into the report parameters
            ' built below.
            My.Settings.p_pedido = tbPedido.Text
            My.Settings.p_tipo_impressao = "2"

            'chama a função para a impressão do comprovante de pagamento
            Dim arquivoImp As String = "fmb7006.fmx"
            Dim prog As String = "ifrun60.exe"

            ' Builds the command line for the Forms runtime: the module file under
            ' Classe.PathBelvebex, the connection string as USERID, and the company, branch,
            ' order, print type and user login as named parameters.
            Dim parametros As String = " module='" & Classe.PathBelvebex & arquivoImp & _
                 "' USERID='" & Belvebex.Default.StringConexao & "'" & " p_empresa=" & _
              Global.Belvebex.My.Settings.CodigoEmpresa & " p_filial=" & Global.Belvebex.My.Settings.CodigoFilial & " p_pedido='" & My.Settings.p_pedido & "' p_tipo =" & My.Settings.p_tipo_impressao & " p_login=" & Global.Belvebex.My.Settings.CodigoUsuario

            ' Process.Start returns without waiting for the report, so the form closes while
            ' printing continues in the other process.
            System.Diagnostics.Process.Start(prog, parametros)

            Close()
        End If

    End Sub

    ''' <summary>
    ''' Closes the form without any database change.
    ''' </summary>
    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        Close()
    End Sub

    ''' <summary>
    ''' Builds and configures the lookup grid, then obtains the seller. If LoginVendedor returns
    ''' nothing or an empty string, the form closes before it can be used.
    ''' </summary>
    Private Sub FormCancelaPedido_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Sessao As String = ""

        Sessao = Global.Belvebex.My.Settings.Sessao
        Classe.Sessao = Sessao
        AlimentaComboConsultaPedido()
        c1TDBGridConsultaPedido = Classe.CriaGrade(Global.Belvebex.My.Settings.MeuEstilo)

        painelCabecalho.Controls.Add(c1TDBGridConsultaPedido)

        c1TDBGridConsultaPedido.Width = 900
        c1TDBGridConsultaPedido.DataSource = ds.Tables("sist_combo_pedido")
        ' Display columns follow the order of the lookup select: pedido, cartao, emissao, valor,
        ' associado, dependente. Their widths add up to 690 inside the 900-wide grid.
        Cols = c1TDBGridConsultaPedido.Splits(0).DisplayColumns
        Cols(0).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center
        Cols(0).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center
        Cols(1).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center
        Cols(1).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center
        Cols(2).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center
        Cols(2).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center
        Cols(3).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center
        Cols(3).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center
        Cols(4).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center
        Cols(4).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center
        Cols(5).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center
        Cols(5).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center
        Cols(0).Width = 80
        Cols(1).Width = 90
        Cols(2).Width = 80
        Cols(3).Width = 80
        Cols(4).Width = 180
        Cols(5).Width = 180
        c1TDBGridConsultaPedido.Columns("pedido").Caption = "Venda"
        c1TDBGridConsultaPedido.Columns("associado").Caption = "Associado"
        c1TDBGridConsultaPedido.Columns("dependente").Caption = "Dependente"
        c1TDBGridConsultaPedido.Columns("cartao").Caption = "Cartão"
        c1TDBGridConsultaPedido.Columns("emissao").Caption = "Emissão"
        c1TDBGridConsultaPedido.Columns("valor").Caption = "Valor"
        ' The mask shows group separators and always two decimals, so 1234.5 appears as 1,234.50,
        ' with separators taken from the current culture.
        c1TDBGridConsultaPedido.Columns("valor").NumberFormat = "###,###,##0.00"
        ' The handlers are attached here because the grid is created at run time, so Handles
        ' clauses cannot reach it.
        AddHandler c1TDBGridConsultaPedido.MouseDoubleClick, AddressOf c1TDBGridConsultaCliente_MouseDoubleClick
        AddHandler c1TDBGridConsultaPedido.LostFocus, AddressOf c1TDBGridConsultaCliente_LostFocus
        c1TDBGridConsultaPedido.AllowFilter = True
        c1TDBGridConsultaPedido.FilterBar = True
        c1TDBGridConsultaPedido.AllowDelete = False
        c1TDBGridConsultaPedido.AllowAddNew = False
        c1TDBGridConsultaPedido.AllowUpdate = False
        ' The grid stays hidden until the search button shows it.
        c1TDBGridConsultaPedido.Visible = False

        vendedor = Belvebex.LoginVendedor()
        If String.IsNullOrEmpty(vendedor) Then
            Close()
        End If

    End Sub

    ''' <summary>
    ''' Hides the grid only when focus has left both the grid and its child controls, such as the
    ''' filter bar editor.
    ''' </summary>
    Private Sub c1TDBGridConsultaCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If c1TDBGridConsultaPedido.ContainsFocus = False Then
            c1TDBGridConsultaPedido.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the order number from column 0 of the current row into tbPedido. It then hides the
    ''' grid and sends the panel behind the form's other controls again.
    ''' </summary>
    Private Sub c1TDBGridConsultaCliente_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim stPedido As String = ""

        stPedido = c1TDBGridConsultaPedido.Columns(0).CellValue(c1TDBGridConsultaPedido.Row).ToString
        c1TDBGridConsultaPedido.Visible = False
        painelCabecalho.SendToBack()
        tbPedido.Text = stPedido
    End Sub

    ''' <summary>
    ''' Brings the panel and then the grid above the other controls, so the list covers the form
    ''' while searching.
    ''' </summary>
    Private Sub btnPesquisa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPesquisa.Click
        Me.painelCabecalho.BringToFront()
        c1TDBGridConsultaPedido.BringToFront()
        c1TDBGridConsultaPedido.Show()
    End Sub

#End Region

End Class
