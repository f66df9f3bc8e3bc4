Imports System.Globalization
Imports System.Threading

''' <summary>
''' The card sales of 047 as the credenciada's user goes through them, against the database of db/
''' (credenciada 4700001, seller 4701, the cards of associates 4700500 and 4700501).
''' </summary>
Public Class VendasCartaoTests

    ''' <summary>
    ''' Each test starts from a new login: Sai first, then the pt-BR culture is set inside Executa
    ''' so that amounts typed as "120,00" read with a decimal comma. Entra must return an empty
    ''' result for the login to pass.
    ''' </summary>
    Private Sub EntraComoCredenciada()
        Sai()
        Executa(Sub()
                    Thread.CurrentThread.CurrentCulture = New CultureInfo("pt-BR")
                    Dialogos.Sim = True
                End Sub)
        Assert.Empty(Entra("admin", "admin"))
    End Sub

    ''' <summary>Opens the sale screen (the seller chosen) and types the sale in; returns the screen.</summary>
    Private Function Vende(ByVal cartao As String, ByVal valor As String, ByVal parcelas As String, ByVal senha As String, ByRef vistas As List(Of String)) As FormVendas
        Dim venda As FormVendas = Nothing
        Dim mensagens As New List(Of String)
        Executa(Sub()
                    ' Dialogos.Senha holds the password this sale is to receive. The crediário
                    ' test passes "".
                    Dialogos.Senha = senha
                    ' Responde returns the message texts it gathered while the typing ran. They go
                    ' back through vistas alongside the screen, so callers can check both the
                    ' messages and the screen's fields.
                    mensagens.AddRange(Responde(Sub()
                                                    venda = New FormVendas
                                                    venda.Show()
                                                    CType(venda.Controls.Find("tbCartao", True)(0), Control).Text = cartao
                                                    ' The card lookup is fired before the value and
                                                    ' parcels are typed, the order a user follows on the
                                                    ' screen.
                                                    Dispara(venda, "btBuscaCliente_Click")
                                                    venda.Controls.Find("tbValor", True)(0).Text = valor
                                                    venda.Controls.Find("pdParcelas", True)(0).Text = parcelas
                                                    Dispara(venda, "btGravar_Click")
                                                End Sub))
                End Sub)
        ' vistas is ByRef because the function's return value is already the screen.
        vistas = mensagens
        Return venda
    End Function

    Private Function Pedidos() As Integer
        ' Valor returns text, hence to_char in the query and CInt here. Tests compare this count
        ' before and after to show whether a sale wrote an order.
        Return CInt(Valor("select to_char(count(*)) from coml_pedido where credenciada = 4700001"))
    End Function

    <Fact>
    Public Sub LoginTrazACredenciadaDoUsuarioParaAsTelasDeVenda()
        EntraComoCredenciada()
        Executa(Sub()
                    Dim combo As ComboBox = CType(Global.Belvebex.Belvebex.Default.Controls.Find("CbCredenciada", True)(0), ComboBox)
                    ' SelectedValue holds the seven-digit code 4700001 as text. Prefixed with
                    ' "000" it must read "0004700001".
                    Assert.Equal("0004700001", "000" & combo.SelectedValue.ToString)
                    Assert.Equal(4700001.0, BelvebexConecta.Default.CodigoCredenciada)
                    Assert.Equal("BELVEBEX", BelvebexConecta.Default.Sessao)
                End Sub)
    End Sub

    <Fact>
    Public Sub VendaComSenhaGravaOPedidoAsParcelasEImprimeOComprovante()
        EntraComoCredenciada()
        Dim antes As Integer = Pedidos()
        Dim vistas As List(Of String) = Nothing
        ' In pt-BR, "120,00" is 120, split into 3 parcels with password 1234 on the card of
        ' associate 4700500.
        Dim venda As FormVendas = Vende("6037000000000001", "120,00", "3", "1234", vistas)

        ' A sale that goes through shows no message box.
        Assert.Empty(vistas)
        ' The newest order of credenciada 4700001 with repres 4700010 is taken as the one just
        ' written. Its number must match tbNumerovenda on the screen.
        Dim pedido As String = Valor("select to_char(max(pedido)) from coml_pedido where credenciada = 4700001 and repres = 4700010")
        Executa(Sub()
                    Assert.Equal(pedido, venda.Controls.Find("tbNumerovenda", True)(0).Text)
                    Assert.StartsWith("Venda Autorizada", venda.Controls.Find("tbAutorizacao", True)(0).Text)
                    Assert.Contains("4700001 - Farmácia Central Ltda", venda.Controls.Find("tbCredenciada", True)(0).Text)
                    venda.Close()
                End Sub)
        Assert.Equal(antes + 1, Pedidos())
        ' Joining the order with its parcels and grouping by order value must give
        ' "120|3|4700500": value 120 rounded, 3 parcel rows, client 4700500.
        Assert.Equal("120|3|4700500", Valor("select to_char(round(a.valor))||'|'||count(*)||'|'||max(a.cliente) from coml_pedido a, coml_pedido_titulo b where a.pedido = " & pedido & " and b.pedido = a.pedido group by a.valor"))
        ' The parcels must add up to the order total, 120, with no rounding lost across the 3
        ' parcels.
        Assert.Equal("120", Valor("select to_char(round(sum(valor_titulo))) from coml_pedido_titulo where pedido = " & pedido))
        ' After the sale the card must have an activation date.
        Assert.Equal("1", Valor("select to_char(count(*)) from coml_card_cartao where codigo = 6037000000000001 and data_ativacao is not null"))
        ' The receipt launch is found in the ifrun60 log by its order number. p_tipo =0 marks the
        ' sale copy, where cancellations print with p_tipo =2.
        Assert.Contains("p_pedido=" & pedido & " p_tipo =0", Registro("ifrun60", "p_pedido=" & pedido & " "))
    End Sub

    <Fact>
    Public Sub VendaNoCrediarioGeraOsTitulosDoAssociadoSemPedirSenha()
        EntraComoCredenciada()
        Dim vistas As List(Of String) = Nothing
        ' Card 6037000000000002 sells 100,00 in 2 parcels with an empty password, and no message
        ' may appear.
        Dim venda As FormVendas = Vende("6037000000000002", "100,00", "2", "", vistas)
        Executa(Sub() venda.Close())

        Assert.Empty(vistas)
        Dim pedido As String = Valor("select to_char(max(pedido)) from coml_pedido where nr_cartao = 6037000000000002")
        ' Open receivables (situacao 0) must be 2 titles with saldo summing 100, all for client
        ' 4700501.
        Assert.Equal("2|100|4700501", Valor("select count(*)||'|'||to_char(round(sum(saldo)))||'|'||max(cliente) from crec_titulo where pedido = " & pedido & " and situacao = 0"))
        ' Moving the titles to situacao 20 leaves them out of any query that filters on situacao =
        ' 0.
        Grava("update crec_titulo set situacao = 20 where pedido = " & pedido)
    End Sub

    <Fact>
    Public Sub SenhaErradaDoCartaoNaoGravaAVenda()
        EntraComoCredenciada()
        Dim antes As Integer = Pedidos()
        Dim vistas As List(Of String) = Nothing
        ' The card's password is 1234, so 9999 must be refused.
        Dim venda As FormVendas = Vende("6037000000000001", "10,00", "1", "9999", vistas)
        Executa(Sub() venda.Close())

        Assert.Contains("Senha Incorreta.", vistas)
        ' The refusal must write no order.
        Assert.Equal(antes, Pedidos())
    End Sub

    <Fact>
    Public Sub RegrasDoCartaoDaConveniadaEDaCredenciadaBarramAVenda()
        EntraComoCredenciada()
        Dim antes As Integer = Pedidos()
        Dim vistas As List(Of String) = Nothing
        Dim venda As FormVendas

        ' 5000,00 is beyond the associate's limit.
        venda = Vende("6037000000000001", "5000,00", "1", "1234", vistas)
        Executa(Sub() venda.Close())
        Assert.Contains("Associado não possui limite disponivel.", vistas)

        ' 3 parcels went through in the sale test, and 4 must be refused here.
        venda = Vende("6037000000000001", "10,00", "4", "1234", vistas)
        Executa(Sub() venda.Close())
        ' Only the start of the message is matched, so any text it adds after that is not checked.
        Assert.Contains(vistas, Function(t) t.StartsWith("Número de parcelas maior que o permitido para o associado."))

        ' Card situation 2 shows "Cartão bloqueado por perda" in tbMensagem. The Finally puts
        ' situation 1 back so the other tests can still sell with this card.
        Grava("update coml_card_cartao set situacao = 2 where codigo = 6037000000000001")
        Try
            venda = Vende("6037000000000001", "10,00", "1", "1234", vistas)
            Executa(Sub()
                        Assert.Equal("Cartão bloqueado por perda", venda.Controls.Find("tbMensagem", True)(0).Text)
                        venda.Close()
                    End Sub)
            Assert.Contains(vistas, Function(t) t.StartsWith("Situação do cartão não permite a venda."))
        Finally
            Grava("update coml_card_cartao set situacao = 1 where codigo = 6037000000000001")
        End Try

        ' A restriction row between conveniada 4700100 and this credenciada blocks the sale, and
        ' its observacao appears in tbObservacao. The row is deleted in the Finally.
        Grava("insert into sist_credenciada_restricao (conveniada, credenciada, data_restricao, observacao) values (4700100, 4700001, sysdate, 'Convênio suspenso')")
        Try
            venda = Vende("6037000000000001", "10,00", "1", "1234", vistas)
            Executa(Sub()
                        Assert.Equal("Convênio suspenso", venda.Controls.Find("tbObservacao", True)(0).Text)
                        venda.Close()
                    End Sub)
            Assert.Contains("Credenciada não autorizada para venda a esta conveniada.", vistas)
        Finally
            Grava("delete from sist_credenciada_restricao where conveniada = 4700100")
        End Try

        ' An open title of conveniada 4700100 dated 30 days back counts as overdue, and the
        ' message must report 1. Contains is used because the count sits inside a longer text.
        Grava("insert into crec_titulo (empresa, filial, titulo, vencto, valor, saldo, cliente, situacao) values (1, 1, 'T4700100', sysdate - interval 30 day, 10, 10, 4700100, 0)")
        Try
            venda = Vende("6037000000000001", "10,00", "1", "1234", vistas)
            Executa(Sub() venda.Close())
            Assert.Contains(vistas, Function(t) t.Contains("Conveniada possui 1 titulo(s) vencidos."))
        Finally
            Grava("delete from crec_titulo where titulo = 'T4700100'")
        End Try
        ' None of the refused attempts above may have written an order.
        Assert.Equal(antes, Pedidos())
    End Sub

    <Fact>
    Public Sub ReimpressaoMandaAViaDaVendaOuDoCancelamento()
        EntraComoCredenciada()
        Dim vistas As List(Of String) = Nothing
        Dim tela As FormImpPedido = Nothing
        Executa(Sub()
                    tela = New FormImpPedido
                    tela.Show()
                    ' The reprint screen opens with the newest order of credenciada 4700001
                    ' already filled in.
                    Assert.Equal(Valor("select to_char(max(pedido)) from coml_pedido where credenciada = 4700001"), tela.Controls.Find("tbPedido", True)(0).Text)
                    tela.Controls.Find("tbPedido", True)(0).Text = "4700901"
                    vistas = Responde(Sub() Dispara(tela, "btOk_Click"))
                End Sub)
        Assert.Empty(vistas)
        ' Order 4700901 reprints as the sale copy, p_tipo =0.
        Assert.Contains("p_pedido=4700901 p_tipo =0", Registro("ifrun60", "p_pedido=4700901 p_tipo =0"))

        ' Order 4700802 is cancelled (situacao 1) and belongs to this credenciada, so its reprint
        ' must go out as the cancellation copy, p_tipo =2.
        Grava("insert into coml_pedido (empresa, filial, pedido, cliente, emissao, situacao, nr_cartao, valor, credenciada) values (1, 1, 4700802, 4700500, sysdate, 1, 6037000000000001, 5, 4700001)")
        ' Order 4700803 belongs to credenciada 4799999, so its reprint must be refused with no
        ' launch in the log.
        Grava("insert ignore into coml_pedido (empresa, filial, pedido, cliente, emissao, situacao, nr_cartao, valor, credenciada) values (1, 1, 4700803, 4700500, sysdate, 0, 6037000000000001, 5, 4799999)")
        Executa(Sub()
                    tela = New FormImpPedido
                    tela.Show()
                    tela.Controls.Find("tbPedido", True)(0).Text = "4700802"
                    ' Messages from the first screen are dropped, and only the second screen's go
                    ' into vistas.
                    Responde(Sub() Dispara(tela, "btOk_Click"))
                    tela = New FormImpPedido
                    tela.Show()
                    tela.Controls.Find("tbPedido", True)(0).Text = "4700803"
                    vistas = Responde(Sub() Dispara(tela, "btOk_Click"))
                End Sub)
        Assert.Contains("p_pedido=4700802 p_tipo =2", Registro("ifrun60", "p_pedido=4700802 p_tipo =2"))
        Assert.Contains("Venda não emitida por esta credenciada!", vistas)
        Assert.DoesNotContain("p_pedido=4700803", Registro("ifrun60", "p_pedido=4700803"))
    End Sub

    <Fact>
    Public Sub CancelamentoDaVendaBaixaPedidoEParcelasEImprimeAVia()
        EntraComoCredenciada()
        ' Order 4700804 is open (situacao 0) with value 30 and one open parcel of 30, ready to be
        ' cancelled.
        Grava("insert into coml_pedido (empresa, filial, pedido, cliente, emissao, situacao, nr_cartao, valor, credenciada) values (1, 1, 4700804, 4700500, sysdate, 0, 6037000000000001, 30, 4700001)")
        Grava("insert into coml_pedido_titulo (empresa, filial, pedido, parcela, vencto, valor_titulo, situacao) values (1, 1, 4700804, 1, sysdate, 30, 0)")
        Dim vistas As New List(Of String)
        Executa(Sub()
                    vistas = Responde(Sub()
                                          Dim tela As New FormCancelaPedido
                                          tela.Show()
                                          tela.Controls.Find("tbPedido", True)(0).Text = "4700804"
                                          tela.Controls.Find("tbMotivo", True)(0).Text = "Cliente desistiu"
                                          Dispara(tela, "btOk_Click")
                                      End Sub)
                End Sub)
        Assert.Contains("Venda cancelada!", vistas)
        ' After cancelling, the order and its parcel must both be at situacao 1, with user 4701
        ' and the typed reason stored on the order.
        Assert.Equal("1|4701|Cliente desistiu|1", Valor("select a.situacao||'|'||a.usuario_ultima_atualizacao||'|'||a.motivo_canc||'|'||b.situacao from coml_pedido a, coml_pedido_titulo b where a.pedido = 4700804 and b.pedido = a.pedido"))
        ' The cancellation copy is launched with p_tipo =2.
        Assert.Contains("p_pedido=4700804 p_tipo =2", Registro("ifrun60", "p_pedido=4700804 p_tipo =2"))
    End Sub

    <Fact>
    Public Sub CancelamentoRecusaVendaJaCanceladaEDeOutraCredenciada()
        EntraComoCredenciada()
        ' Order 4700805 is already cancelled, situacao 1.
        Grava("insert ignore into coml_pedido (empresa, filial, pedido, cliente, emissao, situacao, nr_cartao, valor, credenciada) values (1, 1, 4700805, 4700500, sysdate, 1, 6037000000000001, 5, 4700001)")
        Dim vistas As New List(Of String)
        Executa(Sub()
                    ' 4700803 is credenciada 4799999's order, as used in the reprint test. The two
                    ' numbers must each give their own refusal.
                    For Each pedido As String In {"4700805", "4700803"}
                        ' AddRange keeps the messages of both screens together in one list.
                        vistas.AddRange(Responde(Sub()
                                                     Dim tela As New FormCancelaPedido
                                                     tela.Show()
                                                     tela.Controls.Find("tbPedido", True)(0).Text = pedido
                                                     tela.Controls.Find("tbMotivo", True)(0).Text = "Teste"
                                                     Dispara(tela, "btOk_Click")
                                                 End Sub))
                    Next
                End Sub)
        Assert.Contains("Esta venda já foi cancelada!", vistas)
        Assert.Contains("Venda não emitida por esta credenciada!", vistas)
    End Sub
    <Fact>
    Public Sub FinanceiroPedeOVendedorEAbreOProgramaNoForms()
        EntraComoCredenciada()
        Dim vistas As List(Of String) = Nothing
        Executa(Sub() vistas = Responde(Sub() Dispara(Global.Belvebex.Belvebex.Default, "BotaoFinanceiro_Click")))
        Assert.Empty(vistas)
        ' With the seller chosen and no message shown, the launch with P_PROGRAMA=7007 must appear
        ' in the log.
        Assert.Contains("P_PROGRAMA=7007 ", Registro("ifrun60", "P_PROGRAMA=7007 "))
    End Sub

    <Fact>
    Public Sub FinanceiroCanceladoNoVendedorPedeOUsuarioENaoAbreOPrograma()
        EntraComoCredenciada()
        Dim log As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ifrun60.log")
        ' The log is deleted first, so if it exists afterwards it can only come from this click.
        File.Delete(log)
        Dim vistas As New List(Of String)
        Executa(Sub()
                    ' Cancelar in the seller dialog; each message box read and closed.
                    Dim relogio As New Windows.Forms.Timer With {.Interval = 100}
                    AddHandler relogio.Tick, Sub()
                                                 ' ToList takes a copy of the open forms, because
                                                 ' closing a form inside the loop changes
                                                 ' Application.OpenForms.
                                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                                     ' PerformClick on Cancelar closes the seller dialog
                                                     ' with CodigoVendedor left at "".
                                                     If TypeOf f Is FormUsuarioVenda Then CType(Membro(f, "BtCancelar"), Button).PerformClick()
                                                     If f.GetType().Name = "MessageBoxForm" Then
                                                         vistas.Add(CStr(Membro(f, "msgbox_text")))
                                                         f.Close()
                                                     End If
                                                 Next
                                             End Sub
                    relogio.Start()
                    Dispara(Global.Belvebex.Belvebex.Default, "BotaoFinanceiro_Click")
                    ' Once Dispara returns, disposing the Timer stops further ticks.
                    relogio.Dispose()
                End Sub)
        ' Exactly one message must have appeared: the one asking for a user.
        Assert.Equal({"É necessário informar um usuário!"}, vistas)
        ' The pause gives the log file time to appear before its absence is checked.
        Threading.Thread.Sleep(2000)
        Assert.False(File.Exists(log))
    End Sub
End Class
