' Sets up a sales-order report form and fills its tree grids with grouped, subtotalled data. On
' load it stores the session, company and branch, defaults the date range to the current month,
' and fills each filter combo with an extra -1 or '-1' "all" row. It then builds the main grid.
' Each builder clears its grid, binds it to GetDataSource, adds Sum subtotals, labels row 0 by
' column index, and then calls the shared UpdateTotals and MostrarCores with its own colour flag
' cleared. Two sort handlers keep their own last-column and direction state, re-sort, and
' recompute totals.
Imports C1.Win.C1BarCode
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1TrueDBGrid
Imports ClasseBelvebex
Imports SControle.Pedido_SComl
Imports SEngenharia.Pedido_SComl
Imports SFinanceiro.Pedido_SComl
Imports SCompras.Pedido_SComl
Imports SEstoque.Pedido_SComl
Imports SControladoria.Pedido_SComl
Imports SMarketing.Pedido_SComl
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class FormRelatPedidoArvore
    Inherits System.Windows.Forms.Form


    Private Sub FormRelatPedidoArvore_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Informar o Objeto de conexão do ClasseBelvebex
        Classe.Sessao = BelvebexConecta.Default.Sessao

        ' These two fields feed the title query and the company-group combo, so they must be set
        ' before any SQL is built.
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial

        ' Subtracting (Day - 1) days moves to day 1; for example, on day 17 it subtracts 16.
        data_inicial.Text = Date.Now.AddDays(-(Date.Now.Day - 1)).ToShortDateString ' Primeiro dia do mes
        ' From day 1, adding one month and then subtracting one day gives the month's last day,
        ' e.g. day 30 in a 30-day month, and this also handles February.
        data_final.Text = Date.Now.AddDays(-(Date.Now.Day - 1)).AddMonths(1).AddDays(-1).ToShortDateString ' ultimo dia do mes

        ' Builds "fantasia(empresa/filial)" for the current company and branch and appends it to
        ' the window title.
        Dim empresa As String = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)
        Text += " - " & empresa
        Dim sql As String
        ' Lists only branches of the current company that the logged-in user is linked to, plus a
        ' -1 "all branches" row; "order by 2" sorts by the display name, so the "all" row sits
        ' alphabetically rather than first.
        sql = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a, sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " & BelvebexConecta.Default.CodigoUsuario & " and b.empresa = " & _empresa & " union all select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual  order by 2"
        Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", sql)
        ' SelectedValue is matched by value and type, so the Decimal literal -1D must agree with
        ' the type of the code column to select the "all" row.
        cbFilial.SelectedValue = -1D

        ' Only representatives with no "baixa" are listed; the name falls back from nome_fantasia
        ' to nome through decode.
        sql = "select b.codigo,  decode(b.nome_fantasia,null,b.nome, b.nome_fantasia)||' ('||b.codigo||')' nome from v_coml_repres b  where b.baixa is null  union all  select -1 codigo, 'Todos os representantes' nome from dual  order by 2"
        Belvebex.Default.PreencherCbo(cbRepres, "codigo", "nome", sql)
        cbRepres.SelectedValue = -1D

        ' Order-type codes are strings here, so the "all" row uses the string '-1' rather than a
        ' number.
        sql = "select 'O' codigo, 'Orçamento' nome from dual  union all select 'B' codigo, 'Bonificado' nome from dual  union all select 'T' codigo, 'Troca em garantia' nome from dual  union all select 'C' codigo, 'Consignado' nome from dual  union all select 'P' codigo, 'Venda' nome from dual  union all select 'F' codigo, 'Pontos Fidelidade' nome from dual  union all select '-1' codigo, 'Todos os tipos' nome from dual  order by 2"
        Belvebex.Default.PreencherCbo(cbTipoPedido, "codigo", "nome", sql)
        ' Defaults to "P" (Venda), so the first report shows only sales orders rather than all
        ' types.
        cbTipoPedido.SelectedValue = "P"

        ' Besides real status codes, this list has the pseudo-codes 'NC' and '-1', which stand for
        ' filters rather than stored statuses.
        sql = "select '0' codigo, 'Em aberto' nome from dual  union all select '1' codigo, 'Cancelado' nome from dual  union all select '2' codigo, 'Finalizado' nome from dual  union all select '5' codigo, 'Pendente' nome from dual  union all select '7' codigo, 'Parcial' nome from dual  union all select 'NC' codigo, 'Não mostrar cancelados' nome from dual  union all select '-1' codigo, 'Todas as situações' nome from dual  order by 2"
        Belvebex.Default.PreencherCbo(cbSituacao, "codigo", "nome", sql)
        ' Defaults to 'NC' ("Não mostrar cancelados"), hiding cancelled orders in the first
        ' report.
        cbSituacao.SelectedValue = "NC"

        ' City names come from the database function f_sist_retorna_cidade, called once per city
        ' row.
        sql = "select a.codigo,  f_sist_retorna_cidade(codigo) nome from sist_cidade a  union all  select -1 codigo, 'Todas as cidades' nome from dual  order by 2"
        Belvebex.Default.PreencherCbo(cbCidade, "codigo", "nome", sql)
        cbCidade.SelectedValue = -1D

        sql = " select codigo, descricao||' ('||sigla||')' nome  from sist_estado  union all  select -1 codigo, 'Todos os estados' nome from dual  order by 2"
        Belvebex.Default.PreencherCbo(cbUFCliente, "codigo", "nome", sql)
        cbUFCliente.SelectedValue = -1D

        ' Inactive clients (baixa not null) are excluded, with the same nome_fantasia fallback as
        ' the representatives.
        sql = " select codigo, decode(nome_fantasia,null,nome,nome_fantasia) nome  from v_coml_cliente  where baixa is null  union all  select -1 codigo, 'Todos os clientes' nome from dual  order by 2"
        Belvebex.Default.PreencherCbo(cbCliente, "codigo", "nome", sql)
        cbCliente.SelectedValue = -1D

        sql = " select codigo, nome  from v_coml_conveniada  where baixa is null  union all  select -1 codigo, 'Todas as conveniadas' nome from dual  order by 2"
        Belvebex.Default.PreencherCbo(cbConveniada, "codigo", "nome", sql)
        cbConveniada.SelectedValue = -1D

        sql = "select codigo, descricao  from sist_grupo_empresa  where empresa = " & _empresa & " and filial = " & _filial & " union all  select -1, 'Todos' descricao from dual  order by 2 "
        Belvebex.Default.PreencherCbo(cbGrupoEmpresas, "codigo", "descricao", sql)
        cbGrupoEmpresas.SelectedValue = -1D

        ' Handlers are attached in code, so both ABC-curve grids run their own toggle-and-total
        ' logic after each header sort.
        AddHandler fgCurvaProduto.AfterSort, AddressOf fgCurvaProduto_AfterSort
        AddHandler fgCurvaClientes.AfterSort, AddressOf fgCurvaClientes_AfterSort

        ' The orders tab is selected before the build, so the user first sees the main grid that
        ' MontaPlanilha fills.
        GuiaPedidos.Select()

        ' Only the main grid is built at load; the emission, client and status builders are not
        ' called here.
        MontaPlanilha()

    End Sub

    ''' <summary>
    ''' Clicking the same column again flips the direction, and a new column always starts
    ''' Descending; e.g. clicking column 5 gives Descending, clicking 5 again gives Ascending, and
    ''' then clicking 6 gives Descending. State is kept in the form fields order and _ultimaColuna.
    ''' </summary>
    Private Sub fgCurvaProduto_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs)
        ' se for a mesma coluna muda a ordem
        If e.Col = _ultimaColuna Then
            If order = SortFlags.Descending Then
                order = SortFlags.Ascending
            Else
                order = SortFlags.Descending
            End If
        Else ' se não, apenas re-ordena
            order = SortFlags.Descending
        End If
        'guarda a ultima coluna
        _ultimaColuna = e.Col

        'classifica
        fgCurvaProduto.Sort(order, e.Col)
        ' The sort moves rows, so totals are recomputed afterwards to match the new order.
        TotalizaLinhasCurvaProduto()
    End Sub

    ''' <summary>
    ''' -1 means no column sorted yet, so the first click never counts as a repeat.
    ''' </summary>
    Private _ultimaColunaCurvaClientes As Integer = -1
    ''' <summary>
    ''' Kept apart from the product grid's state, so sorting one ABC grid does not change the
    ''' other's direction.
    ''' </summary>
    Private _ordemCurvaClientes As SortFlags = SortFlags.Descending

    Private Sub fgCurvaClientes_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs)
        ' se for a mesma coluna muda a ordem
        If e.Col = _ultimaColunaCurvaClientes Then
            If _ordemCurvaClientes = SortFlags.Descending Then
                _ordemCurvaClientes = SortFlags.Ascending
            Else
                _ordemCurvaClientes = SortFlags.Descending
            End If
        Else ' se não, apenas re-ordena
            _ordemCurvaClientes = SortFlags.Descending
        End If
        'guarda a ultima coluna
        _ultimaColunaCurvaClientes = e.Col

        'classifica
        fgCurvaClientes.Sort(_ordemCurvaClientes, e.Col)
        ' Totals for the client curve are rebuilt after each re-sort, just as for the product
        ' curve.
        TotalizaLinhasCurvaClientes()
    End Sub

    ''' <summary>
    ''' Rebuilds the main product grid from scratch; the tree and the grid are cleared first, so
    ''' repeated calls do not stack old nodes or subtotal rows.
    ''' </summary>
    Private Sub MontaPlanilha()
        ' Cursor.Current changes the pointer right away, while the form's Cursor keeps it over the
        ' form until both are reset below.
        Cursor.Current = Cursors.AppStarting
        Cursor = Cursors.AppStarting


        fg.Tree.Clear()
        fg.Clear()

        ' ===============================================================================
        ' Inicializações e configurações iniciais
        fg.AllowSorting = AllowSortingEnum.None
        ' Merging is limited to node rows and restricted columns, so only matching tree-node cells
        ' merge.
        fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Nodes Or C1.Win.C1FlexGrid.AllowMergingEnum.RestrictCols
        fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell

        'Coluna de tratamento ( Clique simples )
        fg.Cols(0).Width = fg.Cols.DefaultSize \ 4

        ' define o estilo de árvore que será usado
        fg.Tree.Style = TreeStyleFlags.Simple
        ' Column 1 holds the tree lines and outline buttons; column 0 is the narrow handle column
        ' sized just above.
        fg.Tree.Column = 1


        fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
        fg.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter


        Dim cs As CellStyle
        ' Subtotal rows take the GrandTotal and Subtotal0 to Subtotal2 styles by level, giving
        ' black, gold, khaki and pale yellow bands.
        cs = fg.Styles(C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal)
        cs.BackColor = Color.Black
        cs.ForeColor = Color.White


        cs = fg.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0)
        cs.BackColor = Color.Gold
        cs.ForeColor = Color.Black

        cs = fg.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1)
        cs.BackColor = Color.Khaki
        cs.ForeColor = Color.Black

        cs = fg.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2)
        cs.BackColor = Color.LightGoldenrodYellow
        cs.ForeColor = Color.Black

        ' ===============================================================================
        ' Alimenta a grid e aplica os subtotais
        fg.DataSource = GetDataSource()
        ' Tree.Column is set again after binding, so the outline column is in place before
        ' Subtotal adds its node rows.
        fg.Tree.Column = 1
        ' Sums are aggregated into the subtotal rows; sorting stays disabled so user sorting
        ' cannot break the grouping.
        fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum)
        fg.AllowSorting = AllowSortingEnum.None
        fg.AllowAddNew = False
        fg.AllowDelete = False

        ' ===============================================================================
        ' Apresenta o cabeçalho
        fg(0, 1) = "Nível"
        ' Headers are placed by column index, so they rely on the column order that GetDataSource
        ' returns; reordering its columns would mislabel these and hide the wrong columns below.
        fg(0, 6) = "Produto"
        fg(0, 7) = "Descrição do produto"
        fg(0, 8) = "Qtde"
        fg(0, 9) = "Valor bruto"
        fg(0, 10) = "Desconto"
        fg(0, 11) = "Valor venda"
        fg(0, 12) = "Custo"
        fg(0, 13) = "Margem (%)"
        fg(0, 14) = "% sobre total"

        ' Totals are computed after subtotalling; the colour flag is cleared before MostrarCores,
        ' so every rebuild starts that call from the same state.
        UpdateTotals()
        mostraCores = False
        MostrarCores()

        ' Columns 2 to 5 and 15 stay bound, so their data remains in the rows, but they are not
        ' shown.
        fg.Cols(5).Visible = False 'empresa
        fg.Cols(3).Visible = False
        fg.Cols(4).Visible = False
        fg.Cols(2).Visible = False
        fg.Cols(15).Visible = False

        Cursor.Current = Cursors.Default
        Cursor = Cursors.Default

        ' ===============================================================================
        ' Finaliza
        fg.AllowEditing = False

        ' Expands the outline to level 2; nivelContraido records that same level, so later expand
        ' or collapse logic starts from it.
        fg.Tree.Show(2)
        fg.Cols(14).Width = 80
        nivelContraido = 2
    End Sub

    ''' <summary>
    ''' Same build sequence as MontaPlanilha for the emission grid, but it uses default subtotal
    ''' colours and expands only to level 1.
    ''' </summary>
    Private Sub MontaPlanilhaEmissao()
        Cursor.Current = Cursors.AppStarting
        Cursor = Cursors.AppStarting
        fgEmissao.Tree.Clear()
        fgEmissao.Clear()

        ' ===============================================================================
        ' Inicializações e configurações iniciais
        fgEmissao.AllowSorting = AllowSortingEnum.None
        fgEmissao.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Nodes Or C1.Win.C1FlexGrid.AllowMergingEnum.RestrictCols
        fgEmissao.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell

        'Coluna de tratamento ( Clique simples )
        fgEmissao.Cols(0).Width = fgEmissao.Cols.DefaultSize \ 4

        ' define o estilo de árvore que será usado
        fgEmissao.Tree.Style = TreeStyleFlags.Simple
        fgEmissao.Tree.Column = 1


        fgEmissao.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
        fgEmissao.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter


        ' ===============================================================================
        ' Alimenta a grid e aplica os subtotais
        fgEmissao.DataSource = GetDataSource()
        fgEmissao.Tree.Column = 1
        fgEmissao.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum)
        fgEmissao.AllowSorting = AllowSortingEnum.None
        fgEmissao.AllowAddNew = False
        fgEmissao.AllowDelete = False


        ' ===============================================================================
        ' Apresenta o cabeçalho
        fgEmissao(0, 1) = "Nível"
        fgEmissao(0, 2) = ""
        fgEmissao(0, 3) = "Pedido"
        fgEmissao(0, 4) = "Pedido cliente"
        fgEmissao(0, 5) = "Cliente"
        fgEmissao(0, 6) = "Representante"
        fgEmissao(0, 7) = "Situação"
        fgEmissao(0, 8) = "Valor venda"
        fgEmissao(0, 9) = "Qtde"
        ' The raw name "data_emissao" is only a placeholder, since column 10 is hidden a few lines
        ' below.
        fgEmissao(0, 10) = "data_emissao"

        ' UpdateTotals and MostrarCores are the same calls the other builders make; only
        ' mostraCoresEmissao is cleared here.
        UpdateTotals()
        mostraCoresEmissao = False
        MostrarCores()
        fgEmissao.Cols(2).Visible = False 'empresa
        fgEmissao.Cols(10).Visible = False 'data emissao

        Cursor.Current = Cursors.Default
        Cursor = Cursors.Default

        ' ===============================================================================
        ' Finaliza
        fgEmissao.AllowEditing = False

        ' The level passed to Show and the one stored in nivelContraidoEmissao must stay equal for
        ' later expand or collapse steps.
        fgEmissao.Tree.Show(1)
        nivelContraidoEmissao = 1
        fgEmissao.Cols(1).Width = 160
    End Sub

    ''' <summary>
    ''' Builds the client grid with the same sequence; here emission date comes before order number,
    ''' and client is not a column.
    ''' </summary>
    Private Sub MontaPlanilhaCliente()
        Cursor.Current = Cursors.AppStarting
        Cursor = Cursors.AppStarting
        fgCliente.Tree.Clear()
        fgCliente.Clear()

        ' ===============================================================================
        ' Inicializações e configurações iniciais
        fgCliente.AllowSorting = AllowSortingEnum.None
        fgCliente.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Nodes Or C1.Win.C1FlexGrid.AllowMergingEnum.RestrictCols
        fgCliente.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell

        'Coluna de tratamento ( Clique simples )
        fgCliente.Cols(0).Width = fgCliente.Cols.DefaultSize \ 4

        ' define o estilo de árvore que será usado
        fgCliente.Tree.Style = TreeStyleFlags.Simple
        fgCliente.Tree.Column = 1

        fgCliente.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
        fgCliente.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter

        ' ===============================================================================
        ' Alimenta a grid e aplica os subtotais
        fgCliente.DataSource = GetDataSource()
        fgCliente.Tree.Column = 1
        fgCliente.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum)
        fgCliente.AllowSorting = AllowSortingEnum.None
        fgCliente.AllowAddNew = False
        fgCliente.AllowDelete = False

        ' ===============================================================================
        ' Apresenta o cabeçalho

        fgCliente(0, 1) = "Nível"
        fgCliente(0, 2) = ""
        fgCliente(0, 3) = "Emissão"
        fgCliente(0, 4) = "Pedido"
        fgCliente(0, 5) = "Pedido cliente"
        fgCliente(0, 6) = "Representante"
        fgCliente(0, 7) = "Situação"
        fgCliente(0, 8) = "Valor venda"
        fgCliente(0, 9) = "Qtde"
        ' Totals and colours are refreshed with this grid's own flag, mostraCoresCliente, cleared.
        UpdateTotals()
        mostraCoresCliente = False
        MostrarCores()

        fgCliente.Cols(2).Visible = False 'empresa

        Cursor.Current = Cursors.Default
        Cursor = Cursors.Default

        ' ===============================================================================
        ' Finaliza
        fgCliente.AllowEditing = False
        ' Opens to the first outline level; the width of 160 gives the tree column room for group
        ' labels.
        fgCliente.Tree.Show(1)
        nivelContraidoCliente = 1
        fgCliente.Cols(1).Width = 160
    End Sub

    ''' <summary>
    ''' Builds the status grid; its layout matches the client grid except that column 4 holds the
    ''' client and no status column is shown.
    ''' </summary>
    Private Sub MontaPlanilhaSituacao()
        Cursor.Current = Cursors.AppStarting
        Cursor = Cursors.AppStarting

        fgSituacao.Tree.Clear()
        fgSituacao.Clear()

        ' ===============================================================================
        ' Inicializações e configurações iniciais
        fgSituacao.AllowSorting = AllowSortingEnum.None
        fgSituacao.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Nodes Or C1.Win.C1FlexGrid.AllowMergingEnum.RestrictCols
        fgSituacao.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell

        'Coluna de tratamento ( Clique simples )
        fgSituacao.Cols(0).Width = fgSituacao.Cols.DefaultSize \ 4

        ' define o estilo de árvore que será usado
        fgSituacao.Tree.Style = TreeStyleFlags.Simple
        fgSituacao.Tree.Column = 1

        fgSituacao.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
        fgSituacao.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter

        ' ===============================================================================
        ' Alimenta a grid e aplica os subtotais
        fgSituacao.DataSource = GetDataSource()
        fgSituacao.Tree.Column = 1
        fgSituacao.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum)
        fgSituacao.AllowSorting = AllowSortingEnum.None
        fgSituacao.AllowAddNew = False
        fgSituacao.AllowDelete = False

        ' ===============================================================================
        ' Apresenta o cabeçalho

        fgSituacao(0, 1) = "Nível"
        fgSituacao(0, 2) = ""
        fgSituacao(0, 3) = "Emissão"
        fgSituacao(0, 4) = "Cliente"
        fgSituacao(0, 5) = "Pedido"
        fgSituacao(0, 6) = "Pedido Cliente"
        fgSituacao(0, 7) = "Representante"
        fgSituacao(0, 8) = "Valor venda"
        fgSituacao(0, 9) = "Qtde"
        ' The same shared refresh runs here, with mostraCoresSituacao cleared first.
        UpdateTotals()
        mostraCoresSituacao = False
        MostrarCores()

        fgSituacao.Cols(2).Visible = False 'empresa

        Cursor.Current = Cursors.Default
        Cursor = Cursors.Default

        ' ===============================================================================
        ' Finaliza
        fgSituacao.AllowEditing = False
        ' Shows level 1 and records it in nivelContraidoSituacao, in the same pattern as the other
        ' secondary grids.
        fgSituacao.Tree.Show(1)
        nivelContraidoSituacao = 1
        fgSituacao.Cols(1).Width = 160
    End Sub

End Class
