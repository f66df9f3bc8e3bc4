' Loads and finalizes sales orders on this form. The order list and the product lookup are
' refilled from Oracle into the shared dataset. An order chosen by number is read through two
' stored procedures, header first and then items, into the controls and the grid. Finalizing
' checks the order type, the payment settlement type and the open status, saves the header and
' items, resolves a CFOP when billing applies, and then calls the finalize procedure. Form fields
' such as _empresa, _filialPedido, pdSituacao, PercDescontoPedido and codigoCFOP carry state
' between these steps, so ConsultaPedido must run before ConsultaPedidoItens.
Imports System.Data.OracleClient
Imports C1.Win.C1FlexGrid
Imports ClasseBelvebex


Partial Public Class FormPedidoLoja
    Inherits System.Windows.Forms.Form

    Private Sub AtualizaConsultaPedido()

        ' The table is missing from ds before the first Fill, so the indexer returns Nothing and
        ' Clear throws; the Catch ignores that, and Fill then creates the table. On later calls
        ' Clear stops Fill from appending a second copy of the rows.
        Try
            ds.Tables("sist_combo_pedido").Clear()
        Catch
        End Try
        ' Each decode maps a stored code to a label, and a code not listed gives null. Status 0 is
        ' 'Aberto', 1 'Cancelado' and 2 'Finalizado', which matches the checks in
        ' btFinalizar_Click and ConsultaPedidoItens. The fantasy name falls back to the legal name
        ' when it is null. Only the company is filtered, so orders of every branch are listed,
        ' sorted by status, then client name (column 3), then newest emission first.
        Dim varSQL As String = " select a.pedido, a.emissao, decode(b.nome_fantasia, null, b.nome, b.nome_fantasia) nome_Cliente, " & _
                               " decode(a.tipo_pedido,3,'Orçamento',5,'Bonificado',4,'Consignado',6,'Pontos fidelidade',0,'Pedido') tipo_venda, " & _
                               " decode(a.situacao,0,'Aberto',1,'Cancelado',2,'Finalizado',8,'Bonificado') situacao_pedido, " & _
                               " to_char(a.valor, '999G999G990d00') VALOR, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) nome_repres, a.filial " & _
                               " from coml_pedido a, v_coml_cliente b, v_coml_repres c " & _
                               " where a.empresa =  " & _empresa & " and a.cliente = b.codigo " & _
                               " and a.repres = c.codigo " & _
                               " order by a.situacao, 3, a.emissao desc "
        adapterComboPedido = SControle.SQL_CONSULTA(Sessao, varSQL)
        adapterComboPedido.Fill(ds, "sist_combo_pedido")
    End Sub

    ''' <summary>
    ''' Builds the product lookup: active products of type V or S whose sale price in the selected
    ''' price table is above zero, with local stock quantity and formatted sale and cost prices.
    ''' When _mostraLote is "S", it also adds one row per available lot.
    ''' </summary>
    Private Sub AlimentaComboConsultaProduto()
        Dim varSQL, varBusca, varsql_tabela, varsql_campos As String
        varBusca = ""
        varsql_tabela = ""
        varsql_campos = ""

        ' The lot pieces are built separately and spliced into the query: varsql_campos after the
        ' price columns, varsql_tabela as the FROM list, and varBusca into the WHERE. The outer
        ' joins keep products that have no stock or lot row. The qtde test drops used-up lots but
        ' keeps products with no lot, whose qtde is null.
        If _mostraLote = "S" Then
            varBusca = " and b.empresa = c.empresa(+) " & _
                        " and b.filial = c.filial(+) " & _
                        " and b.produto = c.produto(+) " & _
                        " and (c.qtde is null or c.qtde > 0)"
        End If
        If _mostraLote = "S" Then
            varsql_tabela = " from v_enge_produto_cadastro a, esto_estoque b, esto_lote c "
        Else
            varsql_tabela = " from v_enge_produto_cadastro a, esto_estoque b "
        End If
        If _mostraLote = "S" Then
            varsql_campos = ", c.qtde qtde_lote, c.lote, " & _
                            "to_char(c.fabricacao, 'dd/mm/yyyy') fabricacao, " & _
                            "to_char(c.validade, 'dd/mm/yyyy') validade "
        End If
        ' varTabelaPreco stays -1 when the combo has no selection (ToString on Nothing throws and
        ' is caught) or holds an empty value, and -1 is then passed as it is to the price
        ' functions.
        Dim varTabelaPreco As Integer
        varTabelaPreco = -1
        Try
            If cbTabelaPreco.SelectedValue.ToString.Length <> 0 Then
                varTabelaPreco = Convert.ToInt32(cbTabelaPreco.SelectedValue)
            End If
        Catch
        End Try
        Try
            ds.Tables("sist_combo_produto").Clear()
        Catch
        End Try
        ' The sale-price function is called twice: once as a display column and once in the WHERE
        ' clause, so only products priced above zero appear. "1 = b.estoque(+)" limits the
        ' outer-joined stock row to stock 1 without dropping products that have no such row.
        ' "order by 1,2" sorts by description, then code.
        varSQL = "select a.desc_produto nome, " & _
                 "a.produto codigo, a.unidade, " & _
                 " f_esto_qtde_estoque_local(a.empresa, " & _filialEstoque & " , a.produto, null) qtde, " & _
                 " to_char(f_cust_preco_venda(a.empresa, " & _filialTabelaPreco & " , a.produto, " & varTabelaPreco & "),'999g999g990d00') preco_venda, " & _
                 " to_char(trunc(f_cust_preco_custo(a.empresa, " & _filialTabelaPreco & " , a.produto),2),'999g999g990d00') preco_custo " & varsql_campos & varsql_tabela & _
                 " where a.empresa = " & _empresa & _
                 " and a.tipo_produto in ('V','S') " & _
                 " and f_cust_preco_venda(a.empresa, " & _filialTabelaPreco & " , a.produto, " & varTabelaPreco & ") > 0" & _
                 " and a.empresa = b.empresa(+) " & _
                 " and a.produto = b.produto(+) " & _
                 " and 1 = b.estoque(+) " & varBusca & _
                 " and a.data_inativo is null " & _
                 " order by 1,2 "

        adapterComboProduto = SControle.SQL_CONSULTA(Sessao, varSQL)
        adapterComboProduto.Fill(ds, "sist_combo_produto")
    End Sub

    ''' <summary>
    ''' Handles the order lookup. If an insert is still unsaved, the user is asked to save first,
    ''' and Yes runs btGravar_Click with Nothing arguments. The form is then cleared, and a blank
    ''' order number opens the order list grid, while a filled one loads that order.
    ''' </summary>
    Private Sub button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ConsultouCliente = True
        LblControleCFOP.Visible = False

        Dim varGravar As DialogResult
        varGravar = Windows.Forms.DialogResult.No
        If inserirClicado = True Then
            varGravar = MessageBox.Show("O pedido não foi gravado. Deseja gravar ? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If varGravar = Windows.Forms.DialogResult.Yes Then
                btGravar_Click(Nothing, Nothing)
            End If
        End If
        If pdNumero.Text.Length = 0 Then
            'numero do pedido em branco, abre lista de pedidos
            LimpaDados()
            c1TDBGridConsultaPedido.BringToFront()
            c1TDBGridConsultaPedido.Show()
        Else
            LimpaDados()

            ' The current branch is only a starting value so the header procedure can be called;
            ' ConsultaPedido replaces it with the branch stored in the order.
            _filialPedido = _filial

            ' The order of calls matters: the header read sets _filialPedido, pdSituacao,
            ' PercDescontoPedido and the product combo, and the item read depends on them.
            ConsultaPedido()
            ConsultaPedidoItens()

            btConsultaPedido.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Resets every order field and combo to its default before a new order is loaded or entered,
    ''' and empties the item grid.
    ''' </summary>
    Private Sub LimpaDados()
        HabilitaCampos()
        InicializaCampos()

        TxtPedidoGravar.Text = ""
        pdBairro.Text = ""
        pdCEP.Text = ""
        pdCodigoCliente.Text = ""
        pdCPFCNPJ.Text = ""
        pdDDDFone.Text = ""
        pdDesconto.Text = ""
        pdDescontoItem.Text = ""
        pdDescSituacao.Text = ""
        pdEmail.Text = ""
        pdEmissao.Text = ""
        pdEndereco.Text = ""
        pdFone.Text = ""
        pdInscEstadual.Text = ""
        pdNomeCliente.Text = ""
        pdNumeroEndereco.Text = ""
        pdOBS.Text = ""
        pdParcelas.Text = ""
        pdPercDesconto.Text = ""
        pdPercICMS.Text = ""
        pdPercIPI.Text = ""
        pdPlacaTransp.Text = ""
        pdPrecoUnitario.Text = ""

        pdProduto.Text = ""
        pdDescProduto.Text = ""
        pdQtde.Text = ""
        ' pdSituacao is a field, not a control; 0 is the open status that btFinalizar_Click
        ' requires.
        pdSituacao = 0
        pdTotal.Text = ""
        pdUnidade.Text = ""
        pdValorComDesconto.Text = ""
        pdValorItem.Text = ""
        pdVencto.Text = ""
        PercDescontoPedido = ""
        TxtQtdeItens.Text = ""

        qtdePedido = 0

        cbRepres.SelectedValue = _representantePrincipal
        cbFrete.SelectedValue = "CIF"
        ' Branches numbered below 500 default to invoicing "S" and the others to "N"; the same
        ' below-500 test gates the CFOP lookup and the follow-up program at finalization.
        If _filial < 500 Then
            cbFaturar.SelectedValue = "S"
        Else
            cbFaturar.SelectedValue = "N"
        End If

        CbCidade.SelectedValue = cidadeEmpresa
        cbFormaPagto.SelectedValue = 1


        HabilitaCampos()

        Dim varRowCount As Integer
        varRowCount = fg.Rows.Count - 1
        ' Rows are removed from the last one down to 1, so removing a row never shifts the ones
        ' still to be removed, and row 0 is kept. For example, Count 4 removes rows 3, 2 and 1.
        For i As Integer = varRowCount To 1 Step -1
            fg.RemoveItem(i)
        Next
    End Sub

    ''' <summary>
    ''' Reads the items of the order in pdNumero for the company and _filialPedido through a stored
    ''' procedure. For each row it loads the current-item fields and calls AdicionaItemPedido, then
    ''' it shows the header discount and locks the form for cancelled or finalized orders.
    ''' </summary>
    Private Sub ConsultaPedidoItens()
        Dim varQtde As Double
        varQtde = 0

        ' The connection is opened outside the Try, so a failure to open goes up to the caller.
        Dim cnn As System.Data.OracleClient.OracleConnection = Classe.ConexaoBanco()
        cnn.Open()

        Dim cmd As System.Data.OracleClient.OracleCommand = Classe.ConexaoComando("pkgBelvebex.belvebex_consulta_pedido_itens")
        cmd.Connection = cnn
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("p_empresa", System.Data.OracleClient.OracleType.Number, 20).Value = _empresa
        cmd.Parameters.Add("p_filial", System.Data.OracleClient.OracleType.Number, 20).Value = _filialPedido
        cmd.Parameters.Add("p_pedido", System.Data.OracleClient.OracleType.VarChar, 20).Value = pdNumero.Text
        cmd.Parameters.Add("cursor_pedido", OracleType.Cursor).Direction = Data.ParameterDirection.Output

        ' An exception in the loop stops the remaining rows and is shown as a message. Items
        ' already added stay in the grid, and the lines after End Try still run.
        Try
            Dim reader As OracleDataReader = Classe.DBReader
            reader = cmd.ExecuteReader()
            Do While reader.Read
                codigoProduto = reader("produto").ToString
                descProduto = reader("descricao").ToString
                UnidadeProduto = reader("unidade_uso").ToString
                QtdeProduto = reader("qtde").ToString
                PrecoUnitarioProduto = reader("preco_unitario").ToString
                ValorItemProduto = reader("valor_item").ToString
                PercDescontoProduto = reader("perc_desconto").ToString
                PercICMSProduto = reader("perc_icms").ToString
                PercIPIProduto = reader("perc_ipi").ToString
                ' The text of valor_custo or valor_origem is converted directly, so a null value
                ' becomes "" and throws FormatException, which ends the item load in the outer
                ' Catch.
                valorCusto = Convert.ToDouble(reader("valor_custo").ToString)
                valorOrigem = Convert.ToDouble(reader("valor_origem").ToString)
                _loteProduto = reader("lote_estoque").ToString
                _loteFabricacao = reader("lote_fabricacao").ToString
                _loteValidade = reader("lote_validade").ToString
                ' Items read from the database are marked "N" before AdicionaItemPedido runs,
                ' which sets them apart from items entered by hand.
                GravarItem = "N"
                sequenciaItem = Convert.ToInt32(reader("sequencia").ToString)

                ' A quantity that is not numeric falls back to 1, so the division leaves
                ' valor_origem unchanged. Otherwise valor_origem becomes a unit value: for
                ' example, 30 with qtde 3 gives 10.
                Try
                    varQtde = Convert.ToDouble(QtdeProduto)
                Catch
                    varQtde = 1
                End Try
                valorOrigem = valorOrigem / varQtde
                AdicionaItemPedido()
            Loop

        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.ToString)
        End Try
        ' The command and connection are released here whether or not the loop failed, since the
        ' Catch does not rethrow.
        cmd.Dispose()
        cnn.Close()
        cnn.Dispose()
        ' PercDescontoPedido was read from the header by ConsultaPedido and is put into the box
        ' only after all items have been added.
        pdPercDesconto.Text = PercDescontoPedido

        ' Status 1 is cancelled and 2 is finalized in the list's decode; only these two call
        ' Desabilita, so an open order stays editable.
        If pdSituacao = 2 Or pdSituacao = 1 Then
            'situacao finalizado ou cancelado, nao pode mais ser alterado
            Desabilita()
        End If
    End Sub
    ''' <summary>
    ''' Reads the order header through a stored procedure and fills the customer, address, status,
    ''' combos and order-type radio buttons. It then makes sure a price table is selected, refreshes
    ''' the boleto button and rebuilds the product lookup with that table.
    ''' </summary>
    Private Sub ConsultaPedido()
        Dim varTipoPedido As Integer
        varTipoPedido = 0
        HabilitaCampos()

        InicializaCampos()
        Dim cnn As System.Data.OracleClient.OracleConnection = Classe.ConexaoBanco()
        cnn.Open()

        Dim cmd As System.Data.OracleClient.OracleCommand = Classe.ConexaoComando("pkgBelvebex.belvebex_consulta_pedido")
        cmd.Connection = cnn
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("p_empresa", System.Data.OracleClient.OracleType.Number, 20).Value = _empresa
        cmd.Parameters.Add("p_filial", System.Data.OracleClient.OracleType.Number, 20).Value = _filialPedido
        cmd.Parameters.Add("p_pedido", System.Data.OracleClient.OracleType.VarChar, 20).Value = pdNumero.Text
        cmd.Parameters.Add("cursor_pedido", OracleType.Cursor).Direction = Data.ParameterDirection.Output

        Try
            Dim reader As OracleDataReader = Classe.DBReader
            reader = cmd.ExecuteReader()
            Do While reader.Read
                TxtPedidoGravar.Text = pdNumero.Text
                pdBairro.Text = reader("bairro").ToString
                pdCEP.Text = reader("cep").ToString
                pdCodigoCliente.Text = reader("cliente").ToString
                pdCPFCNPJ.Text = reader("cpf_cnpj").ToString
                pdDDDFone.Text = reader("ddd_fone").ToString
                pdEmail.Text = reader("e_mail").ToString
                ' The date is converted from its text form in the current culture. A null date
                ' gives "" and throws, so the Catch shows the error, and the fields that come
                ' after it in this loop keep their cleared values.
                pdEmissao.Value = Convert.ToDateTime(reader("emissao").ToString)
                pdEndereco.Text = reader("endereco").ToString
                pdFone.Text = reader("fone").ToString
                pdInscEstadual.Text = reader("insc_estadual").ToString
                pdNomeCliente.Text = reader("nome").ToString
                pdNumeroEndereco.Text = reader("numero").ToString
                pdOBS.Text = reader("obs").ToString
                pdParcelas.Text = reader("parcelas_titulo").ToString
                pdPlacaTransp.Text = reader("placa").ToString
                ' From here on, _filialPedido is the order's own branch, and the item read, boleto
                ' check, printing and finalization all use it.
                _filialPedido = Convert.ToDecimal(reader("filial").ToString)
                pdSituacao = Convert.ToInt32(reader("situacao").ToString)
                pdDescSituacao.Text = ControleSituacaoPedido(pdSituacao)
                PercDescontoPedido = reader("perc_desconto").ToString
                pdVencto.Value = Convert.ToDateTime(reader("data_faturar").ToString)
                CbCidade.SelectedValue = reader("cidade").ToString
                cbFaturar.SelectedValue = reader("faturar").ToString
                cbFormaPagto.SelectedValue = reader("forma_pagamento").ToString
                cbFrete.SelectedValue = reader("frete").ToString
                cbRepres.SelectedValue = reader("repres").ToString
                cbTransp.SelectedValue = reader("transp").ToString
                cbVendedorExterno.SelectedValue = reader("vendedor_externo").ToString

                ' Types 3, 4, 5 and 6 check their own radio buttons, and any other code, including
                ' 0, checks the sale button. This matches the labels in the order list.
                varTipoPedido = Convert.ToInt32(reader("tipo_pedido").ToString)
                If varTipoPedido = 3 Then
                    RBOrcamento.Checked = True
                ElseIf varTipoPedido = 4 Then
                    RBConsignado.Checked = True
                ElseIf varTipoPedido = 5 Then
                    RBBonificado.Checked = True
                ElseIf varTipoPedido = 6 Then
                    RBFidelidade.Checked = True
                Else
                    RBVenda.Checked = True
                End If
                cbTabelaPreco.SelectedValue = Convert.ToInt32(reader("tabela_preco").ToString)
            Loop

        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.ToString)
        End Try
        cmd.Dispose()
        cnn.Close()
        cnn.Dispose()
        ' A blank price table, or a Nothing SelectedValue whose ToString throws, is replaced by
        ' "0" before AlimentaComboConsultaProduto reads the combo.
        Try
            If cbTabelaPreco.SelectedValue.ToString.Length = 0 Then
                cbTabelaPreco.SelectedValue = "0"
            End If
        Catch
            cbTabelaPreco.SelectedValue = "0"
        End Try

        _cpfCnpj = pdCPFCNPJ.Text

        ' The boleto check runs after the header loop because it needs the final _filialPedido.
        ' The product lookup runs last so that it uses the price table just set.
        ControleBotaoBoleto()
        AlimentaComboConsultaProduto()
    End Sub

    Private Sub ControleBotaoBoleto()
        ' The order number has its single quotes doubled before it is placed in the literal. The
        ' button is enabled only when the receivables query returns a non-empty title for this
        ' company, branch and order.
        _tituloPadrao = Classe.DBRetornaValor("Select to_char(titulo_padrao) from crec_titulo where empresa = " & _empresa & " and filial = " & _filialPedido & " and pedido = '" & pdNumero.Text.Replace("'", "''") & "'")
        If _tituloPadrao.Length > 0 Then
            btBoleto.Enabled = True
        Else
            btBoleto.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' CalculaFG runs on every size change and also once in Shown, when the form first appears.
    ''' </summary>
    Private Sub FormPedidoLoja_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        CalculaFG()
    End Sub

    Private Sub FormPedidoLoja_MaximumSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub FormPedidoLoja_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        CalculaFG()
    End Sub

    Private Sub btConsultarCliente_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Only shows the client lookup grid on top of the form; choosing a client happens in that
        ' grid's handlers.
        ConsultouCliente = True
        c1TDBGridConsultaCliente.BringToFront()
        c1TDBGridConsultaCliente.Show()
    End Sub

    Private Sub btConsultaProduto_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' ConsultaPedidoItens also sets these lot fields for each loaded row, so they are reset
        ' here before a new product is picked. Otherwise a product without a lot would take the
        ' values of the last item.
        _loteQtde = 0
        _loteProduto = ""
        _loteFabricacao = ""
        _loteValidade = ""

        c1TDBGridConsultaProduto.BringToFront()
        c1TDBGridConsultaProduto.Show()
        c1TDBGridConsultaProduto.Select()


    End Sub

    Private Sub btImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Printing first saves the header and items, so the report reads what is on screen, and it
        ' stops only when the header was not saved.
        GravarCabecalhoPedido()
        If Not _cabecalhoGravado Then Exit Sub
        GravarPedidoItens()
        inserirClicado = False
        Dim varRelatorio As String
        varRelatorio = "rel1993.rep"
        Dim varParametros As String
        ' The order number fills the initial, final and single-order parameters, so the report
        ' covers just this order. The title is wrapped in double quotes (character 34), so spaces
        ' in it stay inside one argument.
        varParametros = " module='" & Classe.PathBelvebex & varRelatorio _
            & "' USERID='" & Belvebex.Default.StringConexao & "'" _
            & "  p_empresa=" & _empresa _
            & "  p_filial=" & _filialPedido _
            & "  p_pedido_inicial='" & pdNumero.Text & "'" _
            & " p_pedido_final='" & pdNumero.Text & "'" _
            & " p_pedido='" & pdNumero.Text & "'" _
            & " p_login=" & BelvebexConecta.Default.CodigoUsuario _
            & "  p_titulo_programa=" & Convert.ToChar(34) & descricaoPrograma & Convert.ToChar(34) & " "
        Classe.GeraRelatorioReports(varParametros)
    End Sub

    Private Sub btFinalizar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim varSQL As String = ""
        ' Both system parameters are read for the user's current branch (_filial), not for the
        ' order's branch. If a read throws, the value defaults to "S".
        Try
            varSQL = "select F_SIST_VALOR_PARAMETRO(" & _empresa & ", " & _filial & ", 814) from dual "
            parametroFatura = Classe.DBRetornaValor(varSQL)
        Catch
            parametroFatura = "S"
        End Try
        Try
            varSQL = "select F_SIST_VALOR_PARAMETRO(" & _empresa & ", " & _filial & ", 813) from dual "
            parametroChama3000 = Classe.DBRetornaValor(varSQL)
        Catch
            parametroChama3000 = "S"
        End Try


        ' The checks do not stop at the first failure, so one click can show several messages. For
        ' example, a budget that is not open shows both the budget and the status message.
        Dim varContinua As Boolean = True
        Dim varTipoBaixa As Decimal = -1
        Dim varNFe As Integer = 0
        If RBOrcamento.Checked Then
            MessageBox.Show("Orçamentos não podem ser finalizados. Verifique o tipo de pedido acima nesta tela")
            varContinua = False
        Else

            ' varTipoBaixa stays -1 when the payment form has no settlement type, when the
            ' function returns text that is not numeric, or when the combo has no value, and -1
            ' blocks finalization.
            Try
                varSQL = "select to_char(f_cont_tipo_baixa(" & _empresa & ", " & cbFormaPagto.SelectedValue.ToString & ")) from dual"
                Dim varTipoBaixaGravado As String = ""
                varTipoBaixaGravado = Classe.DBRetornaValor(varSQL)
                varTipoBaixa = Convert.ToDecimal(varTipoBaixaGravado)
            Catch
            End Try
            If varTipoBaixa = -1 Then
                MessageBox.Show("Tipo de baixa não informado no programa 309")
                varContinua = False
            End If
        End If
        If pdSituacao <> 0 Then
            MessageBox.Show("Somente pedidos em aberto podem ser finalizados")
            varContinua = False
        End If
        If varContinua Then
            'verifica tipo pedido
            MarcaTipoPedido()

            Dim varGravar As DialogResult
            varGravar = Windows.Forms.DialogResult.No
            varGravar = MessageBox.Show("Confirma a finalização do pedido? ", "Finalizar pedido", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If varGravar = Windows.Forms.DialogResult.Yes Then
                ' The header and items are saved before finalizing so that the procedure works on
                ' current data; if either save fails, the handler exits with no further message.
                GravarCabecalhoPedido()
                If Not _cabecalhoGravado Then Exit Sub
                GravarPedidoItens()
                If Not _itensGravados Then Exit Sub
                inserirClicado = False

                ' Decimal.Parse with the invariant culture and NumberStyles.Integer accepts
                ' surrounding spaces and a sign, so " 0012" becomes "12". Text that is not an
                ' integer throws here and is not caught.
                If _filialPedido < 500 And parametroFatura = "S" Then
                    Dim varCliente As String = Decimal.Parse(Me.pdCodigoCliente.Text, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
                    're-localiza a CFOP do pedido
                    varSQL = "select to_char(nvl(count(*),0))  from fisc_nat_operacao a, v_coml_cliente b, sist_empresa c, sist_cidade d, sist_cidade e " & _
                    " where c.empresa = " & _empresa & " and c.filial = " & _filial & _
                    " and b.cidade = d.codigo " & _
                    " and c.cidade = e.codigo " & _
                    " and a.pedido_compra = " & _tipoPedido & _
                    " and b.codigo = " & varCliente & _
                    " and substr(a.codigo,1,1) = (decode(d.estado,e.estado, '5','6')) " & _
                    " order by a.codigo "

                    ' The count picks the CFOPs linked to the order type whose first digit is 5
                    ' when the client's city and the company's city share a state, and 6 when they
                    ' do not. One match is read directly, zero matches block finalization, and two
                    ' or more open a grid for the user to choose from.
                    varNFe = Convert.ToInt32(Classe.DBRetornaValor(varSQL))
                    If varNFe = 1 Then
                        'localizou CFOP, popula variavel global
                        varSQL = "select to_char(a.codigo)  from fisc_nat_operacao a, v_coml_cliente b, sist_empresa c, sist_cidade d, sist_cidade e " & _
                        " where c.empresa = " & _empresa & " and c.filial = " & _filial & _
                        " and b.cidade = d.codigo " & _
                        " and c.cidade = e.codigo " & _
                        " and a.pedido_compra = " & _tipoPedido & _
                        " and b.codigo = " & varCliente & _
                        " and substr(a.codigo,1,1) = (decode(d.estado,e.estado, '5','6')) " & _
                        " order by a.codigo "
                        ' The code and the sequential are read by two queries with identical
                        ' filters. Both return the single row because the count was 1.
                        codigoCFOP = Convert.ToInt32(Classe.DBRetornaValor(varSQL))

                        varSQL = "select to_char(a.sequencial)  from fisc_nat_operacao a, v_coml_cliente b, sist_empresa c, sist_cidade d, sist_cidade e " & _
                        " where c.empresa = " & _empresa & " and c.filial = " & _filial & _
                        " and b.cidade = d.codigo " & _
                        " and c.cidade = e.codigo " & _
                        " and a.pedido_compra = " & _tipoPedido & _
                        " and b.codigo = " & varCliente & _
                        " and substr(a.codigo,1,1) = (decode(d.estado,e.estado, '5','6')) " & _
                        " order by a.codigo "
                        codigoCFOPSeq = Convert.ToInt32(Classe.DBRetornaValor(varSQL))
                    ElseIf varNFe = 0 Then
                        MessageBox.Show("Nenhuma CFOP vinculada para este tipo de pedido. Favor vincular CFOP ao tipo de pedido no cadastro de CFOP")
                        varContinua = False
                    Else
                        varSQL = "select a.codigo, a.sequencial, a.descricao, a.tipo_nota  from fisc_nat_operacao a, v_coml_cliente b, sist_empresa c, sist_cidade d, sist_cidade e " & _
                        " where c.empresa = " & _empresa & " and c.filial = " & _filial & _
                        " and b.cidade = d.codigo " & _
                        " and c.cidade = e.codigo " & _
                        " and a.pedido_compra = " & _tipoPedido & _
                        " and b.codigo = " & varCliente & _
                        " and substr(a.codigo,1,1) = (decode(d.estado,e.estado, '5','6')) " & _
                        " order by a.codigo "
                        ' varContinua stays True on this branch, so FinalizaPedido runs as soon as
                        ' MostraGradeCFOP returns, with whatever values codigoCFOP and
                        ' codigoCFOPSeq then hold.
                        MostraGradeCFOP(varSQL)
                    End If
                End If
                ' When the branch is 500 or above, or billing is not "S", no CFOP is looked up,
                ' and FinalizaPedido runs with codigoCFOP unchanged.
                If varContinua Then
                    FinalizaPedido()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the CFOP when required and calls pkgBelvebex.FinalizaPedido. Only a return code of 0
    ''' marks the order finalized and may launch QuavoVex.exe.
    ''' </summary>
    Private Sub FinalizaPedido()
        Dim varContinua As Boolean = True
        Dim varSQL As String = ""
        ' The condition is the same as the CFOP lookup in btFinalizar_Click. The update targets
        ' TxtPedidoGravar, which ConsultaPedido filled from pdNumero, and a failed update stops
        ' before the procedure is called.
        If parametroFatura = "S" And _filialPedido < 500 Then
            Dim varOk As Boolean
            varSQL = "update coml_pedido set nat_operacao = " & codigoCFOP & ", nat_operacao_seq = " & codigoCFOPSeq & _
                     " where empresa = " & _empresa & " and filial = " & _filialPedido & " and pedido = '" & TxtPedidoGravar.Text.Replace("'", "''") & "'"
            varOk = Classe.DBdml(varSQL)
            If Not varOk Then
                MessageBox.Show("Não foi possível registrar a CFOP no pedido")
                varContinua = False
            End If
        End If
        If varContinua Then
            ' The label depends only on the billing parameter, so for a branch of 500 or above it
            ' shows whatever CFOP values were last held.
            If parametroFatura = "S" Then
                LblControleCFOP.Text = "CFOP: " & codigoCFOP.ToString & "/" & codigoCFOPSeq.ToString
                LblControleCFOP.Visible = True
            End If
            'Finaliza o pedido
            Dim cnn As System.Data.OracleClient.OracleConnection = Classe.ConexaoBanco()
            ' The connection is created here but opened only just before execution, after every
            ' parameter has been added.
            Dim cmd As System.Data.OracleClient.OracleCommand = Classe.ConexaoComando("pkgBelvebex.FinalizaPedido")
            Try
                Dim varTituloPadrao As String
                Dim varMensagem As String
                Dim varControleRetorno As Integer
                cmd.Connection = cnn
                cmd.CommandType = CommandType.StoredProcedure

                cmd.Parameters.Add("p_empresa", System.Data.OracleClient.OracleType.Number, 5).Value = _empresa
                cmd.Parameters.Add("p_filial", System.Data.OracleClient.OracleType.Number, 5).Value = _filialPedido
                cmd.Parameters.Add("p_pedido", System.Data.OracleClient.OracleType.VarChar, 20).Value = TxtPedidoGravar.Text
                cmd.Parameters.Add("p_login", System.Data.OracleClient.OracleType.Number, 15).Value = BelvebexConecta.Default.CodigoUsuario
                ' The title input is always null; the procedure's title comes back in
                ' p_titulo_padrao_retorno.
                cmd.Parameters.Add("p_titulo_padrao", System.Data.OracleClient.OracleType.Number, 15).Value = DBNull.Value
                cmd.Parameters.Add("p_tipo_pedido", System.Data.OracleClient.OracleType.Number, 5).Value = _tipoPedido

                cmd.Parameters.Add("p_titulo_padrao_retorno", System.Data.OracleClient.OracleType.Number, 20).Direction = Data.ParameterDirection.Output
                cmd.Parameters.Add("p_mensagem", System.Data.OracleClient.OracleType.VarChar, 500).Direction = Data.ParameterDirection.Output
                cmd.Parameters.Add("p_controle_retorno", System.Data.OracleClient.OracleType.Number, 20).Direction = Data.ParameterDirection.Output


                cnn.Open()
                cmd.ExecuteNonQuery()
                cnn.Close()
                varTituloPadrao = cmd.Parameters("p_titulo_padrao_retorno").Value.ToString
                varMensagem = cmd.Parameters("p_mensagem").Value.ToString
                ' The return code is parsed from its text form and prefixes the message, which is
                ' always shown. For example, code 0 with title 123 shows "0-" followed by the
                ' message, then ". Título padrão: 123".
                varControleRetorno = Convert.ToInt32(cmd.Parameters("p_controle_retorno").Value.ToString)
                If varTituloPadrao.Length > 0 Then
                    MessageBox.Show(varControleRetorno.ToString & "-" & varMensagem & ". Título padrão: " & varTituloPadrao)
                Else
                    MessageBox.Show(varControleRetorno.ToString & "-" & varMensagem & ".")
                End If
                If varControleRetorno = 0 Then
                    'finalizado com sucesso, atualiza cabec 
                    pdSituacao = 2
                    pdDescSituacao.Text = ControleSituacaoPedido(pdSituacao)
                    ' The follow-up program starts only when both parameters are "S", the order's
                    ' branch is below 500 and invoicing is "S". It receives the session in quotes,
                    ' then the program, company, branch and user as -p, -e, -f and -u.
                    If parametroFatura = "S" And parametroChama3000 = "S" Then
                        If _filialPedido < 500 Then
                            'executa programa 3000
                            If Me.cbFaturar.SelectedValue.ToString = "S" Then
                                Dim varParamFilho As String
                                varParamFilho = "-s" & Convert.ToChar(34) & BelvebexConecta.Default.Sessao & Convert.ToChar(34) & " -p" & ProgramaExecutar & " -e" & _empresa & " -f" & _filialPedido & " -u" & BelvebexConecta.Default.CodigoUsuario
                                Try
                                    ' The executable is looked up in the programs' folder, as the
                                    ' type 4 programs are. If it is missing, the start fails into
                                    ' the Catch.
                                    Dim varPathBelvebex As String = IO.Path.Combine(System.Windows.Forms.Application.StartupPath, My.Settings.PastaProgramas) & IO.Path.DirectorySeparatorChar
                                    System.Diagnostics.Process.Start(varPathBelvebex & "QuavoVex.exe", " " & varParamFilho)
                                Catch
                                    MessageBox.Show("O programa 3000, QuavoVex.exe não foi encontrado no sistema operacional")
                                End Try
                            End If

                        End If
                    End If
                    ' The list is reloaded so it shows the new status, and the form is locked like
                    ' any other finalized order.
                    AtualizaConsultaPedido()
                    Desabilita()
                End If
            Catch ex As Exception
                MessageBox.Show("Erro: " & ex.ToString)
                cmd.Dispose()
                cnn.Dispose()
                cnn.Close()
            End Try

            cmd.Dispose()
            cnn.Dispose()
            cnn.Close()
        End If
        ' The boleto button is checked again whatever the outcome, since a successful finalization
        ' can create a title for the order.
        ControleBotaoBoleto()

    End Sub

End Class
