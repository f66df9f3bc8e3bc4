' Sets up the order form when it loads and checks each quantity, price or discount typed into the
' item grid fg. The load handler runs first: it reads the session, company and branch, and several
' parameters into fields. It builds the 20 columns of fg, fills the combos, creates three
' read-only lookup grids, wires the handlers and then locks the form through Desabilita. For each
' cell edit, fg_BeforeEdit stores the available lot quantity in _loteQtde. fg_AfterEdit then
' checks the new quantity against stock and that lot quantity, recalculates the row and calls
' SomaValorPedido.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1BarCode
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Command
Imports System.Resources


Partial Public Class FormPedidoLoja
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Order matters here. The session must be set on Classe before any query runs, and _mostraLote
    ''' must be read before the lot columns are shown or hidden further down.
    ''' </summary>
    Private Sub FormPedidoLoja_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        Sessao = BelvebexConecta.Default.Sessao
        Classe.Sessao = Sessao

        ' Access stays on by default. If the parameter query fails, the value stays "S", and only
        ' an exact "N" disables btFinalizar.
        Dim haAcesso As String = "S"
        Dim consulta As String = ""

        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial
        Dim Empresa As String

        Empresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)
        Text &= " - " & Empresa

        Try
            consulta = "select F_SIST_PARAMETRO_USUARIODEF(" & BelvebexConecta.Default.CodigoUsuario & ", 65, 'S') from dual"
            haAcesso = Classe.DBRetornaValor(consulta)
        Catch ex As Exception
            haAcesso = "S"
        End Try

        If haAcesso = "N" Then
            btFinalizar.Enabled = False
        End If

        ' The default here is 'N'. At this point "N" hides lot columns 17 and 18; later, only "S"
        ' sizes and captions the lot columns of the product lookup grid.
        consulta = "select to_char(F_SIST_VALOR_PARAMETRODEF(" & _empresa & ", " & _filial & ", 920,'N')) from dual "
        _mostraLote = Classe.DBRetornaValor(consulta)

        ' Both branch parameters default to the current branch, so an unset value gives _filial
        ' itself. A non-numeric result makes Convert.ToInt32 throw and stops the load.
        consulta = "select to_char(F_SIST_VALOR_PARAMETRODEF(" & _empresa & ", " & _filial & ", 322," & _filial & ")) from dual "
        _filialTabelaPreco = Convert.ToInt32(Classe.DBRetornaValor(consulta))

        consulta = "select to_char(F_SIST_VALOR_PARAMETRODEF(" & _empresa & ", " & _filial & ", 345," & _filial & ")) from dual "
        _filialEstoque = Convert.ToInt32(Classe.DBRetornaValor(consulta))

        ' Row 0 is the only row and holds the headers. Columns 11 to 16 and 19 are hidden
        ' bookkeeping; fg_AfterEdit writes 13 (marker), 14 (origin value) and 15 (last accepted
        ' quantity).
        fg.Cols.Count = 20
        fg.Rows.Count = 1
        fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue

        descricaoPrograma = Belvebex.Default.DescricaoPrograma
        ProgramaExecutar = Belvebex.Default.PathPrograma

        fg(0, 1) = "Produto"
        fg(0, 2) = "Descrição"
        fg(0, 3) = "UN"
        fg(0, 4) = "Qtde"
        fg(0, 5) = "Preço unit."
        fg(0, 6) = "Valor item"
        fg(0, 7) = "% desc."
        fg(0, 8) = "% ICMS"
        fg(0, 9) = "% IPI"
        fg(0, 10) = "Excluir"
        fg(0, 11) = "Seq"
        fg(0, 12) = "Valor custo"
        fg(0, 13) = "ControleItem"
        fg(0, 14) = "Valor origem"
        fg(0, 15) = "Qtde anterior"
        fg(0, 16) = "valor tabela"
        fg(0, 17) = "Lote"
        fg(0, 18) = "Validade"
        fg(0, 19) = "Fabricação"

        fg.Cols(1).Width = 60
        fg.Cols(2).Width = 300
        fg.Cols(3).Width = 25
        fg.Cols(4).Width = 50
        fg.Cols(5).Width = 75
        fg.Cols(6).Width = 75
        fg.Cols(7).Width = 60
        fg.Cols(8).Width = 60
        fg.Cols(9).Width = 40
        fg.Cols(10).Width = 50
        fg.Cols(17).Width = 70
        fg.Cols(18).Width = 70

        fg.Cols(0).Visible = False
        fg.Cols(11).Visible = False
        fg.Cols(12).Visible = False
        fg.Cols(13).Visible = False
        fg.Cols(14).Visible = False
        fg.Cols(15).Visible = False
        fg.Cols(16).Visible = False
        fg.Cols(19).Visible = False

        ' Columns 4, 5, 7, 8 and 9 are left editable, and fg_AfterEdit reacts to exactly those
        ' columns. Line value column 6 is locked because it is always calculated.
        fg.Cols(1).AllowEditing = False
        fg.Cols(2).AllowEditing = True
        fg.Cols(3).AllowEditing = False
        fg.Cols(11).AllowEditing = False
        fg.Cols(12).AllowEditing = False
        fg.Cols(13).AllowEditing = False
        fg.Cols(6).AllowEditing = False
        fg.Cols(17).AllowEditing = False
        fg.Cols(18).AllowEditing = False

        If _mostraLote = "N" Then
            fg.Cols(17).Visible = False
            fg.Cols(18).Visible = False
        End If

        fg.Cols(10).ImageAlign = ImageAlignEnum.CenterCenter
        fg.Dock = DockStyle.Fill
        fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue

        ' These formats only control display. fg_AfterEdit writes plain strings into these cells
        ' and parses them back.
        fg.Cols(5).Format = "###,###,##0.00"
        fg.Cols(6).Format = "###,###,##0.00"
        fg.Cols(7).Format = "###,###,##0.00"
        fg.Cols(8).Format = "###,###,##0.00"
        fg.Cols(9).Format = "###,###,##0.00"


        ' The form starts locked, with fg and the group boxes disabled while the combos below are
        ' filled.
        Desabilita()

        ComboBelvebex.ComboRepresentante(Sessao, BelvebexConecta.Default.MeuEstilo,
                                                 _empresa, _
                                                 cbRepres, False)
        ComboBelvebex.ComboRepresentante(Sessao, BelvebexConecta.Default.MeuEstilo,
                                                 _empresa, _
                                                 cbVendedorExterno, False)

        consulta = "select F_SIST_VALOR_PARAMETRO(" & _empresa & ", " & _filial & ", 355) from dual "
        ' The default representative comes from a parameter and is applied straight to cbRepres.
        ' cbVendedorExterno gets no default.
        _representantePrincipal = Classe.DBRetornaValor(consulta)
        cbRepres.SelectedValue = _representantePrincipal

        ComboBelvebex.ComboFrete(Sessao, BelvebexConecta.Default.MeuEstilo,
                                                 _empresa, _
                                                 cbFrete)
        cbFrete.SelectedValue = "CIF"

        ComboBelvebex.ComboSimNao(Sessao, BelvebexConecta.Default.MeuEstilo,
                                                 _empresa, _
                                                 cbFaturar)
        ' The billing default depends only on the branch number. For example, branch 120 gives "S"
        ' and branch 600 gives "N".
        If _filial < 500 Then
            cbFaturar.SelectedValue = "S"
        Else
            cbFaturar.SelectedValue = "N"
        End If


        ComboBelvebex.ComboCidade(Sessao, BelvebexConecta.Default.MeuEstilo,
                                                 _empresa, _
                                                 CbCidade)

        Dim posicao As Integer
        consulta = "select to_char(cidade) from sist_empresa  where empresa = " & _empresa & " and filial = " & _filial
        cidadeEmpresa = Classe.DBRetornaValor(consulta)

        ' The city is found by searching the combo text for the code in parentheses. For a code
        ' that is not found, FindString returns -1, which clears the selection before
        ' SelectedValue is set.
        posicao = CbCidade.FindString("(" & cidadeEmpresa & ")")
        CbCidade.SelectedIndex = posicao
        CbCidade.SelectedValue = cidadeEmpresa

        ComboBelvebex.ComboTransportadora(Sessao, BelvebexConecta.Default.MeuEstilo,
                                                  _empresa, _
                                                  cbTransp)

        ComboBelvebex.ComboComlCondicoesPagto(Sessao, BelvebexConecta.Default.MeuEstilo,
                                                 _empresa, _
                                                 cbFormaPagto, False)
        ' Payment condition 5 is tried first. If assigning it raises an exception, condition 1 is
        ' used instead.
        Try
            cbFormaPagto.SelectedValue = 5
        Catch ex As Exception
            cbFormaPagto.SelectedValue = 1
        End Try


        ComboBelvebex.ComboTabelaPreco(Sessao, BelvebexConecta.Default.MeuEstilo,
                                                  _empresa, _
                                                  _filial, _
                                                  cbTabelaPreco)


        cbTabelaPreco.SelectedValue = 0

        ' The handlers are attached only after fg is fully configured. For each edit, BeforeEdit
        ' runs before AfterEdit, so _loteQtde is filled by the time AfterEdit checks it.
        AddHandler fg.Click, AddressOf Me.fg_Click
        AddHandler fg.AfterEdit, AddressOf Me.fg_AfterEdit
        AddHandler fg.BeforeEdit, AddressOf Me.fg_BeforeEdit

        ' The order lookup table in ds is loaded before the grid binds to it. The caption lookups
        ' below need the columns pedido, emissao, nome_cliente and so on to exist in that table.
        AlimentaComboConsultaPedido()


        c1TDBGridConsultaPedido = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        Me.painelCabecalho.Controls.Add(c1TDBGridConsultaPedido)
        c1TDBGridConsultaPedido.Width = 900
        c1TDBGridConsultaPedido.DataSource = ds.Tables("sist_combo_pedido")
        ' Cols is shared across all three lookup grids. It is reassigned to each grid's display
        ' columns before that grid's widths are set.
        Cols = c1TDBGridConsultaPedido.Splits(0).DisplayColumns
        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.Far
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Near

        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(0).Width = 70
        Cols(1).Width = 70
        Cols(2).Width = 400
        Cols(3).Width = 100
        Cols(4).Width = 100
        Cols(5).Width = 90
        Cols(6).Width = 250
        Cols(7).Width = 70
        c1TDBGridConsultaPedido.Columns("pedido").Caption = "Pedido"
        c1TDBGridConsultaPedido.Columns("emissao").Caption = "Emissão"
        c1TDBGridConsultaPedido.Columns("nome_cliente").Caption = "Nome do cliente"
        c1TDBGridConsultaPedido.Columns("tipo_venda").Caption = "Tipo venda"
        c1TDBGridConsultaPedido.Columns("situacao_pedido").Caption = "Situação"
        c1TDBGridConsultaPedido.Columns("valor").Caption = "Valor"
        c1TDBGridConsultaPedido.Columns("nome_repres").Caption = "Representante"
        c1TDBGridConsultaPedido.Columns("filial").Caption = "Filial"
        AddHandler c1TDBGridConsultaPedido.MouseDoubleClick, AddressOf c1TDBGridConsultaPedido_MouseDoubleClick
        AddHandler c1TDBGridConsultaPedido.LostFocus, AddressOf Me.c1TDBGridConsultaPedido_LostFocus

        ' The grid is a filterable, read-only lookup, and a double-click is the only action wired
        ' on it.
        c1TDBGridConsultaPedido.AllowFilter = True
        c1TDBGridConsultaPedido.FilterBar = True
        c1TDBGridConsultaPedido.AllowDelete = False
        c1TDBGridConsultaPedido.AllowAddNew = False
        c1TDBGridConsultaPedido.AllowUpdate = False
        AlimentaComboConsultaProduto()

        ' This user parameter defaults to 'N', and "N" hides display column 5 of the product
        ' lookup.
        Dim verificaSaldo As String = ""
        consulta = "select F_SIST_PARAMETRO_USUARIODEF(" & BelvebexConecta.Default.CodigoUsuario & ", 44, 'N') from dual"
        verificaSaldo = Classe.DBRetornaValor(consulta)

        c1TDBGridConsultaProduto = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        Me.painelPedido.Controls.Add(c1TDBGridConsultaProduto)
        c1TDBGridConsultaProduto.Width = 900
        c1TDBGridConsultaProduto.DataSource = ds.Tables("sist_combo_produto")
        Cols = c1TDBGridConsultaProduto.Splits(0).DisplayColumns
        Cols(0).Width = 400
        Cols(1).Width = 90
        Cols(2).Width = 50
        Cols(3).Width = 90
        Cols(4).Width = 90
        Cols(5).Width = 90
        c1TDBGridConsultaProduto.Columns("nome").Caption = "Descrição produto"
        c1TDBGridConsultaProduto.Columns("codigo").Caption = "Código"
        c1TDBGridConsultaProduto.Columns("unidade").Caption = "UN"
        c1TDBGridConsultaProduto.Columns("qtde").Caption = "Qtde Estoque"
        c1TDBGridConsultaProduto.Columns("preco_venda").Caption = "Preço venda"
        c1TDBGridConsultaProduto.Columns("preco_custo").Caption = "Preço custo"

        ' Display columns 6 to 9 and the lot captions are set only when lots are shown. The lot
        ' columns are named only in this branch.
        If _mostraLote = "S" Then
            Cols(6).Width = 90
            Cols(7).Width = 100
            Cols(8).Width = 70
            Cols(9).Width = 70

            c1TDBGridConsultaProduto.Columns("qtde_lote").Caption = "Qtde do lote"
            c1TDBGridConsultaProduto.Columns("lote").Caption = "Lote"
            c1TDBGridConsultaProduto.Columns("fabricacao").Caption = "Fabricação"
            c1TDBGridConsultaProduto.Columns("validade").Caption = "Validade"
        End If

        If verificaSaldo = "N" Then
            Cols(5).Visible = False
        End If

        AddHandler c1TDBGridConsultaProduto.MouseDoubleClick, AddressOf c1TDBGridConsultaProduto_MouseDoubleClick
        AddHandler c1TDBGridConsultaProduto.LostFocus, AddressOf c1TDBGridConsultaProduto_LostFocus
        c1TDBGridConsultaProduto.FilterBar = True
        c1TDBGridConsultaProduto.AllowFilter = True
        c1TDBGridConsultaProduto.AllowDelete = False
        c1TDBGridConsultaProduto.AllowAddNew = False
        c1TDBGridConsultaProduto.AllowUpdate = False

        ' The client lookup is placed in the header panel next to the order lookup.
        c1TDBGridConsultaCliente = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        Me.painelCabecalho.Controls.Add(c1TDBGridConsultaCliente)
        c1TDBGridConsultaCliente.Width = 900
        c1TDBGridConsultaCliente.DataSource = ds.Tables("sist_combo_cliente")
        Cols = c1TDBGridConsultaCliente.Splits(0).DisplayColumns
        Cols = c1TDBGridConsultaCliente.Splits(0).DisplayColumns
        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(2).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols(2).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(3).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols(3).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(0).Width = 280
        Cols(1).Width = 100
        Cols(2).Width = 70
        Cols(3).Width = 90
        Cols(4).Width = 100
        Cols(5).Width = 100
        c1TDBGridConsultaCliente.Columns("nome").Caption = "Cliente"
        c1TDBGridConsultaCliente.Columns("cpf_cnpj").Caption = "CPF/CNPJ"
        c1TDBGridConsultaCliente.Columns("codigo").Caption = "Código"
        c1TDBGridConsultaCliente.Columns("pedidos").Caption = "Total Pedidos"
        c1TDBGridConsultaCliente.Columns("valor_faturado").Caption = "Total faturado"
        c1TDBGridConsultaCliente.Columns("ultima_compra").Caption = "Última compra"

        AddHandler c1TDBGridConsultaCliente.MouseDoubleClick, AddressOf Me.c1TDBGridConsultaCliente_MouseDoubleClick
        AddHandler c1TDBGridConsultaCliente.LostFocus, AddressOf Me.c1TDBGridConsultaCliente_LostFocus
        c1TDBGridConsultaCliente.AllowFilter = True
        c1TDBGridConsultaCliente.FilterBar = True
        c1TDBGridConsultaCliente.AllowDelete = False
        c1TDBGridConsultaCliente.AllowAddNew = False
        c1TDBGridConsultaCliente.AllowUpdate = False

        ' The client and order lookups start hidden. The product lookup is not hidden here.
        c1TDBGridConsultaCliente.Visible = False
        c1TDBGridConsultaPedido.Visible = False


        ' A value of "S" for this parameter hides btBoleto. Any other value leaves it as designed.
        Dim _boleto As String = Classe.DBRetornaValor("Select f_sist_valor_parametrodef(" & _empresa & "," & _filial & ",916, 'N') from dual")

        If _boleto = "S" Then
            btBoleto.Visible = False
        End If

        fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue

    End Sub

    ''' <summary>
    ''' Fills _loteQtde with the available quantity before a cell is edited. It sums esto_lote.qtde
    ''' for the row's product at the stock branch, narrowed to the lot in column 17 when one is set.
    ''' The value is reset to 0 first, so a figure from an earlier row never carries over.
    ''' </summary>
    Private Sub fg_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs)

        Dim consulta As String = ""
        Dim qtdeNova As String = ""
        Dim qtdeAnterior As Double = Convert.ToDouble(fg(e.Row, 15))

        _loteQtde = 0

        If _mostraLote = "S" Then

            ' Quotes in the product and lot are doubled so they stay inside the SQL string
            ' literals. With no matching rows, nvl returns 0.
            If Convert.ToString(fg(e.Row, 17)).Length > 0 Then
                consulta = " select to_char(nvl(sum(qtde),0)) from esto_lote  where empresa = " & _
                                _empresa & " and filial = " & _filialEstoque & " and produto = '" & Convert.ToString(fg(e.Row, 1)).Replace("'", "''") & _
                                "' and lote = '" & Convert.ToString(fg(e.Row, 17)).Replace("'", "''") & "'"
            Else
                consulta = " select to_char(nvl(sum(qtde),0)) from esto_lote  where empresa = " & _
                                _empresa & " and filial = " & _filialEstoque & " and produto = '" & Convert.ToString(fg(e.Row, 1)).Replace("'", "''") & "'"
            End If

            qtdeNova = Classe.DBRetornaValor(consulta)

            ' A non-numeric result counts as no lot quantity.
            Try
                _loteQtde = Convert.ToDouble(qtdeNova)
            Catch ex As Exception
                _loteQtde = 0
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Checks and recalculates a row after quantity, price or discount changes. It tests fg.Col,
    ''' the current column, and not e.Col.
    ''' </summary>
    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs)

        If fg.Col = 4 OrElse fg.Col = 5 _
            OrElse fg.Col = 7 OrElse fg.Col = 8 _
            OrElse fg.Col = 9 Then

            ' Columns 8 and 9 pass the outer test but not this one, so editing ICMS or IPI changes
            ' nothing and does not recalculate totals.
            If fg.Col = 4 OrElse fg.Col = 5 OrElse fg.Col = 7 Then

                Dim precoVenda As Double = 0
                Dim qtde As Double = 0
                Dim total As Double = 0
                Dim desconto As Double = 0
                Dim qtdeAnterior As Double = 0
                Dim verificaErro As Boolean = False

                ' This only warns; it does not stop processing. The row continues with quantity 0.
                If fg(e.Row, 4).ToString.Length = 0 AndAlso pdProduto.Text.Length > 0 _
                    AndAlso fg(e.Row, 5).ToString.Length > 0 Then
                    MessageBox.Show("Favor informar a quantidade")
                    e.Cancel = True
                End If

                Try
                    qtde = Convert.ToDouble(fg(e.Row, 4).ToString)
                Catch ex As Exception
                    qtde = 0
                End Try

                ' Column 15 holds the quantity accepted on the last edit. When it is empty or not
                ' a number, it counts as 1.
                Try
                    qtdeAnterior = Convert.ToDouble(fg(e.Row, 15).ToString)
                Catch ex As Exception
                    qtdeAnterior = 1
                End Try

                VerificarProduto(fg(e.Row, 1).ToString, 1)
                ' The stock check is skipped for quotes and whenever permiteVendaSemEstoque is not
                ' "N". It compares against estoqueAtual as it stands after VerificarProduto runs.
                If RBOrcamento.Checked = False AndAlso permiteVendaSemEstoque = "N" Then

                    ' The row's own previous quantity is added back because it is already
                    ' reserved. For example, stock 5 and previous 3 allow up to 8: a new quantity
                    ' of 9 is rejected and the cell reverts to 3.
                    If estoqueAtual + qtdeAnterior < qtde Then
                        MessageBox.Show("Não existe saldo em estoque suficiente do produto " & fg(e.Row, 1).ToString &
                                 " para esta quantidade. Estoque atual: " & estoqueAtual.ToString)
                        fg(e.Row, 4) = qtdeAnterior
                        verificaErro = True
                        e.Cancel = True
                    End If
                    ' The lot check runs only if the stock check passed, using the _loteQtde set
                    ' in fg_BeforeEdit, with the same add-back of the previous quantity.
                    If verificaErro = False AndAlso _mostraLote = "S" Then
                        If _loteQtde + qtdeAnterior < qtde Then
                            MessageBox.Show("Não existe quantidade suficiente para o lote. " & fg(e.Row, 17).ToString &
                                     ". Qtde atual: " & _loteQtde.ToString)
                            fg(e.Row, 4) = qtdeAnterior
                            verificaErro = True
                            e.Cancel = True
                        End If
                    End If
                End If
                ' On a rejected quantity, nothing is recalculated. The row is still marked in
                ' column 13 and the order total is still summed again below.
                If verificaErro = False Then
                    Try
                        desconto = Convert.ToDouble(fg(e.Row, 7).ToString)
                        ' The discount percentage becomes a multiplier: 10 gives (100 - 10) / 100
                        ' = 0.9. An empty or invalid discount gives 1, meaning no discount.
                        desconto = (100 - desconto) / 100
                    Catch
                        desconto = 1
                    End Try
                    ' An empty price cell leaves precoVenda at 0, so the line value becomes 0.
                    If Not fg(e.Row, 5).ToString.Length = 0 Then
                        Try
                            precoVenda = Convert.ToDouble(fg(e.Row, 5).ToString)
                        Catch
                            precoVenda = 0
                        End Try
                    End If
                    ' For example, with no discount, 3 × 12.50 gives 37.50. It is written with
                    ' plain ToString, and the column format handles display.
                    total = qtde * precoVenda * desconto

                    fg(e.Row, 6) = total.ToString

                    Dim _valor As Double

                    ' These cells are parsed back from their formatted text in the current
                    ' culture. An empty discount counts as 0; any other empty or non-numeric cell
                    ' throws here. Discount is kept with four decimals, the others with two.
                    _valor = If(fg(e.Row, 7).ToString.Length <> 0, Convert.ToDouble(fg(e.Row, 7).ToString), 0)
                    fg(e.Row, 7) = _valor.ToString("###,###,##0.0000")

                    _valor = Convert.ToDouble(fg(e.Row, 8).ToString)
                    fg(e.Row, 8) = _valor.ToString("###,###,##0.00")

                    _valor = Convert.ToDouble(fg(e.Row, 9).ToString)
                    fg(e.Row, 9) = _valor.ToString("###,###,##0.00")

                    _valor = Convert.ToDouble(fg(e.Row, 5).ToString)
                    fg(e.Row, 5) = _valor.ToString("###,###,##0.00")

                    ' The origin value keeps its first nonzero source: column 14, then table value
                    ' column 16, then the current price. For example, with 14 empty, 16 = 30 and a
                    ' price of 28, the origin becomes 30. From then on it is kept.
                    Dim valorOrigem As Double = 0
                    Try
                        valorOrigem = Convert.ToDouble(fg(e.Row, 14).ToString)
                    Catch
                        valorOrigem = 0
                    End Try

                    If valorOrigem = 0 Then
                        Try
                            valorOrigem = Convert.ToDouble(fg(e.Row, 16).ToString)
                        Catch
                            valorOrigem = 0
                        End Try
                        If valorOrigem = 0 Then
                            valorOrigem = precoVenda
                        End If
                    End If
                    fg(e.Row, 14) = valorOrigem.ToString("###,###,##0.00")

                    ' The accepted quantity becomes the baseline that the next stock and lot
                    ' checks add back.
                    fg(e.Row, 15) = qtde
                End If
                ' Every edit to quantity, price or discount marks the row with "I" in column 13,
                ' including edits whose quantity was rejected.
                fg(e.Row, 13) = "I"

                ' The order total is summed again after every handled edit, so the header always
                ' matches the rows.
                SomaValorPedido()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Locks fg, the group boxes and the emission date and notes fields, so nothing can be edited
    ''' until they are enabled again.
    ''' </summary>
    Private Sub Desabilita()
        fg.Enabled = False
        gpItens.Enabled = False
        gpCliente.Enabled = False
        gpFatura.Enabled = False
        gpProdutos.Enabled = False
        gpTipoPedido.Enabled = False
        pdEmissao.Enabled = False
        pdOBS.Enabled = False
        LblObs.Enabled = False


    End Sub
End Class
