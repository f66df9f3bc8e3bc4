Imports System.Data.OracleClient

Public Class FormImpPedido
    Inherits System.Windows.Forms.Form

    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Private ComboBelvebex As New ComboBelvebex.ComboBelvebex
    Public SControle As New SControle.SControle

    Private Sessao As String = String.Empty
    Private fg As New C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' Order lookup grid. It stays hidden until button2 shows it, and it is bound to ds table
    ''' "sist_combo_pedido".
    ''' </summary>
    Private c1TDBGridConsultaPedido As C1.Win.C1TrueDBGrid.C1TrueDBGrid

    Private Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection

    Dim adapter As OracleDataAdapter
    Dim adapterComboPedido As OracleDataAdapter

    ''' <summary>
    ''' Holds the "sist_combo_pedido" table that AlimentaComboConsultaPedido fills and the lookup
    ''' grid displays.
    ''' </summary>
    Private ds As New DataSet
    Private dsLote As New DataSet
    Private dtLote As New DataTable

    Public Erro As Boolean
    Public vendedor As String

    ''' <summary>
    ''' Hides the lookup grid once focus has left both the grid and all its child controls.
    ''' </summary>
    Private Sub c1TDBGridConsultaCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not c1TDBGridConsultaPedido.ContainsFocus Then
            c1TDBGridConsultaPedido.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Copies column 0 (pedido) of the current row into tbPedido, hides the grid, and sends the
    ''' header panel back, reversing what button2_Click did.
    ''' </summary>
    Private Sub c1TDBGridConsultaCliente_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim codigo As String = String.Empty
        codigo = c1TDBGridConsultaPedido.Columns(0).CellValue(c1TDBGridConsultaPedido.Row).ToString
        c1TDBGridConsultaPedido.Visible = False
        Me.painelCabecalho.SendToBack()
        tbPedido.Text = codigo

    End Sub

    ''' <summary>
    ''' The order of steps matters: set the session, load the orders, create and bind the grid, then
    ''' style its columns by index, and finally prefill tbPedido with the highest order number.
    ''' </summary>
    Private Sub FormImpPedido_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim xSessao As String = String.Empty

        xSessao = BelvebexConecta.Default.Sessao
        Classe.Sessao = xSessao

        ' Must run before the grid is bound, because the DataSource assignment below reads the
        ' table this call creates.
        AlimentaComboConsultaPedido()

        'Cria grade de consulta
        c1TDBGridConsultaPedido = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        painelCabecalho.Controls.Add(c1TDBGridConsultaPedido)
        c1TDBGridConsultaPedido.Width = 900

        c1TDBGridConsultaPedido.DataSource = ds.Tables("sist_combo_pedido")

        ' Indexes follow the select list: 0 pedido, 1 cartao, 2 emissao, 3 valor, 4 associado, 5
        ' dependente, 6 situacao. Because of this, the 180-pixel widths go to the two name
        ' columns.
        Cols = c1TDBGridConsultaPedido.Splits(0).DisplayColumns

        'Alinhamento de conteudo e titulo de coluna
        Cols(0).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(0).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near

        Cols(1).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(1).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(2).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(2).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(3).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(3).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(4).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(4).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(5).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(5).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(6).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(6).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near

        'define tamanho de colunas
        Cols(0).Width = 80
        Cols(1).Width = 90
        Cols(2).Width = 80
        Cols(3).Width = 80
        Cols(4).Width = 180
        Cols(5).Width = 180
        Cols(6).Width = 90

        ' Nomeia colunas
        c1TDBGridConsultaPedido.Columns("pedido").Caption = "Venda"
        c1TDBGridConsultaPedido.Columns("associado").Caption = "Associado"
        c1TDBGridConsultaPedido.Columns("dependente").Caption = "Dependente"
        c1TDBGridConsultaPedido.Columns("cartao").Caption = "Cartão"
        c1TDBGridConsultaPedido.Columns("emissao").Caption = "Emissão"
        c1TDBGridConsultaPedido.Columns("valor").Caption = "Valor"
        ' Formats 1234.5 as "1,234.50", using the current culture's separators.
        c1TDBGridConsultaPedido.Columns("valor").NumberFormat = "###,###,##0.00"
        c1TDBGridConsultaPedido.Columns("situacao").Caption = "Situação"

        AddHandler c1TDBGridConsultaPedido.MouseDoubleClick, AddressOf c1TDBGridConsultaCliente_MouseDoubleClick
        AddHandler c1TDBGridConsultaPedido.LostFocus, AddressOf c1TDBGridConsultaCliente_LostFocus

        ' The filter bar lets the user narrow the list, while the three Allow flags below make the
        ' grid read-only.
        c1TDBGridConsultaPedido.AllowFilter = True
        c1TDBGridConsultaPedido.FilterBar = True

        c1TDBGridConsultaPedido.AllowDelete = False
        c1TDBGridConsultaPedido.AllowAddNew = False
        c1TDBGridConsultaPedido.AllowUpdate = False
        c1TDBGridConsultaPedido.Visible = False

        Dim xSql, xSql1 As String
        xSql = String.Empty : xSql1 = String.Empty

        ' to_number makes max compare numerically, so "10" ranks above "9"; a text comparison
        ' would reverse that.
        xSql = "select max(to_number(a.pedido)) pedido from coml_pedido a where a.empresa = " + BelvebexConecta.Default.CodigoEmpresa.ToString + " and a.credenciada = " + BelvebexConecta.Default.CodigoCredenciada.ToString
        Dim cnConsultaQtd As OracleConnection
        Dim cmd As OracleCommand

        cnConsultaQtd = Classe.ConexaoBanco
        cmd = Classe.ConexaoComando(xSql)
        cmd.Connection = cnConsultaQtd
        cmd.CommandType = CommandType.Text

        Try

            cnConsultaQtd.Open()
            Dim dbReader1 As OracleDataReader = Classe.DBReader
            dbReader1 = cmd.ExecuteReader()

            ' The aggregate returns a single row. When there are no orders its value is null,
            ' ToString yields an empty string, and tbPedido starts empty.
            While dbReader1.Read()
                xSql1 = dbReader1("pedido").ToString
            End While

        Catch ex As Exception

            MessageBox.Show("Erro: " + ex.ToString)
            cmd.Dispose()
            cnConsultaQtd.Dispose()
            cnConsultaQtd.Close()

        End Try

        cmd.Dispose()
        cnConsultaQtd.Dispose()
        cnConsultaQtd.Close()

        Me.tbPedido.Text = xSql1

    End Sub

    Private Sub AlimentaComboConsultaPedido()

        Dim Sql As String = String.Empty

        Sessao = BelvebexConecta.Default.Sessao
        Classe.Sessao = Sessao

        ' decode turns situacao into text: 0 becomes Aberto, 1 Cancelado, 2 Faturado, and anything
        ' else Outros. The join on card number leaves out orders whose card has no row in
        ' v_coml_cliente_dependente. Rows are listed highest order number first.
        Sql = "select a.pedido pedido, a.nr_cartao cartao, a.emissao emissao,a.valor valor, b.nome_associado associado, b.nome_dependente dependente, " & _
            " decode(a.situacao,1,'Cancelado',2,'Faturado',0,'Aberto','Outros') situacao from coml_pedido a, v_coml_cliente_dependente b where " & _
            "b.nro_cartao = a.nr_cartao and a.empresa = " + BelvebexConecta.Default.CodigoEmpresa.ToString + " and a.credenciada = " + BelvebexConecta.Default.CodigoCredenciada.ToString + " order by to_number(a.pedido) desc"

        ' SQL_CONSULTA returns an adapter for the query, and Fill creates or extends the
        ' "sist_combo_pedido" table in ds.
        adapterComboPedido = SControle.SQL_CONSULTA(Sessao, Sql)
        adapterComboPedido.Fill(ds, "sist_combo_pedido")

    End Sub

    ''' <summary>
    ''' Checks that the typed order exists for the current empresa and credenciada, picks the print
    ''' type from its situation, and starts the external print runner.
    ''' </summary>
    Private Sub btOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOk.Click

        If tbPedido.Text.Length = 0 Then

            MessageBox.Show("Informe um número de venda", "Número da Venda", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End If

        Dim xCredenciada As String = String.Empty
        Dim xSql As String = String.Empty
        Dim xSituacao As String = String.Empty

        ' The order number is bound through :pedido. The empresa and credenciada filters mean an
        ' empty result covers both a nonexistent order and an order from another credenciada.
        xSql = "select a.credenciada credenciada, a.situacao situacao from coml_pedido a where a.pedido = :pedido and a.empresa = " + BelvebexConecta.Default.CodigoEmpresa.ToString + " and a.credenciada = " + BelvebexConecta.Default.CodigoCredenciada.ToString
        Dim cnConsulta As OracleConnection
        Dim cmd As OracleCommand

        cnConsulta = Classe.ConexaoBanco
        cmd = Classe.ConexaoComando(xSql)
        cmd.Connection = cnConsulta
        cmd.CommandType = CommandType.Text
        cmd.Parameters.AddWithValue("pedido", Me.tbPedido.Text)

        Try

            cnConsulta.Open()
            Dim dbReader As OracleDataReader = Classe.DBReader
            dbReader = cmd.ExecuteReader()

            ' If several rows match, the values from the last row read are kept.
            While dbReader.Read()
                xCredenciada = dbReader("credenciada").ToString
                xSituacao = dbReader("situacao").ToString
            End While

        Catch ex As Exception

            MessageBox.Show("Erro: " + ex.ToString)
            cmd.Dispose()
            cnConsulta.Dispose()
            cnConsulta.Close()
            Exit Sub

        End Try

        cmd.Dispose()
        cnConsulta.Dispose()
        cnConsulta.Close()

        ' An empty credenciada means no row was found, so the form closes without printing.
        If String.IsNullOrEmpty(xCredenciada) Then
            MessageBox.Show("Venda não emitida por esta credenciada!", "Impressão", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        Belvebex.Default.p_pedido = Me.tbPedido.Text

        ' Situation 0 or 2 gives print type "0", and situation 1 gives "2". Any other value leaves
        ' the previously stored p_tipo_impressao in place.
        If xSituacao = "0" OrElse xSituacao = "2" Then
            Belvebex.Default.p_tipo_impressao = "0"
        ElseIf xSituacao = "1" Then
            Belvebex.Default.p_tipo_impressao = "2"
        End If

        Dim modulo As String = "fmb7006.fmx"
        Dim executavel As String = "ifrun60.exe"
        ' For order 123 with situation 0, the command line ends in "p_pedido='123' p_tipo =0"
        ' followed by the user code.
        Dim parametros As String = " module='" & Classe.PathBelvebex() & modulo & _
                                   "' USERID='" & Belvebex.Default.StringConexao & _
                                   "' p_empresa=" & BelvebexConecta.Default.CodigoEmpresa & _
                                   " p_filial=" & BelvebexConecta.Default.CodigoFilial & _
                                   " p_pedido='" & Belvebex.Default.p_pedido & _
                                   "' p_tipo =" & Belvebex.Default.p_tipo_impressao & _
                                   " p_login=" & BelvebexConecta.Default.CodigoUsuario

        ' Process.Start returns without waiting for the runner, so the form closes at once.
        Process.Start(executavel, parametros)

        Me.Close()

    End Sub

    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        Me.Close()
    End Sub

    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button2.Click
        ' Both the panel and the grid are brought forward so the grid overlays the other controls
        ' on the form.
        Me.painelCabecalho.BringToFront()
        Me.c1TDBGridConsultaPedido.BringToFront()
        Me.c1TDBGridConsultaPedido.Show()
    End Sub

End Class
