Imports System.Data.OracleClient

''' <summary>
''' Extrato: the sales of the credenciada in use over a period (this month at first), with the
''' total of those not cancelled.
''' </summary>
Public Class FormExtrato
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the sales of the logged-in company and credenciada whose emission day falls between
    ''' two dates, and sums the value of the sales not cancelled. The constructor lays out the
    ''' controls and wires BtPesquisar_Click to both the button and Load, so the list fills when the
    ''' form opens and again at each search. The handler reads the session, company and credenciada
    ''' from BelvebexConecta.Default on every run.
    ''' </summary>
    Private Classe As New ClasseBelvebex.ClasseBelvebex
    Friend DtInicio As New DateTimePicker
    Friend DtFim As New DateTimePicker
    Friend BtPesquisar As New Button
    Friend GradeVendas As New DataGridView
    Friend LblTotal As New Label

    Public Sub New()
        Me.Text = "Extrato de Vendas"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(640, 400)

        DtInicio.Format = DateTimePickerFormat.Short
        ' The period starts on the first day of the current month; DtFim keeps the picker's
        ' default, today.
        DtInicio.Value = New Date(Date.Today.Year, Date.Today.Month, 1)
        DtInicio.SetBounds(10, 10, 110, 20)
        DtFim.Format = DateTimePickerFormat.Short
        DtFim.SetBounds(130, 10, 110, 20)
        BtPesquisar.Text = "Pesquisar"
        BtPesquisar.SetBounds(250, 8, 90, 25)
        GradeVendas.SetBounds(10, 40, 620, 320)
        GradeVendas.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        GradeVendas.ReadOnly = True
        GradeVendas.AllowUserToAddRows = False
        LblTotal.SetBounds(10, 370, 620, 20)
        LblTotal.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Me.Controls.AddRange(New Control() {DtInicio, DtFim, BtPesquisar, GradeVendas, LblTotal})
        AddHandler BtPesquisar.Click, AddressOf BtPesquisar_Click
        AddHandler Me.Load, AddressOf BtPesquisar_Click
    End Sub

    Private Sub BtPesquisar_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The session is taken from the login form at every search, before the connection is asked
        ' for.
        Classe.Sessao = BelvebexConecta.Default.Sessao
        Dim Conexao As OracleConnection = Classe.ConexaoBanco
        ' Emission is truncated to the day, so a sale at any hour of the end date is included; the
        ' situacao codes 1, 2 and 0 become Cancelado, Faturado and Aberto, and any other code
        ' becomes Outros.
        Dim Comando As OracleCommand = Classe.ConexaoComando( _
            "select a.pedido, a.emissao, a.nr_cartao cartao, b.nome_associado associado, b.nome_dependente dependente, a.valor, " & _
            " decode(a.situacao,1,'Cancelado',2,'Faturado',0,'Aberto','Outros') situacao " & _
            " from coml_pedido a, v_coml_cliente_dependente b " & _
            " where b.nro_cartao = a.nr_cartao and a.empresa = :empresa and a.credenciada = :credenciada " & _
            " and trunc(a.emissao) between :inicio and :fim order by a.pedido")
        Comando.Connection = Conexao
        Comando.Parameters.Add("empresa", OracleType.Number).Value = BelvebexConecta.Default.CodigoEmpresa
        Comando.Parameters.Add("credenciada", OracleType.Number).Value = BelvebexConecta.Default.CodigoCredenciada
        ' .Date drops the time the pickers carry, to match the truncated emission.
        Comando.Parameters.Add("inicio", OracleType.DateTime).Value = DtInicio.Value.Date
        Comando.Parameters.Add("fim", OracleType.DateTime).Value = DtFim.Value.Date
        Dim Vendas As New DataTable
        Try
            Conexao.Open()
            Classe.DBDataAdapter(Comando).Fill(Vendas)
        Catch ex As Exception
            ' On a failure the error is shown and the handler returns before binding, so the grid
            ' and the total keep their previous values.
            MessageBox.Show(ex.Message, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            Comando.Dispose()
            Conexao.Close()
        End Try
        GradeVendas.DataSource = Vendas
        Dim Total As Decimal = 0
        For Each Venda As DataRow In Vendas.Rows
            ' Adds every row whose status text is not Cancelado, e.g. 10.00 Aberto, 5.00 Cancelado
            ' and 20.00 Faturado give 30.00.
            If Venda("situacao").ToString <> "Cancelado" Then Total += Convert.ToDecimal(Venda("valor"))
        Next
        ' N2 shows the total with two decimals and group separators of the current culture.
        LblTotal.Text = "Total das vendas: R$ " & Total.ToString("N2")
    End Sub
End Class
