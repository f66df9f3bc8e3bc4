Imports System.ComponentModel
Imports System.Reflection

''' <summary>
''' The store order (FormPedidoLoja, program 4615) opened from the main form: customer and product
''' lookup, a new order saved with its items, an order queried by its number, cancelled and reopened,
''' finished, printed, and its slip printed.
''' Its own orders are 4646001 to 4646006 of branch 1.
''' </summary>
Public Class PedidoLojaTests

    ''' <summary>
    ''' Private and public instance members are both included, so handlers are found by name on
    ''' FormPedidoLoja and on FormGrade whichever way they are declared.
    ''' </summary>
    Private Const Membros As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    Private Function Texto(ByVal tela As Form, ByVal nome As String) As String
        Return Campo(Of Control)(tela, nome).Text
    End Function

    ''' <summary>Runs a member of the form as its event or caller does; returns the messages shown,
    ''' answered with the given button.</summary>
    Private Function Chama(ByVal tela As Form, ByVal nome As String, ByVal resposta As DialogResult, ParamArray argumentos() As Object) As List(Of String)
        ' The search runs on the form's own type, so nome must match a member declared on that
        ' form. The arguments are passed in order as the member's parameters, usually the sender
        ' and the event arguments.
        Return Mensagens(Sub() tela.GetType().GetMethod(nome, Membros).Invoke(tela, argumentos), resposta)
    End Function

    Private Function Abre() As Form
        ' Every test opens the form from a fresh admin login. An empty result from Entra means the
        ' login showed no message.
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Dim tela As Form = Nothing
        Executa(Sub()
                    ' Program 4615 is started through the main form, and no message may appear
                    ' while it opens.
                    Assert.Empty(Mensagens(Sub() Global.Belvebex.Belvebex.Default.ExecutaPrograma("4615")))
                    tela = Aberto("FormPedidoLoja")
                End Sub)
        ' This is checked outside Executa, so a missing form fails here with a clear assertion.
        Assert.NotNull(tela)
        Return tela
    End Function

    Private Sub Fecha(ByVal tela As Form)
        ' The close is wrapped in Mensagens like the other form actions, so any message raised
        ' while the form closes is collected by it.
        Executa(Sub() Mensagens(AddressOf tela.Close))
    End Sub

    ''' <summary>Types the product and its quantity, leaving each box as the user does, and adds it.</summary>
    Private Function AdicionaProduto(ByVal tela As Form, ByVal produto As String, ByVal qtde As String) As List(Of String)
        Dim vistas As New List(Of String)
        Campo(Of Control)(tela, "pdProduto").Text = produto
        ' Each box is validated right after it is filled, in the order focus would leave them. The
        ' product validation fills the description and price, and the quantity validation fills
        ' the item value, before the add button appends the row.
        vistas.AddRange(Chama(tela, "pdProduto_Validating", DialogResult.Cancel, tela, New CancelEventArgs()))
        Campo(Of Control)(tela, "pdQtde").Text = qtde
        vistas.AddRange(Chama(tela, "pdQtde_Validating", DialogResult.Cancel, tela, New CancelEventArgs()))
        vistas.AddRange(Chama(tela, "btAddProduto_Click", DialogResult.Cancel, tela, EventArgs.Empty))
        Return vistas
    End Function

    Private Sub Pedido(ByVal pedido As String, ByVal tipo As Integer)
        ' Items are deleted before the header, and both deletes are limited to company 1, branch
        ' 1. This lets each test rebuild its own order number on every run.
        Grava("delete from coml_pedido_itens where empresa = 1 and filial = 1 and pedido = " & pedido)
        Grava("delete from coml_pedido where empresa = 1 and filial = 1 and pedido = " & pedido)
        ' The header starts in situation 0 with the given type. The tests pass 3 for an order that
        ' the screen shows as a quote and 0 for one that can be finished. Its value of 100 matches
        ' its single item.
        Grava("insert into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_pedido, condicao_pagto, valor, desconto) " &
              "values (1, 1, " & pedido & ", 2334100, 40, date '2031-07-01', 0, " & tipo & ", 1, 100, 0)")
        ' The single item is product 1001, quantity 2 at 50, so valor_item is 100. The query test
        ' reads back this quantity and this total.
        Grava("insert into coml_pedido_itens (empresa, filial, pedido, sequencia, produto, descricao, unidade, qtde, preco_unitario, valor_item, perc_desconto, perc_icms, perc_ipi, valor_custo) " &
              "values (1, 1, " & pedido & ", 1, '1001', 'Piso 60x60', 'M2', 2, 50, 100, 0, 0, 0, 20)")
    End Sub

    ''' <summary>Opens the order by its number with the query button.</summary>
    Private Function Consulta(ByVal tela As Form, ByVal pedido As String) As List(Of String)
        ' The number goes in the box before the query button's handler runs, which loads the order
        ' with that number.
        Campo(Of Control)(tela, "pdNumero").Text = pedido
        Return Chama(tela, "button3_Click", DialogResult.Cancel, tela, EventArgs.Empty)
    End Function

    <Fact>
    Public Sub ClienteBuscadoPeloCnpjEPeloCodigoDaGrade()
        Dim tela As Form = Abre()
        Executa(Sub()
                    ' The CNPJ is typed as 14 bare digits. Its validation fills both the
                    ' customer's name and code.
                    Campo(Of Control)(tela, "pdCPFCNPJ").Text = "12345678000190"
                    Assert.Empty(Chama(tela, "pdCPFCNPJ_Validating", DialogResult.Cancel, tela, New CancelEventArgs()))
                    Assert.Equal("Mercado Bom Preço Ltda", Texto(tela, "pdNomeCliente"))
                    Assert.Equal("2334100", Texto(tela, "pdCodigoCliente"))
                    ' The customers' lookup grid: a double click on a row loads that customer.
                    Dim grade As C1.Win.C1TrueDBGrid.C1TrueDBGrid = Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridConsultaCliente")
                    ' The grid's current row is set to the index in its DataTable where codigo is
                    ' 10. This relies on the grid showing the table's rows in their own order.
                    ' FindIndex gives -1 if no such customer exists.
                    grade.Row = DirectCast(grade.DataSource, DataTable).Rows.Cast(Of DataRow).ToList().FindIndex(Function(r) r("codigo").ToString = "10")
                    ' The grid is the sender and no mouse arguments are passed. The result is
                    ' checked only through the name the handler fills.
                    Chama(tela, "c1TDBGridConsultaCliente_MouseDoubleClick", DialogResult.Cancel, grade, Nothing)
                    Assert.Equal("Cliente Teste", Texto(tela, "pdNomeCliente"))
                    ' A CPF/CNPJ of no customer leaves the customer blank.
                    Assert.Empty(Chama(tela, "ConsultaCliente", DialogResult.Cancel, "", "00000000000"))
                    Assert.Equal("", Texto(tela, "pdNomeCliente"))
                End Sub)
        Fecha(tela)
    End Sub

    <Fact>
    Public Sub ProdutoEntraComOPrecoDaTabelaEUmCodigoDesconhecidoERecusado()
        Dim tela As Form = Abre()
        Executa(Sub()
                    ' A new order comes first, so the item grid holds only its header row before
                    ' the product is added.
                    Chama(tela, "btNovoPedido_Click", DialogResult.Cancel, tela, EventArgs.Empty)
                    Campo(Of Control)(tela, "pdProduto").Text = "1001"
                    Assert.Empty(Chama(tela, "pdProduto_Validating", DialogResult.Cancel, tela, New CancelEventArgs()))
                    Assert.Equal("Piso 60x60", Texto(tela, "pdDescProduto"))
                    ' The price comes from product 1001's price table: 50.
                    Assert.Equal(50.0, Convert.ToDouble(Texto(tela, "pdPrecoUnitario")))
                    Campo(Of Control)(tela, "pdQtde").Text = "3"
                    Chama(tela, "pdQtde_Validating", DialogResult.Cancel, tela, New CancelEventArgs())
                    ' The quantity validation computes the item value: 3 x 50 = 150.
                    Assert.Equal(150.0, Convert.ToDouble(Texto(tela, "pdValorItem")))
                    Assert.Empty(Chama(tela, "btAddProduto_Click", DialogResult.Cancel, tela, EventArgs.Empty))
                    Dim fg As C1.Win.C1FlexGrid.C1FlexGrid = Campo(Of C1.Win.C1FlexGrid.C1FlexGrid)(tela, "fg")
                    ' Row 0 is the grid's header and row 1 the item just added. The columns read
                    ' in these tests are 1 product, 4 quantity, 6 item value, 7 discount, 8 ICMS,
                    ' 10 delete, 13 row state and 17 lot.
                    Assert.Equal(2, fg.Rows.Count)
                    Assert.Equal("1001", fg(1, 1).ToString)
                    Assert.Equal(150.0, Convert.ToDouble(fg(1, 6)))
                    Assert.Equal("I", fg(1, 13).ToString)
                    Assert.Equal(150.0, Convert.ToDouble(Texto(tela, "pdTotal")))
                    ' A click in the delete column takes the item out of the total.
                    fg.Select(1, 10)
                    ' fg_Click acts on the selected cell, so the Select of column 10 above decides
                    ' that this click deletes.
                    Chama(tela, "fg_Click", DialogResult.Cancel, fg, EventArgs.Empty)
                    Assert.Equal("E", fg(1, 13).ToString)
                    ' The row stays in the grid with state E, and the total drops from 150 to 0
                    ' because no other item is left.
                    Assert.Equal(0.0, Convert.ToDouble(Texto(tela, "pdTotal")))

                    Campo(Of Control)(tela, "pdProduto").Text = "XYZ"
                    ' An unknown code gives exactly one message, and no other text appears with
                    ' it.
                    Assert.Equal({"Produto não cadastrado"}, Chama(tela, "pdProduto_Validating", DialogResult.Cancel, tela, New CancelEventArgs()))
                    ' The box is emptied before the form closes, so no unknown code is left in it.
                    Campo(Of Control)(tela, "pdProduto").Text = ""
                End Sub)
        Fecha(tela)
    End Sub

    <Fact>
    Public Sub DescontoDigitadoNoItemDaGradeEntraNoValorDoItemENoTotal()
        Dim tela As Form = Abre()
        Executa(Sub()
                    Chama(tela, "btNovoPedido_Click", DialogResult.Cancel, tela, EventArgs.Empty)
                    Assert.Empty(AdicionaProduto(tela, "1001", "3"))
                    ' 10 typed in the item's discount cell: 3 x 50.00 less 10% is 135.00.
                    Dim fg As C1.Win.C1FlexGrid.C1FlexGrid = Campo(Of C1.Win.C1FlexGrid.C1FlexGrid)(tela, "fg")
                    ' The cell is selected and written in code, and then fg_AfterEdit is called by
                    ' hand with the same row and column, as a typed edit would trigger it.
                    fg.Select(1, 7)
                    fg(1, 7) = "10"
                    Assert.Empty(Chama(tela, "fg_AfterEdit", DialogResult.Cancel, fg, New C1.Win.C1FlexGrid.RowColEventArgs(1, 7)))
                    ' 3 x 50 = 150, less 10% (15), gives 135. This is written back to column 6 and
                    ' carried into the total.
                    Assert.Equal(135.0, Convert.ToDouble(fg(1, 6)))
                    Assert.Equal(135.0, Convert.ToDouble(Texto(tela, "pdTotal")))
                End Sub)
        Fecha(tela)
    End Sub

    ''' <summary>Branch 1 shows the items' lots (parameter 920) and product 1001 has the lots given as
    ''' "lot quantity expiry"; 5 of it typed: each row's lot and quantity.</summary>
    Private Function ItensPorLote(ParamArray lotes() As String) As List(Of String)
        ' Product 1001's lots are replaced by the given ones. Each string is split on spaces into
        ' lot code, quantity and expiry.
        Grava("delete from esto_lote where empresa = 1 and filial = 1 and produto = '1001'")
        For Each lote As String In lotes
            Dim campos() As String = lote.Split(" "c)
            ' The third part goes into a date literal, so it must be written as year-month-day.
            ' The quantity is inserted unquoted, as a number.
            Grava("insert into esto_lote (empresa, filial, produto, lote, qtde, validade) values (1, 1, '1001', '" & campos(0) & "', " & campos(1) & ", date '" & campos(2) & "')")
        Next
        ' Parameter 920 set to S turns on the lot split for branch 1. The Finally below removes it
        ' and the lots even when an assertion fails, so other tests don't run with it.
        Grava("insert into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 920, 'S')")
        Dim itens As New List(Of String)
        Try
            Dim tela As Form = Abre()
            Executa(Sub()
                        Chama(tela, "btNovoPedido_Click", DialogResult.Cancel, tela, EventArgs.Empty)
                        Assert.Empty(AdicionaProduto(tela, "1001", "5"))
                        Dim fg As C1.Win.C1FlexGrid.C1FlexGrid = Campo(Of C1.Win.C1FlexGrid.C1FlexGrid)(tela, "fg")
                        For linha As Integer = 1 To fg.Rows.Count - 1
                            itens.Add(fg(linha, 17).ToString & " " & Convert.ToDouble(fg(linha, 4)).ToString())
                        Next
                    End Sub)
            Fecha(tela)
        Finally
            Grava("delete from sist_parametro_item where empresa = 1 and filial = 1 and campo = 920")
            Grava("delete from esto_lote where empresa = 1 and filial = 1 and produto = '1001'")
        End Try
        ' The rows are returned after the cleanup in Finally, so the caller compares them with the
        ' database already restored.
        Return itens
    End Function

    <Fact>
    Public Sub ItemTiraDosLotesPelaValidadeSoOQueCadaUmTem()
        ' Five units are needed. L46A gives all 3 it has, L46B its 1, and L46C only the last 1 of
        ' its 10, so no lot gives more than it holds.
        Assert.Equal({"L46A 3", "L46B 1", "L46C 1"}, ItensPorLote("L46A 3 2031-03-01", "L46B 1 2031-06-20", "L46C 10 2031-09-10"))
        ' The lot that expires first goes first, though another comes first by its code and by the
        ' text of its date.
        Assert.Equal({"L46B 3", "L46C 1", "L46A 1"}, ItensPorLote("L46A 10 2032-01-05", "L46B 3 2031-06-20", "L46C 1 2031-09-10"))
    End Sub

    <Fact>
    Public Sub NovoPedidoGravadoComCabecalhoEItens()
        Dim tela As Form = Abre()
        Dim pedido As String = ""
        Executa(Sub()
                    Chama(tela, "btNovoPedido_Click", DialogResult.Cancel, tela, EventArgs.Empty)
                    ' The customer is loaded by the same CNPJ used in the lookup test, which
                    ' carries customer 2334100.
                    Chama(tela, "ConsultaCliente", DialogResult.Cancel, "", "12345678000190")
                    Assert.Empty(AdicionaProduto(tela, "1001", "4"))
                    ' Without a customer the order is not saved.
                    Dim nome As String = Texto(tela, "pdNomeCliente")
                    ' The name is emptied to check that the save is refused. It is restored right
                    ' after, so the later saves get past this check.
                    Campo(Of Control)(tela, "pdNomeCliente").Text = ""
                    ' Every save is answered Yes. Here the two validation messages come instead of
                    ' a confirmation.
                    Assert.Equal({"Favor informar o nome do cliente", "Favor corrigir os erros antes de gravar"},
                                 Chama(tela, "btGravar_Click", DialogResult.Yes, tela, EventArgs.Empty))
                    Campo(Of Control)(tela, "pdNomeCliente").Text = nome
                    ' An ICMS typed as "18%" fails the item's save: the error shows and the item
                    ' stays on the screen, to be corrected and saved again.
                    Dim fg As C1.Win.C1FlexGrid.C1FlexGrid = Campo(Of C1.Win.C1FlexGrid.C1FlexGrid)(tela, "fg")
                    fg.Select(1, 8)
                    ' "18%" passes the grid edit but fails when the item is saved.
                    fg(1, 8) = "18%"
                    Assert.Empty(Chama(tela, "fg_AfterEdit", DialogResult.Cancel, fg, New C1.Win.C1FlexGrid.RowColEventArgs(1, 8)))
                    Dim vistas As List(Of String) = Chama(tela, "btGravar_Click", DialogResult.Yes, tela, EventArgs.Empty)
                    ' Index 1 is checked because the first message shown is the save confirmation.
                    Assert.StartsWith("Erro: ", vistas(1))
                    ' The failed item is still in row 1 with state I: not lost, and not marked as
                    ' saved.
                    Assert.Equal(2, fg.Rows.Count)
                    Assert.Equal("I", fg(1, 13).ToString)
                    fg(1, 8) = "18"
                    ' With the ICMS corrected, the confirmation is the only message.
                    Assert.Equal({"Confirma a gravação do pedido? "}, Chama(tela, "btGravar_Click", DialogResult.Yes, tela, EventArgs.Empty))
                    ' The number is read from the screen after the save, where the saved order's
                    ' number appears.
                    pedido = Texto(tela, "pdNumero")
                    ' The saved order is read back on the screen.
                    Assert.Equal("Em aberto", Texto(tela, "pdDescSituacao"))
                    Assert.Equal(2, fg.Rows.Count)
                    ' State N shows the item was read back from the database after the save.
                    Assert.Equal("N", fg(1, 13).ToString)
                End Sub)
        Fecha(tela)
        Assert.NotEqual("", pedido)
        ' The customer's own representative comes with it.
        Assert.Equal(Valor("select codigo || ' ' || repres from v_coml_cliente where codigo = 2334100"),
                     Valor("select cliente || ' ' || repres from coml_pedido where empresa = 1 and filial = 1 and pedido = '" & pedido & "'"))
        ' 4 x 50 = 200. Rounding and to_char make the compared text independent of decimal
        ' formatting.
        Assert.Equal("1001 4 200", Valor("select concat(produto, ' ', to_char(round(qtde)), ' ', to_char(round(valor_item))) from coml_pedido_itens where empresa = 1 and filial = 1 and pedido = '" & pedido & "'"))
    End Sub

    <Fact>
    Public Sub PedidoConsultadoPeloNumeroComClienteTipoEItens()
        Pedido("4646001", 3)
        Dim tela As Form = Abre()
        Executa(Sub()
                    Assert.Empty(Consulta(tela, "4646001"))
                    Assert.Equal("Mercado Bom Preço Ltda", Texto(tela, "pdNomeCliente"))
                    Assert.Equal("Em aberto", Texto(tela, "pdDescSituacao"))
                    ' Type 3, written by Pedido, is read back as a quote, so this radio button is
                    ' checked.
                    Assert.True(Campo(Of RadioButton)(tela, "RBOrcamento").Checked)
                    Dim fg As C1.Win.C1FlexGrid.C1FlexGrid = Campo(Of C1.Win.C1FlexGrid.C1FlexGrid)(tela, "fg")
                    Assert.Equal(2, fg.Rows.Count)
                    Assert.Equal("1001", fg(1, 1).ToString)
                    Assert.Equal(2.0, Convert.ToDouble(fg(1, 4)))
                    ' 2 x 50 = 100, from the single item Pedido inserted.
                    Assert.Equal(100.0, Convert.ToDouble(Texto(tela, "pdTotal")))
                    ' A quote is never finished.
                    Assert.Equal({"Orçamentos não podem ser finalizados. Verifique o tipo de pedido acima nesta tela"},
                                 Chama(tela, "btFinalizar_Click", DialogResult.Yes, tela, EventArgs.Empty))
                End Sub)
        Fecha(tela)
    End Sub

    <Fact>
    Public Sub PedidoCanceladoSoUmaVezEReaberto()
        Pedido("4646002", 3)
        Dim tela As Form = Abre()
        Executa(Sub()
                    Assert.Empty(Consulta(tela, "4646002"))
                    ' The confirmation is answered Yes, and one of the messages shown starts with
                    ' "0-Pedido cancelado". After that the items group is disabled.
                    Assert.Contains("0-Pedido cancelado", Chama(tela, "btCancelar_Click", DialogResult.Yes, tela, EventArgs.Empty))
                    Assert.Equal("Cancelado", Texto(tela, "pdDescSituacao"))
                    Assert.False(Campo(Of GroupBox)(tela, "gpItens").Enabled)
                    ' A second cancel is refused with this single message and no confirmation.
                    Assert.Equal({"Este pedido já está cancelado"}, Chama(tela, "btCancelar_Click", DialogResult.Yes, tela, EventArgs.Empty))
                    ' Situation 1 is the cancelled state in the database, checked while the form
                    ' is still open.
                    Assert.Equal("1", Valor("select to_char(situacao) from coml_pedido where empresa = 1 and filial = 1 and pedido = 4646002"))
                    Chama(tela, "bt_reabrir_Click", DialogResult.Yes, tela, EventArgs.Empty)
                    Assert.Equal("Em aberto", Texto(tela, "pdDescSituacao"))
                    Assert.True(Campo(Of GroupBox)(tela, "gpItens").Enabled)
                    ' A second reopen is refused in the same way as a second cancel.
                    Assert.Equal({"Este pedido já está aberto"}, Chama(tela, "bt_reabrir_Click", DialogResult.Yes, tela, EventArgs.Empty))
                End Sub)
        Fecha(tela)
        ' After the reopen, the database holds situation 0 again.
        Assert.Equal("0", Valor("select to_char(situacao) from coml_pedido where empresa = 1 and filial = 1 and pedido = 4646002"))
    End Sub

    <Fact>
    Public Sub PedidoFinalizadoGeraOsTitulosEFicaFechado()
        ' Titles from earlier runs are removed first, so the sum checked at the end counts only
        ' this finish.
        Grava("delete from crec_titulo where empresa = 1 and filial = 1 and pedido = '4646003'")
        Grava("delete from coml_pedido_titulo where empresa = 1 and filial = 1 and pedido = 4646003")
        ' Type 0 makes an order that can be finished, unlike the quotes above.
        Pedido("4646003", 0)
        Dim tela As Form = Abre()
        Executa(Sub()
                    Assert.Empty(Consulta(tela, "4646003"))
                    ' The item's quantity changed to 3, with its ICMS typed as "18%": the item fails
                    ' to save, so the order is not finished and the item stays to be corrected.
                    Dim fg As C1.Win.C1FlexGrid.C1FlexGrid = Campo(Of C1.Win.C1FlexGrid.C1FlexGrid)(tela, "fg")
                    fg.Select(1, 4)
                    ' The quantity is raised to 3 and AfterEdit is called, so the item value
                    ' becomes 150.
                    fg(1, 4) = "3"
                    Assert.Empty(Chama(tela, "fg_AfterEdit", DialogResult.Cancel, fg, New C1.Win.C1FlexGrid.RowColEventArgs(1, 4)))
                    ' The bad ICMS is written without calling AfterEdit and goes straight into the
                    ' finishing save.
                    fg(1, 8) = "18%"
                    Dim vistas As List(Of String) = Chama(tela, "btFinalizar_Click", DialogResult.Yes, tela, EventArgs.Empty)
                    ' Index 1 is checked because index 0 is the finishing confirmation. The order
                    ' stays open with the item in state I.
                    Assert.StartsWith("Erro: ", vistas(1))
                    Assert.Equal("Em aberto", Texto(tela, "pdDescSituacao"))
                    Assert.Equal("I", fg(1, 13).ToString)
                    fg(1, 8) = "18"
                    ' The same finish is tried again with the ICMS corrected.
                    vistas = Chama(tela, "btFinalizar_Click", DialogResult.Yes, tela, EventArgs.Empty)
                    Assert.Equal("Confirma a finalização do pedido? ", vistas(0))
                    Assert.StartsWith("0-Pedido finalizado. Título padrão: ", vistas(1))
                    Assert.Equal("Finalizado", Texto(tela, "pdDescSituacao"))
                    Assert.False(Campo(Of GroupBox)(tela, "gpItens").Enabled)
                    ' A finished order is not finished again.
                    Assert.Equal({"Somente pedidos em aberto podem ser finalizados"}, Chama(tela, "btFinalizar_Click", DialogResult.Yes, tela, EventArgs.Empty))
                End Sub)
        Fecha(tela)
        ' Situation 2 is the finished state.
        Assert.Equal("2", Valor("select to_char(situacao) from coml_pedido where empresa = 1 and filial = 1 and pedido = 4646003"))
        ' The titles add up to 150, the edited 3 x 50, not the 100 Pedido inserted.
        Assert.Equal("150", Valor("select to_char(round(sum(valor))) from crec_titulo where empresa = 1 and filial = 1 and pedido = '4646003'"))
    End Sub

    <Fact>
    Public Sub PedidoFaturadoFinalizadoAbreOEmissorDeNotas()
        ' Branch 1 invoices its orders (814) through program 3000 (813).
        Grava("insert into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 813, 'S')")
        ' Both parameters are inserted before the Try, and the Finally deletes both.
        Grava("insert into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 814, 'S')")
        ' The current folder setting is kept so the Finally can restore it.
        Dim programas As Object = Global.Belvebex.My.MySettings.Default("PastaProgramas")
        Try
            Grava("delete from crec_titulo where empresa = 1 and filial = 1 and pedido = '4646006'")
            Grava("delete from coml_pedido_titulo where empresa = 1 and filial = 1 and pedido = 4646006")
            Pedido("4646006", 0)
            Dim vistas As List(Of String) = Nothing
            Dim tela As Form = Abre()
            ' The programs' folder, above this edition's (the setting is relative to the runner's folder here).
            Global.Belvebex.My.MySettings.Default("PastaProgramas") = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..")
            Executa(Sub()
                        Assert.Empty(Consulta(tela, "4646006"))
                        ' Choosing S in cbFaturar asks for the order to be invoiced when it is
                        ' finished.
                        Campo(Of C1.Win.C1List.C1Combo)(tela, "cbFaturar").SelectedValue = "S"
                        vistas = Chama(tela, "btFinalizar_Click", DialogResult.Yes, tela, EventArgs.Empty)
                    End Sub)
            Fecha(tela)
            ' Exactly two messages are expected, the confirmation and the finish. If not, all of
            ' them are joined into the failure text.
            Assert.True(vistas.Count = 2, String.Join(" | ", vistas))
            Assert.StartsWith("0-Pedido finalizado", vistas(1))
            ' QuavoVex.exe, started from the programs' folder for the order's branch.
            Dim emissor As Integer = 0
            ' The test polls up to 100 times, 100 ms apart, which is about ten seconds, for the
            ' issuer process to appear.
            For i As Integer = 1 To 100
                ' On Linux each running process has a directory under /proc named by its numeric
                ' id. Its cmdline file holds the arguments separated by NUL characters.
                For Each pasta As String In Directory.GetDirectories("/proc").Where(Function(p) Path.GetFileName(p).All(AddressOf Char.IsDigit))
                    Try
                        ' A process can exit between the listing and this read. The IOException is
                        ' then ignored and the scan moves on.
                        Dim linha As String() = File.ReadAllText(pasta & "/cmdline").Split(ChrW(0))
                        ' A process matches when one argument is the issuer's full path in the
                        ' parent folder and another is exactly -f1.
                        If linha.Contains(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "QuavoVex.exe")) AndAlso linha.Contains("-f1") Then emissor = CInt(Path.GetFileName(pasta))
                    Catch ex As IOException
                    End Try
                Next
                If emissor <> 0 Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.NotEqual(0, emissor)
            ' The issuer is killed so it does not keep running after the test.
            Process.GetProcessById(emissor).Kill()
        Finally
            Global.Belvebex.My.MySettings.Default("PastaProgramas") = programas
            Grava("delete from sist_parametro_item where empresa = 1 and filial = 1 and campo in (813, 814)")
        End Try
    End Sub

    <Fact>
    Public Sub ImprimirGravaOPedidoEChamaORelatorioDoPedido()
        Pedido("4646004", 3)
        ' The report log is deleted so that Registro finds only this run's report call.
        File.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rwrun60.log"))
        Dim tela As Form = Abre()
        Executa(Sub()
                    Assert.Empty(Consulta(tela, "4646004"))
                    Campo(Of Control)(tela, "pdOBS").Text = "Entregar pela manhã"
                    ' The observation is typed before printing. The database check after the form
                    ' closes shows the print saved it.
                    Assert.Empty(Chama(tela, "btImprimir_Click", DialogResult.Cancel, tela, EventArgs.Empty))
                End Sub)
        Fecha(tela)
        Dim linha As String = Registro("rwrun60", "rel1993.rep")
        ' The trailing space keeps a longer order number that starts with 4646004 from matching.
        Assert.Contains("p_pedido_inicial=4646004 ", linha)
        Assert.Contains("p_pedido_final=4646004 ", linha)
        Assert.Equal("Entregar pela manhã", Valor("select obs from coml_pedido where empresa = 1 and filial = 1 and pedido = 4646004"))
    End Sub

    <Fact>
    Public Sub BoletoDoPedidoFinalizadoSaiPelaContaEscolhida()
        Pedido("4646005", 0)
        ' The order is put straight into situation 2, so it counts as finished without going
        ' through the finish.
        Grava("update coml_pedido set situacao = 2 where empresa = 1 and filial = 1 and pedido = 4646005")
        ' Any old title of the order is removed before one is inserted with account 3 and its bar
        ' code.
        Grava("delete from crec_titulo where empresa = 1 and filial = 1 and pedido = '4646005'")
        ' The title of the finished order, with the bar code its account (3, Sicoob) gave it.
        Grava("insert into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, pedido, cliente, repres, situacao, titulo_padrao, codigo_barras, conta_banco) " &
              "values (1, 1, '4646005/1', sysdate, sysdate + interval 30 day, 100, 100, '4646005', 2334100, 40, 0, '4646005', '75691234500000100004646005000000000000000001', '3')")
        ' The log is deleted so that Registro reads only the slip's report call.
        File.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rwrun60.log"))
        Dim contas As New List(Of String)
        Dim tela As Form = Abre()
        Executa(Sub()
                    Assert.Empty(Consulta(tela, "4646005"))
                    ' The slip button is enabled for this finished order.
                    Assert.True(Campo(Of Button)(tela, "btBoleto").Enabled)
                    ' The account picker (FormGrade, shown modal): account 3 is picked as the user
                    ' clicks its row and confirms.
                    Dim escolhe As New Windows.Forms.Timer With {.Interval = 100}
                    ' The picker is modal, so btBoleto_Click does not return until it closes. A
                    ' Windows Forms timer still ticks in the modal loop on the same thread, and it
                    ' drives the picker.
                    AddHandler escolhe.Tick, Sub()
                                                 Dim grade As Form = Aberto("FormGrade")
                                                 ' The timer keeps ticking until the picker exists
                                                 ' and is visible.
                                                 If grade Is Nothing OrElse Not grade.Visible Then Exit Sub
                                                 ' The timer is stopped first, so no second tick acts
                                                 ' on the picker while it is being confirmed.
                                                 escolhe.Stop()
                                                 Dim grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid = Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(grade, "c1TDBGridGrade")
                                                 ' Every offered account code is recorded, so the
                                                 ' offered list can be asserted after the form
                                                 ' closes.
                                                 contas.AddRange(Campo(Of DataSet)(grade, "ds").Tables("grade").Rows.Cast(Of DataRow).Select(Function(r) r("codigo").ToString))
                                                 ' IndexOf gives the grid row only if the grid shows
                                                 ' the table's rows in their own order.
                                                 grid.Row = contas.IndexOf("3")
                                                 ' BeforeColEdit on column 0 is raised on the chosen
                                                 ' row, as the user's click on it would raise it.
                                                 grade.GetType().GetMethod("c1TDBGridGrade_BeforeColEdit", Membros).Invoke(grade, New Object() {grid, New C1.Win.C1TrueDBGrid.BeforeColEditEventArgs(0, Nothing)})
                                                 ' Confirming closes the picker, and btBoleto_Click
                                                 ' then carries on with the chosen account.
                                                 grade.GetType().GetMethod("BtConfirmar_Click", Membros).Invoke(grade, New Object() {grade, EventArgs.Empty})
                                             End Sub
                    escolhe.Start()
                    Dim vistas As List(Of String) = Chama(tela, "btBoleto_Click", DialogResult.Cancel, tela, EventArgs.Empty)
                    ' The timer is disposed once the slip's handler has returned.
                    escolhe.Dispose()
                    ' Only an error or the no-account message fails the test. Any other message is
                    ' allowed.
                    Assert.DoesNotContain(vistas, Function(m) m.StartsWith("Erro") OrElse m = "Nenhuma conta selecionada")
                End Sub)
        Fecha(tela)
        ' Only accounts that print slips (cnb not 0) are offered.
        Assert.Contains("3", contas)
        ' Account 1 does not print slips, so it must not be among those offered.
        Assert.DoesNotContain("1", contas)
        Dim linha As String = Registro("rwrun60", "PARAMFORM")
        ' The logged report call must name the slip report and carry the bank parameter of the
        ' chosen account.
        Assert.Contains("rel0119-ideal.rep", linha)
        Assert.Contains("p_banco=756", linha)
    End Sub
End Class
