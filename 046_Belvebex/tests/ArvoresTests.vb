Imports System.Reflection
Imports C1.Win.C1FlexGrid

''' <summary>
''' The tree reports on C1FlexDataTree and C1FlexGrid, opened by number from the main form as the
''' user starts them, on the rows of db/seed.sql.
''' </summary>
Public Class ArvoresTests

    ''' <summary>Runs a button's handler as its click does; returns the messages shown.</summary>
    Private Function Clica(ByVal tela As Form, ByVal metodo As String) As List(Of String)
        ' The lookup covers both private and public instance handlers. The form itself is passed
        ' as sender with EventArgs.Empty, matching the usual (sender, e) signature. A misspelt
        ' name makes GetMethod return Nothing, so the call throws instead of passing quietly. An
        ' overloaded name makes GetMethod throw as well.
        Return Mensagens(Sub() tela.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance) _
                                  .Invoke(tela, New Object() {tela, EventArgs.Empty}))
    End Function

    ''' <summary>Runs a member of the form as its event or caller does, answering Yes; returns the messages shown.</summary>
    Private Function Chama(ByVal tela As Form, ByVal metodo As String, ByVal ParamArray argumentos() As Object) As List(Of String)
        ' Unlike Clica, the arguments go through exactly as given, so the caller supplies sender
        ' and event args or plain parameters. This lets one helper drive handlers and ordinary
        ' members such as ConsultaCliente.
        Return Mensagens(Sub() tela.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance) _
                                  .Invoke(tela, argumentos), DialogResult.Yes)
    End Function

    ''' <summary>The visible rows of the grid, each as the given columns joined by "|".</summary>
    Private Function Linhas(ByVal grade As C1FlexGrid, ByVal ParamArray colunas As Integer()) As String()
        ' The range starts at 1 and takes Count - 1 rows, so grid row 0, the header, is never
        ' read. Visibility of grid row i is looked up at index i - 1. Convert.ToString turns empty
        ' cells into "", so an item row with nothing in column 1 joins as "|1001|2|100|110".
        Return Enumerable.Range(1, grade.Rows.Count - 1).Where(Function(i) DirectCast(grade, DataGridView).Rows(i - 1).Visible) _
            .Select(Function(i) String.Join("|", colunas.Select(Function(c) Convert.ToString(grade(i, c))))).ToArray()
    End Function

    <Fact>
    Public Sub FaturamentoAgrupaAsNotasPorRepresentanteMesECliente()
        ' Every test here logs out with Sai and logs back in as admin. The empty list from Entra
        ' means the login itself showed no message.
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    ' Program 217 is asked for by number and opens the notes tree form; Campo then
                    ' reaches its controls by name.
                    Dim tela As Form = Abre("217", "FormRelatNFArvore")
                    ' The period is May 2032, the month the seed notes fall in, so the totals
                    ' below depend only on those rows.
                    Campo(Of DateTimePicker)(tela, "data_inicial").Value = New DateTime(2032, 5, 1)
                    Campo(Of DateTimePicker)(tela, "data_final").Value = New DateTime(2032, 5, 31)
                    ' An empty list means generating the query showed no message box, neither an
                    ' error nor an empty-result notice.
                    Assert.Empty(Clica(tela, "BtGerarConsulta_1_Click"))
                    ' The assert below reads the label, quantity, sale, note value and share
                    ' columns. Sales 200 + 100 give the 300 total, note values 200 + 110 give 310,
                    ' and the shares are 200 / 300 and 100 / 300 of 100, written with a comma
                    ' decimal separator.
                    Dim grade As C1FlexGrid = Campo(Of C1FlexGrid)(tela, "fg")
                    ' Representative, month, client and note levels, each with its quantity, sale and note values and share.
                    Assert.Equal({"Total Geral|3|300|310|100", "Representante: Supervisor Teste Fone: 41-3333-0050|1|200|200|66,6666666666666", _
                                  "Representante: Vendedor Teste Fone: 41-3333-0040|2|100|110|33,3333333333333"}, Linhas(grade, 1, 9, 10, 11, 12))
                    ' Four expand clicks open the month, client, note and item levels under each
                    ' representative.
                    For i As Integer = 1 To 4
                        Clica(tela, "bt_expandir_Click")
                    Next
                    Dim linhasNotas As String() = Linhas(grade, 1, 6, 9, 10, 11)
                    ' The 11 rows are the total plus five per representative: representative,
                    ' month, client, note and item. Each representative has a single note here.
                    Assert.Equal(11, linhasNotas.Length)
                    ' Index 9 is the second representative's note, which carries its label in
                    ' column 1 and nothing in the product column 6. Its quantity of 2 and values
                    ' of 100 and 110 equal that representative's totals above.
                    Assert.Equal("NF: 46001-46 emitida em: 2032-05-10 00:00:00 Tipo de nota: Venda - NORMAL||2|100|110", linhasNotas(9))
                    ' The item row under that note leaves the label empty and shows product 1001
                    ' with the same quantity and values.
                    Assert.Equal("|1001|2|100|110", linhasNotas(10))
                    tela.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub FaturamentoDoGrupoDeixaForaAFilialDeOutraEmpresaDoGrupo()
        ' Group 46 of company 1 branch 1 holds company 1 branch 1 and company 2 branch 2; a sale of
        ' company 1 branch 2 in June 2032 is outside it.
        Grava("delete from coml_nota_itens where empresa = 1 and filial = 2 and nota_fiscal = 46003")
        ' The deletes undo the inserts below in reverse order, items before their note and group
        ' items before their group. This makes the test repeatable on a database that kept an
        ' earlier run's rows.
        Grava("delete from coml_nota where empresa = 1 and filial = 2 and nota_fiscal = 46003")
        Grava("delete from sist_grupo_empresa_item where grupo_empresa = 46")
        Grava("delete from sist_grupo_empresa where codigo = 46")
        ' Group 46 itself belongs to company 1 branch 1.
        Grava("insert into sist_grupo_empresa (empresa, filial, codigo, descricao) values (1, 1, 46, 'Grupo 046')")
        ' In a group item, empresa1 and filial1 repeat the owning company and branch, while
        ' empresa and filial name the member. Branch 2 of company 1 is never added.
        Grava("insert into sist_grupo_empresa_item (grupo_empresa, empresa1, filial1, empresa, filial) values (46, 1, 1, 1, 1)")
        Grava("insert into sist_grupo_empresa_item (grupo_empresa, empresa1, filial1, empresa, filial) values (46, 1, 1, 2, 2)")
        ' This is a June 2032 sale of 50 from company 1 branch 2, the branch outside the group. It
        ' uses the same representative 40 and note type 46 style as the seed notes.
        Grava("insert into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, repres, nat_operacao, entrada_saida, situacao, tipo_nota, valor_nota, valor_item_produto) " &
              "values (1, 2, 46003, '46', date '2032-06-15', 2334100, 40, '5102', 'S', 0, 46, 50, 50)")
        ' One item at unit price 50 gives the item value of 50, matching valor_nota and
        ' valor_item_produto on the note.
        Grava("insert into coml_nota_itens (empresa, filial, nota_fiscal, serie, produto, descricao, qtde, preco_unitario, valor_item) values (1, 2, 46003, '46', '1001', 'Piso 60x60', 1, 50, 50)")
        ' The rows are written before logging in, so the report reads them once the form
        ' generates.
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Abre("217", "FormRelatNFArvore")
                    Campo(Of DateTimePicker)(tela, "data_inicial").Value = New DateTime(2032, 5, 1)
                    ' The period runs through June on purpose, so the branch 2 note would be
                    ' counted if the group did not filter it out.
                    Campo(Of DateTimePicker)(tela, "data_final").Value = New DateTime(2032, 6, 30)
                    ' The D suffix passes the group code as a Decimal rather than an Integer.
                    Campo(Of ComboBox)(tela, "cbGrupoEmpresas").SelectedValue = 46D
                    Assert.Empty(Clica(tela, "BtGerarConsulta_1_Click"))
                    ' The total stays at 3|300|310, the same as May alone. With the branch 2 note
                    ' included it would read 4|350|360.
                    Assert.Equal("Total Geral|3|300|310", Linhas(Campo(Of C1FlexGrid)(tela, "fg"), 1, 9, 10, 11)(0))
                    tela.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub FaturamentoExpandeSoAGradeDaGuiaSelecionada()
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Abre("217", "FormRelatNFArvore")
                    Campo(Of DateTimePicker)(tela, "data_inicial").Value = New DateTime(2032, 5, 1)
                    Campo(Of DateTimePicker)(tela, "data_final").Value = New DateTime(2032, 5, 31)
                    ' The products tab is selected before generating, so fgProduto is the grid
                    ' that gets filled.
                    Dim produtos As C1.Win.C1Command.C1DockingTabPage = Campo(Of C1.Win.C1Command.C1DockingTabPage)(tela, "GuiaProdutos")
                    Dim guias As TabControl = DirectCast(produtos.Parent, TabControl)
                    guias.SelectedTab = produtos
                    Assert.Empty(Clica(tela, "BtGerarConsulta_1_Click"))
                    Dim grade As C1FlexGrid = Campo(Of C1FlexGrid)(tela, "fgProduto")
                    ' Column 1 of the visible rows of the product tree is captured before any
                    ' expand click.
                    Dim antes As String() = Linhas(grade, 1)
                    ' One click on the notes tab and one on the product curve leave the product tree as it was.
                    guias.SelectedTab = Campo(Of C1.Win.C1Command.C1DockingTabPage)(tela, "GuiaNotas")
                    Clica(tela, "bt_expandir_Click")
                    guias.SelectedTab = Campo(Of C1.Win.C1Command.C1DockingTabPage)(tela, "GuiaCurvaProdutos")
                    Clica(tela, "bt_expandir_Click")
                    ' Going back to the products tab before comparing shows only that the clicks
                    ' made on the other tabs left this grid's visible rows unchanged.
                    guias.SelectedTab = produtos
                    Assert.Equal(antes, Linhas(grade, 1))
                    tela.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub PedidosAgrupaPorRepresentanteMesClienteEPedidoComMargem()
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    ' Program 142 opens the orders tree, the counterpart of 217 for orders instead
                    ' of notes.
                    Dim tela As Form = Abre("142", "FormRelatPedidoArvore")
                    Campo(Of DateTimePicker)(tela, "data_inicial").Value = New DateTime(2032, 5, 1)
                    Campo(Of DateTimePicker)(tela, "data_final").Value = New DateTime(2032, 5, 31)
                    Assert.Empty(Clica(tela, "BtGerarConsulta_1_Click"))
                    ' The assert below reads columns 8 to 12 and 14. Gross 300 less discount 0
                    ' gives the sale of 300, cost 150 + 80 gives 230, and the shares are 200 / 300
                    ' and 100 / 300. The margin in column 13 is not read at this level.
                    Dim grade As C1FlexGrid = Campo(Of C1FlexGrid)(tela, "fg")
                    ' Per representative: quantity, gross, discount, sale, cost, margin and share of the sales.
                    Assert.Equal({"Total Geral|3|300|0|300|230|100", "Representante: Supervisor Teste|1|200|0|200|150|66,6666666666666", _
                                  "Representante: Vendedor Teste|2|100|0|100|80|33,3333333333333"}, Linhas(grade, 1, 8, 9, 10, 11, 12, 14))
                    ' As in the notes tree, four clicks open the month, client, order and item
                    ' levels.
                    For i As Integer = 1 To 4
                        Clica(tela, "bt_expandir_Click")
                    Next
                    ' These columns are the label, product, description, quantity, sale, cost and
                    ' margin.
                    Dim linhasPedidos As String() = Linhas(grade, 1, 6, 7, 8, 11, 12, 13)
                    Assert.Equal(11, linhasPedidos.Length)
                    ' The margin of 25 matches (100 - 80) / 80 x 100, the profit over cost. The
                    ' order label carries the order number, its date and the type VENDA.
                    Assert.Equal("Pedido: 46001 emitido em: 2032-05-10 00:00:00 Tipo do pedido: VENDA|||2|100|80|25", linhasPedidos(9))
                    Assert.Equal("|1001|Piso 60x60|2|100|80|25", linhasPedidos(10))
                    tela.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub PedidosPorProdutoExportaEImprimeAGradeDosProdutos()
        ' The export target sits in the temp folder under a fixed name.
        Dim arquivo As String = Path.Combine(Path.GetTempPath(), "PedidosProdutos046.xls")
        File.Delete(arquivo)
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Abre("142", "FormRelatPedidoArvore")
                    Campo(Of DateTimePicker)(tela, "data_inicial").Value = New DateTime(2032, 5, 1)
                    Campo(Of DateTimePicker)(tela, "data_final").Value = New DateTime(2032, 5, 31)
                    Dim produtos As C1.Win.C1Command.C1DockingTabPage = Campo(Of C1.Win.C1Command.C1DockingTabPage)(tela, "GuiaProdutos")
                    DirectCast(produtos.Parent, TabControl).SelectedTab = produtos
                    Assert.Empty(Clica(tela, "BtGerarConsulta_1_Click"))
                    ' ComArquivo is given the form, the target path and the click to perform. The
                    ' export must show exactly the success message and nothing else.
                    Assert.Equal({"Relatório exportado com sucesso"}, ComArquivo(tela, arquivo, Sub() Campo(Of Button)(tela, "BtExportarExcel_1").PerformClick()))
                    ' The export must hold the product description from the products grid, not the
                    ' order tree.
                    Assert.Contains("Piso 60x60", File.ReadAllText(arquivo))
                    ' Printing must yield the single entry "rel0142".
                    Assert.Equal({"rel0142"}, ComArquivo(tela, arquivo, Sub() Campo(Of Button)(tela, "BtImprimir_1").PerformClick()))
                    tela.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub PedidoGravadoEFinalizadoNa4615ApareceComoVendaEComSeusTitulos()
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    ' A new order of two instalments from 10/04/2036, saved and finished in 4615.
                    Dim pedidoLoja As Form = Abre("4615", "FormPedidoLoja")
                    ' Each call goes through Chama, so any confirmation shown along the way is
                    ' answered Yes.
                    Chama(pedidoLoja, "btNovoPedido_Click", pedidoLoja, EventArgs.Empty)
                    ' ConsultaCliente receives an empty first argument and the client's document
                    ' number as the second.
                    Chama(pedidoLoja, "ConsultaCliente", "", "12345678000190")
                    Campo(Of Control)(pedidoLoja, "pdProduto").Text = "1001"
                    ' Setting Text does not raise Validating, which WinForms raises only when
                    ' focus leaves the control. The product and quantity handlers are therefore
                    ' run by hand after each value is typed.
                    Chama(pedidoLoja, "pdProduto_Validating", pedidoLoja, New ComponentModel.CancelEventArgs())
                    Campo(Of Control)(pedidoLoja, "pdQtde").Text = "2"
                    Chama(pedidoLoja, "pdQtde_Validating", pedidoLoja, New ComponentModel.CancelEventArgs())
                    Chama(pedidoLoja, "btAddProduto_Click", pedidoLoja, EventArgs.Empty)
                    Campo(Of Control)(pedidoLoja, "pdParcelas").Text = "2"
                    Campo(Of DateTimePicker)(pedidoLoja, "pdVencto").Value = New DateTime(2036, 4, 10)
                    ' Saving shows only its confirmation prompt, which Chama answers Yes.
                    Assert.Equal({"Confirma a gravação do pedido? "}, Chama(pedidoLoja, "btGravar_Click", pedidoLoja, EventArgs.Empty))
                    ' Finishing may show several messages; only the last must start with "0-Pedido
                    ' finalizado".
                    Assert.StartsWith("0-Pedido finalizado", Chama(pedidoLoja, "btFinalizar_Click", pedidoLoja, EventArgs.Empty).Last())
                    ' The order number is read after saving and finishing, when pdNumero holds the
                    ' number that was stored.
                    Dim pedido As String = Campo(Of Control)(pedidoLoja, "pdNumero").Text
                    ' Closing goes through Mensagens, so any prompt on close is captured instead
                    ' of blocking the test.
                    Mensagens(AddressOf pedidoLoja.Close)

                    ' 142 lists it under its default type, Venda.
                    Dim tela As Form = Abre("142", "FormRelatPedidoArvore")
                    ' The type combo starts on "P", and the order is listed under that default
                    ' with no change.
                    Assert.Equal("P", Campo(Of ComboBox)(tela, "cbTipoPedido").SelectedValue)
                    ' AddDays(1 - Day) gives the first of the current month; on the 17th it adds
                    ' -16. Together with today as the end, the range covers the order just made,
                    ' whatever day the test runs.
                    Campo(Of DateTimePicker)(tela, "data_inicial").Value = DateTime.Today.AddDays(1 - DateTime.Today.Day)
                    Campo(Of DateTimePicker)(tela, "data_final").Value = DateTime.Today
                    Assert.Empty(Clica(tela, "BtGerarConsulta_1_Click"))
                    For i As Integer = 1 To 4
                        Clica(tela, "bt_expandir_Click")
                    Next
                    ' The date in the label depends on the day of the run, so only the label's
                    ' start with the number and its end with the type are matched.
                    Assert.Contains(Linhas(Campo(Of C1FlexGrid)(tela, "fg"), 1), _
                                    Function(l) l.StartsWith("Pedido: " & pedido & " emitido em: ") AndAlso l.EndsWith(" Tipo do pedido: VENDA"))
                    tela.Close()

                    ' 952 lists its titles by their due months.
                    tela = Abre("952", "FormRelContasReceber")
                    ' April to May 2036 spans both instalment due dates.
                    Campo(Of DateTimePicker)(tela, "data_inicial").Value = New DateTime(2036, 4, 1)
                    Campo(Of DateTimePicker)(tela, "data_final").Value = New DateTime(2036, 5, 31)
                    Dim pagina As C1.Win.C1Command.C1DockingTabPage = Campo(Of C1.Win.C1Command.C1DockingTabPage)(tela, "GuiaVencto")
                    DirectCast(pagina.Parent, TabControl).SelectedTab = pagina
                    Assert.Empty(Clica(tela, "BtGerarConsulta_1_Click"))
                    ' Titles are named order/instalment, here /1 due in April and /2 due in May,
                    ' each of 50. The Where keeps only this order's titles, since others may share
                    ' those months.
                    Assert.Equal({"|2036/April|" & pedido & "/1|50", "|2036/May|" & pedido & "/2|50"}, _
                                 Linhas(Campo(Of C1FlexGrid)(tela, "fgVencto"), 1, 2, 3, 10).Where(Function(l) l.Contains("|" & pedido & "/")))
                    tela.Close()
                End Sub)
    End Sub

    ''' <summary>Receipts of March and April 2021 and a payment of March, made here.</summary>
    Private Sub Pagamentos()
        ' All rows of this helper use titles starting with AFV-, so deleting by that prefix clears
        ' an earlier run. Payment rows are removed before their titles.
        Grava("delete from crec_titulo_pagto where titulo like 'AFV-%'")
        Grava("delete from crec_titulo where titulo like 'AFV-%'")
        Grava("delete from cpag_titulo_pagto where titulo like 'AFV-%'")
        Grava("delete from cpag_titulo_conta_custo where titulo like 'AFV-%'")
        Grava("delete from cpag_titulo where titulo like 'AFV-%'")
        ' Each tuple is a title, the date used for issue, due date and receipt, and its value.
        For Each recebido In {Tuple.Create("AFV-R1", "2021-03-10", 500), Tuple.Create("AFV-R2", "2021-04-05", 50)}
            ' The title is written fully paid, with balance 0.
            Grava("insert into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, cliente, situacao) values (1, 1, '" & recebido.Item1 & "', date '" & recebido.Item2 & "', date '" & recebido.Item2 & "', " & recebido.Item3 & ", 0, 10, 2)")
            ' The receipt pays the whole value at 15:30 on the same day, giving 500 in March and
            ' 50 in April 2021.
            Grava("insert into crec_titulo_pagto (empresa, filial, titulo, cliente, data_baixa, valor_pago, historico, conta) values (1, 1, '" & recebido.Item1 & "', 10, timestamp '" & recebido.Item2 & " 15:30:00', " & recebido.Item3 & ", 'Recebido', '1')")
        Next
        ' The single payable title is 200, due and paid on 20 March 2021, so only March has money
        ' paid out.
        Grava("insert into cpag_titulo (empresa, filial, titulo, titulo_padrao, emissao, vencto, situacao, valor, saldo, fornecedor, moeda) values (1, 1, 'AFV-P1', 'AFV-P1', date '2021-03-20', date '2021-03-20', 11, 200, 0, 20, 1)")
        ' The whole title goes to cost account 11 at 100 percent.
        Grava("insert into cpag_titulo_conta_custo (empresa, filial, titulo, conta_custo, percentual) values (1, 1, 'AFV-P1', 11, 100)")
        Grava("insert into cpag_titulo_pagto (empresa, filial, titulo, data_baixa, valor_pago, historico, fornecedor, conta) values (1, 1, 'AFV-P1', date '2021-03-20', 200, 'Pago', 20, 1)")
    End Sub

    Private Sub Gera(ByVal tela As Form, ByVal guia As String)
        ' The tab is chosen before generating, because BtGerar fills the view of the selected tab.
        Campo(Of TabControl)(tela, "GuiasRelatorio").SelectedTab = Campo(Of TabPage)(tela, guia)
        ' The whole of 2021 covers both months of Pagamentos.
        Campo(Of DateTimePicker)(tela, "data_inicial").Value = New DateTime(2021, 1, 1)
        Campo(Of DateTimePicker)(tela, "data_final").Value = New DateTime(2021, 12, 31)
        Assert.Empty(Clica(tela, "BtGerar_Click"))
    End Sub

    <Fact>
    Public Sub AnaliseFinanceiraSomaRecebidoPagoELucroPorMesEArvoreDosRecebimentos()
        Pagamentos()
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Abre("294", "FormAnaliseFinanceira")
                    ' The chart type combo starts on "Barras" with no choice made.
                    Assert.Equal("Barras", Campo(Of ComboBox)(tela, "cbTipoGrafico").Text)
                    Gera(tela, "GuiaGrafico")
                    Dim meses As List(Of String) = Campo(Of DataTable)(tela, "dt").Rows.Cast(Of DataRow) _
                        .Select(Function(m) Convert.ToDouble(m("recebido")) & "|" & Convert.ToDouble(m("pago")) & "|" & Convert.ToDouble(m("lucro"))).ToList()
                    ' March gives 500 received - 200 paid = 300 profit, and April gives 50 - 0 =
                    ' 50. There is one table row per month with money moved, in chronological
                    ' order.
                    Assert.Equal(New List(Of String) From {"500|200|300", "50|0|50"}, meses)

                    Gera(tela, "GuiaRecebimento")
                    Dim recebimento As C1FlexGrid = Campo(Of C1FlexGrid)(tela, "fgRecebimento")
                    ' The scan starts at row 0 and keeps only rows with text in column 1, which
                    ' skips the header and any unlabelled detail rows. Each kept row pairs its
                    ' label with column 6.
                    Dim nos As List(Of String) = Enumerable.Range(0, recebimento.Rows.Count).Where(Function(r) Convert.ToString(recebimento(r, 1)) <> "") _
                        .Select(Function(r) CStr(recebimento(r, 1)) & "=" & Convert.ToDouble(recebimento(r, 6))).ToList()
                    ' The total of 550 is 500 + 50. Each month node is labelled year/month.
                    Assert.Equal(New List(Of String) From {"Total Geral=550", "Mês recebimento: 2021/03=500", "Mês recebimento: 2021/04=50"}, nos)
                    tela.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub AnaliseFinanceiraMostraOsMesesDoGraficoEmOrdemCronologica()
        Pagamentos()
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Abre("294", "FormAnaliseFinanceira")
                    Gera(tela, "GuiaGrafico")
                    Dim grafico As System.Windows.Forms.DataVisualization.Charting.Chart = Campo(Of System.Windows.Forms.DataVisualization.Charting.Chart)(tela, "Grafico")
                    ' Sorted as text, April would come before March. The expected March then April
                    ' order therefore shows the points follow the calendar.
                    Assert.Equal({"2021/MARCH", "2021/APRIL"}, grafico.Series(0).Points.Select(Function(p) p.XValue.Trim().ToUpper()))
                    tela.Close()
                End Sub)
    End Sub
    <Fact>
    Public Sub ContasAReceberAgrupaOsTitulosAbertosPorMesDeVencimentoEMostraOGrafico()
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Abre("952", "FormRelContasReceber")
                    ' March to April 2031 is the span of the open titles R952-1 to R952-3.
                    Campo(Of DateTimePicker)(tela, "data_inicial").Value = New DateTime(2031, 3, 1)
                    Campo(Of DateTimePicker)(tela, "data_final").Value = New DateTime(2031, 4, 30)
                    Dim pagina As C1.Win.C1Command.C1DockingTabPage = Campo(Of C1.Win.C1Command.C1DockingTabPage)(tela, "GuiaVencto")
                    DirectCast(pagina.Parent, TabControl).SelectedTab = pagina
                    Assert.Empty(Clica(tela, "BtGerarConsulta_1_Click"))
                    Dim grade As C1FlexGrid = Campo(Of C1FlexGrid)(tela, "fgVencto")
                    ' Month rows carry the month in column 1, and title rows carry it in column 2
                    ' with the title in column 3. The sums are 100 + 200 = 300 for March, 400 for
                    ' April, and 700 overall.
                    Assert.Equal({"Total Geral|||700|700", "2031/March|||300|300", "|2031/March|R952-1|100|100", "|2031/March|R952-2|200|200",
                                  "2031/April|||400|400", "|2031/April|R952-3|400|400"}, Linhas(grade, 1, 2, 3, 10, 11))
                    ' The chart of the tab: the open amount per due day, drawn from the tab's chart table.
                    Assert.Empty(Clica(tela, "BtGrafico_Click"))
                    ' The chart opens in its own form, found among the open forms by name.
                    Dim grafico As Form = Aberto("FormGrafico")
                    Dim serie = Campo(Of System.Windows.Forms.DataVisualization.Charting.Chart)(grafico, "Grafico").Series(0)
                    ' There are three points, one per due day, with the open amounts 100, 200 and
                    ' 400 in date order.
                    Assert.Equal({100.0, 200.0, 400.0}, serie.Points.Select(Function(p) p.YValue))
                    ' The chart form is closed before the report that opened it.
                    grafico.Close()
                    tela.Close()
                End Sub)
    End Sub

End Class
