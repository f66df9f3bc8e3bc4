Imports System.Reflection

''' <summary>
''' The payables screen (FormConsultaTituloPagar, 4604) opened from the main form: its buttons and
''' the form's load are wired in its designer.
''' </summary>
Public Class FinanceiroTests

    ''' <summary>Raises the button's Click as a click does (the button may sit on a page not shown).</summary>
    Private Sub Clica(ByVal botao As Control)
        ' Control.OnClick is protected, so it is found through reflection and invoked on the
        ' control. Button.PerformClick does nothing for a control that can't be selected, but this
        ' call raises Click whatever the control's visibility.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(botao, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>A title of 300 with one payment of 100 (balance 200).</summary>
    Private Sub Titulo(ByVal titulo As String, ByVal padrao As String)
        ' Payments are removed before their title, so a rerun starts from exactly one title and
        ' one payment under this number.
        Grava("delete from cpag_titulo_pagto where titulo = '" & titulo & "'")
        Grava("delete from cpag_titulo where titulo = '" & titulo & "'")
        ' The balance is written as 200, not computed: 300 less the 100 paid in the payment row
        ' below.
        Grava("insert into cpag_titulo (empresa, filial, titulo, titulo_padrao, emissao, vencto, situacao, valor, saldo, fornecedor, moeda, total_nota) " &
              "values (1, 1, '" & titulo & "', '" & padrao & "', sysdate, sysdate, 11, 300, 200, 60, 1, 300)")
        Grava("insert into cpag_titulo_pagto (empresa, filial, titulo, data_baixa, data_sistema, valor_pago, juros, descontos, despesas, multa, valor_cartorio, tipo_baixa, filial_conta, conta, login) " &
              "values (1, 1, '" & titulo & "', sysdate, sysdate, 100, 0, 0, 0, 0, 0, 1, 1, 1, 1)")
    End Sub

    ''' <summary>Opens the screen from the main form and queries one title by its number with the Consultar button.</summary>
    Private Function Consulta(ByVal titulo As String) As Form
        ' Opening program 4604 by number must show no message. Aberto then finds the screen among
        ' the open forms by its type name.
        Assert.Empty(Mensagens(Sub() Global.Belvebex.Belvebex.Default.ExecutaPrograma("4604")))
        Dim tela As Form = Aberto("FormConsultaTituloPagar")
        Campo(Of TextBox)(tela, "TxtFiltroTitulo").Text = titulo
        ' The messages raised by the query are discarded here; each test asserts only on the
        ' fields it needs.
        Mensagens(Sub() Clica(Campo(Of Button)(tela, "BtConsultar")))
        Return tela
    End Function

    <Fact>
    Public Sub ContasAPagarConsultaOTituloComTotaisEPagamentos()
        Titulo("PV-1", "PV-1")
        ' Logs out and back in after the rows are laid. The login must raise no message.
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Consulta("PV-1")
                    Dim titulos As C1.Win.C1TrueDBGrid.C1TrueDBGrid = Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridTitulos")
                    ' ToString("c") formats with the current culture, so the expected totals match
                    ' the text boxes without fixing a currency symbol.
                    Assert.Equal(1, DirectCast(titulos.DataSource, DataTable).Rows.Count)
                    Assert.Equal(300.0.ToString("c"), Campo(Of TextBox)(tela, "TxtTotValor").Text)
                    Assert.Equal(200.0.ToString("c"), Campo(Of TextBox)(tela, "TxtTotSaldo").Text)
                    Dim pagtos As DataTable = Campo(Of DataSet)(tela, "ds").Tables("TitulosPagto")
                    ' Single fails unless the query loaded exactly one payment, the 100 laid by
                    ' Titulo.
                    Assert.Equal(100D, Convert.ToDecimal(pagtos.Rows.Cast(Of DataRow).Single()("valor_pago")))
                    Mensagens(Sub() tela.Close())
                End Sub)
    End Sub

    <Fact>
    Public Sub ContasAPagarCancelaSoComMotivoEOsTitulosDoMesmoPadrao()
        Titulo("PV-2", "PVD-2")
        Titulo("PV-3", "PVD-2")
        ' PV-3 shares the pattern PVD-2 with PV-2 but is set to situation 0 with its full balance
        ' of 300. Its later situation can then only come from sharing the pattern, since it is
        ' never queried.
        Grava("update cpag_titulo set situacao = 0, saldo = valor where titulo = 'PV-3'")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Consulta("PV-2")
                    Dim cancelar As Button = Campo(Of Button)(tela, "BtCancelar")
                    Campo(Of TextBox)(tela, "TxtMotivoCancto").Text = ""
                    ' With the reason blank, Cancelar yields exactly this one message and nothing
                    ' else.
                    Assert.Equal({"Favor informar o motivo do cancelamento"}, Mensagens(Sub() Clica(cancelar)))
                    Campo(Of TextBox)(tela, "TxtMotivoCancto").Text = "Nota devolvida"
                    ' Contains rather than Equal: the success text must be among the messages
                    ' shown after the confirmation is answered Yes.
                    Assert.Contains("Título cancelado com sucesso", Mensagens(Sub() Clica(cancelar), DialogResult.Yes))
                    Mensagens(Sub() tela.Close())
                End Sub)
        ' PV-2 ends in situation 20 with its balance of 200 cleared to 0 and the typed reason
        ' stored. Floor keeps the balance text free of decimals.
        Assert.Equal("20 0 Nota devolvida", Valor("select situacao || ' ' || floor(saldo) || ' ' || motivo_cancto from cpag_titulo where titulo = 'PV-2'"))
        Assert.Equal("20", Valor("select to_char(situacao) from cpag_titulo where titulo = 'PV-3'"))
    End Sub
    <Fact>
    Public Sub ContasAPagarInsereAsContasDoRateioEscolhido()
        Titulo("PV-4", "PVD-4")
        Grava("delete from cust_rateio_contas where rateio = 46")
        Grava("delete from cust_rateio where codigo = 46")
        Grava("insert into cust_rateio (empresa, codigo, descricao, receita_despesa) values (1, 46, 'Rateio 046', 'D')")
        Grava("insert into cust_rateio_contas (empresa, rateio, conta, percentual) values (1, 46, '11', 30)")
        Grava("insert into cust_rateio_contas (empresa, rateio, conta, percentual) values (1, 46, '12', 70)")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Consulta("PV-4")
                    Campo(Of C1.Win.C1List.C1Combo)(tela, "cbRateioCusto").SelectedValue = 46D
                    Assert.Empty(Mensagens(Sub() Clica(Campo(Of Button)(tela, "BtInserirContas"))))
                    Dim custos As DataTable = Campo(Of DataSet)(tela, "ds").Tables("cpag_titulo_conta_custo")
                    ' The two accounts split the title's value of 300: 30 percent gives 90 and 70
                    ' percent gives 210. Each row carries the company, branch, title and pattern
                    ' of PV-4.
                    Assert.Equal({"1 1 PV-4 PVD-4 11 30 90", "1 1 PV-4 PVD-4 12 70 210"},
                                 custos.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", {"empresa", "filial", "titulo", "titulo_padrao", "conta_custo", "percentual", "valor"}.Select(Function(c) Convert.ToString(r(c))))))
                    Mensagens(Sub() tela.Close(), DialogResult.No)
                End Sub)
    End Sub
End Class
