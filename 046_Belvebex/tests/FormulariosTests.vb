Imports System.Reflection

''' <summary>
''' The business forms opened by number from the main form, as the user starts them, each on the
''' rows of db/ and the rows a test lays for itself; each test closes the forms it opened.
''' </summary>
Public Class FormulariosTests

    <Fact>
    Public Sub AgendaCorporativaAbreNoUsuarioComOsCompromissosDoMes()
        ' Removes user 1's entries first, so the grid can hold only the entry laid below.
        Grava("delete from sist_agenda_fone where usuario = 1")
        ' The date is the first day of the current month, or its last day when today is the first.
        ' The entry therefore always falls in this month but never on today.
        Grava("insert into sist_agenda_fone (usuario, data, hora_compromisso, compromisso, agendado_por, data_cadastro) values (1, decode(trunc(sysdate), trunc(sysdate, 'month'), last_day(trunc(sysdate)), trunc(sysdate, 'month')), '09:00', 'Visita', 1, sysdate)")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    ' Abre opens program 1585 by number and returns the form found under the given
                    ' type name. The cast gives direct access to its Classe.
                    Dim agenda As Form1585 = DirectCast(Abre("1585", "Form1585"), Form1585)
                    ' The user combo starts on user 1, the same user the entry was laid for, so
                    ' the grid can list the entry.
                    Assert.Equal(1D, agenda.Classe.CbProcura.SelectedValue)
                    Assert.Contains(agenda.Classe.meuDataGridView.Rows.Cast(Of DataGridViewRow), _
                                    Function(r) "Visita".Equals(r.Cells("Compromisso").Value))
                    agenda.Close()
                End Sub)
        ' Cleanup runs after Executa returns, once the form is closed, so other tests see no entry
        ' for user 1.
        Grava("delete from sist_agenda_fone where usuario = 1")
    End Sub

    <Fact>
    Public Sub AgendaCorporativaAbrePeloBotaoDepoisDeFechadaPeloNumero()
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    ' The form is opened by number and closed at once, so the button below must
                    ' open it again after an instance was closed.
                    Abre("1585", "Form1585").Close()
                    Dim botao As Control = Global.Belvebex.Belvebex.Default.BotaoAgendaCorporativa
                    ' The same reflection call as Clica in the payables tests raises the button's
                    ' Click even if it can't be selected. No message may appear.
                    Assert.Empty(Mensagens(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(botao, {EventArgs.Empty})))
                    Dim agenda As Form = Aberto("Form1585")
                    Assert.NotNull(agenda)
                    agenda.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub ControleDeAtualizacoesMostraALicencaDoClienteComContratoAberto()
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    ' No rows are laid here: the grid is filled only from the rows already in db/.
                    Dim tela As Form = Abre("2001", "FormAtualizacoes")
                    Dim grade As C1.Win.C1TrueDBGrid.C1TrueDBGrid = Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridSistLicencaClientes")
                    ' Rows that are the grid's new-row placeholder are skipped. Exactly one
                    ' license must remain, and it belongs to the contract's client.
                    Assert.Equal(1, grade.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                    Assert.Equal("Servidor", grade.Rows(0).Cells("DESCRICAO").Value)
                    Assert.Equal("Cliente do Contrato", grade.Rows(0).Cells("NOME_CLIENTE").Value)
                    tela.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub ControleFinanceiroSomaOMesECalculaOSaldoLinhaALinha()
        ' Clears every entry of login 1, so only the three rows below take part in the totals.
        Grava("delete from user_financeiro where login = 1")
        ' This uses the same current-month date as the agenda entry. The credit of 500 and the
        ' debit of 320 fall on the same day.
        Grava("insert into user_financeiro (data, descricao, credito, debito, codigo, login) values (decode(trunc(sysdate), trunc(sysdate, 'month'), last_day(trunc(sysdate)), trunc(sysdate, 'month')), 'Salário', 500, 0, 1, 1)")
        Grava("insert into user_financeiro (data, descricao, credito, debito, codigo, login) values (decode(trunc(sysdate), trunc(sysdate, 'month'), last_day(trunc(sysdate)), trunc(sysdate, 'month')), 'Mercado', 0, 320, 2, 1)")
        ' Two months back, this credit of 900 falls outside the month and must be left out of
        ' every total and of the grid.
        Grava("insert into user_financeiro (data, descricao, credito, debito, codigo, login) values (sysdate - interval 2 month, 'Outro mês', 900, 0, 3, 1)")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    ' The result of Abre is cast to the concrete form so its text boxes and grid
                    ' are read directly, without Campo.
                    Dim tela As FormControleFinanceiro = DirectCast(Abre("4607", "FormControleFinanceiro"), FormControleFinanceiro)
                    Assert.Equal(500.0.ToString("c"), tela.TxtCreditos.Text)
                    Assert.Equal(320.0.ToString("c"), tela.TxtDebitos.Text)
                    ' The month's balance is credits less debits: 500 − 320 = 180.
                    Assert.Equal(180.0.ToString("c"), tela.TxtSaldo.Text)
                    Dim saldos As List(Of Double) = tela.DGFinanceiro.Rows.Cast(Of DataGridViewRow) _
                        .Where(Function(r) Not r.IsNewRow).Select(Function(r) Convert.ToDouble(r.Cells("Saldo").Value)).ToList()
                    ' Saldo runs row by row: 500 after the credit, then 500 − 320 = 180 after the
                    ' debit. The list's order also requires the credit row to come first.
                    Assert.Equal(New List(Of Double) From {500, 180}, saldos)
                    tela.Close()
                End Sub)
        Grava("delete from user_financeiro where login = 1")
    End Sub

    <Fact>
    Public Sub ControleFinanceiroAbrePeloMenuDepoisDeFechadoPeloNumero()
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Abre("4607", "FormControleFinanceiro").Close()
                    ' PerformClick on the menu item opens the form as the menu choice would, after
                    ' the numbered instance was closed. No message may appear.
                    Assert.Empty(Mensagens(Sub() Global.Belvebex.Belvebex.Default.FinanceiroPessoalToolStripMenuItem.PerformClick()))
                    Dim tela As Form = Aberto("FormControleFinanceiro")
                    Assert.NotNull(tela)
                    tela.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub ControleCartaoListaOsRecebimentosAindaNaoCreditadosComTotais()
        ' Every card row is deleted, not only this test's rows, so the totals count just the two
        ' rows laid below.
        Grava("delete from crec_cartao")
        Grava("insert into crec_cartao (empresa, filial, codigo, data, tipo, cliente, valor_pagto, valor_taxa) values (1, 1, 1, sysdate, 'C', 10, 100, 3)")
        ' This sale of 900 with a fee of 9 already has a credit date, so it is left out of all
        ' three totals.
        Grava("insert into crec_cartao (empresa, filial, codigo, data, tipo, cliente, valor_pagto, valor_taxa, data_credito) values (1, 1, 2, sysdate, 'C', 10, 900, 9, sysdate)")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Abre("232", "FormControleCartao")
                    Assert.Equal(100.0.ToString("c"), Campo(Of TextBox)(tela, "TxtValorVendas").Text)
                    Assert.Equal(3.0.ToString("c"), Campo(Of TextBox)(tela, "TxtValorTaxas").Text)
                    ' The amount to receive is sales less fees: 100 − 3 = 97.
                    Assert.Equal(97.0.ToString("c"), Campo(Of TextBox)(tela, "TxtValorReceber").Text)
                    tela.Close()
                End Sub)
        Grava("delete from crec_cartao")
    End Sub

    ''' <summary>A credit date given without its account is refused on closing, and the screen stays open with the edit.</summary>
    <Fact>
    Public Sub ControleCartaoNaoFechaQuandoRecusaGravarOCreditoSemConta()
        Grava("delete from crec_cartao")
        Grava("insert into crec_cartao (empresa, filial, codigo, data, tipo, cliente, valor_pagto, valor_taxa) values (1, 1, 1, sysdate, 'C', 10, 100, 3)")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Abre("232", "FormControleCartao")
                    Dim grade As C1.Win.C1TrueDBGrid.C1TrueDBGrid = Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridCadastro")
                    ' A credit date is set in the grid's first row with no account given for it.
                    grade(0, "data_credito") = Date.Today
                    ' Answering Yes on closing tries to save. The refusal message appears, and the
                    ' form must not be disposed.
                    Assert.Contains("Favor corrigir os erros para então efetuar a gravação", Mensagens(Sub() tela.Close(), DialogResult.Yes))
                    Assert.False(tela.IsDisposed)
                    ' Answering No this time lets the form close.
                    Mensagens(Sub() tela.Close(), DialogResult.No)
                End Sub)
        ' The row still has no credit date, so the refused edit never reached the table.
        Assert.Equal("1", Valor("select to_char(count(*)) from crec_cartao where data_credito is null"))
        Grava("delete from crec_cartao")
    End Sub

    <Fact>
    Public Sub TabelasDoEstoqueMostramAsPilhasDaFilial()
        ' Only pile 46 of company 1, branch 1 is removed, leaving the other piles from db/ in
        ' place.
        Grava("delete from esto_pilha where empresa = 1 and filial = 1 and pilha = 46")
        Grava("insert into esto_pilha (empresa, filial, pilha, descricao, limite_qtde) values (1, 1, 46, 'Pilha 46', 10)")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Abre("4619", "FormTabelasEstoque")
                    Dim grade As C1.Win.C1TrueDBGrid.C1TrueDBGrid = Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridEstoPilha")
                    ' The column bound to pilha is shown under the caption Código, and the laid
                    ' pile must appear by its description.
                    Assert.Equal("Código", grade.Columns("pilha").Caption)
                    Assert.Contains(grade.Rows.Cast(Of DataGridViewRow), Function(r) "Pilha 46".Equals(r.Cells("DESCRICAO").Value))
                    tela.Close()
                End Sub)
        Grava("delete from esto_pilha where empresa = 1 and filial = 1 and pilha = 46")
    End Sub

    ''' <summary>
    ''' Rows go in this order: recall rows, complaints, invoice items, the invoice, the order's raw
    ''' materials and then the order itself. Each dependent table is cleared before the rows it
    ''' refers to.
    ''' </summary>
    Private Sub LimpaLote46276()
        Grava("delete from enge_reclamacao_recolhimento where empresa = 1 and filial = 1 and nf = 46276")
        Grava("delete from enge_reclamacao where empresa = 1 and filial = 1 and lote = '46276'")
        Grava("delete from coml_nota_itens where empresa = 1 and filial = 1 and nota_fiscal = 46276")
        Grava("delete from coml_nota where empresa = 1 and filial = 1 and nota_fiscal = 46276")
        Grava("delete from enge_ordem_producao_mp where empresa = 1 and filial = 1 and ordem_producao = 46276")
        Grava("delete from enge_ordem_producao where empresa = 1 and filial = 1 and ordem = 46276")
    End Sub

    ''' <summary>A closed production order of lot 46276 (product 1001, raw material 2001) sold on invoice 46276 (8 pieces).</summary>
    Private Function AbreLote46276() As Form
        ' Clearing first lets a run start clean even if an earlier failed run left rows for lot
        ' 46276.
        LimpaLote46276()
        Grava("insert into enge_ordem_producao (empresa, filial, ordem, codigo, produto, qtde_produzida, data_fechamento, validade) values (1, 1, 46276, 46276, '1001', 100, sysdate, sysdate)")
        Grava("insert into enge_ordem_producao_mp (empresa, filial, ordem_producao, sequencia, materia_prima, qtde_consumida, lote_fornecedor) values (1, 1, 46276, 1, '2001', 30, 'LF-46')")
        ' Client 2334100 is a correntista already in db/, the same code the last test queries.
        Grava("insert into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, situacao, valor_nota) values (1, 1, 46276, '46', sysdate, 2334100, 0, 80)")
        ' The item's lote_estoque is 46276, the lot being queried, and it sells 8 pieces of
        ' product 1001 for 80.
        Grava("insert into coml_nota_itens (empresa, filial, nota_fiscal, serie, produto, qtde, valor_item, lote_estoque) values (1, 1, 46276, '46', '1001', 8, 80, '46276')")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        ' The form is kept outside the Executa lambda so it can be returned. Each caller then
        ' works on it in a second Executa call.
        Dim tela As Form = Nothing
        Executa(Sub()
                    tela = Abre("276", "Form0276")
                    DirectCast(tela, Form0276).cbProdutoLote.SelectedValue = "46276"
                    ' The lot is chosen by value before Consultar, which must run without a
                    ' message.
                    Assert.Empty(Mensagens(Sub() DirectCast(tela, Form0276).BtConsultar.PerformClick()))
                End Sub)
        Return tela
    End Function

    <Fact>
    Public Sub RecolhimentoDeLoteConsultaOLoteSuasMateriasPrimasENotas()
        Dim tela As Form = AbreLote46276()
        Executa(Sub()
                    Dim ds As DataSet = Campo(Of DataSet)(tela, "ds")
                    ' No complaint rows exist for lot 46276 after the cleanup, so the situation
                    ' box reports no protocols.
                    Assert.Equal("Sem protocolos", DirectCast(tela, Form0276).TxtSituacao.Text)
                    ' The header holds the 100 produced, the raw material carries its supplier lot
                    ' LF-46, and the sold products list invoice 46276.
                    Assert.Equal(100D, Convert.ToDecimal(ds.Tables("cabecalho_consulta").Rows(0)("qtde_produzida")))
                    Assert.Equal("LF-46", ds.Tables("mp").Rows(0)("lote_fornecedor"))
                    Assert.Equal(46276D, ds.Tables("produtos_vendidos").Rows(0)("nota_fiscal"))
                    tela.Close()
                End Sub)
        LimpaLote46276()
    End Sub

    <Fact>
    Public Sub RecolhimentoDeLoteRecusaRecolherMaisDoQueFoiVendido()
        Dim tela As Form = AbreLote46276()
        Executa(Sub()
                    ' A recalled quantity of 9 against the 8 sold on the invoice.
                    Campo(Of DataSet)(tela, "ds").Tables("produtos_vendidos").Rows(0)("qtde_recolhida") = 9
                    Assert.Equal({"A quantidade recolhida não pode ser maior que a quantidade vendida"}, Mensagens(Sub() DirectCast(tela, Form0276).BtGravar.PerformClick()))
                    ' The refusal wrote no recall row for invoice 46276.
                    Assert.Equal("0", Valor("select to_char(count(*)) from enge_reclamacao_recolhimento where nf = 46276"))
                    ' Closing is answered No, as the card test does to close without saving.
                    Mensagens(Sub() tela.Close(), DialogResult.No)
                End Sub)
        LimpaLote46276()
    End Sub

    <Fact>
    Public Sub SeguroDesempregoMontaORequerimentoDoFuncionarioDemitidoCaractereACaractere()
        Grava("delete from rhum_rescisao where empresa = 1 and filial = 1 and funcionario = 4618")
        ' Employee 4619 is laid without a rescission row, and the combo below must leave it out.
        Grava("delete from rhum_funcionario where empresa = 1 and filial = 1 and matricula in (4618, 4619)")
        Grava("delete from rhum_cargo where codigo = 4618")
        Grava("insert into rhum_cargo (codigo, descricao, cbo) values (4618, 'Vendedor', '5211-10')")
        Grava("insert into rhum_funcionario (empresa, filial, matricula, nome, mae, endereco, numero, cep, cargo, cidade, data_admissao, data_demissao, sexo, salario_base) values (1, 1, 4618, 'Ana Lima', 'Rosa Lima', 'Rua A', '7', '80000123', 4618, 4106902, date '2020-03-02', sysdate, 'F', 1500)")
        Grava("insert into rhum_funcionario (empresa, filial, matricula, nome, cargo, cidade, data_admissao) values (1, 1, 4619, 'Sem Rescisao', 4618, 4106902, date '2020-03-02')")
        Grava("insert into rhum_rescisao (empresa, filial, funcionario, data_afastamento) values (1, 1, 4618, sysdate)")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Abre("4618", "FormSeguroDesemprego")
                    Dim matricula As C1.Win.C1List.C1Combo = Campo(Of C1.Win.C1List.C1Combo)(tela, "cbMatricula")
                    ' Of employees 4618 and 4619, only 4618, which has a rescission row, is
                    ' offered.
                    Assert.Equal({"Ana Lima"}, DirectCast(matricula.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("nome").ToString()))
                    matricula.SelectedValue = 4618D
                    Assert.Empty(Mensagens(Sub() Campo(Of C1.Win.C1Input.C1Button)(tela, "BtGerar").PerformClick()))
                    Dim texto As String = Campo(Of RichTextBox)(tela, "TextoImpressao").Text
                    ' The text is printed one character per slot, with each slot separated by a
                    ' space. The space inside the name therefore shows as three spaces.
                    Assert.Contains("A n a   L i m a", texto)
                    ' The postal code 80000123 prints as its first five digits, a blank slot, then
                    ' its last three digits.
                    Assert.Contains("8 0 0 0 0   1 2 3", texto)
                    ' The occupation code 5211-10 prints with its hyphen as a blank slot.
                    Assert.Contains("5 2 1 1   1 0", texto)
                    ' The last three months' salaries, each 1500, and their sum, printed without separators.
                    Assert.Contains(Date.Today.ToString("MM").Aggregate("", Function(s, c) If(s = "", c.ToString(), s & " " & c)) & "   1 5 0 0 0 0", texto)
                    ' The three salaries add to 3 × 1500 = 4500.00, printed as the digits 450000
                    ' without separators.
                    Assert.Contains("4 5 0 0 0 0", texto)
                    tela.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub SeguroDesempregoTomaOAntepenultimoSalarioDoMesAnteriorAoPenultimo()
        ' Admitted on the first day of last month: no salary two months back, so only two count.
        Grava("delete from rhum_rescisao where empresa = 1 and filial = 1 and funcionario = 4618")
        ' Only 4618 is recreated; this test needs no employee without a rescission.
        Grava("delete from rhum_funcionario where empresa = 1 and filial = 1 and matricula = 4618")
        Grava("delete from rhum_cargo where codigo = 4618")
        Grava("insert into rhum_cargo (codigo, descricao, cbo) values (4618, 'Vendedor', '5211-10')")
        ' Admission is the first day of last month. Of the three months counted, only last month
        ' and this month carry a salary.
        Grava("insert into rhum_funcionario (empresa, filial, matricula, nome, mae, endereco, numero, cep, cargo, cidade, data_admissao, data_demissao, sexo, salario_base) values (1, 1, 4618, 'Ana Lima', 'Rosa Lima', 'Rua A', '7', '80000123', 4618, 4106902, trunc(sysdate, 'month') - interval 1 month, sysdate, 'F', 1500)")
        Grava("insert into rhum_rescisao (empresa, filial, funcionario, data_afastamento) values (1, 1, 4618, sysdate)")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Abre("4618", "FormSeguroDesemprego")
                    Campo(Of C1.Win.C1List.C1Combo)(tela, "cbMatricula").SelectedValue = 4618D
                    Assert.Empty(Mensagens(Sub() Campo(Of C1.Win.C1Input.C1Button)(tela, "BtGerar").PerformClick()))
                    Dim texto As String = Campo(Of RichTextBox)(tela, "TextoImpressao").Text
                    ' Two months back, a salary of 0, and the sum of the two salaries.
                    Assert.Contains(Date.Today.AddMonths(-2).ToString("MM").Aggregate("", Function(s, c) If(s = "", c.ToString(), s & " " & c)) & "   0 0 0 ", texto)
                    ' The sum is 1500 + 1500 = 3000.00, printed as the digits 300000.
                    Assert.Contains("3 0 0 0 0 0", texto)
                    tela.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub CadastroDeCorrentistasConsultaPeloCodigoECarregaOCadastro()
        ' No rows are laid: correntista 2334100 comes from db/.
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Abre("4608", "FormCorrentista")
                    Campo(Of TextBox)(tela, "TxtPesquisaCodigo").Text = "2334100"
                    Assert.Empty(Mensagens(Sub() Campo(Of Button)(tela, "BtConsultar").PerformClick()))
                    ' The query by code must return exactly one row, whose fields then fill the
                    ' registration controls.
                    Assert.Equal(1, Campo(Of DataSet)(tela, "ds").Tables("consulta_correntista").Rows.Count)
                    Assert.Equal("2334100", Campo(Of C1.Win.C1Input.C1TextBox)(tela, "CorrCodigo").Text)
                    Assert.Equal("Mercado Bom Preço Ltda", Campo(Of C1.Win.C1Input.C1TextBox)(tela, "CorrNome").Text)
                    ' The city combo holds the row's numeric city code as a Decimal.
                    Assert.Equal(3550308D, Campo(Of C1.Win.C1List.C1Combo)(tela, "CbCidade").SelectedValue)
                    tela.Close()
                End Sub)
    End Sub
End Class
