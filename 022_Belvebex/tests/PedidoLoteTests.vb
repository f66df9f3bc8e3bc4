''' <summary>
''' The lot scanning of order 2387001 (db/: products 2387A, two units, and 2387B, one), started as
''' the main form's Comercial button starts it: program 2387.
''' </summary>
Public Class PedidoLoteTests

    ''' <summary>Item bar code: product's 14 digits at 2, lot at 18, fabrication day, month, year at 25.</summary>
    Private Const CodigoAzul As String = "0107890000023871" & "10L0001" & "11150625"
    ''' <summary>
    ''' Same layout as CodigoAzul, for the order's second product and lot L0002.
    ''' </summary>
    Private Const CodigoBranco As String = "0107890000023872" & "10L0002" & "11150625"

    ''' <summary>Logs in, opens the lot screen through program 2387 and loads the order.</summary>
    Private Function AbrePedido(ByRef vistas As List(Of String)) As Form
        ' Each call logs in afresh and opens a new lot screen, so the tests do not share a screen.
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Dim tela As Form = Nothing
        ' A local is filled inside the lambda and copied to vistas afterwards, because Visual
        ' Basic does not allow a ByRef parameter inside a lambda.
        Dim mensagens As List(Of String) = Nothing
        Executa(Sub()
                    Dispara(Global.Belvebex.Belvebex.Default, "BotaoComercial_Click")
                    tela = Aberto("FormPedidoLote")
                    tela.Controls.Find("tbPedido", True)(0).Text = "2387001"
                    ' Confirmation boxes shown while loading the order are answered Yes.
                    Dialogos.Sim = True
                    mensagens = Responde(Sub() Dispara(tela, "btnPesquisa_Click"))
                End Sub)
        vistas = mensagens
        Return tela
    End Function

    Private Function Linhas(ByVal tela As Form) As List(Of String)
        Dim grade As DataGridView = CType(Membro(tela, "fg"), DataGridView)
        ' Each grid row becomes "column 3:column 1:row colour", for example "2387A:0:Red" before
        ' any read.
        Return grade.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value) & ":" & CStr(r.Cells(1).Value) & ":" & r.DefaultCellStyle.BackColor.Name).ToList()
    End Function

    Private Function Le(ByVal tela As Form, ByVal codigo As String) As List(Of String)
        Dim vistas As List(Of String) = Nothing
        ' Setting tbCB's text triggers the read, and Responde collects any boxes it shows.
        Executa(Sub() vistas = Responde(Sub() tela.Controls.Find("tbCB", True)(0).Text = codigo))
        Return vistas
    End Function

    <Fact>
    Public Sub LeituraDosCodigosGravaOsLotesEColoreOSaldoDosItens()
        Grava("delete from coml_pedido_lote where pedido = 2387001")
        Dim vistas As List(Of String) = Nothing
        Dim tela As Form = AbrePedido(vistas)
        Assert.Empty(vistas)
        ' Rows are sorted, so only their content counts, not their order.
        Executa(Sub() Assert.Equal({"2387A:0:Red", "2387B:0:Red"}, Linhas(tela).OrderBy(Function(t) t)))

        Assert.Empty(Le(tela, CodigoAzul))
        Assert.Empty(Le(tela, CodigoBranco))
        ' One read each: 2387A has two units, so one read of two turns Gold, while 2387B's single
        ' unit is complete and turns Green.
        Executa(Sub() Assert.Equal({"2387A:1:Gold", "2387B:1:Green"}, Linhas(tela).OrderBy(Function(t) t)))
        Assert.Equal("L0001|2025-06-15", Valor("select lote||'|'||to_char(data_fabricacao, 'YYYY-MM-DD') from coml_pedido_lote where pedido = 2387001 and produto = '2387A'"))

        ' An unknown product code shows a two-line message, and no lot row is added: the count
        ' stays at 2.
        Assert.Contains("Produto do código de barras " & Chr(10) & "não localizado neste pedido!", Le(tela, "0107890000099999" & "10L0003" & "11150625"))
        Assert.Equal("2", Valor("select to_char(count(*)) from coml_pedido_lote where pedido = 2387001"))

        Executa(Sub()
                    ' Clearing reports "Dados apagados!" and removes every lot row of the order.
                    Dim Limpar As List(Of String) = Responde(Sub() Dispara(tela, "button2_Click"))
                    Assert.Contains("Dados apagados!", Limpar)
                    tela.Close()
                End Sub)
        Assert.Equal("0", Valor("select to_char(count(*)) from coml_pedido_lote where pedido = 2387001"))
    End Sub

    <Fact>
    Public Sub PedidoDigitadoNaCaixaCarregaAoSairDelaENaoAoEntrar()
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dispara(Global.Belvebex.Belvebex.Default, "BotaoComercial_Click")
                    Dim tela As Form = Aberto("FormPedidoLote")
                    Dim caixa As Control = tela.Controls.Find("tbPedido", True)(0)
                    ' Focusing the empty box shows nothing. After typing, moving the focus to btOk
                    ' loads the two rows, so loading happens on leaving the box.
                    Assert.Empty(Responde(Sub() caixa.Focus()))
                    caixa.Text = "2387001"
                    Assert.Empty(Responde(Sub() tela.Controls.Find("btOk", True)(0).Focus()))
                    Assert.Equal(2, Linhas(tela).Count)
                    tela.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub PesquisarBuscaOPedidoUmaVezAoSerClicado()
        ' A blocked order makes the search show exactly one message, which lets the test count
        ' searches.
        Grava("update coml_pedido set pendente_liberacao = 'S' where pedido = 2387001")
        Try
            Sai()
            Assert.Empty(Entra("admin", "admin"))
            Executa(Sub()
                        Dispara(Global.Belvebex.Belvebex.Default, "BotaoComercial_Click")
                        Dim tela As Form = Aberto("FormPedidoLote")
                        ' The focus starts in tbCB, not tbPedido, so moving the focus to the
                        ' button fires no leave of tbPedido. Assert.Single then shows that the
                        ' click alone searched.
                        tela.Controls.Find("tbCB", True)(0).Focus()
                        tela.Controls.Find("tbPedido", True)(0).Text = "2387001"
                        Dim botao As Button = CType(tela.Controls.Find("btnPesquisa", True)(0), Button)
                        ' The button takes the focus, then is pressed: the blocked order's message shows once.
                        Assert.Single(Responde(Sub()
                                                   botao.Focus()
                                                   botao.PerformClick()
                                               End Sub))
                        tela.Close()
                    End Sub)
        Finally
            ' Finally unblocks the order even when an assert fails, so the other tests see it
            ' released.
            Grava("update coml_pedido set pendente_liberacao = null where pedido = 2387001")
        End Try
    End Sub

    <Fact>
    Public Sub LeituraComACaixaDoPedidoVaziaGravaOLoteNoPedidoDaGrade()
        Grava("delete from coml_pedido_lote where pedido = 2387001")
        Dim vistas As List(Of String) = Nothing
        Dim tela As Form = AbrePedido(vistas)
        ' With the box emptied after loading, the read has to use the order already in the grid.
        Executa(Sub() tela.Controls.Find("tbPedido", True)(0).Text = "")
        Assert.Empty(Le(tela, CodigoAzul))
        Assert.Equal("L0001", Valor("select lote from coml_pedido_lote where pedido = 2387001 and produto = '2387A'"))
        Executa(Sub() tela.Close())
    End Sub

    <Fact>
    Public Sub LimparApagaOsLotesDeCadaProdutoMarcado()
        Grava("delete from coml_pedido_lote where pedido = 2387001")
        Dim vistas As List(Of String) = Nothing
        Dim tela As Form = AbrePedido(vistas)
        Assert.Empty(Le(tela, CodigoAzul))
        Assert.Empty(Le(tela, CodigoBranco))
        Executa(Sub()
                    Dim grade As DataGridView = CType(Membro(tela, "fg"), DataGridView)
                    For Each linha As DataGridViewRow In grade.Rows
                        ' Each row is made current on column 1 and marked through fg_Click.
                        ' Clearing then reports once per marked product, which gives two.
                        grade.CurrentCell = linha.Cells(1)
                        Dispara(tela, "fg_Click")
                    Next
                    Assert.Equal(2, Responde(Sub() Dispara(tela, "button2_Click")).FindAll(Function(t) t = "Dados apagados!").Count)
                    tela.Close()
                End Sub)
        Assert.Equal("0", Valor("select to_char(count(*)) from coml_pedido_lote where pedido = 2387001"))
    End Sub

    <Fact>
    Public Sub PedidoSemCreditoLiberadoOuCanceladoNaoSeparaLotes()
        Dim vistas As List(Of String) = Nothing
        Grava("update coml_pedido set pendente_liberacao = 'S' where pedido = 2387001")
        Try
            Dim tela As Form = AbrePedido(vistas)
            Assert.Contains("Precisa ser liberado o crédito para o pedido!", vistas)
            Executa(Sub()
                        ' A blocked order loads no rows.
                        Assert.Empty(Linhas(tela))
                        tela.Close()
                    End Sub)
        Finally
            Grava("update coml_pedido set pendente_liberacao = null where pedido = 2387001")
        End Try

        ' A cheque row with situação 4 for customer 2387100 also brings the credit message, even
        ' though the order itself is not blocked here.
        Grava("insert into crec_cheque (empresa, filial, codigo, cliente, situacao, valor) values (1, 1, 2387, 2387100, 4, 50)")
        Try
            Dim tela As Form = AbrePedido(vistas)
            Assert.Contains("Precisa ser liberado o crédito para o pedido!", vistas)
            Executa(Sub() tela.Close())
        Finally
            Grava("delete from crec_cheque where codigo = 2387")
        End Try

        ' A cancelled order (situação 1) is refused with its situation in the message.
        Grava("update coml_pedido set situacao = 1 where pedido = 2387001")
        Try
            Dim tela As Form = AbrePedido(vistas)
            Assert.Contains("Situação do pedido: 1 - Cancelado" & Chr(10) & "Não permite separar lotes!", vistas)
            Executa(Sub() tela.Close())
        Finally
            Grava("update coml_pedido set situacao = 0 where pedido = 2387001")
        End Try
    End Sub
End Class
