Imports System.Reflection
Imports C1.Win.C1FlexGrid

''' <summary>
''' The finance screens of 046 opened by number from the main form: banks (4602), bank accounts
''' (4605), collection places (4616), cash flow (4610), cost report (1097), bank slips (4603) and
''' loyalty points (4606). Each test lays its own rows (codes 946..., year 2016).
''' </summary>
Public Class FinancasTests
    Implements IDisposable

    ''' <summary>Each test's rows go when it ends, so that the screens tested after these see none of them.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Rows that point at bank 946, and the cost links of the RD46 payables, are deleted before
        ' the bank and the payables themselves, in the same order Banco946 and Custos2016 use.
        ' Together the statements cover every fixture the tests lay: accounts 946 and 947,
        ' collection places of banks 946 to 948, and forecast 9746. The forecast saved through the
        ' screen gets a code the database picks, so it is found by its description instead.
        For Each sql As String In {"delete from cont_banco_layout where empresa = 1 and filial = 1 and conta = 946",
                                   "delete from cont_conta_banco where empresa = 1 and filial = 1 and codigo in (946, 947)",
                                   "delete from cont_especie_titulo where banco = 946", "delete from cont_movto_remessa where banco = 946",
                                   "delete from cont_banco_layout_padrao where banco = 946", "delete from crec_motivo_rejeicao where cnb = 946",
                                   "delete from cont_banco where codigo = 946", "delete from cont_banco_praca_cobranca where banco in (946, 947, 948)",
                                   "delete from finc_fluxo_caixa_previsao where codigo = 9746 or descricao = 'Previsão 046'",
                                   "delete from crec_titulo where titulo in ('FX46-R', 'BL46/1', 'BL46/2')", "delete from cpag_titulo where titulo = 'FX46-P'",
                                   "delete from cpag_titulo_conta_custo where titulo like 'RD46-%'", "delete from cpag_titulo where titulo like 'RD46-%'"}
            Grava(sql)
        Next
    End Sub

    ''' <summary>
    ''' With NonPublic included, GetMethod also finds the screens' event handlers when they are not
    ''' declared Public. Without it, GetMethod returns Nothing for such a handler and the later
    ''' Invoke throws NullReferenceException.
    ''' </summary>
    Private Const Membros As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    ''' <summary>
    ''' The close runs through Mensagens with DialogResult.No as the reply, so a question raised
    ''' while the screen closes is answered No. The messages shown are discarded.
    ''' </summary>
    Private Sub Fecha(ByVal tela As Form)
        Mensagens(Sub() tela.Close(), DialogResult.No)
    End Sub

    ''' <summary>
    ''' Logging out first makes every test start from a fresh admin session, whatever session the
    ''' previous test left behind. Entra must return no messages, so any warning shown at login
    ''' fails the test here rather than later on a screen.
    ''' </summary>
    Private Sub Entrada()
        Sai()
        Assert.Empty(Entra("admin", "admin"))
    End Sub

    ''' <summary>Bank 946 with one kind of title (code 4) and one layout field of 4 characters.</summary>
    Private Sub Banco946()
        ' The bank's child rows are removed before the bank row, and the bank is then rebuilt in a
        ' known state: title kind 4 only, with no remittance movements and no rejection reasons.
        ' The bank-number test expects new kinds to continue from 4.
        For Each tabela As String In {"cont_especie_titulo", "cont_movto_remessa", "cont_banco_layout_padrao"}
            Grava("delete from " & tabela & " where banco = 946")
        Next
        Grava("delete from crec_motivo_rejeicao where cnb = 946")
        Grava("delete from cont_banco where codigo = 946")
        Grava("insert into cont_banco (codigo, descricao) values (946, 'Banco 046')")
        Grava("insert into cont_especie_titulo (banco, codigo, descricao) values (946, 4, 'Duplicata')")
        ' The size of 4 on this default layout field is the limit that ContaComAgencia's value
        ' "00460", five characters long, goes past. Field type 'N' and layout type 240 are stored
        ' as given.
        Grava("insert into cont_banco_layout_padrao (banco, tipo, campo, descricao, tamanho, tipo_conteudo) values (946, 240, 'AGENCIA', 'Agência', 4, 'N')")
    End Sub

    ''' <summary>Makes the grid's row of the given code current, as a click on it does.</summary>
    Private Sub VaiPara(ByVal grade As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal coluna As String, ByVal codigo As String)
        ' Cells are compared as text through Convert.ToString, so a numeric code 946 matches
        ' "946". First throws when no row holds the code, which fails the test instead of moving
        ' to some other row. Setting Row, rather than only reading it, is what lets the screen
        ' react to the change of row.
        Dim linha As DataGridViewRow = grade.Rows.Cast(Of DataGridViewRow).First(Function(r) Convert.ToString(r.Cells(coluna).Value) = codigo)
        grade.Row = linha.Index
    End Sub

    <Fact>
    Public Sub BancosGravamOsTiposDeTituloNumeradosPorBanco()
        Banco946()
        Entrada()
        Executa(Sub()
                    Dim tela As Form = Abre("4602", "FormBanco")
                    Dim ds As DataSet = Campo(Of DataSet)(tela, "ds")
                    ' Moving to bank 946 must show no message. After the move, the DataSet's child
                    ' tables hold that bank's rows, which the next assertion checks.
                    Assert.Empty(Mensagens(Sub() VaiPara(Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridContBanco"), "codigo", "946")))
                    ' Exactly one kind, 'Duplicata', is present, so the child table is limited to
                    ' the bank just selected and not to every bank.
                    Assert.Equal({"Duplicata"}, ds.Tables("cont_especie_titulo").Rows.Cast(Of DataRow).Select(Function(r) r("descricao").ToString()))
                    ' The new kinds are added with no code. Numbering them is left to the save.
                    For Each descricao As String In {"Nota promissória", "Cheque"}
                        Dim especie As DataRow = ds.Tables("cont_especie_titulo").NewRow()
                        especie("descricao") = descricao
                        ds.Tables("cont_especie_titulo").Rows.Add(especie)
                    Next
                    Dim remessa As DataRow = ds.Tables("cont_movto_remessa").NewRow()
                    remessa("descricao") = "Entrada de títulos"
                    ds.Tables("cont_movto_remessa").Rows.Add(remessa)
                    ' The save is answered Yes. It must report success, with the message found
                    ' anywhere in the list.
                    Assert.Contains("Cadastro salvo com sucesso", Mensagens(Sub() Campo(Of C1.Win.C1InputPanel.InputButton)(tela, "BtGravar").PerformClick(), DialogResult.Yes))
                    Fecha(tela)
                End Sub)
        ' The new kinds are numbered from the bank's highest existing code: after 4 come 5 and 6,
        ' in the order they were added. The remittance movement, the first of its bank, gets 1.
        Assert.Equal("4 Duplicata,5 Nota promissória,6 Cheque", Valor("select group_concat(codigo || ' ' || descricao order by codigo separator ',') from cont_especie_titulo where banco = 946"))
        Assert.Equal("1 Entrada de títulos", Valor("select codigo || ' ' || descricao from cont_movto_remessa where banco = 946"))
    End Sub

    <Fact>
    Public Sub BancosRecusamMotivoDeRejeicaoSemCodigo()
        Banco946()
        Entrada()
        Executa(Sub()
                    Dim tela As Form = Abre("4602", "FormBanco")
                    Dim ds As DataSet = Campo(Of DataSet)(tela, "ds")
                    ' The reason row added below has no code at all, which is the case the save
                    ' must refuse.
                    Mensagens(Sub() VaiPara(Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridContBanco"), "codigo", "946"))
                    Dim especie As DataRow = ds.Tables("cont_especie_titulo").NewRow()
                    especie("descricao") = "Cheque"
                    ds.Tables("cont_especie_titulo").Rows.Add(especie)
                    Dim motivo As DataRow = ds.Tables("crec_motivo_rejeicao").NewRow()
                    ds.Tables("crec_motivo_rejeicao").Rows.Add(motivo)
                    ' The save is answered Yes and must come back with the message naming the
                    ' missing rejection code.
                    Assert.Contains("Você precisa informar o código da rejeição. O cadastro não foi salvo.", Mensagens(Sub() Campo(Of C1.Win.C1InputPanel.InputButton)(tela, "BtGravar").PerformClick(), DialogResult.Yes))
                    Fecha(tela)
                End Sub)
        ' The 'Cheque' kind was added in the same refused save, and it is not stored either. The
        ' refusal therefore stops the whole save, not only the faulty rejection row.
        Assert.Equal("0", Valor("select to_char(count(*)) from cont_especie_titulo where banco = 946 and descricao = 'Cheque'"))
    End Sub

    <Fact>
    Public Sub PracasDeCobrancaGravamANovaEAAlterada()
        ' Clearing banks 946 to 948 first lets the test run again over its own leftovers.
        Grava("delete from cont_banco_praca_cobranca where banco in (946, 947, 948)")
        Grava("insert into cont_banco_praca_cobranca (banco, cep) values (946, 89000046)")
        Grava("insert into cont_banco_praca_cobranca (banco, cep) values (948, 89000048)")
        Entrada()
        Executa(Sub()
                    Dim tela As Form = Abre("4616", "FormPracaCobranca")
                    Dim pracas As DataTable = Campo(Of DataSet)(tela, "ds").Tables("CONT_BANCO_PRACA_COBRANCA")
                    ' Single throws unless exactly one row is for bank 946. Its postcode is
                    ' changed in place, so it goes to the save as an altered row.
                    pracas.Rows.Cast(Of DataRow).Single(Function(r) r("banco").ToString() = "946")("cep") = 89010046
                    Dim nova As DataRow = pracas.NewRow()
                    nova("banco") = 947
                    nova("cep") = 1310046
                    pracas.Rows.Add(nova)
                    ' Equal on a one-item array demands that success be the only message shown,
                    ' not just one of them.
                    Assert.Equal({"Cadastro salvo com sucesso"}, Mensagens(Sub() Campo(Of C1.Win.C1InputPanel.InputButton)(tela, "BtGravarPracaCobranca").PerformClick()))
                    ' A postcode still being typed in the grid when Gravar is pressed is saved too.
                    Dim grade As DataGridView = Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridPracaCobranca")
                    ' The postcode column is found by its bound property name in lower case, so
                    ' the case used by the data source does not matter. The row is the one whose
                    ' first cell is bank 948. The ?. turns an empty cell, such as the new-row
                    ' line, into Nothing instead of throwing.
                    grade.CurrentCell = grade(grade.Columns.Cast(Of DataGridViewColumn).Single(Function(c) c.DataPropertyName.ToLower() = "cep").Index,
                                              grade.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(0).Value?.ToString() = "948").Index)
                    ' BeginEdit(True) puts the cell into edit mode with its text selected. The new
                    ' value then lives only in the editing control until the edit is committed, so
                    ' this save must take in the pending edit.
                    grade.BeginEdit(True)
                    grade.EditingControl.Text = "89010048"
                    Assert.Equal({"Cadastro salvo com sucesso"}, Mensagens(Sub() Campo(Of C1.Win.C1InputPanel.InputButton)(tela, "BtGravarPracaCobranca").PerformClick()))
                    ' The place added in this session is saved again after a second change.
                    nova("cep") = 1310047
                    Assert.Equal({"Cadastro salvo com sucesso"}, Mensagens(Sub() Campo(Of C1.Win.C1InputPanel.InputButton)(tela, "BtGravarPracaCobranca").PerformClick()))
                    ' A place the database already holds is refused: its error is shown and the screen stays open.
                    Dim repetida As DataRow = pracas.NewRow()
                    ' Bank 948 with postcode 89010048 is exactly what the previous save stored, so
                    ' this row repeats a place already held.
                    repetida("banco") = 948
                    repetida("cep") = 89010048
                    pracas.Rows.Add(repetida)
                    ' Single demands one message, and that message must contain the text
                    ' "Exception".
                    Assert.Contains("Exception", Mensagens(Sub() Campo(Of C1.Win.C1InputPanel.InputButton)(tela, "BtGravarPracaCobranca").PerformClick()).Single())
                    Assert.False(tela.IsDisposed)
                    Fecha(tela)
                End Sub)
        ' The postcode is cast to text, so each check is a plain string comparison. The three
        ' checks show the changed place (946), the place added and then changed (947, second
        ' value) and the place edited in the grid (948).
        Assert.Equal("89010046", Valor("select cast(cep as char(10)) from cont_banco_praca_cobranca where banco = 946"))
        Assert.Equal("1310047", Valor("select cast(cep as char(10)) from cont_banco_praca_cobranca where banco = 947"))
        Assert.Equal("89010048", Valor("select cast(cep as char(10)) from cont_banco_praca_cobranca where banco = 948"))
    End Sub

    ''' <summary>Account 946 of bank 946; opens the screen on it and sets its branch layout field.</summary>
    Private Function ContaComAgencia(ByVal agencia As String) As List(Of String)
        ' The account's layout rows are deleted, so any layout row the screen shows for it must
        ' come from bank 946's default fields.
        Banco946()
        Grava("delete from cont_banco_layout where empresa = 1 and filial = 1 and conta = 946")
        Grava("delete from cont_conta_banco where empresa = 1 and filial = 1 and codigo = 946")
        Grava("insert into cont_conta_banco (empresa, filial, codigo, nome, cnb, ativo) values (1, 1, 946, 'Conta 046', 946, 'S')")
        Entrada()
        ' Executa takes a Sub, so the messages leave the lambda through this outer variable.
        Dim vistas As List(Of String) = Nothing
        Executa(Sub()
                    Dim tela As Form = Abre("4605", "FormContaBanco")
                    Mensagens(Sub() VaiPara(Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridContContaBanco"), "codigo", "946"))
                    Dim layout As DataTable = Campo(Of DataSet)(tela, "ds").Tables("cont_banco_layout")
                    ' Only AGENCIA appears, the single default field Banco946 lays, so the
                    ' account's layout is filled from its bank's defaults.
                    Assert.Equal({"AGENCIA"}, layout.Rows.Cast(Of DataRow).Select(Function(r) r("campo").ToString()))
                    layout.Rows(0)("valor") = agencia
                    ' The save is answered Yes. Its messages are returned so that each caller can
                    ' judge success or refusal.
                    vistas = Mensagens(Sub() Campo(Of C1.Win.C1InputPanel.InputButton)(tela, "BtGravar").PerformClick(), DialogResult.Yes)
                    Fecha(tela)
                End Sub)
        Return vistas
    End Function

    <Fact>
    Public Sub ContasBancariasGravamOsCamposDoLayoutDaConta()
        ' "0046" fills the 4-character limit exactly. The stored value keeps its leading zeros
        ' because it is compared as text.
        Assert.Contains("Cadastro salvo com sucesso", ContaComAgencia("0046"))
        Assert.Equal("0046", Valor("select valor from cont_banco_layout where empresa = 1 and filial = 1 and conta = 946 and campo = 'AGENCIA'"))
    End Sub

    <Fact>
    Public Sub ContasBancariasRecusamCampoMaiorQueOLayout()
        ' "00460" has five characters, one past the field's size of 4.
        Dim vistas As List(Of String) = ContaComAgencia("00460")
        ' The message names the field by its description, Agência, not by its key AGENCIA.
        Assert.Contains("O campo Agência aceita no máximo 4 caracteres", vistas)
        Assert.DoesNotContain("Cadastro salvo com sucesso", vistas)
        ' A count of 0 means the refused save wrote no layout row at all, not even one with a
        ' cut-down value.
        Assert.Equal("0", Valor("select to_char(count(*)) from cont_banco_layout where empresa = 1 and filial = 1 and conta = 946"))
    End Sub

    ''' <summary>A new account added with the navigator and saved on leaving its row gets the next code
    ''' (947 after account 946), not the row moved to.</summary>
    <Fact>
    Public Sub ContasBancariasNumeramANovaContaGravadaAoMudarDeLinha()
        Banco946()
        Grava("delete from cont_conta_banco where empresa = 1 and filial = 1 and codigo in (946, 947)")
        Grava("insert into cont_conta_banco (empresa, filial, codigo, nome, cnb, ativo) values (1, 1, 946, 'Conta 046', 946, 'S')")
        Entrada()
        Executa(Sub()
                    Dim tela As Form = Abre("4605", "FormContaBanco")
                    Dim grade As C1.Win.C1TrueDBGrid.C1TrueDBGrid = Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridContContaBanco")
                    ' The navigator field is read through its Control property, which holds the
                    ' ToolStrip with the buttons. The add button is the item whose text is "+".
                    Dim navegador As ToolStrip = Campo(Of ToolStrip)(Campo(Of Object)(tela, "NavContContaBanco"), "Control")
                    ' The click that adds a row is answered No.
                    Mensagens(Sub() navegador.Items.Cast(Of ToolStripItem).First(Function(b) b.Text = "+").PerformClick(), DialogResult.No)
                    ' The name is written into the row the grid is on after the add.
                    grade(grade.Row, "nome") = "Conta 046 nova"
                    ' Moving to account 946 leaves the new row. That move must raise the save
                    ' question, answered Yes, and report success.
                    Assert.Contains("Cadastro salvo com sucesso", Mensagens(Sub() VaiPara(grade, "codigo", "946"), DialogResult.Yes))
                    Fecha(tela)
                End Sub)
        Assert.Equal("Conta 046 nova", Valor("select nome from cont_conta_banco where empresa = 1 and filial = 1 and codigo = 947"))
    End Sub

    ''' <summary>Day 21 of this month: a forecast of 460, a receivable of 410 and a payable of 260.</summary>
    Private Function Fluxo946() As String
        ' Day 21 of the current month is written as dd/MM/yyyy. The same text feeds to_date with
        ' 'dd/mm/yyyy' in the inserts and is compared with the grid's date cells in the cash-flow
        ' tests.
        Dim dia As String = New Date(Date.Today.Year, Date.Today.Month, 21).ToString("dd/MM/yyyy")
        ' Each row is deleted before it is inserted, so a test can run again without duplicating
        ' the day's movements.
        Grava("delete from finc_fluxo_caixa_previsao where codigo = 9746")
        Grava("delete from crec_titulo where titulo = 'FX46-R'")
        Grava("delete from cpag_titulo where titulo = 'FX46-P'")
        Grava("insert into finc_fluxo_caixa_previsao (empresa, filial, conta, descricao, vencto, credito, debito, codigo) values (1, 1, 2, 'Aluguel 046', to_date('" & dia & "','dd/mm/yyyy'), 460, 0, 9746)")
        ' The receivable is for customer 10, with balance equal to value, so the whole 410 is
        ' open.
        Grava("insert into crec_titulo (empresa, filial, titulo, cliente, emissao, vencto, valor, saldo) values (1, 1, 'FX46-R', 10, sysdate, to_date('" & dia & "','dd/mm/yyyy'), 410, 410)")
        ' The payable belongs to supplier 20 and is in situation 0, with 260 as value, balance and
        ' note total.
        Grava("insert into cpag_titulo (empresa, filial, titulo, titulo_padrao, fornecedor, emissao, vencto, situacao, valor, saldo, moeda, total_nota) values (1, 1, 'FX46-P', 'FX46-P', 20, sysdate, to_date('" & dia & "','dd/mm/yyyy'), 0, 260, 260, 1, 260)")
        ' Logging in is done here, so callers only open the screen afterwards.
        Entrada()
        Return dia
    End Function

    Private Function Linhas(ByVal grade As C1FlexGrid, ByVal filtro As Func(Of Integer, Boolean), ByVal ParamArray colunas() As Integer) As List(Of String)
        ' Row 0 is skipped and rows 1 to Count-1 are filtered. Each kept row becomes its listed
        ' columns joined with "|", and Convert.ToString turns an empty cell into "". With columns
        ' 3, 4, 6, 7 and 9, a payable yields "FX46-P|Transportes Teste||" then Dinheiro(260) then
        ' "|3", with its empty credit cell left as nothing between two bars.
        Return Enumerable.Range(1, grade.Rows.Count - 1).Where(filtro).Select(Function(i) String.Join("|", colunas.Select(Function(c) Convert.ToString(grade(i, c))))).ToList()
    End Function

    Private Function Dinheiro(ByVal valor As Double) As String
        ' The pattern uses the current culture's separators. "##0" keeps at least one integer
        ' digit, so 0 gives "0.00" or "0,00", and 1234.5 gives "1,234.50" or "1.234,50".
        Return valor.ToString("###,###,##0.00")
    End Function

    <Fact>
    Public Sub FluxoDeCaixaModelo1ListaPrevisoesReceberEPagarDoMes()
        Dim dia As String = Fluxo946()
        Executa(Sub()
                    Dim tela As Form = Abre("4610", "FormFluxoCaixa")
                    Dim fluxo As C1FlexGrid = Campo(Of C1FlexGrid)(tela, "_fluxo")
                    ' The filter keeps only rows dated on the fixture day whose column 3 contains
                    ' "46", which shuts out other movements of that day. The rows are expected in
                    ' order forecast, receivable, payable, with 1, 2 and 3 in column 9. Credits
                    ' are in column 6 and debits in column 7.
                    Assert.Equal({"9746|Aluguel 046|" & Dinheiro(460) & "||1", "FX46-R|Cliente Teste|" & Dinheiro(410) & "||2", "FX46-P|Transportes Teste||" & Dinheiro(260) & "|3"},
                                 Linhas(fluxo, Function(i) Convert.ToString(fluxo(i, 5)) = dia AndAlso Convert.ToString(fluxo(i, 3)) Like "*46*", 3, 4, 6, 7, 9))
                    Fecha(tela)
                End Sub)
    End Sub

    <Fact>
    Public Sub FluxoDeCaixaPorDataSomaOsMovimentosAoSaldoDoDia()
        Dim dia As String = Fluxo946()
        Executa(Sub()
                    Dim tela As Form = Abre("4610", "FormFluxoCaixa")
                    ' The tab is selected before the button is clicked, so the by-date grid is
                    ' built while its page is current.
                    Campo(Of C1.Win.C1Command.C1DockingTab)(tela, "c1DockingTab1").SelectedTab = Campo(Of C1.Win.C1Command.C1DockingTabPage)(tela, "GuiaFluxo")
                    Dim vistas As List(Of String) = Mensagens(Sub() Campo(Of Button)(tela, "BTFluxo").PerformClick())
                    ' The joined messages are the failure text, so an unexpected message shows in
                    ' the test output.
                    Assert.True(vistas.Count = 0, String.Join(vbLf, vistas))
                    Dim flex As C1FlexGrid = Campo(Of C1FlexGrid)(tela, "_flex")
                    ' The last column holds the day's closing balance and column 2 its opening
                    ' balance. Columns 3 to ultima-1 hold the movements.
                    Dim ultima As Integer = flex.Cols.Count - 1
                    Dim linha As Integer = Enumerable.Range(1, flex.Rows.Count - 1).Single(Function(i) Convert.ToString(flex(i, 1)) = dia)
                    ' Range(3, ultima - 3) runs from 3 to ultima-1. With ultima = 10, for example,
                    ' that is columns 3 to 9. Empty cells are dropped.
                    Dim movimentos As List(Of String) = Enumerable.Range(3, ultima - 3).Select(Function(c) Convert.ToString(flex(linha, c))).Where(Function(v) v <> "").ToList()
                    Assert.Contains(Dinheiro(460), movimentos)
                    Assert.Contains(Dinheiro(410), movimentos)
                    Assert.Contains(Dinheiro(260), movimentos)
                    ' The day ends with the balance it started with plus its credits less its debits.
                    Dim creditos As Double = Enumerable.Range(3, ultima - 3).Where(Function(c) Convert.ToString(flex(linha, c)) <> "").Sum(Function(c) If(Convert.ToString(flex(linha, c)) = Dinheiro(260), -260.0, Convert.ToDouble(flex(linha, c))))
                    ' The last argument compares to 2 decimal places.
                    Assert.Equal(Convert.ToDouble(flex(linha, 2)) + creditos, Convert.ToDouble(flex(linha, ultima)), 2)
                    ' The next row must open with this row's closing balance. The check is skipped
                    ' when the day is the grid's last row.
                    If linha + 1 < flex.Rows.Count Then Assert.Equal(Convert.ToString(flex(linha, ultima)), Convert.ToString(flex(linha + 1, 2)))
                    Fecha(tela)
                End Sub)
    End Sub

    <Fact>
    Public Sub FluxoDeCaixaAbreOTituloAPagarComDuploClique()
        Fluxo946()
        Executa(Sub()
                    Dim tela As Form = Abre("4610", "FormFluxoCaixa")
                    Dim fluxo As C1FlexGrid = Campo(Of C1FlexGrid)(tela, "_fluxo")
                    ' The cell selected is column 3 of the FX46-P row, the column where the title
                    ' number is shown.
                    fluxo.Select(Enumerable.Range(1, fluxo.Rows.Count - 1).Single(Function(i) Convert.ToString(fluxo(i, 3)) = "FX46-P"), 3)
                    Dim duplo As MethodInfo = tela.GetType().GetMethod("_fluxo_BeforeDoubleClick", Membros)
                    ' The handler is invoked with the grid as sender and Nothing as event
                    ' arguments, so whatever it opens comes from the selection just made.
                    Mensagens(Sub() duplo.Invoke(tela, New Object() {fluxo, Nothing}))
                    ' Aberto returns the open form of that type name. NotNull fails the test when
                    ' none was opened.
                    Dim pagar As Form = Aberto("FormConsultaTituloPagar")
                    Assert.NotNull(pagar)
                    Assert.Equal("FX46-P", Campo(Of TextBox)(pagar, "TxtFiltroTitulo").Text)
                    Fecha(pagar)
                    Fecha(tela)
                End Sub)
    End Sub

    ''' <summary>Three payables of 2016 on cost account 11 (Energia): 200 in March, 300 in April, 100 in December.</summary>
    Private Function Custos2016(ByVal guia As String) As Form
        Grava("delete from cpag_titulo_conta_custo where titulo like 'RD46-%'")
        Grava("delete from cpag_titulo where titulo like 'RD46-%'")
        ' Each entry is title, date and value. The date serves as both issue and due date.
        For Each t As String() In {New String() {"RD46-P1", "10/03/2016", "200"}, New String() {"RD46-P2", "15/04/2016", "300"}, New String() {"RD46-P3", "20/12/2016", "100"}}
            Grava("insert into cpag_titulo (empresa, filial, titulo, titulo_padrao, fornecedor, emissao, vencto, situacao, valor, saldo, moeda, total_nota) values (1, 1, '" & t(0) & "', '" & t(0) & "', 20, to_date('" & t(1) & "','dd/mm/yyyy'), to_date('" & t(1) & "','dd/mm/yyyy'), 0, " & t(2) & ", " & t(2) & ", 1, " & t(2) & ")")
            ' Each payable is linked 100 percent to cost account 11, so the report's account total
            ' is 200 + 300 + 100 = 600.
            Grava("insert into cpag_titulo_conta_custo (empresa, filial, titulo, conta_custo, percentual) values (1, 1, '" & t(0) & "', 11, 100)")
        Next
        Entrada()
        ' The screen is created inside Executa's Sub and returned through this variable.
        Dim tela As Form = Nothing
        Executa(Sub()
                    tela = Abre("1097", "FormReceitaDespesa")
                    ' The tab named by the caller is selected before generating, so each caller
                    ' reads the grid of its own view.
                    Campo(Of C1.Win.C1Command.C1DockingTab)(tela, "c1DockingTab1").SelectedTab = Campo(Of C1.Win.C1Command.C1DockingTabPage)(tela, guia)
                    ' The period spans the whole year, so all three payables fall inside it.
                    Campo(Of DateTimePicker)(tela, "data_inicial").Value = New Date(2016, 1, 1)
                    Campo(Of DateTimePicker)(tela, "data_final").Value = New Date(2016, 12, 31)
                    ' 1D is a Decimal literal.
                    Campo(Of ComboBox)(tela, "cbFiltrarData").SelectedValue = 1D
                    Dim vistas As List(Of String) = Mensagens(Sub() Campo(Of Button)(tela, "BtGerarConsulta_1").PerformClick())
                    Assert.True(vistas.Count = 0, String.Join(vbLf, vistas))
                End Sub)
        Return tela
    End Function

    <Fact>
    Public Sub CustosDoExercicioSomamCadaContaPorMes()
        Dim tela As Form = Custos2016("GuiaSintetico")
        Executa(Sub()
                    Dim fg As C1FlexGrid = Campo(Of C1FlexGrid)(tela, "fg")
                    ' The row is found by its text in column 5. Single fails if the account is
                    ' missing or shown twice.
                    Dim energia As Integer = Enumerable.Range(1, fg.Rows.Count - 1).Single(Function(i) Convert.ToString(fg(i, 5)) = "11 - Energia")
                    ' Month m of the period is in column 4 + 2m.
                    Assert.Equal({0D, 200D, 300D}, {8, 10, 12}.Select(Function(c) Convert.ToDecimal(fg(energia, c))))
                    ' December, the twelfth month, has its value in column 28 and its share of the month in 29.
                    Assert.Equal({100D, 1D}, {28, 29}.Select(Function(c) Convert.ToDecimal(fg(energia, c))))

                    ' From mid-March to March of the next year every month column shows, up to 26 (the Sintético always hides 27 to 29); April is second.
                    Campo(Of DateTimePicker)(tela, "data_inicial").Value = New Date(2016, 3, 15)
                    ' In this period mid-March is month 1 (column 6) and April is month 2 (column
                    ' 8). That is why 300 is read at column 8 below.
                    Campo(Of DateTimePicker)(tela, "data_final").Value = New Date(2017, 3, 10)
                    Assert.Empty(Mensagens(Sub() Campo(Of Button)(tela, "BtGerarConsulta_1").PerformClick()))
                    ' The row is found again, because the grid was rebuilt and its rows may have
                    ' moved.
                    energia = Enumerable.Range(1, fg.Rows.Count - 1).Single(Function(i) Convert.ToString(fg(i, 5)) = "11 - Energia")
                    Assert.Equal(300D, Convert.ToDecimal(fg(energia, 8)))
                    ' Range(6, 21) covers columns 6 to 26, the columns the existing comment above
                    ' says are shown.
                    Assert.All(Enumerable.Range(6, 21), Sub(c) Assert.True(fg.Cols(c).Visible))
                    Fecha(tela)
                End Sub)
    End Sub

    <Fact>
    Public Sub CustosDoExercicioAgrupamOsLancamentosDeCadaConta()
        Dim tela As Form = Custos2016("GuiaAgrupador")
        Executa(Sub()
                    Dim grade As C1FlexGrid = Campo(Of C1FlexGrid)(tela, "fgAgrupador")
                    ' Column 6 holds the account and column 7 its total. Energia must total
                    ' Dinheiro(600), the sum of the three payables.
                    Assert.Contains("11 - Energia|" & Dinheiro(600), Enumerable.Range(1, grade.Rows.Count - 1).Select(Function(i) Convert.ToString(grade(i, 6)) & "|" & Convert.ToString(grade(i, 7))))
                    Fecha(tela)
                End Sub)
    End Sub

    <Fact>
    Public Sub FidelidadeListaOExtratoEOResumoDoCliente()
        Entrada()
        Executa(Sub()
                    Dim tela As Form = Abre("4606", "FormControleFidelidade")
                    ' 10D is a Decimal literal. The test lays no rows of its own, so the statement
                    ' depends on what the database already holds for customer 10.
                    Campo(Of C1.Win.C1List.C1Combo)(tela, "cbCliente").SelectedValue = 10D
                    Dim vistas As List(Of String) = Mensagens(Sub() Campo(Of Button)(tela, "BtGerarConsulta_1").PerformClick())
                    Assert.True(vistas.Count = 0, String.Join(vbLf, vistas))
                    Dim flex As C1FlexGrid = Campo(Of C1FlexGrid)(tela, "_flex")
                    Dim extrato As List(Of String) = Linhas(flex, Function(i) True, 3, 4)
                    ' Each expected pair must appear somewhere in the grid's columns 3 and 4, and
                    ' their order is not checked. The summary labels include a trailing space
                    ' before the "|".
                    For Each esperada As String In {"Pedido 1|100", "Resgate|-30", "Bônus|10", "Correção|-5", "Pontos adquiridos |100", "Pontos resgatados |-30", "Saldo |70"}
                        Assert.Contains(esperada, extrato)
                    Next
                    Fecha(tela)
                End Sub)
    End Sub

    ''' <summary>Title BL46/1 of customer 10 in account 3 (Sicoob), consulted by its number.</summary>
    Private Function Boleto46() As Form
        Grava("delete from crec_titulo where titulo = 'BL46/1'")
        ' The title is due 30 days after issue, for 460, in account '3', given as text. It carries
        ' a bar code already, and the printing test expects bank 756 on the report line for this
        ' account.
        Grava("insert into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, cliente, situacao, titulo_padrao, codigo_barras, conta_banco) values (1, 1, 'BL46/1', sysdate, sysdate + interval 30 day, 460, 460, 10, 0, 'BL46', '75691234500000460001234567890123456789012346', '3')")
        Entrada()
        Dim tela As Form = Nothing
        Executa(Sub()
                    tela = Abre("4603", "FormBoleto")
                    ' A customer picked in the combo would win over the title typed: none is picked.
                    Campo(Of C1.Win.C1List.C1Combo)(tela, "cbCliente").SelectedIndex = -1
                    Campo(Of C1.Win.C1Input.C1TextBox)(tela, "TxtTituloAvulso").Text = "BL46/1"
                    ' The consultation must show no message, or the joined messages become the
                    ' failure text.
                    Dim vistas As List(Of String) = Mensagens(Sub() Campo(Of Button)(tela, "BtConsultar").PerformClick())
                    Assert.True(vistas.Count = 0, String.Join(vbLf, vistas))
                End Sub)
        Return tela
    End Function

    <Fact>
    Public Sub BoletoConsultaOTituloEOCliente()
        Dim tela As Form = Boleto46()
        Executa(Sub()
                    Dim titulos As DataTable = Campo(Of DataSet)(tela, "ds").Tables("titulos")
                    ' The titles table must hold BL46/1 and nothing else, so the consultation is
                    ' limited to the number typed.
                    Assert.Equal({"BL46/1"}, titulos.Rows.Cast(Of DataRow).Select(Function(r) r("titulo").ToString()))
                    ' The customer name box is filled from the title's customer, customer 10.
                    Assert.Equal("Cliente Teste", Campo(Of Control)(tela, "TxtNomeCliente").Text)
                    Fecha(tela)
                End Sub)
    End Sub

    <Fact>
    Public Sub BoletoImprimeOsTitulosMarcadosNumLote()
        ' The log is deleted first, so the line Registro reads can only come from this print.
        File.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rwrun60.log"))
        Dim tela As Form = Boleto46()
        Executa(Sub()
                    Campo(Of C1.Win.C1List.C1Combo)(tela, "cbContaCorrente").SelectedValue = 3D
                    Campo(Of Button)(tela, "BtMarcarTodos").PerformClick()
                    ' The printing question is answered No. The e-mail question must be the only
                    ' message shown.
                    Dim vistas As List(Of String) = Mensagens(Sub() Campo(Of Button)(tela, "btImprimir").PerformClick(), DialogResult.No)
                    Assert.Equal({"Deseja enviar e-mail do boleto gerado?"}, vistas)
                    Fecha(tela)
                End Sub)
        ' Printing stamps the title with a batch number, which must not be empty.
        Dim lote As String = Valor("select lote_boleto from crec_titulo where empresa = 1 and titulo = 'BL46/1'")
        Assert.NotEqual("", lote)
        Dim linha As String = Registro("rwrun60", "rel0119-ideal.rep")
        ' The space after the batch number makes the match end there, so a batch 12 is not found
        ' inside p_lote_boleto=123.
        Assert.Contains("p_lote_boleto=" & lote & " ", linha)
        Assert.Contains("p_banco=756", linha)
    End Sub

    <Fact>
    Public Sub BoletoAvisaQueNenhumTituloFoiMarcadoDepoisDeUmaImpressao()
        Dim tela As Form = Boleto46()
        Executa(Sub()
                    Campo(Of C1.Win.C1List.C1Combo)(tela, "cbContaCorrente").SelectedValue = 3D
                    Campo(Of Button)(tela, "BtMarcarTodos").PerformClick()
                    ' The first print marks the run as done. The messages are not checked here.
                    Mensagens(Sub() Campo(Of Button)(tela, "btImprimir").PerformClick(), DialogResult.No)
                    Campo(Of Button)(tela, "BtDesmarcarTodos").PerformClick()
                    ' With nothing marked again, printing must give only the warning. A previous
                    ' print does not let the check be skipped.
                    Assert.Equal({"Você não selecionou nenhum título para impressão"}, Mensagens(Sub() Campo(Of Button)(tela, "btImprimir").PerformClick(), DialogResult.No))
                    Fecha(tela)
                End Sub)
    End Sub

    <Fact>
    Public Sub BancosMantemNaTelaOQueNaoFoiGravado()
        Banco946()
        Entrada()
        Executa(Sub()
                    Dim tela As Form = Abre("4602", "FormBanco")
                    Dim ds As DataSet = Campo(Of DataSet)(tela, "ds")
                    Mensagens(Sub() VaiPara(Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridContBanco"), "codigo", "946"))
                    Dim especie As DataRow = ds.Tables("cont_especie_titulo").NewRow()
                    especie("descricao") = "Cheque"
                    ds.Tables("cont_especie_titulo").Rows.Add(especie)
                    ' An empty rejection row makes the save below fail, as in the test that
                    ' expects the missing-code message.
                    ds.Tables("crec_motivo_rejeicao").Rows.Add(ds.Tables("crec_motivo_rejeicao").NewRow())
                    Mensagens(Sub() Campo(Of C1.Win.C1InputPanel.InputButton)(tela, "BtGravar").PerformClick(), DialogResult.Yes)
                    ' After the refused save, the 'Cheque' row is still in the DataSet. The screen
                    ' keeps what was not stored, so the user can correct it and save again.
                    Assert.Contains("Cheque", ds.Tables("cont_especie_titulo").Rows.Cast(Of DataRow).Select(Function(r) r("descricao").ToString()))
                    Fecha(tela)
                End Sub)
    End Sub

    <Fact>
    Public Sub FluxoDeCaixaGravaANovaPrevisaoComOProximoCodigo()
        ' The row is cleaned up by its description, since its code is only known after saving.
        Grava("delete from finc_fluxo_caixa_previsao where descricao = 'Previsão 046'")
        Entrada()
        Executa(Sub()
                    Dim tela As Form = Abre("4610", "FormFluxoCaixa")
                    ' This tab holds the forecasts saved by BtGravarSaldo.
                    Campo(Of C1.Win.C1Command.C1DockingTab)(tela, "c1DockingTab1").SelectedTab = Campo(Of C1.Win.C1Command.C1DockingTabPage)(tela, "GuiaSaldoPrevisoes")
                    Dim previsoes As DataTable = Campo(Of DataSet)(tela, "ds").Tables("fluxo_previsao")
                    Dim nova As DataRow = previsoes.NewRow()
                    nova("empresa") = 1
                    nova("filial") = 1
                    nova("conta") = 2
                    nova("descricao") = "Previsão 046"
                    nova("vencto") = New Date(2016, 5, 10)
                    nova("credito") = 146
                    nova("debito") = 0
                    ' No code is given to the new forecast.
                    previsoes.Rows.Add(nova)
                    Assert.Contains("Cadastro salvo com sucesso", Mensagens(Sub() Campo(Of C1.Win.C1InputPanel.InputButton)(tela, "BtGravarSaldo").PerformClick(), DialogResult.Yes))
                    Fecha(tela)
                End Sub)
        ' The saved forecast's code must equal the highest code of company 1, so it is numbered
        ' above every existing forecast.
        Assert.Equal(Valor("select to_char(max(codigo)) from finc_fluxo_caixa_previsao where empresa = 1"),
                     Valor("select to_char(codigo) from finc_fluxo_caixa_previsao where descricao = 'Previsão 046' and credito = 146"))
    End Sub

    <Fact>
    Public Sub BoletoNaoMarcaTituloQueEstaNumBordero()
        Dim tela As Form = Boleto46()
        ' The title is placed in a slip list only after the screen has first consulted it. The
        ' consultation below then has to read it again.
        Grava("update crec_titulo set bordero = 46 where titulo = 'BL46/1'")
        Executa(Sub()
                    Assert.Empty(Mensagens(Sub() Campo(Of Button)(tela, "BtConsultar").PerformClick()))
                    Campo(Of Button)(tela, "BtMarcarTodos").PerformClick()
                    ' Marking all leaves this title's marcado value at "0", compared as text.
                    Assert.Equal("0", Campo(Of DataSet)(tela, "ds").Tables("titulos").Rows(0)("marcado"))
                    Assert.Contains("Você não selecionou nenhum título para impressão", Mensagens(Sub() Campo(Of Button)(tela, "btImprimir").PerformClick(), DialogResult.No))
                    Fecha(tela)
                End Sub)
        ' No batch number was stamped on the title.
        Assert.Equal("", Valor("select lote_boleto from crec_titulo where titulo = 'BL46/1'"))
    End Sub

    <Fact>
    Public Sub BancosGuardamALogomarcaEscolhidaComDuploClique()
        Banco946()
        Dim figura As String = Path.Combine(Path.GetTempPath(), "logo046.png")
        ' A 4x4 PNG is written to the temporary folder, so there is a real image file to pick.
        Using imagem As New Drawing.Bitmap(4, 4)
            imagem.Save(figura, Drawing.Imaging.ImageFormat.Png)
        End Using
        Entrada()
        Executa(Sub()
                    Dim tela As Form = Abre("4602", "FormBanco")
                    Mensagens(Sub() VaiPara(Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridContBanco"), "codigo", "946"))
                    Dim duplo As MethodInfo = tela.GetType().GetMethod("ImgLogomarca_DoubleClick", Membros)
                    ' ComArquivo runs the double-click handler with the figure's path as the file
                    ' to use. The handler is invoked with the screen itself as sender.
                    ComArquivo(tela, figura, Sub() duplo.Invoke(tela, New Object() {tela, EventArgs.Empty}))
                    Assert.Contains("Cadastro salvo com sucesso", Mensagens(Sub() Campo(Of C1.Win.C1InputPanel.InputButton)(tela, "BtGravar").PerformClick(), DialogResult.Yes))
                    Fecha(tela)
                End Sub)
        ' nvl turns a missing logo into length 0, so any stored image gives a value other than
        ' "0".
        Assert.NotEqual("0", Valor("select to_char(nvl(length(logomarca), 0)) from cont_banco where codigo = 946"))
    End Sub

    <Fact>
    Public Sub FluxoDeCaixaExportaOModelo1ParaExcel()
        Fluxo946()
        Dim arquivo As String = Path.Combine(Path.GetTempPath(), "Fluxo046.xls")
        ' The file is deleted first, so File.Exists below proves this export wrote it.
        File.Delete(arquivo)
        Executa(Sub()
                    Dim tela As Form = Abre("4610", "FormFluxoCaixa")
                    Assert.Equal({"Planilha exportada com sucesso"}, ComArquivo(tela, arquivo, Sub() Campo(Of Button)(tela, "BtExportarExcel_1").PerformClick()))
                    Fecha(tela)
                End Sub)
        Assert.True(File.Exists(arquivo))
    End Sub

    <Fact>
    Public Sub FidelidadeExportaOExtratoParaExcel()
        Dim arquivo As String = Path.Combine(Path.GetTempPath(), "PontosFidelidade046.xls")
        File.Delete(arquivo)
        Entrada()
        Executa(Sub()
                    Dim tela As Form = Abre("4606", "FormControleFidelidade")
                    Campo(Of C1.Win.C1List.C1Combo)(tela, "cbCliente").SelectedValue = 10D
                    ' The extract is generated first, so there is something to export. Its
                    ' messages are not checked here.
                    Mensagens(Sub() Campo(Of Button)(tela, "BtGerarConsulta_1").PerformClick())
                    ' The export handler is reached by reflection and invoked directly, with the
                    ' screen as sender.
                    Dim exportar As MethodInfo = tela.GetType().GetMethod("BtExportarExcel_1_Click", Membros)
                    Assert.Equal({"Relatório exportado com sucesso"}, ComArquivo(tela, arquivo, Sub() exportar.Invoke(tela, New Object() {tela, EventArgs.Empty})))
                    Fecha(tela)
                End Sub)
        Assert.True(File.Exists(arquivo))
    End Sub

    <Fact>
    Public Sub CustosDoExercicioAnaliticoListaOsLancamentosEAbreOTitulo()
        Dim tela As Form = Custos2016("GuiaAnalitico")
        Executa(Sub()
                    Dim flex As C1FlexGrid = Campo(Of C1FlexGrid)(tela, "_flex")
                    ' The row is found by the document number in column 8.
                    Dim linha As Integer = Enumerable.Range(1, flex.Rows.Count - 1).Single(Function(i) Convert.ToString(flex(i, 8)) = "RD46-P1")
                    ' Columns 6, 7, 9 and 11 are account, supplier, date and value.
                    Assert.Equal("11 - Energia|Transportes Teste|10/03/2016|" & Dinheiro(200), String.Join("|", {6, 7, 9, 11}.Select(Function(c) Convert.ToString(flex(linha, c)))))
                    flex.Select(linha, 8)
                    Dim duplo As MethodInfo = tela.GetType().GetMethod("ReceitaDespesa_BeforeDoubleClick", Membros)
                    ' As with the cash-flow grid, the handler is invoked with the grid as sender,
                    ' Nothing as arguments, and the RD46-P1 cell selected.
                    Mensagens(Sub() duplo.Invoke(tela, New Object() {flex, Nothing}))
                    Dim pagar As Form = Aberto("FormConsultaTituloPagar")
                    Assert.NotNull(pagar)
                    Assert.Equal("RD46-P1", Campo(Of TextBox)(pagar, "TxtFiltroTitulo").Text)
                    Fecha(pagar)
                    Dim arquivo As String = Path.Combine(Path.GetTempPath(), "DespesasAnalitico046.xls")
                    File.Delete(arquivo)
                    Assert.Equal({"Planilha exportada com sucesso"}, ComArquivo(tela, arquivo, Sub() Campo(Of Button)(tela, "BtExportarExcel_1").PerformClick()))
                    Assert.True(File.Exists(arquivo))
                    ' With revenue shown, the totals close the grid under Valor (column 11), not under Docto (8).
                    Assert.Empty(Mensagens(Sub() Campo(Of CheckBox)(tela, "Check_receitas").Checked = True))
                    ' The last three rows of the grid are the totals.
                    Dim totais As Integer() = {flex.Rows.Count - 3, flex.Rows.Count - 2, flex.Rows.Count - 1}
                    ' Column 8, where document numbers are shown, must be empty on the total rows.
                    Assert.Equal({"Total receitas|", "Total despesas|", "Resultado|"}, totais.Select(Function(i) Convert.ToString(flex(i, 1)) & "|" & Convert.ToString(flex(i, 8))))
                    ' The result row equals the revenue total less the expense total, all read
                    ' from column 11.
                    Assert.Equal(Convert.ToDecimal(flex(totais(0), 11)) - Convert.ToDecimal(flex(totais(1), 11)), Convert.ToDecimal(flex(totais(2), 11)))
                    Fecha(tela)
                End Sub)
    End Sub

    <Fact>
    Public Sub BoletoDeBancoComRegistroRegistraOTituloNaContaAntesDeImprimir()
        File.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rwrun60.log"))
        ' Account 947 belongs to bank 341 and carries branch, account number, wallet 109 and
        ' collection mode 1, which are the account's data the slip is built from.
        Grava("insert into cont_conta_banco (empresa, filial, codigo, nome, cnb, agencia, conta_corrente, carteira, modalidade_cobranca) values (1, 1, 947, 'Itaú 046', 341, '0046', '12345-6', 109, 1)")
        ' The title has no bar code and no account of its own. Both are given to it when it is
        ' printed.
        Grava("insert into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, cliente, situacao, titulo_padrao) values (1, 1, 'BL46/2', sysdate, date '2026-12-31', 460, 460, 10, 0, 'BL46')")
        Entrada()
        Executa(Sub()
                    Dim tela As Form = Abre("4603", "FormBoleto")
                    ' No customer is picked, so the typed title drives the consultation.
                    Campo(Of C1.Win.C1List.C1Combo)(tela, "cbCliente").SelectedIndex = -1
                    ' The account is picked in its combo, which the program leaves without a pick.
                    Campo(Of C1.Win.C1List.C1Combo)(tela, "cbContaCorrente").SelectedIndex = -1
                    ' 947D is a Decimal literal.
                    Campo(Of C1.Win.C1List.C1Combo)(tela, "cbContaCorrente").SelectedValue = 947D
                    Campo(Of C1.Win.C1Input.C1TextBox)(tela, "TxtTituloAvulso").Text = "BL46/2"
                    Assert.Empty(Mensagens(Sub() Campo(Of Button)(tela, "BtConsultar").PerformClick()))
                    Campo(Of Button)(tela, "BtMarcarTodos").PerformClick()
                    ' Printing answers No to the e-mail question, which must be the only message.
                    ' Registration happens in the same step, with no message of its own.
                    Assert.Equal({"Deseja enviar e-mail do boleto gerado?"}, Mensagens(Sub() Campo(Of Button)(tela, "btImprimir").PerformClick(), DialogResult.No))
                    Fecha(tela)
                End Sub)
        ' The account's first slip number; the bar code of bank 341 for 460,00 due on 31/12/2026 (factor 1677).
        Assert.Equal("00000000001 947 34191167700000460001090000000000100460123456",
                     Valor("select nosso_numero || ' ' || conta_banco || ' ' || codigo_barras from crec_titulo where titulo = 'BL46/2'"))
        ' As in the other printing test, the title must have a batch number, and the report line
        ' must carry that batch and bank 341.
        Dim lote As String = Valor("select lote_boleto from crec_titulo where titulo = 'BL46/2'")
        Assert.NotEqual("", lote)
        Dim linha As String = Registro("rwrun60", "rel0119-ideal.rep")
        Assert.Contains("p_lote_boleto=" & lote & " ", linha)
        Assert.Contains("p_banco=341", linha)
    End Sub
End Class
