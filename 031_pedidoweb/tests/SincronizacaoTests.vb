''' <summary>
''' The routines of pedidoweb against the ERP's database and the web shop's, each on rows of its
''' own; no routine may report an error in a message box.
''' </summary>
Public Class SincronizacaoTests

    ''' <summary>
    ''' Folder whose "new" subfolder the e-mail test reads; it comes from the environment variable
    ''' on this line when that is set, otherwise from the fixed path, since If(a, b) returns b only
    ''' when a is Nothing.
    ''' </summary>
    Private Shared ReadOnly Caixa As String = If(Environment.GetEnvironmentVariable("BELVEBEX_MAIL_DIR"), "/tmp/belvebex-mail")

    <Fact>
    Public Sub Estados_CopiaEDepoisAtualizaOEstado()
        ' The routines run inside the Using so any message box they show is closed and kept; the
        ' asserts after End Using read the databases once the watch has stopped.
        Using v As New Bases()
            Bases.Web("delete from estados where idestado = 9101")
            Bases.Erp("delete from sist_estado where codigo = 9101")
            Bases.Erp("insert into sist_estado (codigo, descricao, sigla) values (9101, 'Estado Novo', 'EN')")
            estados()
            ' The new description carries an apostrophe and is bound as a parameter; the second
            ' estados() must update the row, so the count stays 1 rather than 2.
            Bases.Erp("update sist_estado set descricao = :p0 where codigo = 9101", "Estado D'Oeste")
            estados()
            v.SemErros()
        End Using
        Assert.Equal("Estado D'Oeste", Bases.WebValor("select nm_estado from estados where idestado = 9101"))
        Assert.Equal("1", Bases.WebValor("select count(*) from estados where idestado = 9101"))
    End Sub

    <Fact>
    Public Sub Cidades_CopiaACidadeComSeuEstado()
        Using v As New Bases()
            Bases.Web("delete from cidades where idcidade = 9102")
            ' Cliente gives the state and the city the same code, which is why idestado is
            ' expected to be 9102.
            Bases.Cliente(9102, "Cliente 9102", DBNull.Value)
            cidades()
            v.SemErros()
        End Using
        Assert.Equal("Cidade 9102", Bases.WebValor("select nm_cidade from cidades where idcidade = 9102"))
        Assert.Equal("9102", Bases.WebValor("select idestado from cidades where idcidade = 9102"))
    End Sub

    <Fact>
    Public Sub Clientes_CopiaSemAcentosComEnderecosERepresentantePadrao()
        Using v As New Bases()
            Bases.Web("delete from clientes where idcliente = 9103")
            ' The name has accented letters and an apostrophe; the expected razao_social keeps the
            ' apostrophe and drops only the accents.
            Bases.Cliente(9103, "José D'Ávila", DBNull.Value)
            clientes()
            v.SemErros()
        End Using
        Assert.Equal("Jose D'Avila", Bases.WebValor("select razao_social from clientes where idcliente = 9103"))
        ' The billing address joins the _cob fields set by Cliente with the city's description and
        ' the state's sigla 'TS'.
        Assert.Equal("Rua B, 20 Bairro: Batel Cidade: Cidade 9103/TS Cep: 80000001", Bases.WebValor("select endereco_cobranca from clientes where idcliente = 9103"))
        ' The client was created with a null representative, and the web row is expected to hold
        ' 1.
        Assert.Equal("1", Bases.WebValor("select repres from clientes where idcliente = 9103"))
    End Sub

    <Fact>
    Public Sub Produtos_CopiaNomeCorEstoqueDaFilial500()
        ' 9104A has stock 12 at branch 500 and a complement; 9104B is inactive and has stock 7
        ' only at branch 501, so its expected stock of 0 shows that only branch 500 counts.
        Using v As New Bases()
            Bases.Web("delete from produtos where idproduto in ('9104A', '9104B')")
            Bases.Erp("delete from enge_produto where produto in ('9104A', '9104B')")
            Bases.Erp("delete from esto_estoque where produto in ('9104A', '9104B')")
            Bases.Erp("delete from enge_produto_cor where cor = 9104")
            Bases.Erp("insert into enge_produto_cor (empresa, cor, descricao) values (1, 9104, 'AZUL')")
            Bases.Erp("delete from enge_produto_mestre where codigo in (9104, 9105)")
            Bases.Erp("insert into enge_produto_mestre (empresa, codigo, unidade, classif_fiscal, perc_ipi_venda) values (1, 9104, 'UN', '96081000', 5)")
            Bases.Erp("insert into enge_produto_mestre (empresa, codigo, unidade, perc_ipi_venda) values (1, 9105, 'UN', 0)")
            Bases.Erp("insert into enge_produto (produto, empresa, descricao, produto_mestre, cor, complemento) values ('9104A', 1, 'CANETA', 9104, 9104, 'P')")
            Bases.Erp("insert into enge_produto (produto, empresa, descricao, produto_mestre, cor, data_inativo) values ('9104B', 1, 'LAPIS', 9105, 9104, sysdate)")
            Bases.Erp("insert into esto_estoque (empresa, filial, estoque, produto, qtde) values (1, 500, 1, '9104A', 12)")
            Bases.Erp("insert into esto_estoque (empresa, filial, estoque, produto, qtde) values (1, 501, 1, '9104B', 7)")
            produtos()
            v.SemErros()
        End Using
        ' The web name is description, colour and complement joined with " - ", the colour coming
        ' from the enge_produto_cor row with the same cor.
        Assert.Equal("CANETA - AZUL - P", Bases.WebValor("select nm_produto from produtos where idproduto = '9104A'"))
        Assert.Equal(12D, CDec(Bases.WebValor("select qt_estoque from produtos where idproduto = '9104A'")))
        Assert.Equal("N", Bases.WebValor("select inativo from produtos where idproduto = '9104A'"))
        Assert.Equal(0D, CDec(Bases.WebValor("select qt_estoque from produtos where idproduto = '9104B'")))
        Assert.Equal("S", Bases.WebValor("select inativo from produtos where idproduto = '9104B'"))
    End Sub

    <Fact>
    Public Sub TabelaPrecos_CopiaOPrecoELimparTiraOQueOErpNaoTem()
        ' The web table starts with a row for 9105Z that the ERP lacks; running tabela_precos and
        ' then limpar_tabela_precos should leave 9105A at 10.5 and remove 9105Z.
        Using v As New Bases()
            Bases.Web("delete from tabela_preco where idtabela = 9105")
            Bases.Web("insert into tabela_preco (idtabela, idproduto, preco) values (9105, '9105Z', 1)")
            Bases.Erp("delete from cust_tabela_preco_produto where tabela = 9105")
            Bases.Erp("insert into cust_tabela_preco_produto (tabela, produto, preco_venda) values (9105, '9105A', 10.5)")
            tabela_precos()
            limpar_tabela_precos()
            v.SemErros()
        End Using
        Assert.Equal(10.5D, CDec(Bases.WebValor("select preco from tabela_preco where idtabela = 9105 and idproduto = '9105A'")))
        Assert.Equal("0", Bases.WebValor("select count(*) from tabela_preco where idtabela = 9105 and idproduto = '9105Z'"))
    End Sub

    <Fact>
    Public Sub TabelaClientes_DeixaUmaLinhaPorClienteComTabelaZeroSemTabela()
        ' tabela_clientes runs twice; group_concat joins every idtabela of the client with commas,
        ' so a duplicated row would give "0,0" instead of "0".
        Using v As New Bases()
            Bases.Cliente(9106, "Cliente 9106", DBNull.Value)
            tabela_clientes()
            tabela_clientes()
            v.SemErros()
        End Using
        Assert.Equal("0", Bases.WebValor("select group_concat(idtabela) from tabela_cliente where idcliente = 9106"))
    End Sub

    <Fact>
    Public Sub TituloPagto_CopiaOTituloComComissaoEPedidoDaInternet()
        ' The expected commission is comissao_2 as a percentage of base_comissao, 5 of 1000 giving
        ' 50; pedido_online comes from coml_pedido.pedido_internet through the title's pedido
        ' 9107.
        Using v As New Bases()
            Bases.Web("delete from crec_titulo where titulo = '9107-1'")
            Bases.Erp("delete from crec_titulo where titulo = '9107-1'")
            Bases.Erp("delete from crec_titulo_pagto where titulo = '9107-1'")
            Bases.Erp("delete from coml_pedido where pedido = 9107")
            Bases.Erp("insert into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, cobranca, nota_fiscal, pedido, cliente, repres) " &
                      "values (1, 1, '9107-1', sysdate, sysdate + 10, 100, 0, 1, 55, 9107, 9107, 9107)")
            Bases.Erp("insert into crec_titulo_pagto (empresa, filial, titulo, cliente, data_baixa, comissao_2, base_comissao) values (1, 1, '9107-1', 9107, sysdate, 5, 1000)")
            Bases.Erp("insert into coml_pedido (empresa, filial, pedido, cliente, pedido_internet) values (1, 1, 9107, 9107, 77)")
            titulo_pagto()
            v.SemErros()
        End Using
        Assert.Equal(50D, CDec(Bases.WebValor("select comissao from crec_titulo where titulo = '9107-1'")))
        Assert.Equal("77", Bases.WebValor("select pedido_online from crec_titulo where titulo = '9107-1'"))
        Assert.Equal("9107", Bases.WebValor("select repres_erp from crec_titulo where titulo = '9107-1'"))
    End Sub

    <Fact>
    Public Sub AtualizaWeb_LevaASituacaoDoErpEAvisaORepresentante()
        ' The address is unique per run (the "N" format gives 32 hex digits without hyphens), so
        ' the mail found in the folder can only come from this run.
        Dim email = "rep" & Guid.NewGuid().ToString("N") & "@representante.example"
        Using v As New Bases()
            ' Client 9108 with representative 9109, whose correntista row carries the address the
            ' notice goes to.
            Bases.Cliente(9108, "Cliente 9108", 9109)
            Bases.Erp("delete from sist_correntista where codigo = 9109")
            Bases.Erp("insert into sist_correntista (codigo, nome, e_mail) values (9109, 'Representante 9109', :p0)", email)
            Bases.Erp("delete from coml_repres where codigo = 9109")
            Bases.Erp("insert into coml_repres (empresa, codigo) values (1, 9109)")
            Bases.Erp("delete from coml_pedido_online where pedido = 9108")
            ' The ERP holds situacao 2 and a financial note for order 9108 while the web order
            ' sits at status 8; coml_nota links the order to invoice 66.
            Bases.Erp("insert into coml_pedido_online (empresa, pedido, pedido_erp, situacao, obs_financeiro, data_emissao, repres, codigo_cliente) " &
                      "values (1, 9108, 9108, 2, 'Liberado pelo financeiro', sysdate, 9109, 9108)")
            Bases.Erp("delete from coml_nota where pedido = 9108")
            Bases.Erp("insert into coml_nota (empresa, filial, nota_fiscal, pedido) values (1, 1, 66, 9108)")
            Bases.Web("delete from pedidos where idpedido = 9108")
            Bases.Web("insert into pedidos (idpedido, idempresa, dt_inclusao, idcliente, idstatus) values (9108, 1, current_date, 9108, 8)")
            atualiza_web()
            v.SemErros()
        End Using
        Assert.Equal("2", Bases.WebValor("select idstatus from pedidos where idpedido = 9108"))
        Assert.Equal("66", Bases.WebValor("select nfe from pedidos where idpedido = 9108"))
        Assert.Equal("Liberado pelo financeiro", Bases.WebValor("select obs_financ from pedidos where idpedido = 9108"))
        ' Every file in the "new" folder is read; SingleOrDefault gives Nothing when no file has
        ' the To line, which the next assert rejects, and throws if more than one has it.
        Dim mensagem = Directory.GetFiles(Path.Combine(Caixa, "new")).Select(Function(f) File.ReadAllText(f)).SingleOrDefault(Function(t) t.Contains("To: " & email))
        Assert.NotNull(mensagem)
        Assert.Contains("From: nfe@empresa.example", mensagem)
        ' The body is everything after the first pair of line feeds, decoded from base64 as UTF-8,
        ' so the mail is expected to carry one base64 body.
        Dim corpo = Text.Encoding.UTF8.GetString(Convert.FromBase64String(mensagem.Substring(mensagem.IndexOf(vbLf & vbLf)).Trim()))
        ' The text names both situations, the web's old 8 and the ERP's new 2, each with its
        ' description.
        Assert.Contains("Mudou da situação 8-Recebido pelo ERP para a nova situação 2-Liberado", corpo)
    End Sub

    ' A web order sent by user rep9110 (the ERP's representative 9110, who has no e-mail) with two
    ' items.
    Private Shared Sub PedidoWeb(ByVal pedido As Integer, ByVal status As Integer)
        ' Representative 9110 is recreated without an e-mail, so the order routines find no
        ' address for it.
        Bases.Erp("delete from sist_correntista where codigo = 9110")
        Bases.Erp("insert into sist_correntista (codigo, nome) values (9110, 'Representante 9110')")
        Bases.Erp("delete from coml_repres where codigo = 9110")
        Bases.Erp("insert into coml_repres (empresa, codigo) values (1, 9110)")
        Bases.Web("delete from pedidos where idpedido = @p0", pedido)
        Bases.Web("delete from pedidos_itens where idpedido = @p0", pedido)
        Bases.Web("delete from usuarios where username = 'rep9110'")
        ' The web user rep9110 points at representative 9110 and the order's usuario_inclusao
        ' names that user; the Pedidos test expects 9110 as the ERP order's repres.
        Bases.Web("insert into usuarios (username, idrepresentante) values ('rep9110', 9110)")
        ' The status comes from the caller: the tests use 4 for an order waiting to be taken and 2
        ' for one the locking step must leave alone.
        Bases.Web("insert into pedidos (idpedido, idempresa, dt_inclusao, idcliente, idcondicao, idpedido_cliente, prazo_pagto, idstatus, obs, usuario_inclusao, idtipo) " &
                  "values (@p0, 1, '2026-03-02', 9110, '2', 'PC', '30/60', @p1, 'Obs', 'rep9110', '1')", pedido, status)
        Bases.Web("delete from produtos where idproduto = '9110A'")
        ' The product name has 60 characters, so the items test can check that the ERP gets only
        ' the first 50.
        Bases.Web("insert into produtos (idproduto, nm_produto) values ('9110A', @p0)", New String("X"c, 60))
        For i = 1 To 2
            ' Two identical items, each 2 units at 1.5 for a total of 3; the code is '9110a' in
            ' lower case while the product row is '9110A', and the items test expects the ERP rows
            ' under '9110A'.
            Bases.Web("insert into pedidos_itens (idempresa, idpedido, idproduto, un, qt, vlr_unit, vl_total, dt_inclusao, per_desc) " &
                      "values (1, @p0, '9110a', 'UN', 2, 1.5, 3, current_date, 0)", pedido)
        Next
        ' The ERP copies are removed last so each test starts with the order only on the web.
        Bases.Erp("delete from coml_pedido_online where pedido = :p0", pedido)
        Bases.Erp("delete from coml_pedido_online_itens where pedido = :p0", pedido)
    End Sub

    <Fact>
    Public Sub Pedidos_TrazOPedidoDaWebComRepresentanteEItensEBloqueia()
        Using v As New Bases()
            PedidoWeb(9110, 4)
            pedidos()
            v.SemErros()
        End Using
        ' The five columns are joined into one string so a single query checks origin W,
        ' representative 9110, situation 1, two items and the issue date.
        Assert.Equal("W 9110 1 2 2026-03-02", Bases.ErpValor("select origem || ' ' || repres || ' ' || situacao || ' ' || numero_itens_online || ' ' || to_char(data_emissao, 'YYYY-MM-DD') from coml_pedido_online where pedido = 9110"))
        ' Bringing the order in also moves the web order from 4 to 8.
        Assert.Equal("8", Bases.WebValor("select idstatus from pedidos where idpedido = 9110"))
    End Sub

    <Fact>
    Public Sub PedidosBloqueia_SoMudaOsPedidosEnviados()
        Using v As New Bases()
            PedidoWeb(9111, 4)
            PedidoWeb(9112, 2)
            ' Only 9111, at status 4, should move to 8; 9112, at status 2, must stay as it was.
            pedidos_bloqueia()
            v.SemErros()
        End Using
        Assert.Equal("8", Bases.WebValor("select idstatus from pedidos where idpedido = 9111"))
        Assert.Equal("2", Bases.WebValor("select idstatus from pedidos where idpedido = 9112"))
    End Sub

    <Fact>
    Public Sub PedidosItens_TrazOsItensComADescricaoDoProdutoEmAte50Letras()
        Using v As New Bases()
            PedidoWeb(9113, 4)
            ' An ERP item the web order does not have; the routine should replace the order's
            ' items, so this row is expected to be gone.
            Bases.Erp("insert into coml_pedido_online_itens (empresa, pedido, produto, sequencia) values (1, 9113, 'VELHO', 1)")
            pedidos_itens()
            v.SemErros()
        End Using
        Assert.Equal("0", Bases.ErpValor("select count(*) from coml_pedido_online_itens where pedido = 9113 and produto = 'VELHO'"))
        ' Both web items arrive with the 60-character name cut to 50 and valor_item 3, which is 2
        ' × 1.5.
        Assert.Equal("2", Bases.ErpValor("select count(*) from coml_pedido_online_itens where pedido = 9113 and produto = '9110A' and descricao_produto = :p0 and valor_item = 3", New String("X"c, 50)))
    End Sub

    <Fact>
    Public Sub PedidosItens_ProdutoQueAWebNaoTemEntraComoProdutoWeb()
        Using v As New Bases()
            PedidoWeb(9115, 4)
            ' This item's product has no row in the web's produtos, so its ERP description is
            ' expected to be "Produto Web".
            Bases.Web("insert into pedidos_itens (idempresa, idpedido, idproduto, un, qt, vlr_unit, vl_total, dt_inclusao, per_desc) " &
                      "values (1, 9115, 'SEM9115', 'UN', 1, 2, 2, current_date, 0)")
            Try
                pedidos_itens()
            Finally
                ' The extra item is deleted in Finally so it is gone even when pedidos_itens
                ' throws, leaving order 9115 as PedidoWeb built it.
                Bases.Web("delete from pedidos_itens where idproduto = 'SEM9115'")
            End Try
        End Using
        Assert.Equal("Produto Web", Bases.ErpValor("select descricao_produto from coml_pedido_online_itens where pedido = 9115 and produto = 'SEM9115'"))
    End Sub

    <Fact>
    Public Sub Main_TrazOPedidoComItensEDevolveASituacaoDoErp()
        Using v As New Bases()
            PedidoWeb(9114, 4)
            ' The first pass takes the order in; its asserts run inside the Using because Main is
            ' called again afterwards.
            principal.Main()
            v.SemErros()
            Assert.Equal("1", Bases.ErpValor("select situacao from coml_pedido_online where pedido = 9114"))
            Assert.Equal("2", Bases.ErpValor("select count(*) from coml_pedido_online_itens where pedido = 9114"))
            ' Moving the ERP situation to 3 and running a second pass checks that the web order
            ' takes the ERP's status back.
            Bases.Erp("update coml_pedido_online set situacao = 3 where pedido = 9114")
            principal.Main()
            v.SemErros()
        End Using
        Assert.Equal("3", Bases.WebValor("select idstatus from pedidos where idpedido = 9114"))
    End Sub

End Class
