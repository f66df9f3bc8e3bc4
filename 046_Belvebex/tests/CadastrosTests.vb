Imports System.Reflection

''' <summary>
''' The raw material consult (Form0139), the lot recall protocol (Form0276) and the parties'
''' register (FormCorrentista) opened by number from the main form, on rows of their own.
''' </summary>
Public Class CadastrosTests

    ''' <summary>Raw material 46139M1 (master 46139M, with a second product 46139M2) in the formula of
    ''' product 46139P beside 7.5 of resin E4303, made last on production order 46139.</summary>
    Private Sub MateriaPrima46139()
        ' Deletes run before the inserts so a rerun starts from the same rows: the material's lot,
        ' stock and purchase rows go first, then the two production orders, the formula lines, the
        ' formula, the products and last the masters they point to.
        Grava("delete from esto_lote where empresa = 1 and produto = '46139M1'")
        Grava("delete from esto_estoque where empresa = 1 and produto = '46139M1'")
        Grava("delete from cust_produto_compra where empresa = 1 and produto = '46139M1'")
        Grava("delete from enge_ordem_producao where empresa = 1 and filial = 1 and ordem in (46138, 46139)")
        Grava("delete from enge_ficha_padrao_mat where empresa = 1 and produto = '46139P'")
        Grava("delete from enge_ficha_padrao where empresa = 1 and produto = '46139P'")
        Grava("delete from enge_produto where empresa = 1 and produto_mestre in ('46139M', '46139A')")
        Grava("delete from enge_produto_mestre where empresa = 1 and codigo in ('46139M', '46139A')")
        ' Master 46139M is bought in SC and used in KG, which the consult shows side by side as
        ' "SC KG"; master 46139A holds the product that uses the material.
        Grava("insert into enge_produto_mestre (empresa, codigo, descricao, tipo_produto, unidade, unidade_uso, estoque_minimo, estoque_maximo) values (1, '46139M', 'Pigmento', 'A', 'SC', 'KG', 5, 50)")
        Grava("insert into enge_produto_mestre (empresa, codigo, descricao, tipo_produto, unidade_uso) values (1, '46139A', 'Massa', 'V', 'UN')")
        Grava("insert into enge_produto (empresa, produto, produto_mestre, descricao) values (1, '46139M1', '46139M', 'Pigmento azul')")
        Grava("insert into enge_produto (empresa, produto, produto_mestre, descricao) values (1, '46139M2', '46139M', 'Pigmento verde')")
        Grava("insert into enge_produto (empresa, produto, produto_mestre, descricao) values (1, '46139P', '46139A', 'Massa azul')")
        ' The formula of 46139P totals 2.5 + 7.5 = 10, so the material's share is 2.5 / 10 = 25
        ' percent, the value the consult test expects.
        Grava("insert into enge_ficha_padrao (empresa, produto, qtde_em_pecas) values (1, '46139P', 1)")
        Grava("insert into enge_ficha_padrao_mat (empresa, produto, sequencia, material, qtde) values (1, '46139P', 1, '46139M1', 2.5)")
        Grava("insert into enge_ficha_padrao_mat (empresa, produto, sequencia, material, qtde) values (1, '46139P', 2, 'E4303', 7.5)")
        ' Two closed orders of 46139P: 46138 closed 30 days ago with 10 and 46139 one day ago with
        ' 40; the consult must pick 46139 and 40, the one closed most recently.
        Grava("insert into enge_ordem_producao (empresa, filial, ordem, codigo, produto, qtde_produzida, data_fechamento) values (1, 1, 46138, 46138, '46139P', 10, sysdate - interval 30 day)")
        Grava("insert into enge_ordem_producao (empresa, filial, ordem, codigo, produto, qtde_produzida, data_fechamento) values (1, 1, 46139, 46139, '46139P', 40, sysdate - interval 1 day)")
        ' Lot L46 and stock 7 both hold 12, the quantity the consult shows as current stock.
        Grava("insert into esto_lote (empresa, filial, produto, lote, qtde, validade) values (1, 1, '46139M1', 'L46', 12, sysdate + interval 90 day)")
        Grava("insert into esto_estoque (empresa, filial, estoque, produto, qtde) values (1, 1, 7, '46139M1', 12)")
        ' Supplier 2334100 is read back by the consult as the supplier's name, beside an average
        ' cost of 3.5.
        Grava("insert into cust_produto_compra (empresa, filial, produto, custo_medio, ultima_atualizacao, ultimo_fornecedor, valor_bruto) values (1, 1, '46139M1', 3.5, sysdate, 2334100, 35)")
    End Sub

    <Fact>
    Public Sub ConsultaDeMateriaPrimaMostraLotesCompraEProdutosQueAUsam()
        MateriaPrima46139()
        ' Logging out and back in gives the test a fresh session before the screen opens; Entra
        ' must return no messages.
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Abre("139", "Form0139")
                    ' Picking the material by its code is enough for the consult, which must then
                    ' run without any message.
                    Campo(Of C1.Win.C1List.C1Combo)(tela, "cbMateriaPrima").SelectedValue = "46139M1"
                    Assert.Empty(Mensagens(Sub() Campo(Of C1.Win.C1Input.C1Button)(tela, "BtConsultar").PerformClick()))
                    Dim ds As DataSet = Campo(Of DataSet)(tela, "ds")
                    ' The one lot row proves that only the lots of 46139M1 reach estoque_mp.
                    Assert.Equal("L46", ds.Tables("estoque_mp").Rows.Cast(Of DataRow).Single()("lote"))
                    ' The three boxes are joined with spaces so one assertion checks purchase
                    ' unit, use unit and supplier together.
                    Assert.Equal("SC KG Mercado Bom Preço Ltda", Campo(Of C1.Win.C1Input.C1TextBox)(tela, "TxtUnidadeCompra").Text & " " &
                                 Campo(Of C1.Win.C1Input.C1TextBox)(tela, "TxtUnidadeUso").Text & " " & Campo(Of C1.Win.C1Input.C1TextBox)(tela, "TxtFornecedor").Text)
                    Assert.Equal(12D, Convert.ToDecimal(Campo(Of C1.Win.C1Input.C1TextBox)(tela, "TxtEstoqueAtual").Text))
                    ' The product made with it: its share of the formula and its last production order.
                    Dim produto As DataRow = ds.Tables("produtos").Rows.Cast(Of DataRow).Single()
                    Assert.Equal("46139P - Massa azul", produto("produto_ficha"))
                    ' Each value is turned to Decimal and formatted "0.##" with the invariant
                    ' culture, so 2.50 reads "2.5" and 25.00 reads "25" whatever the database's
                    ' scale.
                    Assert.Equal("2.5 25 46139 40", String.Join(" ", {produto("qtde_mp"), produto("qtde_percentual"), produto("lote"), produto("qtde_produzida")}.Select(Function(v) Convert.ToDecimal(v).ToString("0.##", Globalization.CultureInfo.InvariantCulture))))
                    ' Messages raised by closing are gathered and ignored.
                    Mensagens(Sub() tela.Close())
                End Sub)
    End Sub

    <Fact>
    Public Sub InativarMateriaPrimaSoInativaOMestreComOUltimoProdutoAtivo()
        MateriaPrima46139()
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Abre("139", "Form0139")
                    Dim materia As C1.Win.C1List.C1Combo = Campo(Of C1.Win.C1List.C1Combo)(tela, "cbMateriaPrima")
                    Dim inativar As C1.Win.C1Input.C1Button = Campo(Of C1.Win.C1Input.C1Button)(tela, "BtInativarMP")
                    materia.SelectedValue = "46139M1"
                    ' The click asks for confirmation, answered Yes; 46139M1 is inactivated while
                    ' 46139M2 stays active.
                    Assert.Contains("A matéria-prima foi inativada com sucesso", Mensagens(Sub() inativar.PerformClick(), DialogResult.Yes))
                    ' One query returns the product's and its master's inactive counts: "1 0"
                    ' means the product got data_inativo and the master did not, because 46139M2
                    ' is still active.
                    Assert.Equal("1 0", Valor("select to_char(count(data_inativo)) || ' ' || to_char((select count(data_inativo) from enge_produto_mestre where empresa = 1 and codigo = '46139M')) from enge_produto where empresa = 1 and produto = '46139M1'"))
                    ' The inactive material leaves the list; the last active product takes its master along.
                    Assert.DoesNotContain(DirectCast(materia.DataSource, DataTable).Rows.Cast(Of DataRow), Function(r) "46139M1".Equals(r("produto")))
                    ' 46139M2 is the last active product of 46139M, so inactivating it must also
                    ' mark the master.
                    materia.SelectedValue = "46139M2"
                    Assert.Contains("A matéria-prima foi inativada com sucesso", Mensagens(Sub() inativar.PerformClick(), DialogResult.Yes))
                    Assert.Equal("1", Valor("select to_char(count(data_inativo)) from enge_produto_mestre where empresa = 1 and codigo = '46139M'"))
                    Mensagens(Sub() tela.Close())
                End Sub)
    End Sub

    ''' <summary>
    ''' Holds the thread's culture from a Lote46277 call until Fecha puts it back, so each Fecha
    ''' relies on a Lote46277 call before it.
    ''' </summary>
    Private culturaDosTestes As Globalization.CultureInfo

    ''' <summary>Lot 46277 of product 1001 (production order 46277) sold two days ago on invoice 46277 (8 pieces), with
    ''' a protocol of the given number and situation (0 open, 1 closed); the screen consults the lot.</summary>
    Private Function Lote46277(ByVal protocolo As String, ByVal situacao As Integer, ByVal mostrada As String) As Form0276
        ' Children go before their headers: recall lines, protocols, invoice items, the invoice
        ' and last the production order; the inserts follow the reverse order.
        Grava("delete from enge_reclamacao_recolhimento where empresa = 1 and filial = 1 and nf = 46277")
        Grava("delete from enge_reclamacao where empresa = 1 and filial = 1 and lote = '46277'")
        Grava("delete from coml_nota_itens where empresa = 1 and filial = 1 and nota_fiscal = 46277")
        Grava("delete from coml_nota where empresa = 1 and filial = 1 and nota_fiscal = 46277")
        Grava("delete from enge_ordem_producao where empresa = 1 and filial = 1 and ordem = 46277")
        ' The order sets lot 46277 with 100 pieces, closed today.
        Grava("insert into enge_ordem_producao (empresa, filial, ordem, codigo, produto, qtde_produzida, data_fechamento, validade) values (1, 1, 46277, 46277, '1001', 100, sysdate, sysdate)")
        ' Invoice 46277, series '46', issued two days ago with 80 of value; its one item sells 8
        ' pieces for 80 from stock lot '46277'.
        Grava("insert into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, situacao, valor_nota) values (1, 1, 46277, '46', sysdate - 2, 2334100, 0, 80)")
        Grava("insert into coml_nota_itens (empresa, filial, nota_fiscal, serie, produto, qtde, valor_item, lote_estoque) values (1, 1, 46277, '46', '1001', 8, 80, '46277')")
        ' protocolo is spliced in as a bare number and situacao as 0 or 1, so the caller picks
        ' both the protocol number and whether it starts open or closed.
        Grava("insert into enge_reclamacao (empresa, filial, protocolo, lote, produto, situacao, data_reclame, reclamacao) values (1, 1, " & protocolo & ", '46277', '1001', " & situacao & ", sysdate, 'Cor manchada')")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        ' tela is assigned inside the lambda and read after Executa returns, so the form goes back
        ' to the caller still open for its own steps.
        Dim tela As Form0276 = Nothing
        Executa(Sub()
                    ' The program runs in Portuguese (start.sh): the protocol's dates are DD/MM/YYYY.
                    culturaDosTestes = Threading.Thread.CurrentThread.CurrentCulture
                    Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
                    tela = DirectCast(Abre("276", "Form0276"), Form0276)
                    ' The lot combo takes the lot text '46277'; the consult must run without
                    ' messages and show the situation the caller expects.
                    tela.cbProdutoLote.SelectedValue = "46277"
                    Assert.Empty(Mensagens(Sub() tela.BtConsultar.PerformClick()))
                    Assert.Equal(mostrada, tela.TxtSituacao.Text)
                End Sub)
        Return tela
    End Function

    ''' <summary>
    ''' Closes the form opened by Lote46277, answering No to whatever it asks, and restores the
    ''' culture saved there.
    ''' </summary>
    Private Sub Fecha(ByVal tela As Form)
        Executa(Sub()
                    Mensagens(Sub() tela.Close(), DialogResult.No)
                    Threading.Thread.CurrentThread.CurrentCulture = culturaDosTestes
                End Sub)
    End Sub

    <Fact>
    Public Sub RecolhimentoDeLoteAbreEGravaOProximoProtocoloDoAno()
        ' The year prefixes every protocol number: with <year>000041 closed on the lot, opening
        ' must give <year>000042.
        Dim ano As String = Date.Today.Year.ToString()
        Dim tela As Form0276 = Lote46277(ano & "000041", 1, "Protocolo fechado")
        Executa(Sub()
                    ' Opening on a lot whose protocol is closed raises no message; the expected
                    ' date uses ToShortDateString, which follows the pt-BR culture still set from
                    ' Lote46277.
                    Assert.Empty(Mensagens(Sub() tela.BtAbrirProtocolo.PerformClick()))
                    Assert.Equal(ano & "000042 Protocolo em aberto " & Date.Today.ToShortDateString(), tela.TxtProtocolo.Text & " " & tela.TxtSituacao.Text & " " & tela.TxtDataReclamacao.Text)
                    ' The open protocol unlocks the responsible field.
                    Assert.True(tela.TxtResponsavel.Enabled)
                    Assert.Contains("Protocolo gravado com sucesso", Mensagens(Sub() tela.BtGravar.PerformClick()))
                End Sub)
        Fecha(tela)
        ' Read after Fecha, the row saved for the new protocol has situacao 0, open.
        Assert.Equal("0", Valor("select to_char(situacao) from enge_reclamacao where protocolo = " & ano & "000042"))
    End Sub

    <Fact>
    Public Sub RecolhimentoDeLoteFinalizaOProtocoloSoComSolucaoEResponsavel()
        ' A fixed protocol 2000046277 starts open, situation 0.
        Dim tela As Form0276 = Lote46277("2000046277", 0, "Protocolo em aberto")
        Executa(Sub()
                    ' Skip(1) drops the first message, answered Yes, and leaves the two refusals
                    ' for an empty solution and an empty responsible, in that order.
                    Assert.Equal({"Favor informar a solução deste protocolo antes de finalizar", "Favor informar o responsável deste protocolo antes de finalizar"},
                                 Mensagens(Sub() tela.BtFinalizarProtocolo.PerformClick(), DialogResult.Yes).Skip(1))
                    ' The refused finalization left the row open.
                    Assert.Equal("0", Valor("select to_char(situacao) from enge_reclamacao where protocolo = 2000046277"))
                    tela.TxtSolucao.Text = "Lote recolhido e refeito"
                    tela.TxtResponsavel.Text = "Ana"
                    ' With both fields filled the same click closes the protocol and the screen
                    ' shows it closed.
                    Assert.Contains("Protocolo finalizado com sucesso", Mensagens(Sub() tela.BtFinalizarProtocolo.PerformClick(), DialogResult.Yes))
                    Assert.Equal("Protocolo fechado", tela.TxtSituacao.Text)
                End Sub)
        Fecha(tela)
        ' The query matches only a row finalized today and claimed today, and expects situacao 1,
        ' the typed responsible and solution, and a count of 1.
        Assert.Equal("1 Ana Lote recolhido e refeito 1", Valor("select to_char(situacao) || ' ' || responsavel || ' ' || solucao || ' ' || to_char(count(*)) from enge_reclamacao where protocolo = 2000046277 and trunc(data_finalizacao) = trunc(sysdate) and trunc(data_reclame) = trunc(sysdate)"))
    End Sub

    <Fact>
    Public Sub RecolhimentoDeLoteGravaOQueSeRecolheuDeCadaNotaNoProtocolo()
        Dim tela As Form0276 = Lote46277("2000046277", 0, "Protocolo em aberto")
        Executa(Sub()
                    ' The lot's one sale, invoice 46277, is the single row of produtos_vendidos;
                    ' editing its recall columns in the DataSet stands for typing them in the
                    ' grid.
                    Dim vendida As DataRow = Campo(Of DataSet)(tela, "ds").Tables("produtos_vendidos").Rows.Cast(Of DataRow).Single()
                    vendida("qtde_recolhida") = 5
                    vendida("data_recolhimento") = Date.Today
                    vendida("obs") = "Cliente devolveu"
                    ' Saving writes the recall line as part of the protocol.
                    Assert.Contains("Protocolo gravado com sucesso", Mensagens(Sub() tela.BtGravar.PerformClick()))
                    ' A second protocol is refused while this one is open.
                    Assert.Equal({"Você não pode abrir um novo protocolo, pois ainda tem protocolo em aberto"}, Mensagens(Sub() tela.BtAbrirProtocolo.PerformClick()))
                End Sub)
        Fecha(tela)
        ' floor drops the decimals of qtde_recolhida so 5 reads "5"; the row must carry invoice
        ' 46277, series '46' and today's date.
        Assert.Equal("5 Cliente devolveu 1", Valor("select to_char(floor(qtde_recolhida)) || ' ' || obs || ' ' || to_char(count(*)) from enge_reclamacao_recolhimento where protocolo = 2000046277 and nf = 46277 and serie_nf = '46' and data_recolhimento = trunc(sysdate)"))
    End Sub

    <Fact>
    Public Sub RecolhimentoDeLoteGravaANotaRecolhidaDepoisDeUmaSemRecolhimento()
        ' Removes invoice 46278 and its recall lines; it runs before the setup and again after
        ' reading the result but before the assertion, so a failing check still leaves no rows
        ' behind.
        Dim limpa As Action = Sub()
                                  Grava("delete from enge_reclamacao_recolhimento where empresa = 1 and filial = 1 and nf = 46278")
                                  Grava("delete from coml_nota_itens where empresa = 1 and filial = 1 and nota_fiscal = 46278")
                                  Grava("delete from coml_nota where empresa = 1 and filial = 1 and nota_fiscal = 46278")
                              End Sub
        limpa()
        Grava("insert into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, situacao, valor_nota) values (1, 1, 46278, '46', sysdate - 1, 2334100, 0, 30)")
        ' A second sale of the same lot, 3 pieces a day after invoice 46277, gives the screen two
        ' sold rows.
        Grava("insert into coml_nota_itens (empresa, filial, nota_fiscal, serie, produto, qtde, valor_item, lote_estoque) values (1, 1, 46278, '46', '1001', 3, 30, '46277')")
        Dim tela As Form0276 = Lote46277("2000046277", 0, "Protocolo em aberto")
        Executa(Sub()
                    ' The older invoice 46277 comes first and nothing was recalled from it.
                    Campo(Of DataSet)(tela, "ds").Tables("produtos_vendidos").Select("nota_fiscal = 46278").Single()("qtde_recolhida") = 3
                    Assert.Contains("Protocolo gravado com sucesso", Mensagens(Sub() tela.BtGravar.PerformClick()))
                End Sub)
        Fecha(tela)
        ' The saved lines are read before limpa deletes those of 46278; the expected value is
        ' "46278 3" alone, as invoice 46277 had nothing recalled.
        Dim gravadas As String = Valor("select to_char(nf) || ' ' || to_char(floor(qtde_recolhida)) from enge_reclamacao_recolhimento where protocolo = 2000046277")
        limpa()
        Assert.Equal("46278 3", gravadas)
    End Sub

    ''' <summary>Starts a new correntista on the register (4608) with the given CPF/CNPJ and the fields the save
    ''' requires, typed as the user types them and leaves each box.</summary>
    Private Function NovoCorrentista(ByVal cpfCnpj As String) As Form
        ' BtInserir starts a blank record and must show no message.
        Dim tela As Form = Abre("4608", "FormCorrentista")
        Assert.Empty(Mensagens(Sub() Campo(Of C1.Win.C1InputPanel.InputButton)(tela, "BtInserir").PerformClick()))
        ' Each pair is the name of a text box and the text it gets.
        For Each preenchido As String() In {({"CorrCpfCnpj", cpfCnpj}), ({"CorrInscEstadual", "ISENTO"}), ({"CorrNome", "Oficina 4608 Ltda"}),
                                       ({"CorrEndereco", "Rua B"}), ({"CorrBairro", "Centro"}), ({"CorrNumero", "46"}), ({"CorrCep", "01001000"}),
                                       ({"CorrDDDFone", "11"}), ({"CorrTelefone", "40084608"})}
            Campo(Of C1.Win.C1Input.C1TextBox)(tela, preenchido(0)).Text = preenchido(1)
        Next
        Dim cidade As C1.Win.C1List.C1Combo = Campo(Of C1.Win.C1List.C1Combo)(tela, "CbCidade")
        ' The city is given as the Decimal 3550308, the number the saved row's cidade must read
        ' back, and WriteValue pushes it through the first binding into the record at once.
        cidade.SelectedValue = 3550308D
        cidade.DataBindings(0).WriteValue()
        Return tela
    End Function

    <Fact>
    Public Sub CadastroDeCorrentistasGravaUmNovoCorrentista()
        ' The CPF's row is deleted first so the save inserts it anew on every run.
        Grava("delete from sist_correntista where cpf_cnpj = '11144477735'")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = NovoCorrentista("11144477735")
                    ' The save asks a question answered Yes and must report the record as saved.
                    Assert.Contains("Cadastro salvo com sucesso", Mensagens(Sub() Campo(Of C1.Win.C1InputPanel.InputButton)(tela, "BtGravar").PerformClick(), DialogResult.Yes))
                    Mensagens(Sub() tela.Close(), DialogResult.No)
                End Sub)
        ' The saved row must hold the name, the state registration, city 3550308, bloqueado 'N',
        ' usuario_cadastro 1 and a code below 500000.
        Assert.Equal("Oficina 4608 Ltda ISENTO 3550308 N 1", Valor("select nome || ' ' || insc_estadual || ' ' || to_char(cidade) || ' ' || bloqueado || ' ' || to_char(usuario_cadastro) from sist_correntista where cpf_cnpj = '11144477735' and codigo < 500000"))
    End Sub

    <Fact>
    Public Sub CadastroDeCorrentistasRecusaCpfComDigitoErrado()
        ' By the CPF check-digit rule the first nine digits of 52998224726 give a weighted sum
        ' (weights 10 down to 2) of 299; 299 mod 11 is 2 and 11 − 2 = 9, but the tenth digit is 2.
        Grava("delete from sist_correntista where cpf_cnpj = '52998224726'")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = NovoCorrentista("52998224726")
                    ' Only the generic refusal is shown; the reason sits on the ErrorProvider of
                    ' the CPF box.
                    Assert.Equal({"Não é possível gravar, favor corrigir o(s) erro(s) no cadastro"}, Mensagens(Sub() Campo(Of C1.Win.C1InputPanel.InputButton)(tela, "BtGravar").PerformClick(), DialogResult.Yes))
                    Assert.Equal("CPF inválido", Campo(Of ErrorProvider)(tela, "ErrorProviderCPFCNPJ").GetError(Campo(Of Control)(tela, "CorrCpfCnpj")))
                    Mensagens(Sub() tela.Close(), DialogResult.No)
                End Sub)
        ' Nothing was inserted for the refused CPF.
        Assert.Equal("0", Valor("select to_char(count(*)) from sist_correntista where cpf_cnpj = '52998224726'"))
    End Sub
End Class
