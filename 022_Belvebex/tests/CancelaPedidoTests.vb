''' <summary>
''' The cancel of a card sale, started as the main form's Administrativo button starts it: program
''' 9022 (FormCancelaPedido).
''' </summary>
Public Class CancelaPedidoTests

    <Fact>
    Public Sub CancelamentoPeloBotaoAdministrativoBaixaPedidoEParcelas()
        ' Logs out and in again, so the test starts from a fresh login. An empty result from Entra
        ' means no message appeared.
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        ' Parcels are deleted before the order, so the fixed order number starts clean on every
        ' run.
        Grava("delete from coml_pedido_titulo where pedido = 2200801")
        Grava("delete from coml_pedido where pedido = 2200801")
        Grava("insert into coml_pedido (empresa, filial, pedido, cliente, emissao, situacao, nr_cartao, valor, credenciada) values (1, 1, 2200801, 4700500, sysdate, 0, 6037000000000001, 30, 4700001)")
        Grava("insert into coml_pedido_titulo (empresa, filial, pedido, parcela, vencto, valor_titulo, situacao) values (1, 1, 2200801, 1, sysdate, 30, 0)")
        ' The access count is taken first, so the last assert can demand exactly one new log row
        ' for program 9022.
        Dim acessos As Integer = CInt(Valor("select to_char(count(*)) from sist_log_acesso where programa = 9022"))
        Dim vistas As List(Of String) = Nothing
        Executa(Sub()
                    ' Sim makes the cancel confirmation box answer Yes.
                    Dialogos.Sim = True
                    vistas = Responde(Sub()
                                          Dispara(Global.Belvebex.Belvebex.Default, "BotaoAdm_Click")
                                          Dim tela As Form = Aberto("FormCancelaPedido")
                                          tela.Controls.Find("tbPedido", True)(0).Text = "2200801"
                                          tela.Controls.Find("tbMotivo", True)(0).Text = "Cliente desistiu"
                                          Dispara(tela, "btOk_Click")
                                          tela.Close()
                                      End Sub)
                End Sub)
        Assert.Contains("Venda cancelada!", vistas)
        ' After the cancel, the order and its parcel both have situação 1, and the motive is
        ' stored: "1|Cliente desistiu|1".
        Assert.Equal("1|Cliente desistiu|1", Valor("select a.situacao||'|'||a.motivo_canc||'|'||b.situacao from coml_pedido a, coml_pedido_titulo b where a.pedido = 2200801 and b.pedido = a.pedido"))
        Assert.Equal(acessos + 1, CInt(Valor("select to_char(count(*)) from sist_log_acesso where programa = 9022")))
    End Sub
End Class
