Imports System.Data.OracleClient

Partial Public Class FormPedidoLoja
    Inherits System.Windows.Forms.Form

    ' Set when the lots of the product can't give the quantity asked: btAddProduto_Click then stops
    ' adding rows.
    Private _semlotes As Boolean

#Region " Grades de consulta "
    ''' <summary>
    ''' ContainsFocus is also true while any child control of the grid has focus, so moving within
    ''' the grid keeps it shown.
    ''' </summary>
    Private Sub c1TDBGridConsultaCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Hidden only once focus has left the grid and its filter bar; the filter is cleared for the
        ' next search.
        If c1TDBGridConsultaCliente.ContainsFocus = False Then
            c1TDBGridConsultaCliente.Visible = False
            c1TDBGridConsultaCliente.Columns(0).FilterText = ""
        End If
    End Sub

    ''' <summary>
    ''' A double click on a row loads that customer through ConsultaCliente, which also refreshes
    ''' the product lookup for the customer's price table.
    ''' </summary>
    Private Sub c1TDBGridConsultaCliente_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Column 2 of the lookup holds the customer's code.
        Dim _codigo As String = c1TDBGridConsultaCliente.Columns(2).CellValue(c1TDBGridConsultaCliente.Row).ToString
        c1TDBGridConsultaCliente.Visible = False
        ' An empty CPF/CNPJ is passed, so only the picked code goes to the customer procedure as
        ' p_cliente.
        ConsultaCliente(_codigo, "")
    End Sub

    ''' <summary>
    ''' Unlike the customer lookup, this one clears no filter when it hides.
    ''' </summary>
    Private Sub c1TDBGridConsultaPedido_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If c1TDBGridConsultaPedido.ContainsFocus = False Then
            c1TDBGridConsultaPedido.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Picking an order fills its number and branch, hides the lookup, then loads the header before
    ''' the items.
    ''' </summary>
    Private Sub c1TDBGridConsultaPedido_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Column 0 of the order lookup holds the order number.
        pdNumero.Text = c1TDBGridConsultaPedido.Columns(0).CellValue(c1TDBGridConsultaPedido.Row).ToString
        ' The order's branch (column 7) is set before its header and items are read.
        _filialPedido = Convert.ToDecimal(c1TDBGridConsultaPedido.Columns(7).CellValue(c1TDBGridConsultaPedido.Row).ToString)
        c1TDBGridConsultaPedido.Visible = False
        ConsultaPedido()
        ConsultaPedidoItens()
    End Sub

    ''' <summary>
    ''' Hides the product lookup once focus has left it and all its child controls.
    ''' </summary>
    Private Sub c1TDBGridConsultaProduto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If c1TDBGridConsultaProduto.ContainsFocus = False Then
            c1TDBGridConsultaProduto.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Moves the picked product, and with lots its lot, into the item fields and sends the user to
    ''' the quantity.
    ''' </summary>
    Private Sub c1TDBGridConsultaProduto_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Picking is ignored while a filter is active in the grid.
        If c1TDBGridConsultaProduto.FilterActive = False Then
            ' Column 1 holds the product code, written to pdProduto as if typed.
            pdProduto.Text = c1TDBGridConsultaProduto.Columns(1).CellValue(c1TDBGridConsultaProduto.Row).ToString
            If _mostraLote = "S" Then
                ' The lot of the picked row (columns 6 to 9); a row without a lot leaves none picked.
                Try
                    _loteQtde = Convert.ToDouble(c1TDBGridConsultaProduto.Columns(6).CellValue(c1TDBGridConsultaProduto.Row).ToString)
                    _loteProduto = c1TDBGridConsultaProduto.Columns(7).CellValue(c1TDBGridConsultaProduto.Row).ToString
                    _loteFabricacao = c1TDBGridConsultaProduto.Columns(8).CellValue(c1TDBGridConsultaProduto.Row).ToString
                    _loteValidade = c1TDBGridConsultaProduto.Columns(9).CellValue(c1TDBGridConsultaProduto.Row).ToString
                Catch
                    _loteQtde = 0
                    _loteProduto = ""
                    _loteFabricacao = ""
                    _loteValidade = ""
                    ' Only a failed lot read zeroes _qtdeLoteUsado; a lot read without error
                    ' leaves the running total as it was, for btAddProduto_Click to add to.
                    _qtdeLoteUsado = 0
                End Try
            End If
            c1TDBGridConsultaProduto.Visible = False
            pdQtde.Focus()
        End If
    End Sub
#End Region

#Region " Grade de itens "
    ''' <summary>
    ''' Sizes the description column so the visible columns span the panel's width less ten pixels.
    ''' </summary>
    Private Sub CalculaFG()
        ' The description column takes the width the other visible columns leave in the panel.
        Dim _colSoma As Integer = 0
        Try
            ' Columns 1 and 3 to 10 are code, unit, quantity, unit price, value, discount, ICMS,
            ' IPI and the Excluir cell, in the order AdicionaItemPedido writes them; column 2, the
            ' description, is the one being sized.
            _colSoma = fg.Cols(1).Width + fg.Cols(3).Width + fg.Cols(4).Width + fg.Cols(5).Width + fg.Cols(6).Width +
                       fg.Cols(7).Width + fg.Cols(8).Width + fg.Cols(9).Width + fg.Cols(10).Width
            If _mostraLote = "S" Then
                ' With lots, the lot and expiry columns are counted as well.
                _colSoma += fg.Cols(17).Width + fg.Cols(18).Width
            End If
            ' Example: a panel 900 wide with the other columns summing 600 gives the description
            ' 290. Any error while reading or setting widths is swallowed and leaves the widths as
            ' they were.
            fg.Cols(2).Width = painelItens.Width - _colSoma - 10
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Each click sets the grid's styles and row highlight; only a click in the Excluir column
    ''' changes the row.
    ''' </summary>
    Private Sub fg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' "EstiloNormal" is the plain style a row gets back when its delete mark is removed.
            Dim estilo As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("EstiloNormal")
            estilo.Font = New Font(fg.Font, FontStyle.Regular)
            estilo.BackColor = Color.White
            estilo.ForeColor = Color.Black
            fg.Styles.Highlight.BackColor = Color.Blue
            fg.Styles.Highlight.ForeColor = Color.White
            fg.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always
            fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row

            ' A click in column 10 (Excluir) marks the row "E" (red, left out of the totals and
            ' deleted when saved) or back to "I", then the total is worked out again.
            If fg.Col = 10 Then
                ' Column 13 holds the row's write flag, set to "I" by btAddProduto_Click through
                ' GravarItem.
                If fg(fg.Row, 13).ToString <> "E" Then
                    fg(fg.Row, 13) = "E"
                    estilo = fg.Styles.Add("EstiloExclui")
                    estilo.Font = New Font(fg.Font, FontStyle.Bold)
                    estilo.BackColor = Color.Red
                    estilo.ForeColor = Color.Black
                    fg.Rows(fg.Row).Style = fg.Styles("EstiloExclui")
                Else
                    ' Un-marking always writes "I", whatever flag the row held before it was
                    ' marked.
                    fg(fg.Row, 13) = "I"
                    fg.Rows(fg.Row).Style = fg.Styles("EstiloNormal")
                End If
                SomaValorPedido()
                ' The order discount field is set to its own text, the same step
                ' btAddProduto_Click takes after adding items.
                pdPercDesconto.Text = pdPercDesconto.Text
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Adds the item held in the fields (codigoProduto, descProduto, QtdeProduto, ...) as a row of
    ''' the grid, in the columns fg_AfterEdit and GravarPedidoItens read; with lots, one row per lot.
    ''' </summary>
    Private Sub AdicionaItemPedido()
        Dim valoritem As Double = Convert.ToDouble(ValorItemProduto)
        Dim precounitario As Double = Convert.ToDouble(PrecoUnitarioProduto)
        Dim percdesconto As Double = 0
        Dim valoripi As Double = 0
        Dim valoricms As Double = 0
        Dim valorunit As Double = 0
        Dim subtotal As Double = 0

        ' An empty percentage string counts as 0; a non-numeric one throws out of this method.
        If PercDescontoProduto.Length <> 0 Then
            percdesconto = Convert.ToDouble(PercDescontoProduto)
        End If
        If PercIPIProduto.Length <> 0 Then
            valoripi = Convert.ToDouble(PercIPIProduto)
        End If
        If PercICMSProduto.Length <> 0 Then
            valoricms = Convert.ToDouble(PercICMSProduto)
        End If
        ' A description typed in pdDescProduto replaces the one VerificarProduto read.
        If pdDescProduto.Text.Length > 0 Then
            descProduto = pdDescProduto.Text
        End If
        ' The unit value of a typed item, so a lot's share of the quantity gets its own value.
        Try
            If pdQtde.Text.Length > 0 Then
                subtotal = Convert.ToDouble(pdQtde.Text)
                ' Example: a value of 100.00 for a quantity of 4 gives a unit value of 25. A
                ' quantity that can't be parsed lands in the Catch and leaves the unit value 0, so
                ' the typed item value is kept.
                valorunit = valoritem / subtotal
            End If
        Catch
            subtotal = 0
        End Try

        ' Quotes take no stock, so no lot.
        If RBOrcamento.Checked Then
            ' The change stays on the field, so later code that tests _mostraLote (CalculaFG,
            ' btAddProduto_Click, VerificarProduto) also sees no lots.
            _mostraLote = "N"
        End If

        Dim loteEscolhido As Boolean = _loteProduto.Length > 0
        ' GravarItem "N" skips the lot handling; btAddProduto_Click always sets "I" before calling
        ' here.
        If GravarItem <> "N" And _mostraLote = "S" Then
            If loteEscolhido Then
                ' A lot picked in the product lookup takes the whole quantity typed.
                _qtdeLoteUsado += subtotal
            Else
                ' PegarLoteAutomatico is given the whole typed quantity; whatever _loteQtde holds
                ' afterwards becomes this row's quantity.
                PegarLoteAutomatico(codigoProduto, subtotal)
                QtdeProduto = _loteQtde.ToString("###,###,##0.00")
                ' Zero means no lot gave any of the product for this row.
                If Convert.ToDouble(QtdeProduto) = 0 Then
                    ' The balance shown is _qtdeLoteUsado as it stands at this point.
                    MessageBox.Show("Solicitado quantidade maior que o saldo dos lotes!" & vbLf & vbLf & "Saldo dos lotes: " & _qtdeLoteUsado)
                    _semlotes = True
                End If
            End If
        End If

        If valorunit <> 0 Then
            ' Example: a unit value of 25 and a lot quantity of 3 give a row value of 75.
            valoritem = valorunit * Convert.ToDouble(QtdeProduto)
        End If

        ' A zero quantity adds no row, but the total is still summed and the lot fields still
        ' cleared below.
        If Convert.ToDouble(QtdeProduto) > 0 Then
            ' The leading tab leaves fixed column 0 empty; then come code (1), description (2),
            ' unit (3), quantity (4), unit price (5), value (6), discount (7), ICMS (8), IPI (9),
            ' empty Excluir cell (10), sequence (11), cost (12), write flag (13), table price
            ' (14), quantity again (15) and table price again (16).
            Dim itemadd As String = vbTab & codigoProduto & vbTab & descProduto & vbTab & UnidadeProduto & vbTab & QtdeProduto &
                vbTab & precounitario.ToString("###,###,##0.00") & vbTab & valoritem.ToString("###,###,##0.00") &
                vbTab & percdesconto.ToString("###,###,##0.0000") & vbTab & valoricms.ToString("###,###,##0.00") &
                vbTab & valoripi.ToString("###,###,##0.00") & vbTab & vbTab & sequenciaItem & vbTab & valorCusto &
                vbTab & GravarItem & vbTab & valorOrigem & vbTab & QtdeProduto & vbTab & valorOrigem
            ' Lot, expiry and manufacture date go in columns 17 to 19; without lots, three empty
            ' cells keep every row the same width.
            If _mostraLote = "S" Then
                itemadd &= vbTab & _loteProduto & vbTab & _loteValidade & vbTab & _loteFabricacao
            Else
                itemadd &= vbTab & vbTab & vbTab
            End If
            fg.AddItem(itemadd)
        End If

        SomaValorPedido()
        fg.Cols(0).Selected = True

        ' The next item starts with no lot picked; _qtdeLoteUsado is kept, since
        ' btAddProduto_Click's loop still tests it and clears it afterwards.
        _loteQtde = 0
        _loteProduto = ""
        _loteFabricacao = ""
        _loteValidade = ""
    End Sub

    ''' <summary>
    ''' Adds the product typed (or picked) with its quantity, price and item discount to the grid.
    ''' </summary>
    Private Sub btAddProduto_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The entry fields are copied into the shared fields AdicionaItemPedido reads, so this
        ' must happen before it runs.
        UnidadeProduto = pdUnidade.Text
        QtdeProduto = pdQtde.Text
        PrecoUnitarioProduto = pdPrecoUnitario.Text
        ValorItemProduto = pdValorItem.Text
        PercDescontoProduto = pdDescontoItem.Text
        PercICMSProduto = pdPercICMS.Text
        PercIPIProduto = pdPercIPI.Text
        ' Sequence 0 goes into column 11 of each new row.
        sequenciaItem = 0
        Dim preco As Double = 0
        Dim qtde As Double = 0

        ' A product already in the order is only confirmed.
        For i As Integer = 1 To fg.Rows.Count - 1
            If fg(i, 1).ToString = pdProduto.Text Then
                If MessageBox.Show("Produto já inserido anteriormente, continuar o cadastro? ", "Adicionar produto",
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        Next
        ' A quantity that doesn't parse stays 0 and gets the same message as an empty one.
        Try
            qtde = Convert.ToDouble(pdQtde.Text)
        Catch
        End Try
        If qtde = 0 Then
            MessageBox.Show("Favor digitar a quantidade para o produto")
            pdQtde.Focus()
            Exit Sub
        End If
        ' PrecoUnitarioProduto, copied from pdPrecoUnitario, follows the same rule.
        Try
            preco = Convert.ToDouble(PrecoUnitarioProduto)
        Catch
        End Try
        If preco = 0 Then
            MessageBox.Show("Favor digitar o preço para o produto")
            pdPrecoUnitario.Focus()
            Exit Sub
        End If
        ' The item's discount is taken into its unit price.
        If pdDescontoItem.Text.Length > 0 Then
            ' Example: price 50 with a 10 percent item discount becomes 45; the discount itself
            ' still goes into column 7 of the row.
            PrecoUnitarioProduto = Convert.ToString(preco * (100 - Convert.ToDouble(pdDescontoItem.Text)) / 100)
        End If
        ' "I" goes into the row's write flag column, which fg_Click toggles with "E".
        GravarItem = "I"

        If _mostraLote = "S" Then
            ' One row per lot until the quantity is covered, the lots run out or can't give it.
            _semlotes = False
            Dim lotes As Integer = 0
            If dsLote.Tables("LOTE_PRODUTOS") IsNot Nothing Then
                lotes = dsLote.Tables("LOTE_PRODUTOS").Rows.Count
            End If
            Dim i As Integer = 0
            ' With no lot table, lotes is 0, so there is at most one pass; otherwise at most lotes
            ' + 1 passes, each adding one row or none.
            Do While _qtdeLoteUsado < qtde AndAlso i <= lotes AndAlso _semlotes = False
                AdicionaItemPedido()
                i += 1
            Loop
        Else
            AdicionaItemPedido()
        End If

        ' Re-assigns the order discount field to its own text once the rows are in.
        pdPercDesconto.Text = pdPercDesconto.Text
        pdProduto.Text = ""
        pdDescProduto.Text = ""
        pdUnidade.Text = ""
        pdQtde.Text = ""
        pdPrecoUnitario.Text = ""
        pdValorItem.Text = ""
        pdDescontoItem.Text = ""
        pdPercICMS.Text = ""
        pdPercIPI.Text = ""
        ' The lot total goes back to zero so the next product starts its lot count afresh.
        _qtdeLoteUsado = 0
        pdEstoqueAtual.Text = ""
        pdProduto.Focus()
    End Sub

    ''' <summary>
    ''' The item's value for the quantity, price and item discount typed.
    ''' </summary>
    Private Sub CalculaValorUnitario()
        ' Example: quantity 3, price 20 and discount 10 give 3 × 20 × 90 / 100 = 54.00. A quantity
        ' or price that fails to parse counts as 0; a discount that fails to parse is not caught
        ' and throws out of the method.
        Dim qtde As Double = 0
        Dim preco As Double = 0
        Dim desconto As Double = 0
        Try
            qtde = Convert.ToDouble(pdQtde.Text)
        Catch
        End Try
        Try
            preco = Convert.ToDouble(pdPrecoUnitario.Text)
        Catch
        End Try
        If pdDescontoItem.Text.Length > 0 Then
            desconto = Convert.ToDouble(pdDescontoItem.Text)
        End If
        pdValorItem.Text = (qtde * preco * (100 - desconto) / 100).ToString("###,###,##0.00")
    End Sub
#End Region

#Region " Cliente e produto "
    ''' <summary>
    ''' Loads the customer by code, or by CPF/CNPJ when no code is given, with its representative,
    ''' price table and credit warnings; then the product lookup for its price table.
    ''' </summary>
    Private Sub ConsultaCliente(ByVal codigo As String, ByVal cpfCNPJ As String)
        ' Without a code, -1 goes as p_cliente beside the CPF/CNPJ given.
        Dim cliente As String = "-1"
        If codigo.Length > 0 Then
            cliente = codigo
        End If
        ' A customer not found leaves the screen blank.
        pdNomeCliente.Text = ""
        pdEndereco.Text = ""
        pdNumeroEndereco.Text = ""
        pdDDDFone.Text = ""
        pdFone.Text = ""
        pdBairro.Text = ""
        pdCodigoCliente.Text = ""
        pdInscEstadual.Text = ""
        pdEmail.Text = ""
        pdCEP.Text = ""
        ' pdCPFCNPJ is not cleared here, so when no row comes back it keeps what was typed, and
        ' _cpfCnpj takes that value below.
        CbCidade.SelectedValue = cidadeEmpresa

        Dim connection As OracleConnection = Classe.ConexaoBanco()
        Dim cmd As OracleCommand = Classe.ConexaoComando("pkgBelvebex.Belvebex_clientes")
        cmd.Connection = connection
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa
        cmd.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial
        cmd.Parameters.Add("p_cliente", OracleType.Number, 10).Value = cliente
        cmd.Parameters.Add("p_cpf_cnpj", OracleType.VarChar, 20).Value = cpfCNPJ
        ' The procedure returns its rows through this output cursor, which ExecuteReader reads.
        cmd.Parameters.Add("cursor_cliente", OracleType.Cursor).Direction = ParameterDirection.Output
        Try
            connection.Open()
            Dim reader As OracleDataReader = cmd.ExecuteReader()
            ' Each row read overwrites the fields, so with several rows the last one stays, and
            ' the credit warning is shown once per row.
            Do While reader.Read()
                pdNomeCliente.Text = reader("nome").ToString
                pdEndereco.Text = reader("endereco").ToString
                pdNumeroEndereco.Text = reader("numero").ToString
                pdCPFCNPJ.Text = reader("cpf_cnpj").ToString
                pdDDDFone.Text = reader("ddd_fone").ToString
                pdFone.Text = reader("fone").ToString
                pdBairro.Text = reader("bairro").ToString
                pdCodigoCliente.Text = reader("codigo").ToString
                pdInscEstadual.Text = reader("insc_estadual").ToString
                pdEmail.Text = reader("e_mail").ToString
                pdCEP.Text = reader("cep").ToString
                CbCidade.SelectedValue = reader("cidade").ToString
                ' These combos are not cleared above, so an empty value here keeps whatever was
                ' already selected.
                If reader("repres").ToString.Length > 0 Then
                    cbRepres.SelectedValue = reader("repres").ToString
                End If
                If reader("vendedor_externo").ToString.Length > 0 Then
                    cbVendedorExterno.SelectedValue = reader("vendedor_externo").ToString
                End If
                If reader("tabela_preco").ToString.Length > 0 Then
                    ' The price table goes in as an Int32, while the fallback below writes the
                    ' string "0".
                    cbTabelaPreco.SelectedValue = Convert.ToInt32(reader("tabela_preco").ToString)
                End If
                Dim credito As String = reader("credito").ToString
                ' Codes 1 to 4 each give one warning; any other value, empty included, shows
                ' nothing.
                If credito = "1" Then
                    MessageBox.Show("Cliente possui 1 titulo vencido")
                ElseIf credito = "2" Then
                    MessageBox.Show("Cliente possui mais de 1 titulo vencido")
                ElseIf credito = "3" Then
                    MessageBox.Show("Cliente possui 1 cheque devolvido")
                ElseIf credito = "4" Then
                    MessageBox.Show("Cliente possui mais de 1 cheque devolvido")
                End If
            Loop
        Catch ex As Exception
            ' Any error is shown in full and the method carries on, so the screen keeps what was
            ' read up to that point.
            MessageBox.Show("Erro: " & ex.ToString)
        End Try
        ' The command and connection are released after the Try, so this also runs after an error.
        cmd.Dispose()
        connection.Close()
        connection.Dispose()

        ' A customer without a price table takes table 0.
        Try
            ' A combo with nothing selected gives a null SelectedValue, whose ToString throws and
            ' lands in the Catch with the same result.
            If cbTabelaPreco.SelectedValue.ToString.Length = 0 Then
                cbTabelaPreco.SelectedValue = "0"
            End If
        Catch
            cbTabelaPreco.SelectedValue = "0"
        End Try
        _cpfCnpj = pdCPFCNPJ.Text
        ' The product lookup is filled only after the price table is settled.
        AlimentaComboConsultaProduto()
    End Sub

    ''' <summary>
    ''' Reads the product for the order's type, representative, price table and customer. With
    ''' p_controle_item 0 it fills the product fields; otherwise it only refreshes cost and stock
    ''' (fg_AfterEdit checks an edited row with them).
    ''' </summary>
    ''' <summary>The order type of the checked option: 5 bonus, 3 quote, 4 consigned, 6 loyalty, 0 sale.</summary>
    Private Sub MarcaTipoPedido()
        ' RBVenda, or any other option, falls to 0; VerificarProduto passes the result as
        ' p_tipo_pedido.
        If RBBonificado.Checked Then
            _tipoPedido = 5
        ElseIf RBOrcamento.Checked Then
            _tipoPedido = 3
        ElseIf RBConsignado.Checked Then
            _tipoPedido = 4
        ElseIf RBFidelidade.Checked Then
            _tipoPedido = 6
        Else
            _tipoPedido = 0
        End If
    End Sub

    ''' <summary>
    ''' The order type is set first so p_tipo_pedido matches the checked option; a missing
    ''' representative or price table stops before any database call.
    ''' </summary>
    Private Sub VerificarProduto(ByVal p_produto As String, ByVal p_controle_item As Integer)
        MarcaTipoPedido()
        Try
            ' No representative selected gives a null SelectedValue, whose ToString throws, so the
            ' Catch shows the same message.
            If cbRepres.SelectedValue.ToString.Length = 0 Then
                MessageBox.Show("Favor informar o representante")
                cbRepres.Focus()
                Exit Sub
            End If
        Catch
            MessageBox.Show("Favor informar o representante")
            cbRepres.Focus()
            Exit Sub
        End Try
        ' A code longer than 11 characters is a barcode: of the product, or else of its master.
        If pdProduto.Text.Length > 11 Then
            ' The length test reads pdProduto.Text: a 13-digit barcode passes it, an 11-character
            ' code does not. Quotes are doubled so the typed code stays one SQL literal; if
            ' nothing matches, p_produto keeps the value passed in.
            Dim codigo As String = Classe.DBRetornaValor("select produto from v_enge_produto_cadastro where empresa = " & _empresa &
                " and nvl(cod_barra_produto, cod_barra_prod_mestre) = '" & pdProduto.Text.Replace("'", "''") & "'")
            If codigo.Length > 0 Then
                p_produto = codigo
            End If
        End If
        If cbTabelaPreco.SelectedValue.ToString.Length = 0 Then
            MessageBox.Show("Favor informar a tabela de preço")
            cbTabelaPreco.Focus()
            Exit Sub
        End If
        If p_produto.Length = 0 Then
            Exit Sub
        End If

        ' situacao stays 0 when no row comes back, so no message is shown for that case.
        Dim situacao As Integer = 0
        Dim connection As OracleConnection = Classe.ConexaoBanco()
        Dim cmd As OracleCommand = Classe.ConexaoComando("pkgBelvebex.Dorriria_pedido")
        cmd.Connection = connection
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa
        cmd.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial
        cmd.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = p_produto
        cmd.Parameters.Add("p_repres", OracleType.Number, 20).Value = cbRepres.SelectedValue
        cmd.Parameters.Add("p_tabela_preco", OracleType.Number, 20).Value = cbTabelaPreco.SelectedValue
        cmd.Parameters.Add("p_tipo_pedido", OracleType.Number, 5).Value = _tipoPedido
        ' Without a customer on screen, 0 goes as p_cliente.
        If pdCodigoCliente.Text.Length > 0 Then
            cmd.Parameters.Add("p_cliente", OracleType.Number, 20).Value = pdCodigoCliente.Text
        Else
            cmd.Parameters.Add("p_cliente", OracleType.Number, 20).Value = 0
        End If
        cmd.Parameters.Add("cursor_produto", OracleType.Cursor).Direction = ParameterDirection.Output
        Try
            connection.Open()
            Dim reader As OracleDataReader = cmd.ExecuteReader()
            ' Each row overwrites the fields, so the last row read decides.
            Do While reader.Read()
                Dim preco As Double = 0
                Try
                    preco = Convert.ToDouble(reader("preco_produto").ToString)
                Catch
                End Try
                ' Only with p_controle_item 0 are the entry fields and codigoProduto replaced.
                If p_controle_item = 0 Then
                    codigoProduto = reader("produto").ToString
                    pdUnidade.Text = reader("unidade").ToString
                    pdPrecoUnitario.Text = preco.ToString("###,###,##0.00")
                    pdPercICMS.Text = reader("perc_icms").ToString
                    pdPercIPI.Text = reader("perc_ipi").ToString
                    descProduto = reader("desc_produto").ToString
                    pdDescProduto.Text = descProduto
                End If
                ' valorCusto and estoqueAtual are fields; a value that fails to convert leaves the
                ' one from the previous product in place.
                permiteVendaSemEstoque = reader("permite_venda_sem_estoque").ToString
                Try
                    valorCusto = Convert.ToDouble(reader("valor_custo").ToString)
                Catch
                End Try
                Try
                    estoqueAtual = Convert.ToDouble(reader("qtde_em_estoque").ToString)
                    If p_controle_item = 0 Then
                        pdEstoqueAtual.Text = estoqueAtual.ToString
                    End If
                Catch
                End Try
                ' The table price before any discount.
                valorOrigem = preco
                ' A value here that isn't numeric throws into the outer Catch, which shows the
                ' error.
                situacao = Convert.ToInt32(reader("situacao_retorno").ToString)
            Loop
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.ToString)
        End Try
        cmd.Dispose()
        connection.Close()
        connection.Dispose()

        ' A lot already picked is kept.
        If _mostraLote = "S" AndAlso _loteProduto.Length = 0 Then
            ' The lots are read for p_produto, which by now holds the resolved code when a barcode
            ' matched.
            AlimentaTabelaLote(p_produto)
        End If
        ' 1 = no such product, 3 = no price; 2 (no stock) lets the item go on.
        If situacao > 0 Then
            If situacao = 1 Then
                MessageBox.Show("Produto não cadastrado")
            ElseIf situacao = 3 Then
                MessageBox.Show("Produto sem preço cadastrado")
            End If
            ' Focus goes back to the product field for any nonzero situation, 2 included.
            pdProduto.Focus()
        End If
    End Sub
#End Region

#Region " Pedido "
    ''' <summary>
    ''' HabilitaCampos runs first and checks RBVenda, then InicializaCampos and LimpaDados reset the
    ''' order's values.
    ''' </summary>
    Private Sub btNovoPedido_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        HabilitaCampos()
        InicializaCampos()
        LblControleCFOP.Visible = False
        LimpaDados()
        pdNumero.Text = ""
        inserirClicado = True
        ' The new order starts from the CPF/CNPJ field, with both lookups hidden.
        pdCPFCNPJ.Focus()
        c1TDBGridConsultaCliente.Visible = False
        c1TDBGridConsultaPedido.Visible = False
        ' A new order belongs to the user's branch.
        _filialPedido = _filial
    End Sub

    ''' <summary>
    ''' Unlocks what Desabilita locks; an order starts as a sale.
    ''' </summary>
    Private Sub HabilitaCampos()
        painelItens.Enabled = True
        gpItens.Enabled = True
        fg.Enabled = True
        gpCliente.Enabled = True
        gpFatura.Enabled = True
        gpProdutos.Enabled = True
        gpTipoPedido.Enabled = True
        pdEmissao.Enabled = True
        pdOBS.Enabled = True
        LblObs.Enabled = True
        ' With RBVenda checked, MarcaTipoPedido gives type 0.
        RBVenda.Checked = True
    End Sub

    Private Sub InicializaCampos()
        ' Situation 0 shows as "Em aberto".
        pdSituacao = 0
        pdDescSituacao.Text = ControleSituacaoPedido(pdSituacao)
        Try
            ' If setting payment form 5 throws, form 1 is set instead.
            cbFormaPagto.SelectedValue = 5
        Catch
            cbFormaPagto.SelectedValue = 1
        End Try
    End Sub

    ''' <summary>
    ''' The label of an order's situation (the codes AtualizaConsultaPedido decodes).
    ''' </summary>
    Public Function ControleSituacaoPedido(ByVal _situacao As Decimal) As String
        ' Values 4 to 7, and any other code, give "Situação não definida"; a fractional value such
        ' as 2.5 matches no case either.
        Select Case _situacao
            Case 0
                Return "Em aberto"
            Case 1
                Return "Cancelado"
            Case 2
                Return "Finalizado"
            Case 3
                Return "Embarcado"
            Case 8
                Return "Prêmio bônus"
            Case Else
                Return "Situação não definida"
        End Select
    End Function
#End Region

End Class
