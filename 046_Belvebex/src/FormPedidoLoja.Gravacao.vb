' Handles entering and saving a store order: it takes quantities from product lots, totals the
' item grid, checks field edits, and writes the order to Oracle stored procedures. The grid fg
' holds one item per row after header row 0: column 4 is quantity, 6 is item value and 13 is a
' control mark, where "E" rows are left out of the totals. The discount handlers only act while
' ValidaDesconto is True, and SomaValorPedido sets it back to True each time it runs. Saving runs
' in a fixed order: VerificaCamposObrigatorios, then GravarCabecalhoPedido, which returns the
' order number and branch, then GravarPedidoItens, which uses them; each step stops the next
' through a Boolean field.
Imports C1.Win.C1List
Imports System.Data.OracleClient
Imports SCompras
Imports SCompras.pkgCompras
Imports SEstoque
Imports SEstoque.pkgEstoque
Imports SBelvebex
Imports SFinanceiro
Imports SFinanceiro.pkgFinanceiro
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Partial Public Class FormPedidoLoja
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes stock for the order from the first LOTE_PRODUTOS row with a positive qtde and stops
    ''' there, so each call uses at most one lot. _qtdeLoteUsado builds up across calls and is never
    ''' reset here, so what remains to cover is _qtdePedido minus what earlier calls already took.
    ''' The row's qtde in the dataset is lowered by the amount taken. If no row has a positive
    ''' quantity, none of the _lote fields change.
    ''' </summary>
    Private Sub PegarLoteAutomatico(ByVal _produto As String, ByVal _qtdePedido As Double)
        Dim _qtdeLote As Double = 0
        For _zz As Integer = 0 To dsLote.Tables("LOTE_PRODUTOS").Rows.Count - 1
            Try
                ' A null or non-numeric qtde fails to convert, so it counts as 0 and the row is
                ' skipped.
                _qtdeLote = Convert.ToDouble(dsLote.Tables("LOTE_PRODUTOS").Rows(_zz).Item("qtde").ToString)
            Catch
                _qtdeLote = 0
            End Try
            If _qtdeLote > 0 Then
                ' The lot covers what is left of the order. Example: lot qtde 10, order 4, used 0
                ' gives _loteQtde 4, used 4, and the row is left with 6.
                If _qtdeLote >= _qtdePedido - _qtdeLoteUsado Then
                    _loteQtde = _qtdePedido - _qtdeLoteUsado
                    _qtdeLoteUsado += _loteQtde
                    dsLote.Tables("LOTE_PRODUTOS").Rows(_zz).Item("qtde") = _qtdeLote - _loteQtde
                    _loteProduto = dsLote.Tables("LOTE_PRODUTOS").Rows(_zz).Item("lote").ToString
                    _loteValidade = dsLote.Tables("LOTE_PRODUTOS").Rows(_zz).Item("validade").ToString
                    _loteFabricacao = dsLote.Tables("LOTE_PRODUTOS").Rows(_zz).Item("fabricacao").ToString
                    Exit For
                Else
                    ' Otherwise the whole lot is taken and the row is left with 0.
                    _qtdeLoteUsado += _qtdeLote
                    dsLote.Tables("LOTE_PRODUTOS").Rows(_zz).Item("qtde") = 0
                    _loteQtde = _qtdeLote
                    _loteProduto = dsLote.Tables("LOTE_PRODUTOS").Rows(_zz).Item("lote").ToString
                    _loteValidade = dsLote.Tables("LOTE_PRODUTOS").Rows(_zz).Item("validade").ToString
                    _loteFabricacao = dsLote.Tables("LOTE_PRODUTOS").Rows(_zz).Item("fabricacao").ToString
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Recomputes the order totals from the grid and shows them as "###,###,##0.00" text. The
    ''' discount always comes from the percentage in pdPercDesconto, never from the value in
    ''' pdDesconto. For example, a total of 200 with 10 in the field gives 20 off, so TxtQtdeItens
    ''' shows the summed quantity, pdTotal shows 200.00 and pdValorComDesconto shows 180.00.
    ''' </summary>
    Private Sub SomaValorPedido()
        ' Turns the discount Validating handlers back on. Those handlers set this flag to False
        ' just before they call this method.
        ValidaDesconto = True
        Dim _desconto As Double = 0
        Dim _vlDesconto As Double = 0

        ' qtdePedido is a form field, not a local; GravarCabecalhoPedido sends it as p_qtde.
        qtdePedido = 0
        Dim _qtdeItem As Double = 0
        Dim _valorItem As Double = 0
        Dim _valorTotal As Double = 0

        For _linhaAux As Integer = 1 To fg.Rows.Count - 1
            ' Rows marked "E" stay in the grid and still reach GravarPedidoItens, but they add
            ' nothing to the value or the quantity.
            If fg(_linhaAux, 13).ToString <> "E" Then
                _valorItem = Convert.ToDouble(fg(_linhaAux, 6))
                _valorTotal += _valorItem
                _qtdeItem = Convert.ToDouble(fg(_linhaAux, 4))
                qtdePedido += _qtdeItem
            End If
        Next
        ' With an empty percentage, _vlDesconto stays 0 and the discounted value equals the total.
        If pdPercDesconto.Text.Length <> 0 Then
            _desconto = Convert.ToDouble(pdPercDesconto.Text)
            _desconto = _desconto / 100
            _vlDesconto = _valorTotal * _desconto
        End If

        TxtQtdeItens.Text = qtdePedido.ToString("###,###,##0.00")
        pdTotal.Text = _valorTotal.ToString("###,###,##0.00")
        pdValorComDesconto.Text = (_valorTotal - _vlDesconto).ToString("###,###,##0.00")

    End Sub

    ''' <summary>
    ''' Enter is turned into a Tab, so the user moves from field to field and the field Validating
    ''' handlers run in turn. F6 starts a new order through the same handler as the button, passing
    ''' Nothing for both arguments.
    ''' </summary>
    Private Sub FormPedidoLoja_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim _formulario As Form = sender
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' Suppressing the key press keeps the Enter from reaching the focused control as well.
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        End If
        If e.KeyCode = Keys.F6 Then
            btNovoPedido_Click(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' The length is tested again after VerificarProduto runs, so if the field is empty at that
    ''' point, whatever the reason, focus goes to the save button.
    ''' </summary>
    Private Sub pdProduto_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If pdProduto.Text.Length <> 0 Then
            VerificarProduto(pdProduto.Text, 0)
        End If
        If pdProduto.Text.Length = 0 Then
            btGravar.Focus()
        End If
    End Sub

    ''' <summary>
    ''' When RBOrcamento is checked, or permiteVendaSemEstoque is not "N", the quantity is not
    ''' checked against stock or lot. Both checks can fail and show a message each. e.Cancel is
    ''' never set; a failed check only calls Focus and skips CalculaValorUnitario.
    ''' </summary>
    Private Sub pdQtde_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim qtdeDigitada As Double = 0
        Dim validou As Boolean = False

        ' This branch only calls Focus; the code goes on, and the empty text then fails to convert
        ' and is treated as 0.
        If pdQtde.Text.Length = 0 Then
            If pdProduto.Text.Length > 0 Then
                If pdPrecoUnitario.Text.Length > 0 Then
                    pdQtde.Focus()
                End If
            End If
        End If
        Try
            ' Text that is not a number becomes 0, which passes both stock checks.
            qtdeDigitada = Convert.ToDouble(pdQtde.Text)
        Catch
            qtdeDigitada = 0
        End Try
        If RBOrcamento.Checked = False Then
            If permiteVendaSemEstoque = "N" Then
                If estoqueAtual < qtdeDigitada Then
                    MessageBox.Show("Não existe produto suficiente para esta quantidade. Estoque atual: " & estoqueAtual)
                    validou = True
                    pdQtde.Focus()
                End If
                If _mostraLote = "S" Then
                    ' _loteQtde is the amount PegarLoteAutomatico last took from a lot, so the
                    ' typed quantity is compared with that single lot, not with the stock total.
                    If _loteQtde < qtdeDigitada Then
                        MessageBox.Show("Não existe quantidade suficiente para o lote " & _loteProduto & ". Qtde atual: " & _loteQtde)
                        validou = True
                        pdQtde.Focus()
                    End If
                End If
            End If
        End If

        If validou = False Then
            CalculaValorUnitario()
        End If


    End Sub

    ''' <summary>
    ''' Turns a typed discount percentage into a discount value. For example, a total of 200 at 10%
    ''' writes 20.00 into pdDesconto, and SomaValorPedido then shows 180.00 as the discounted value.
    ''' The outer Catch is empty, so text that fails to convert (including empty text on the
    ''' RBFidelidade/RBBonificado path) ends the handler silently, with no recalculation and no
    ''' change of focus.
    ''' </summary>
    Private Sub pdPercDesconto_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim validou As Boolean = False
        If ValidaDesconto = True Then
            Try
                Dim _desconto As Double = 0
                Dim _vlDesconto As Double = 0
                Dim _total As Double = 0

                ' Orders marked RBFidelidade or RBBonificado take no discount: any positive
                ' percentage is reset to "0" and the rest of the handler is skipped.
                If RBFidelidade.Checked Or RBBonificado.Checked Then
                    Dim _teste As Double = 0
                    _teste = Convert.ToDouble(pdPercDesconto.Text)
                    If _teste > 0 Then
                        MessageBox.Show("Você não pode conceder desconto para este tipo de pedido")
                        pdPercDesconto.Text = "0"
                        validou = True
                    End If
                End If


                If validou = False Then
                    If pdPercDesconto.Text.Length > 0 And pdTotal.Text.Length > 0 Then
                        _desconto = Convert.ToDouble(pdPercDesconto.Text)
                        ' 100 or more is rejected, so 99.99 is the largest percentage accepted.
                        If _desconto >= 100 Then
                            MessageBox.Show("O desconto não pode ser maior que 100%")
                            pdPercDesconto.Focus()
                        Else
                            _total = Convert.ToDouble(pdTotal.Text)
                            _vlDesconto = _total * (_desconto / 100)
                            ValidaDesconto = False
                            pdDesconto.Text = _vlDesconto.ToString("###,###,##0.00")
                        End If

                    End If
                    ' This runs whether or not the percentage was accepted, so the totals always
                    ' follow the current text of pdPercDesconto.
                    SomaValorPedido()

                    btGravar.Focus()
                End If
            Catch

            End Try


        End If
    End Sub

    ''' <summary>
    ''' Turns a typed discount value into a percentage, then lets SomaValorPedido rebuild the
    ''' discounted value from that percentage. For example, 30 off a total of 200 gives 15.0000% and
    ''' then 170.00. As in the percentage handler, a failed conversion, such as an empty pdTotal, is
    ''' swallowed by the empty Catch.
    ''' </summary>
    Private Sub pdDesconto_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim validou As Boolean = False
        If ValidaDesconto = True Then
            Try
                Dim _desconto As Double = 0
                Dim _perc As Double = 0
                Dim _total As Double = 0

                If RBFidelidade.Checked Or RBBonificado.Checked Then
                    Dim _teste As Double = 0
                    _teste = Convert.ToDouble(pdDesconto.Text)
                    If _teste > 0 Then
                        MessageBox.Show("Você não pode conceder desconto para este tipo de pedido")
                        ' Both discount fields are cleared together, so the percentage that
                        ' SomaValorPedido reads also ends up at zero.
                        pdPercDesconto.Text = "0.0000"
                        pdDesconto.Text = "0.00"
                        validou = True
                    End If
                End If

                If validou = False Then
                    If pdDesconto.Text.Length > 0 Then
                        _desconto = Convert.ToDouble(pdDesconto.Text)
                        _total = Convert.ToDouble(pdTotal.Text)
                        ' The discount must be strictly below the total. With a total of 0, even a
                        ' discount of 0 is rejected, and the handler leaves without changing the
                        ' percentage.
                        If _desconto >= _total Then
                            MessageBox.Show("O valor do desconto não pode ser maior que o valor do pedido")
                            pdDesconto.Focus()
                            Exit Sub
                        End If
                        ' The percentage is rounded to four decimals in the text, so the value
                        ' SomaValorPedido derives from it can differ slightly from the value
                        ' typed.
                        _perc = (_desconto / _total) * 100
                        ValidaDesconto = False
                        pdPercDesconto.Text = _perc.ToString("###,###,##0.0000")
                        SomaValorPedido()
                        btGravar.Focus()
                    End If
                End If
            Catch

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Checks an item discount only when quantity, product, unit price and discount are all filled
    ''' in. Text that is not a number sends focus back without a message. A percentage of 100 or
    ''' more is rejected before CalculaValorUnitario recomputes the item.
    ''' </summary>
    Private Sub pdDescontoItem_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim _desconto As Double = 0
        If pdQtde.Text.Length > 0 Then
            If pdProduto.Text.Length > 0 Then
                If pdPrecoUnitario.Text.Length > 0 Then
                    If pdDescontoItem.Text.Length > 0 Then
                        If Not Double.TryParse(pdDescontoItem.Text, _desconto) Then
                            pdDescontoItem.Focus()
                            Exit Sub
                        End If
                        If _desconto >= 100 Then
                            MessageBox.Show("O desconto não pode ser maior que 100%")
                            pdDescontoItem.Focus()
                            Exit Sub
                        End If
                        CalculaValorUnitario()

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the item only when quantity and product are present. An empty price with both of
    ''' them filled just gets the focus back.
    ''' </summary>
    Private Sub pdPrecoUnitario_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If pdQtde.Text.Length > 0 Then
            If pdProduto.Text.Length > 0 Then
                If pdPrecoUnitario.Text.Length > 0 Then
                    CalculaValorUnitario()
                Else
                    pdPrecoUnitario.Focus()
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' True only after the header procedure has run and its output values have been read.
    ''' btGravar_Click uses it to decide whether to save the items.
    ''' </summary>
    Private _cabecalhoGravado As Boolean

    ''' <summary>
    ''' Sends the order header to pkgBelvebex.Belvebex_pedido and reads back three output values.
    ''' The returned order number goes into both pdNumero and TxtPedidoGravar, and the returned
    ''' branch replaces _filialPedido. GravarPedidoItens sends both with every item, so this method
    ''' must succeed first. Empty numeric text fields are sent as 0.
    ''' </summary>
    Private Sub GravarCabecalhoPedido()
        _cabecalhoGravado = False
        Dim _tipoPedido As Integer = 0
        Dim _parcelas As Integer = 0
        Dim _desconto As Double = 0
        Dim _percdesconto As Double = 0
        Dim _totalPedido As Double = 0
        Dim _valorComDesconto As Double = 0
        Dim _dataemissao As String = ""
        Dim _datavencto As String = ""
        Dim transp As String = ""
        Dim _vendedorExterno As String = ""
        Dim _tabelaPreco As String = "0"
        MarcaTipoPedido()
        If pdParcelas.Text.Length > 0 Then
            _parcelas = Convert.ToInt32(pdParcelas.Text)
        End If

        If pdPercDesconto.Text.Length > 0 Then
            _percdesconto = Convert.ToDouble(pdPercDesconto.Text)
        End If
        If pdDesconto.Text.Length > 0 Then
            _desconto = Convert.ToDouble(pdDesconto.Text)
        End If
        If pdTotal.Text.Length > 0 Then
            _totalPedido = Convert.ToDouble(pdTotal.Text)
        End If
        If pdValorComDesconto.Text.Length > 0 Then
            _valorComDesconto = Convert.ToDouble(pdValorComDesconto.Text)
        End If
        ' When nothing is selected, SelectedValue is Nothing and calling ToString throws; the
        ' empty Catch then leaves transp as "". The seller and price table lookups below work the
        ' same way, and the price table falls back to "0".
        Try
            If cbTransp.SelectedValue.ToString.Length > 0 Then
                transp = cbTransp.SelectedValue.ToString
            End If
        Catch
        End Try
        Try
            If cbVendedorExterno.SelectedValue.ToString.Length > 0 Then
                _vendedorExterno = cbVendedorExterno.SelectedValue.ToString
            End If
        Catch
        End Try

        Try
            If cbTabelaPreco.SelectedValue.ToString.Length > 0 Then
                _tabelaPreco = cbTabelaPreco.SelectedValue.ToString
            End If
        Catch
            _tabelaPreco = "0"
        End Try

        ' The dates are sent as text in day/month/year order with no zero padding, so day 5 of
        ' month 3 starts "5/3/".
        _dataemissao = pdEmissao.Value.Day & "/" & pdEmissao.Value.Month & "/" & pdEmissao.Value.Year
        _datavencto = pdVencto.Value.Day & "/" & pdVencto.Value.Month & "/" & pdVencto.Value.Year

        Dim conn As OracleConnection = Classe.ConexaoBanco()
        Dim comando As OracleCommand = Classe.ConexaoComando("pkgBelvebex.Belvebex_pedido")
        Try
            comando.Connection = conn
            comando.CommandType = CommandType.StoredProcedure
            comando.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa
            comando.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filialPedido
            comando.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = TxtPedidoGravar.Text
            comando.Parameters.Add("p_tipo_pedido", OracleType.Number, 5).Value = _tipoPedido
            comando.Parameters.Add("p_emissao", OracleType.VarChar, 20).Value = _dataemissao
            comando.Parameters.Add("p_situacao", OracleType.Number, 5).Value = pdSituacao
            comando.Parameters.Add("p_cpf_cnpj", OracleType.VarChar, 20).Value = pdCPFCNPJ.Text
            comando.Parameters.Add("p_insc_estadual", OracleType.VarChar, 20).Value = pdInscEstadual.Text
            comando.Parameters.Add("p_nome_cliente", OracleType.VarChar, 200).Value = pdNomeCliente.Text
            comando.Parameters.Add("p_endereco", OracleType.VarChar, 100).Value = pdEndereco.Text
            comando.Parameters.Add("p_numero", OracleType.Number, 5).Value = pdNumeroEndereco.Text
            comando.Parameters.Add("p_bairro", OracleType.VarChar, 100).Value = pdBairro.Text
            comando.Parameters.Add("p_cidade", OracleType.Number, 5).Value = CbCidade.SelectedValue
            comando.Parameters.Add("p_cep", OracleType.VarChar, 10).Value = pdCEP.Text
            comando.Parameters.Add("p_email", OracleType.VarChar, 100).Value = pdEmail.Text
            comando.Parameters.Add("p_ddd", OracleType.VarChar, 10).Value = pdDDDFone.Text
            comando.Parameters.Add("p_fone", OracleType.VarChar, 15).Value = pdFone.Text
            comando.Parameters.Add("p_codigo_cliente", OracleType.VarChar, 10).Value = pdCodigoCliente.Text
            comando.Parameters.Add("p_repres", OracleType.Number, 10).Value = Me.cbRepres.SelectedValue
            comando.Parameters.Add("p_transp", OracleType.VarChar, 10).Value = transp
            comando.Parameters.Add("p_forma_pagto", OracleType.Number, 10).Value = Me.cbFormaPagto.SelectedValue
            comando.Parameters.Add("p_parcelas", OracleType.Number, 10).Value = _parcelas
            comando.Parameters.Add("p_vencto_primeira", OracleType.VarChar, 20).Value = _datavencto
            comando.Parameters.Add("p_placa_transp", OracleType.VarChar, 10).Value = pdPlacaTransp.Text
            comando.Parameters.Add("p_fatura_nfe", OracleType.VarChar, 15).Value = cbFaturar.SelectedValue
            comando.Parameters.Add("p_total_pedido", OracleType.Number, 15).Value = _totalPedido
            comando.Parameters.Add("p_perc_desconto", OracleType.Number, 15).Value = _percdesconto
            comando.Parameters.Add("p_valor_desconto", OracleType.Number, 15).Value = _desconto
            comando.Parameters.Add("p_valor_pedido", OracleType.Number, 15).Value = _valorComDesconto
            comando.Parameters.Add("p_obs", OracleType.VarChar, 1000).Value = pdOBS.Text
            comando.Parameters.Add("p_usuario", OracleType.Number, 15).Value = BelvebexConecta.Default.CodigoUsuario
            comando.Parameters.Add("p_frete", OracleType.VarChar, 15).Value = Me.cbFrete.SelectedValue
            comando.Parameters.Add("p_qtde", OracleType.Number, 15).Value = qtdePedido
            comando.Parameters.Add("p_vendedor_externo", OracleType.VarChar, 15).Value = _vendedorExterno
            ' These three output parameters are filled by the procedure and read after the
            ' connection is closed; their values stay on the parameter objects.
            comando.Parameters.Add("p_pedido_retorno", OracleType.VarChar, 15).Direction = ParameterDirection.Output
            comando.Parameters.Add("p_filial_retorno", OracleType.Number, 15).Direction = ParameterDirection.Output
            comando.Parameters.Add("p_cliente_retorno", OracleType.Number, 15).Direction = ParameterDirection.Output
            comando.Parameters.Add("p_tabela_preco", OracleType.Number, 15).Value = _tabelaPreco
            conn.Open()
            comando.ExecuteNonQuery()
            conn.Close()
            pdNumero.Text = comando.Parameters("p_pedido_retorno").Value.ToString
            TxtPedidoGravar.Text = pdNumero.Text
            ' The branch returned by the procedure can differ from the one sent and becomes the
            ' branch used for the items.
            _filialPedido = Convert.ToDecimal(comando.Parameters("p_filial_retorno").Value.ToString)
            ' The procedure returns a client code, and the form now shows it.
            pdCodigoCliente.Text = comando.Parameters("p_cliente_retorno").Value.ToString
            _cabecalhoGravado = True
        Catch ex As Exception
            ' On failure _cabecalhoGravado stays False, so btGravar_Click stops before any item is
            ' written.
            System.Windows.Forms.MessageBox.Show("Erro: " & ex.ToString)
            comando.Dispose()
            conn.Dispose()
            conn.Close()
        End Try
        comando.Dispose()
        conn.Dispose()
        conn.Close()
    End Sub

    ''' <summary>
    ''' True only after every item row was sent and the transaction was committed; btGravar_Click
    ''' checks it before clearing the grid.
    ''' </summary>
    Private _itensGravados As Boolean

    ''' <summary>
    ''' Sends the grid rows marked "I" or "E" to pkgBelvebex.Belvebex_pedido_itens, one call per
    ''' row, all in one transaction. Rows with any other mark are not sent. A single command object
    ''' is reused, with its parameters rebuilt for each row. Empty discount, ICMS, IPI, sequence and
    ''' cost cells are sent as 0.
    ''' </summary>
    Private Sub GravarPedidoItens()
        ' "N" means every row succeeded and the transaction is committed. Any row error sets "S",
        ' stops the loop and rolls the transaction back, and a transaction that fails to start or
        ' commit shows its error; either way _itensGravados stays False, and saving and finishing
        ' stop with the items still on the screen.
        _itensGravados = False
        Dim salvar As String = "S"
        Dim conn As OracleConnection = Classe.ConexaoBanco()
        ' The connection is opened outside the Try, so a failure to open is thrown to the caller
        ' rather than shown here.
        conn.Open()
        Dim controle As String = ""
        Dim percDesconto As Double = 0
        Dim percICMS As Double = 0
        Dim percIPI As Double = 0
        Dim valorcusto As Double = 0
        Dim valorOrigem As Double = 0
        Dim seq As Integer = 0
        Dim lote As String = ""
        Dim validade As String = ""
        Dim fabricacao As String = ""
        Try
            Dim comando As OracleCommand = Classe.ConexaoComando("pkgBelvebex.Belvebex_pedido_itens")
            comando.Connection = conn
            comando.CommandType = CommandType.StoredProcedure
            Dim txn As OracleTransaction = conn.BeginTransaction(IsolationLevel.ReadCommitted)
            comando.Connection = conn
            comando.CommandType = CommandType.StoredProcedure
            comando.Transaction = txn
            ' salvar becomes "N" only once the transaction exists, so a failure before this point
            ' never reaches Commit.
            salvar = "N"
            For _linhaAux As Integer = 1 To fg.Rows.Count - 1
                Try

                    ' An "E" row is sent with controle "E", which is how the procedure learns of a
                    ' removed item, while p_excluido is always "N".
                    If fg(_linhaAux, 13).ToString = "I" Or fg(_linhaAux, 13).ToString = "E" Then
                        controle = fg(_linhaAux, 13).ToString
                        If fg(_linhaAux, 7).ToString.Length = 0 Then
                            percDesconto = 0
                        Else
                            percDesconto = Convert.ToDouble(fg(_linhaAux, 7))
                        End If
                        If fg(_linhaAux, 8).ToString.Length = 0 Then
                            percICMS = 0
                        Else
                            percICMS = Convert.ToDouble(fg(_linhaAux, 8))
                        End If
                        If fg(_linhaAux, 9).ToString.Length = 0 Then
                            percIPI = 0
                        Else
                            percIPI = Convert.ToDouble(fg(_linhaAux, 9))
                        End If

                        If fg(_linhaAux, 11).ToString.Length = 0 Then
                            seq = 0
                        Else
                            seq = Convert.ToInt32(fg(_linhaAux, 11))
                        End If

                        If fg(_linhaAux, 12).ToString.Length = 0 Then
                            valorcusto = 0
                        Else
                            valorcusto = Convert.ToDouble(fg(_linhaAux, 12))
                        End If
                        ' These columns can be empty or missing; any failure to read them falls
                        ' back to 0 or an empty string.
                        Try
                            valorOrigem = Convert.ToDouble(fg(_linhaAux, 14))
                        Catch
                            valorOrigem = 0
                        End Try
                        Try
                            lote = fg(_linhaAux, 17).ToString
                        Catch
                            lote = ""
                        End Try
                        Try
                            validade = fg(_linhaAux, 18).ToString
                        Catch
                            validade = ""
                        End Try
                        Try
                            fabricacao = fg(_linhaAux, 19).ToString
                        Catch
                            fabricacao = ""
                        End Try

                        comando.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa
                        comando.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filialPedido
                        comando.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = TxtPedidoGravar.Text
                        comando.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = fg(_linhaAux, 1).ToString
                        comando.Parameters.Add("p_seq_receb", OracleType.Number, 20).Value = seq
                        comando.Parameters.Add("p_descricao", OracleType.VarChar, 200).Value = fg(_linhaAux, 2).ToString
                        comando.Parameters.Add("p_unidade", OracleType.VarChar, 20).Value = fg(_linhaAux, 3).ToString
                        ' Quantity, unit price and item value are passed as the raw grid cell
                        ' objects, with no conversion here.
                        comando.Parameters.Add("p_qtde", OracleType.Number, 20).Value = fg(_linhaAux, 4)
                        comando.Parameters.Add("p_preco_unitario", OracleType.Number, 20).Value = fg(_linhaAux, 5)
                        comando.Parameters.Add("p_valor_item", OracleType.Number, 20).Value = fg(_linhaAux, 6)
                        comando.Parameters.Add("p_perc_desconto", OracleType.Number, 7).Value = percDesconto
                        comando.Parameters.Add("p_perc_icms", OracleType.Number, 20).Value = percICMS
                        comando.Parameters.Add("p_perc_ipi", OracleType.Number, 20).Value = percIPI
                        comando.Parameters.Add("p_login", OracleType.Number, 10).Value = BelvebexConecta.Default.CodigoUsuario
                        comando.Parameters.Add("p_excluido", OracleType.VarChar, 1).Value = "N"c
                        comando.Parameters.Add("p_valor_custo", OracleType.Number, 10).Value = valorcusto
                        comando.Parameters.Add("p_seq_retorno", OracleType.Number, 15).Direction = ParameterDirection.Output
                        comando.Parameters.Add("p_controle", OracleType.VarChar, 1).Value = controle
                        comando.Parameters.Add("p_valor_origem", OracleType.Number, 15).Value = valorOrigem
                        ' The lot parameters are added only when lots are shown, so the procedure
                        ' receives them only in that mode.
                        If _mostraLote = "S" Then
                            comando.Parameters.Add("p_lote_produto", OracleType.VarChar, 12).Value = lote
                            comando.Parameters.Add("p_lote_validade", OracleType.VarChar, 10).Value = validade
                            comando.Parameters.Add("p_lote_fabricacao", OracleType.VarChar, 10).Value = fabricacao
                        End If

                        comando.ExecuteNonQuery()
                        ' The sequence the procedure returns is stored in column 11, so the next
                        ' save sends it back as p_seq_receb.
                        fg(_linhaAux, 11) = comando.Parameters("p_seq_retorno").Value.ToString
                    End If
                Catch ex As Exception
                    salvar = "S"
                    System.Windows.Forms.MessageBox.Show("Erro: " & ex.ToString)
                    Exit For
                End Try
                ' Parameters are added again for every row, so clearing them here keeps the next
                ' row from repeating parameter names. Rows that are not sent also pass through
                ' this harmlessly.
                comando.Parameters.Clear()
            Next
            If salvar = "N" Then
                txn.Commit()
                _itensGravados = True
                comando.Dispose()
            Else
                txn.Rollback()
                comando.Dispose()
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Erro: " & ex.ToString)
        End Try

        ' The transaction is committed or rolled back before this point, so closing the connection
        ' ends only the connection.
        conn.Dispose()
        conn.Close()

    End Sub

    ''' <summary>
    ''' VerificaCamposObrigatorios returns True when it finds an error, so validado True blocks the
    ''' save. After the user confirms, the header is saved before the items, because the items need
    ''' the order number and branch it returns. Either step failing stops the save and leaves the
    ''' grid as it is.
    ''' </summary>
    Private Sub btGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim validado As Boolean = VerificaCamposObrigatorios()
        If validado = True Then
            MessageBox.Show("Favor corrigir os erros antes de gravar")
            Exit Sub
        End If
        Dim _resp As DialogResult = DialogResult.No
        _resp = MessageBox.Show("Confirma a gravação do pedido? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If _resp = DialogResult.Yes Then
            GravarCabecalhoPedido()
            If Not _cabecalhoGravado Then Exit Sub
            GravarPedidoItens()
            If Not _itensGravados Then Exit Sub
            inserirClicado = False
            AtualizaConsultaPedido()
            Dim _qtdeLinha As Integer = fg.Rows.Count - 1
            ' Rows are removed from the last one up to row 1, so each RemoveItem leaves the
            ' remaining indexes valid, and the header row 0 is kept.
            For _zz As Integer = _qtdeLinha To 1 Step -1
                fg.RemoveItem(_zz)
            Next


            ' The grid is reloaded from the database, so it now shows the saved rows with their
            ' returned sequences.
            ConsultaPedido()
            ConsultaPedidoItens()

        End If
    End Sub

    ''' <summary>
    ''' Returns True when any required data is missing. The client checks run first and stop at the
    ''' first problem. The payment and total checks always run, so a user can see more than one
    ''' message for a single save.
    ''' </summary>
    Private Function VerificaCamposObrigatorios() As Boolean
        Dim erros As Boolean = False
        ' The ElseIf chain reports only the first missing field. An empty state registration is
        ' filled with "ISENTO" and is not an error; the phone, area code and representative
        ' checks still follow when no earlier field failed.
        If pdCPFCNPJ.Text.Length = 0 Then
            MessageBox.Show("Favor informar o CPF/CNPJ")
            erros = True
        ElseIf pdNomeCliente.Text.Length = 0 Then
            MessageBox.Show("Favor informar o nome do cliente")
            erros = True
        ElseIf pdEndereco.Text.Length = 0 Then
            MessageBox.Show("Favor informar o endereço do cliente")
            erros = True
        ElseIf pdNumeroEndereco.Text.Length = 0 Then
            MessageBox.Show("Favor informar o número do endereço do cliente")
            erros = True
        ElseIf pdBairro.Text.Length = 0 Then
            MessageBox.Show("Favor informar o bairro do cliente")
            erros = True
        ElseIf Convert.ToString(CbCidade.SelectedValue).Length = 0 Then
            MessageBox.Show("Favor informar a cidade do cliente")
            erros = True
        ElseIf pdCEP.Text.Length = 0 Then
            MessageBox.Show("Favor informar o CEP do cliente")
            erros = True
        ElseIf pdInscEstadual.Text.Length = 0 Then
            pdInscEstadual.Text = "ISENTO"
        End If
        ' The empty first branch skips the phone, area code and representative checks when a
        ' client field has already failed.
        If erros Then
        ElseIf pdFone.Text.Length = 0 Then
            MessageBox.Show("Favor informar o telefone do cliente")
            erros = True
        ElseIf pdDDDFone.Text.Length = 0 Then
            MessageBox.Show("Favor informar o DDD do cliente")
            erros = True
        ElseIf Convert.ToString(cbRepres.SelectedValue).Length = 0 Then
            MessageBox.Show("Favor informar o vendedor/representante do pedido")
            erros = True
        End If

        Try
            ' Here SelectedValue.ToString is used, so a Nothing selection throws, and the Catch
            ' reports it as a missing payment method.
            If cbFormaPagto.SelectedValue.ToString.Length = 0 Then
                MessageBox.Show("Favor informar a forma de pagamento do pedido")
                erros = True
            End If
        Catch
            MessageBox.Show("Favor informar a forma de pagamento do pedido")
            erros = True
        End Try

        Dim _vltotal As Double = 0
        Try
            ' An empty or zero discounted value blocks the save. Text that fails to convert is
            ' swallowed and leaves erros unchanged.
            If pdValorComDesconto.Text.Length > 0 Then
                _vltotal = Convert.ToDouble(pdValorComDesconto.Text)
                If _vltotal = 0 Then
                    MessageBox.Show("O pedido não pode ser gravado zerado")
                    erros = True
                End If
            Else
                MessageBox.Show("O pedido não pode ser gravado zerado")
                erros = True
            End If
        Catch

        End Try

        Return erros

    End Function

    ''' <summary>
    ''' Refreshes the order query, then loads the client list into the "sist_combo_cliente" table of
    ''' ds through SControle.SQL_CONSULTA. Each active client appears once with its order count,
    ''' total value and last issue date.
    ''' </summary>
    Private Sub AlimentaComboConsultaPedido()
        Dim sqlC As String = ""

        AtualizaConsultaPedido()


        ' The (+) outer join keeps clients with no orders; for them b.situacao is null, which the
        ' situation filter lets through. Only orders of tipo_pedido 0 add to valor_faturado, while
        ' orders with situation 1 or 8 are left out entirely. _empresa is placed into the SQL text
        ' as a literal, and the trading name is used when present, otherwise the name.
        sqlC = "select decode(a.nome_fantasia, null, a.nome, a.nome_fantasia) nome, a.cpf_cnpj, a.codigo, " & _
               " count(b.pedido) pedidos, to_char(sum(decode(b.tipo_pedido,0,b.valor,0)), '999G999G990d00') valor_faturado, max(b.emissao) ultima_compra " & _
               " from v_coml_cliente a, coml_pedido b " & _
               " where a.codigo = b.cliente(+) " & _
               " and " & _empresa & " = b.empresa(+) " & _
               " and a.baixa is null " & _
               " and (b.situacao is null or b.situacao not in (1,8)) " & _
               " group by decode(a.nome_fantasia, null, a.nome, a.nome_fantasia), a.cpf_cnpj, a.codigo " & _
               " order by 1 "

        adapterComboCliente = Me.SControle.SQL_CONSULTA(Sessao, sqlC)
        adapterComboCliente.Fill(ds, "sist_combo_cliente")

    End Sub

End Class
