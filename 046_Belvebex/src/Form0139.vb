''' <summary>
''' Shows one raw material chosen in a combo, with its stock lots, its purchase, cost and stock
''' details, and the products whose formulation uses it, and lets the user inactivate it. The load
''' handler reads the session, company and branch, resolves three system parameters into fields,
''' creates both grids at runtime and binds them to tables of one shared DataSet. The search handler
''' clears those same tables and refills them with the chosen item, so the grids stay bound without
''' rebinding. Load must run first, because the search and inactivation build their SQL from the
''' fields it sets.
''' </summary>
Public Class Form0139
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Private SControle As New SControle.SControle
    Private ComboBelvebex As New ComboBelvebex.ComboBelvebex
    ''' <summary>
    ''' Style value passed to the grid factory and to the combo loader.
    ''' </summary>
    Public MeuEstilo As Decimal = 1
    Private c1TDBGridEstoqueMP As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private c1TDBGridProdutoMP As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private adapterEstoqueMP As System.Data.OracleClient.OracleDataAdapter
    Private adapterProdutoMP As System.Data.OracleClient.OracleDataAdapter
    Private adapterGradeProdutos As System.Data.OracleClient.OracleDataAdapter
    ''' <summary>
    ''' Holds the tables "estoque_mp", "produto_mp" and "produtos"; each grid is bound to one of
    ''' these DataTable objects, so clearing and refilling a table updates its grid.
    ''' </summary>
    Private ds As New DataSet()
    Dim tituloPrograma As String = ""
    Public Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection
    ''' <summary>
    ''' These five codes are set once in the load handler and read by every later query, so the
    ''' searches and inactivation depend on the form having loaded.
    ''' </summary>
    Private _empresa As Integer
    Private _filial As Integer
    Private _filialEstoque As Integer
    Private _filialTabelaPreco As Integer
    Private _estoqueAlmoxarifado As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form0139_Load(ByVal sender As System.Object, _
                ByVal e As System.EventArgs)
        '<>=============================================================================<>
        '||identifica a sessão de trabalho nos servidores de dados
        Classe.Sessao = BelvebexConecta.Default.Sessao
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial
        '<>=============================================================================<>
        '||identifica a empresa e filial associada ao usuário
        Dim empresaFilialAtual As String
        ' Oracle concatenation gives one string such as Name(1/2) for company 1 and branch 2,
        ' which is appended to the program description to form the window title.
        empresaFilialAtual = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _
                                _empresa & " and filial = " & _
                                _filial)
        tituloPrograma = Belvebex.Default.DescricaoPrograma
        Me.Text = tituloPrograma & " - " & empresaFilialAtual
        '<>=============================================================================<>>
        '||carrega combos com matérias-primas.
        Me.ComboBelvebex.ComboProdutoMP(Classe.Sessao, Me.MeuEstilo, _empresa, cbMateriaPrima)
        'posiciona o COMBO no item VAZIO
        Try
            ' Setting the value can throw when no matching entry exists; the error is swallowed so
            ' the form still opens.
            cbMateriaPrima.SelectedValue = ""
        Catch
        End Try
        '<>=============================================================================<>
        '||determina a criação da tabela de GRADE exibida.
        'G R A D E
        'cria campos da grade do formulário
        Me.c1TDBGridEstoqueMP = Classe.CriaGrade(Me.MeuEstilo)
        ' Grids are built by the shared class and placed in their panels here rather than in the
        ' designer.
        Me.painelEstoqueMP.Controls.Add(Me.c1TDBGridEstoqueMP)
        'P R O D U T O S   A S S O C I A D O S 
        'cria campos da grade do formulário
        Me.c1TDBGridProdutoMP = Classe.CriaGrade(Me.MeuEstilo)
        Me.painelProdutosDaMP.Controls.Add(Me.c1TDBGridProdutoMP)
        Dim _sql As String
        ' The function result becomes the branch used for stock lots and stock balance in the
        ' searches.
        _sql = "select F_SIST_VALOR_PARAMETRO(" & _empresa & ", " & _filial & ", 503) from dual "
        Try
            ' If the lookup fails or returns text that is not a number, the conversion throws and
            ' the user's own branch is used.
            _filialEstoque = Convert.ToInt32(Classe.DBRetornaValor(_sql))
        Catch
            _filialEstoque = _filial
        End Try
        _sql = "select F_SIST_VALOR_PARAMETRO(" & _empresa & ", " & _filial & ", 322) from dual "
        Try
            ' Used as the branch of the purchase cost join in the search; falls back to the user's
            ' branch on any failure.
            _filialTabelaPreco = Convert.ToInt32(Classe.DBRetornaValor(_sql))
        Catch
            _filialTabelaPreco = _filial
        End Try
        _sql = "select F_SIST_VALOR_PARAMETRO(" & _empresa & ", " & _filial & ", 165) from dual "
        Try
            ' Used as the stock number in the balance join; any failure leaves it at 7.
            _estoqueAlmoxarifado = Convert.ToInt32(Classe.DBRetornaValor(_sql))
        Catch
            _estoqueAlmoxarifado = 7
        End Try
        ' The query runs at load with a fixed product code so the table gets its columns and the
        ' captions and widths below can be set before any search.
        _sql = "select lote, qtde, to_char(validade, 'dd/mm/yyyy') validade " & _
                " from esto_lote " & _
                " where empresa = " & _empresa & " and filial = " & _filialEstoque & " and produto = '----1' order by validade"
        adapterEstoqueMP = Me.SControle.SQL_CONSULTA(Classe.Sessao, _sql)
        adapterEstoqueMP.Fill(Me.ds, "estoque_mp")
        ' Binding to the DataTable itself lets later searches refill it in place.
        c1TDBGridEstoqueMP.DataSource = ds.Tables("estoque_mp")
        c1TDBGridEstoqueMP.Columns("lote").Caption = "Lote"
        c1TDBGridEstoqueMP.Columns("qtde").Caption = "Qtde"
        c1TDBGridEstoqueMP.Columns("validade").Caption = "Validade"
        ' The same public field is reused for the second grid, so after load it holds the product
        ' grid's columns.
        Cols = c1TDBGridEstoqueMP.Splits(0).DisplayColumns
        Cols("lote").Width = 120
        Cols("qtde").Width = 100
        Cols("validade").Width = 80
        c1TDBGridEstoqueMP.AllowAddNew = False
        c1TDBGridEstoqueMP.AllowDelete = False
        c1TDBGridEstoqueMP.AllowUpdate = False
        c1TDBGridEstoqueMP.AllowFilter = False
        c1TDBGridEstoqueMP.FilterBar = False
        '>>> acessa produtos associados, a partir da formulação.
        _sql = "select a.ficha, a.produto_ficha, " & _
                " a.unidade_uso, a.qtde_mp, a.perda_mp, a.qtde_total_mp, " & _
                " a.qtde_percentual, " & _
                " a.data_fechamento, a.lote, a.qtde_produzida, a.validade " & _
                " from v_grade_programa_0139 a " & _
                " where a.empresa = " & _empresa & " and a.filial_fabrica = " & _filial & " and a.produto_mp = '---1' " & _
                " order by a.produto_ficha"
        ' Loads the associated-products table with its columns; at load it filters on an exact
        ' factory branch, while the search also accepts rows with no factory branch.
        adapterGradeProdutos = SControle.SQL_CONSULTA(Classe.Sessao, _sql)
        adapterGradeProdutos.Fill(ds, "produtos")
        c1TDBGridProdutoMP.DataSource = ds.Tables("produtos")
        'cabecalho da grade
        c1TDBGridProdutoMP.Columns("ficha").Caption = "Ficha"
        c1TDBGridProdutoMP.Columns("produto_ficha").Caption = "Produto"
        c1TDBGridProdutoMP.Columns("unidade_uso").Caption = "Un.Venda"
        c1TDBGridProdutoMP.Columns("qtde_mp").Caption = "Qtde MP"
        c1TDBGridProdutoMP.Columns("perda_mp").Caption = "% Perda"
        c1TDBGridProdutoMP.Columns("qtde_total_mp").Caption = "Total MP"
        c1TDBGridProdutoMP.Columns("qtde_percentual").Caption = "Forma de uso"
        c1TDBGridProdutoMP.Columns("data_fechamento").Caption = "Últ. fabricação"
        c1TDBGridProdutoMP.Columns("lote").Caption = "Lote"
        c1TDBGridProdutoMP.Columns("qtde_produzida").Caption = "Última qtde"
        c1TDBGridProdutoMP.Columns("validade").Caption = "Últ. validade"
        'configuração das colunas
        Cols = c1TDBGridProdutoMP.Splits(0).DisplayColumns
        Cols("ficha").Width = 90
        Cols("produto_ficha").Width = 350
        Cols("unidade_uso").Width = 70
        Cols("qtde_mp").Width = 70
        Cols("perda_mp").Width = 70
        Cols("qtde_total_mp").Width = 70
        Cols("qtde_percentual").Width = 90
        Cols("data_fechamento").Width = 90
        Cols("lote").Width = 80
        Cols("qtde_produzida").Width = 90
        Cols("validade").Width = 80
        'ajusta propriedades da tabela de GRADE na tela
        'a grade pode ser definida como somente-leitura
        Me.c1TDBGridProdutoMP.AllowAddNew = False
        Me.c1TDBGridProdutoMP.AllowDelete = False
        Me.c1TDBGridProdutoMP.AllowUpdate = False
        Me.c1TDBGridProdutoMP.AllowFilter = False
        Me.c1TDBGridProdutoMP.FilterBar = False
    End Sub

    Private Sub BtConsultar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim _mp As String = ""
        Dim _sql As String
        Dim countLinha As Integer
        Try
            ' When nothing is selected SelectedValue is Nothing, ToString throws, and the fixed
            ' code below is searched instead.
            _mp = cbMateriaPrima.SelectedValue.ToString
        Catch
            _mp = "---1"
        End Try
        ' Doubling quotes keeps the code inside its SQL literal, so A'B becomes A''B.
        _mp = Replace(_mp, "'", "''")
        Try
            ' Fill adds rows to an existing table, so each table is cleared first or the old
            ' item's rows would stay. The Try guards the first search, when "produto_mp" does not
            ' exist yet and Tables returns Nothing.
            ds.Tables("estoque_mp").Clear()
        Catch
        End Try
        Try
            ds.Tables("produto_mp").Clear()
        Catch
        End Try
        Try
            ds.Tables("produtos").Clear()
        Catch
        End Try
        ' consulta estoque do item (MP).
        _sql = "select lote, qtde, to_char(validade, 'dd/mm/yyyy') validade " & _
                " from esto_lote " & _
                " where empresa = " & _empresa & " and filial = " & _filialEstoque & " and produto = '" & _mp & "' order by validade"
        adapterEstoqueMP = Me.SControle.SQL_CONSULTA(Classe.Sessao, _sql)
        adapterEstoqueMP.Fill(Me.ds, "estoque_mp")
        '>>> consulta informações do produto MP
        _sql = "select a.unidade unidade_compra, a.unidade_uso, to_char(b.custo_medio, '999g999g990d00') custo_medio, " & _
                " to_char(b.ultima_atualizacao,'dd/mm/yyyy') ultima_atualizacao, " & _
                " F_SIST_NOME_CORRENTISTA(" & _empresa & ", b.ultimo_fornecedor) ultimo_fornecedor, " & _
                " b.valor_bruto, a.estoque_minimo, a.estoque_maximo, c.qtde estoque_atual " & _
                " from v_enge_produto_cadastro a, cust_produto_compra b, esto_estoque c " & _
                " where a.produto = '" & _mp & "' and a.empresa = " & _empresa & " and a.empresa = b.empresa(+) " & _
                " and " & _filialTabelaPreco & " = b.filial(+) " & _
                " and a.produto = b.produto(+) " & _
                " and a.empresa = c.empresa(+) " & _
                " and " & _filialEstoque & " = c.filial(+) " & _
                " and a.produto = c.produto(+) " & _
                " and " & _estoqueAlmoxarifado & " = c.estoque(+) "
        adapterProdutoMP = Me.SControle.SQL_CONSULTA(Classe.Sessao, _sql)
        adapterProdutoMP.Fill(Me.ds, "produto_mp")
        ' The text boxes end up with the last row's values. When no row is found, they are left
        ' empty.
        TxtUnidadeCompra.Text = ""
        TxtUnidadeUso.Text = ""
        TxtCustoMedio.Text = ""
        TxtDataUltimaCompra.Text = ""
        TxtFornecedor.Text = ""
        TxtValorUltimaCompra.Text = ""
        TxtEstoqueMinimo.Text = ""
        TxtEstoqueMaximo.Text = ""
        TxtEstoqueAtual.Text = ""
        ' The product filter is an equality on one code, while the cost and stock joins may each
        ' add rows; that is why the loop leaves the last row's values.
        For countLinha = 0 To ds.Tables("produto_mp").Rows.Count - 1
            TxtUnidadeCompra.Text = ds.Tables("produto_mp").Rows(countLinha).Item("unidade_compra").ToString
            TxtUnidadeUso.Text = ds.Tables("produto_mp").Rows(countLinha).Item("unidade_uso").ToString
            TxtCustoMedio.Text = ds.Tables("produto_mp").Rows(countLinha).Item("custo_medio").ToString
            TxtDataUltimaCompra.Text = ds.Tables("produto_mp").Rows(countLinha).Item("ultima_atualizacao").ToString
            TxtFornecedor.Text = ds.Tables("produto_mp").Rows(countLinha).Item("ultimo_fornecedor").ToString
            TxtValorUltimaCompra.Text = ds.Tables("produto_mp").Rows(countLinha).Item("valor_bruto").ToString
            TxtEstoqueMinimo.Text = ds.Tables("produto_mp").Rows(countLinha).Item("estoque_minimo").ToString
            TxtEstoqueMaximo.Text = ds.Tables("produto_mp").Rows(countLinha).Item("estoque_maximo").ToString
            TxtEstoqueAtual.Text = ds.Tables("produto_mp").Rows(countLinha).Item("estoque_atual").ToString
        Next
        'acessa produtos associados, a partir da formulação.
        _sql = "select a.ficha, a.produto_ficha, " & _
                " a.unidade_uso, a.qtde_mp, a.perda_mp, a.qtde_total_mp, " & _
                " a.qtde_percentual, " & _
                " a.data_fechamento, a.lote, a.qtde_produzida, a.validade " & _
                " from v_grade_programa_0139 a " & _
                " where a.empresa = " & _empresa & " and ((a.filial_fabrica is null) or (a.filial_fabrica = " & _filial & ")) and a.produto_mp = '" & _mp & "'" & _
                " order by a.produto_ficha"
        adapterGradeProdutos = SControle.SQL_CONSULTA(Classe.Sessao, _sql)
        adapterGradeProdutos.Fill(ds, "produtos")
    End Sub

    Private Sub BtInativarMP_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim _mp As String = ""
        Dim result As DialogResult
        ' Confirmation is asked before the selection is checked, so an empty selection is only
        ' reported after the user says Yes.
        result = MessageBox.Show("Confirma a inativação da matéria-prima?", "Inativar", MessageBoxButtons.YesNo)
        If (result = DialogResult.Yes) Then
            'inativa matéria-prima
            Try
                ' With no selection this throws; the user is warned and nothing is changed.
                _mp = cbMateriaPrima.SelectedValue.ToString
            Catch
                MessageBox.Show("Favor selecionar a matéria-prima")
                Exit Sub
            End Try
            InativaMP(_mp)
        End If
    End Sub

    ''' <summary>
    ''' Inactivates the raw material and, when it is the only active product under its master code,
    ''' the master record too, then reloads the combo.
    ''' </summary>
    Private Sub InativaMP(ByVal _mp As String)
        Dim qtdeProdutoEspelho As Integer = 0
        Dim _resultado As Boolean = False
        Dim _sql As String = ""
        _mp = Replace(_mp, "'", "''")
        ' Counts active products sharing this item's master code. It runs before the update, so an
        ' active item counts itself: master M with this item and one other active product gives 2
        ' and M stays active; only this item gives 1 and M is inactivated.
        _sql = "select to_char(count(*)) " & _
                " from enge_produto a " & _
                " where a.data_inativo is null " & _
                " and a.empresa = " & _empresa & " and a.produto_mestre in (select b.produto_mestre from enge_produto b where b.empresa = a.empresa and b.produto = '" & _mp & "')"
        ' The query returns the count as text, which is converted to a number here.
        qtdeProdutoEspelho = Convert.ToInt32(Classe.DBRetornaValor(_sql))
        'inativa produto
        _resultado = Classe.DBdml("Update enge_produto set data_inativo = sysdate, login = " & BelvebexConecta.Default.CodigoUsuario & " where empresa = " & _empresa & " and produto = '" & _mp & "'")
        'inativa produto espelho
        If (qtdeProdutoEspelho = 1) Then
            _sql = "Update enge_produto_mestre set data_inativo = sysdate, login = " & BelvebexConecta.Default.CodigoUsuario & _
                        " where empresa = " & _empresa & " and codigo in (select b.produto_mestre from enge_produto b where b.empresa = " & _empresa & " and b.produto = '" & _mp & "')"
            _resultado = Classe.DBdml(_sql)
        End If
        ' The combo reload and the success message follow only a DML that reported success;
        ' otherwise the form is left as it was.
        If (_resultado = True) Then
            ' The list is cleared before reloading so entries are not added twice, then reset to
            ' the empty item as at load.
            cbMateriaPrima.ClearItems()
            Me.ComboBelvebex.ComboProdutoMP(Classe.Sessao, Me.MeuEstilo, _empresa, cbMateriaPrima)
            'posiciona o COMBO no item VAZIO
            Try
                cbMateriaPrima.SelectedValue = ""
            Catch
            End Try
            MessageBox.Show("A matéria-prima foi inativada com sucesso")
        End If
    End Sub

End Class
