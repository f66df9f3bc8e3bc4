' Builds the city, collection and revenue-account grids of the receivables report, and the queries
' and totals behind every tab of it. Each grid builder clears its grid, styles it as a tree drawn
' in column 1, binds it to GetDataSource, writes the headings, adds totals through UpdateTotals
' and shows the tree. GetDataSource and UpdateTotals both choose their query and grid by the
' selected tab, so a builder fills and totals its own grid correctly only while its own tab is the
' selected one. GetDataSource also refills the tab's DataSet with a detail table and a chart table
' and keeps both in that tab's fields.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports System.Data.OracleClient
Imports ClasseBelvebex
Imports System.IO.Compression

Partial Public Class FormRelContasReceber
    Inherits System.Windows.Forms.Form


#Region "Monta Grids"

#End Region

#Region "MontaPlanilhaPor"
#Region "Estado"

#End Region


#Region "Cidade"
    ''' <summary>
    ''' The city query puts the city label in column 2, the title's columns in 3 to 17 and the
    ''' overdue flag in 18; the headings below follow that order, so any change to the query's
    ''' column list must move them as well.
    ''' </summary>
    Private Sub MontaPlanilhaCidade()
        System.Windows.Forms.Cursor.Current = Cursors.AppStarting
        Cursor = Cursors.AppStarting
        fgCidade.Tree.Clear()

        fgCidade.Clear()
        fgCidade.AllowSorting = AllowSortingEnum.None

        'Apresentacao
        fgCidade.AllowMerging = AllowMergingEnum.Nodes


        fgCidade.SelectionMode = SelectionModeEnum.Cell
        ' The backslash is integer division: a default column width of 80 gives the fixed column a
        ' width of 20.
        fgCidade.Cols(0).Width = fgCidade.Cols.DefaultSize \ 4
        fgCidade.Tree.Style = TreeStyleFlags.Complete
        fgCidade.Tree.Column = 1
        fgCidade.Styles.Normal.Border.Style = BorderStyleEnum.None
        fgCidade.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter

        ' This second assignment replaces the Cell mode set above, so the grid ends up selecting
        ' whole row ranges.
        fgCidade.SelectionMode = SelectionModeEnum.RowRange
        fgCidade.FocusRect = FocusRectEnum.Solid
        fgCidade.Styles.Highlight.BackColor = Color.Red
        ' Efetuando Bind

        fgCidade.DataSource = GetDataSource()
        ' Exibindo a arvore
        fgCidade.Tree.Column = 1
        ' Removes any subtotal rows before the headings are written; UpdateTotals adds the new
        ' ones afterwards.
        fgCidade.Subtotal(AggregateEnum.Clear)

        fgCidade.AllowSorting = AllowSortingEnum.None
        fgCidade.AllowAddNew = False
        fgCidade.AllowDelete = False

        ' preenchendo cabeçalho
        fgCidade(0, 1) = ""
        ' Column 2, the grouping label, gets no heading because it is hidden below; its value
        ' appears in the subtotal rows instead.
        fgCidade(0, 3) = "Título"
        fgCidade(0, 4) = "Vencto"
        fgCidade(0, 5) = "Emissão"
        fgCidade(0, 6) = "Cliente"
        fgCidade(0, 7) = "CPF/CNPJ"
        fgCidade(0, 8) = "Moeda"
        fgCidade(0, 9) = "Valor em aberto"
        fgCidade(0, 10) = "Valor corrigido"
        fgCidade(0, 11) = "Conta/banco"
        fgCidade(0, 12) = "Título bancário"
        fgCidade(0, 13) = "NF"
        fgCidade(0, 14) = "Série"
        fgCidade(0, 15) = "Pedido"
        fgCidade(0, 16) = "Cobrança"
        fgCidade(0, 17) = "Filial"
        fgCidade(0, 18) = "Vencido"

        ' This column holds the query's V or N flag, V once today is past the due date; hiding it
        ' keeps the value in each row.
        fgCidade.Cols(18).Visible = False


        ' UpdateTotals works on the selected tab's grid, so it adds subtotals to this grid,
        ' summing columns 9 and 10, only while the city tab is selected.
        UpdateTotals()

        ' These widths are set after UpdateTotals because its AutoSizeCols would otherwise resize
        ' the two value columns.
        fgCidade.Cols(9).Width = 100
        fgCidade.Cols(10).Width = 100
        mostraCoresCidade = False
        MostrarCores()

        ' esconde coluna de CDs
        fgCidade.Cols(2).Visible = False

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Cursor = Cursors.Default
        fgCidade.AllowEditing = False
        ' Exibindo arvore
        fgCidade.Tree.Show(1)
        ' Keeps the level passed to Tree.Show for this grid.
        nivelContraidoCidade = 1

        ' Exibindo cores
        EstiloVencto()
    End Sub
#End Region

#Region "Cobranca"
    ''' <summary>
    ''' Same build as the city grid, but the collection query has no collection detail column, since
    ''' the collection is the grouping column, so Filial moves to 16 and the overdue flag to 17.
    ''' </summary>
    Private Sub MontaPlanilhaCobranca()
        System.Windows.Forms.Cursor.Current = Cursors.AppStarting
        Cursor = Cursors.AppStarting
        fgCobranca.Tree.Clear()

        fgCobranca.Clear()
        fgCobranca.AllowSorting = AllowSortingEnum.None

        'Apresentacao
        fgCobranca.AllowMerging = AllowMergingEnum.Nodes


        fgCobranca.SelectionMode = SelectionModeEnum.Cell
        fgCobranca.Cols(0).Width = fgCobranca.Cols.DefaultSize \ 4
        fgCobranca.Tree.Style = TreeStyleFlags.Complete
        fgCobranca.Tree.Column = 1
        fgCobranca.Styles.Normal.Border.Style = BorderStyleEnum.None
        fgCobranca.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter

        fgCobranca.SelectionMode = SelectionModeEnum.RowRange
        fgCobranca.FocusRect = FocusRectEnum.Solid
        fgCobranca.Styles.Highlight.BackColor = Color.Red
        ' Efetuando Bind

        fgCobranca.DataSource = GetDataSource()
        ' Exibindo a arvore
        fgCobranca.Tree.Column = 1
        fgCobranca.Subtotal(AggregateEnum.Clear)

        fgCobranca.AllowSorting = AllowSortingEnum.None
        fgCobranca.AllowAddNew = False
        fgCobranca.AllowDelete = False

        ' preenchendo cabeçalho
        fgCobranca(0, 1) = ""
        fgCobranca(0, 3) = "Título"
        fgCobranca(0, 4) = "Vencto"
        fgCobranca(0, 5) = "Emissão"
        fgCobranca(0, 6) = "Cliente"
        fgCobranca(0, 7) = "CPF/CNPJ"
        fgCobranca(0, 8) = "Moeda"
        fgCobranca(0, 9) = "Valor em aberto"
        fgCobranca(0, 10) = "Valor corrigido"
        fgCobranca(0, 11) = "Conta/banco"
        fgCobranca(0, 12) = "Título bancário"
        fgCobranca(0, 13) = "NF"
        fgCobranca(0, 14) = "Série"
        fgCobranca(0, 15) = "Pedido"
        fgCobranca(0, 16) = "Filial"
        fgCobranca(0, 17) = "Vencido"

        ' Column 17 here, not 18, because the collection label sits in the grouping column 2 and
        ' not among the detail columns.
        fgCobranca.Cols(17).Visible = False


        ' Totals columns 9 and 10 of this grid only while the collection tab is selected.
        UpdateTotals()

        fgCobranca.Cols(9).Width = 100
        fgCobranca.Cols(10).Width = 100
        mostraCoresCobranca = False
        MostrarCores()

        ' esconde coluna de CDs
        fgCobranca.Cols(2).Visible = False

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Cursor = Cursors.Default
        fgCobranca.AllowEditing = False
        ' Exibindo arvore
        fgCobranca.Tree.Show(1)
        nivelContraidoCobranca = 1

        ' Exibindo cores
        EstiloVencto()
    End Sub
#End Region

#Region "Conta Custo"
    ''' <summary>
    ''' Same build and column layout as the city grid; the revenue-account query can give several
    ''' rows per title, one per account, each carrying its share of the balance.
    ''' </summary>
    Private Sub MontaPlanilhaContaCusto()
        System.Windows.Forms.Cursor.Current = Cursors.AppStarting
        Cursor = Cursors.AppStarting
        fgContaCusto.Tree.Clear()

        fgContaCusto.Clear()
        fgContaCusto.AllowSorting = AllowSortingEnum.None

        'Apresentacao
        fgContaCusto.AllowMerging = AllowMergingEnum.Nodes


        fgContaCusto.SelectionMode = SelectionModeEnum.Cell
        fgContaCusto.Cols(0).Width = fgContaCusto.Cols.DefaultSize \ 4
        fgContaCusto.Tree.Style = TreeStyleFlags.Complete
        fgContaCusto.Tree.Column = 1
        fgContaCusto.Styles.Normal.Border.Style = BorderStyleEnum.None
        fgContaCusto.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter

        fgContaCusto.SelectionMode = SelectionModeEnum.RowRange
        fgContaCusto.FocusRect = FocusRectEnum.Solid
        fgContaCusto.Styles.Highlight.BackColor = Color.Red
        ' Efetuando Bind

        fgContaCusto.DataSource = GetDataSource()
        ' Exibindo a arvore
        fgContaCusto.Tree.Column = 1
        fgContaCusto.Subtotal(AggregateEnum.Clear)

        fgContaCusto.AllowSorting = AllowSortingEnum.None
        fgContaCusto.AllowAddNew = False
        fgContaCusto.AllowDelete = False

        ' preenchendo cabeçalho
        fgContaCusto(0, 1) = ""
        fgContaCusto(0, 3) = "Título"
        fgContaCusto(0, 4) = "Vencto"
        fgContaCusto(0, 5) = "Emissão"
        fgContaCusto(0, 6) = "Cliente"
        fgContaCusto(0, 7) = "CPF/CNPJ"
        fgContaCusto(0, 8) = "Moeda"
        fgContaCusto(0, 9) = "Valor em aberto"
        fgContaCusto(0, 10) = "Valor corrigido"
        fgContaCusto(0, 11) = "Conta/banco"
        fgContaCusto(0, 12) = "Título bancário"
        fgContaCusto(0, 13) = "NF"
        fgContaCusto(0, 14) = "Série"
        fgContaCusto(0, 15) = "Pedido"
        fgContaCusto(0, 16) = "Cobrança"
        fgContaCusto(0, 17) = "Filial"
        fgContaCusto(0, 18) = "Vencido"

        fgContaCusto.Cols(18).Visible = False


        ' Totals columns 9 and 10 of this grid only while the revenue-account tab is selected.
        UpdateTotals()

        fgContaCusto.Cols(9).Width = 100
        fgContaCusto.Cols(10).Width = 100
        mostraCoresContaCusto = False
        MostrarCores()

        ' esconde coluna de CDs
        fgContaCusto.Cols(2).Visible = False

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Cursor = Cursors.Default
        fgContaCusto.AllowEditing = False
        ' Exibindo arvore
        fgContaCusto.Tree.Show(1)
        nivelContraidoContaCusto = 1

        ' Exibindo cores
        EstiloVencto()
    End Sub
#End Region

#Region "Calcula total"
    ''' <summary>
    ''' Adds the group subtotals and the grand total to the grid of the selected tab only. The
    ''' Vencto, Emissão and Conta/banco grids sum columns 10 and 11, and the others sum columns 9
    ''' and 10. Each branch clears first, so repeated calls do not stack subtotal rows.
    ''' </summary>
    ''' <summary>
    ''' Builds the detail query and the chart-totals query of the selected tab, fills that tab's
    ''' DataSet and returns its detail table; the other tabs keep their contents. Each detail query
    ''' gives the columns in the order the tab's headings name them: the grouping column after the
    ''' empty tree column, then the title's own columns. A combo at -1 filters nothing; the period
    ''' is by issue or by due date; the interest box holds a monthly percentage, taken per day.
    ''' </summary>
    Private Function GetDataSource() As DataTable
        Dim Juros As Double
        Try
            Juros = Convert.ToDouble(TxtJuros.Text) / 100 / 30
        Catch
            ' Empty or non-numeric text throws, and the correction then adds no interest at all.
            Juros = 0
        End Try

        ' Every bind variable the queries may use is gathered here once and copied into both
        ' commands further down.
        Dim parametros As New List(Of System.Data.OracleClient.OracleParameter)
        parametros.Add(New System.Data.OracleClient.OracleParameter("empresa", _empresa))
        parametros.Add(New System.Data.OracleClient.OracleParameter("juros", Juros))
        ' The dates are bound as the boxes' text and compared with trunc of DATE columns, so
        ' Oracle converts them with the session's date format.
        parametros.Add(New System.Data.OracleClient.OracleParameter("data_inicial", data_inicial.Text))
        parametros.Add(New System.Data.OracleClient.OracleParameter("data_final", data_final.Text))
        Dim Filtro As String = ""
        ' Each pair is a qualified column and the combo holding its value; the alias letter picks
        ' the table in the joins built below.
        Dim filtros As New List(Of KeyValuePair(Of String, ComboBox)) From {
            New KeyValuePair(Of String, ComboBox)("a.filial", cbFilial),
            New KeyValuePair(Of String, ComboBox)("a.repres", cbRepres),
            New KeyValuePair(Of String, ComboBox)("a.cliente", cbCliente),
            New KeyValuePair(Of String, ComboBox)("a.cobranca", cbCobranca),
            New KeyValuePair(Of String, ComboBox)("b.cidade", cbCidade),
            New KeyValuePair(Of String, ComboBox)("a.conta_banco", cbContaBanco)}
        ' The rotulo w (the title's revenue accounts) stands only in the revenue-account query.
        If GuiaContaReceita.IsSelected Then filtros.Add(New KeyValuePair(Of String, ComboBox)("w.conta_custo", cbContaReceita))
        For Each campo As KeyValuePair(Of String, ComboBox) In filtros
            ' Only the exact text "-1" skips a combo; any other value, including the empty text
            ' Convert.ToString gives for no selection, adds its condition.
            If Convert.ToString(campo.Value.SelectedValue) <> "-1" Then
                ' Dropping the two-character alias prefix names the bind variable: "b.cidade"
                ' gives " and b.cidade = :cidade", bound to the combo's value.
                Dim coluna As String = campo.Key.Substring(2)
                Filtro &= " and " & campo.Key & " = :" & coluna
                parametros.Add(New System.Data.OracleClient.OracleParameter(coluna, campo.Value.SelectedValue))
            End If
        Next
        ' A group of companies admits a title when one of its rows holds both its company and branch.
        If Convert.ToString(cbGrupoEmpresas.SelectedValue) <> "-1" Then
            ' Both subqueries reuse :empresa and :grupo_empresa; the Oracle client binds by name,
            ' so each name is added to the list only once.
            Filtro &= " and a.empresa in (select x.empresa from sist_grupo_empresa_item x where x.grupo_empresa = :grupo_empresa and x.empresa1 = :empresa and x.filial1 = :filial_grupo and x.filial = a.filial)" &
                      " and a.filial in (select y.filial from sist_grupo_empresa_item y where y.grupo_empresa = :grupo_empresa and y.empresa1 = :empresa and y.filial1 = :filial_grupo)"
            parametros.Add(New System.Data.OracleClient.OracleParameter("grupo_empresa", cbGrupoEmpresas.SelectedValue))
            ' The group's branch side is bound from _filial, not from the branch combo.
            parametros.Add(New System.Data.OracleClient.OracleParameter("filial_grupo", _filial))
        End If
        ' Only one date filter applies: issue date when RBEmissao is checked, otherwise due date,
        ' with both ends included by between.
        If RBEmissao.Checked Then
            Filtro &= " and trunc(a.emissao) between :data_inicial and :data_final"
        Else
            Filtro &= " and trunc(a.vencto) between :data_inicial and :data_final"
        End If
        ' Any non-empty text, spaces included, filters by exact match.
        If TxtNotaFiscal.Text.Length > 0 Then
            Filtro &= " and a.nota_fiscal = :nota_fiscal"
            parametros.Add(New System.Data.OracleClient.OracleParameter("nota_fiscal", TxtNotaFiscal.Text))
        End If
        If TxtSerie.Text.Length > 0 Then
            Filtro &= " and a.serie = :serie"
            parametros.Add(New System.Data.OracleClient.OracleParameter("serie", TxtSerie.Text))
        End If

        ' The columns of a title. Interest is simple and runs once the title is past due.
        Dim titulo As String = ", a.titulo, trunc(a.vencto) vencto, trunc(a.emissao) emissao"
        Dim cliente As String = ", b.nome nome_cliente"
        Dim cpfCnpj As String = ", f_sist_mascara_cpf_cnpj(b.cpf_cnpj) cpf_cnpj"
        Dim repres As String = ", c.nome nome_repres"
        ' Worked case: balance 1000, daily rate 0.001, ten days late gives trunc(1000 + 1000 ×
        ' 0.001 × 10, 2) = 1010.00. On the due date itself no interest is added, and trunc cuts
        ' the cents rather than rounding them.
        Dim valores As String = ", d.sigla moeda, a.saldo valor_aberto" &
            ", case when trunc(sysdate) > trunc(a.vencto) then trunc(a.saldo + (a.saldo * :juros * (trunc(sysdate) - trunc(a.vencto))), 2) else a.saldo end valor_corrigido"
        ' Null when the title has no bank account, otherwise the account name followed by its code
        ' in parentheses.
        Dim contaBanco As String = ", decode(a.conta_banco, null, null, f.nome||' ('||a.conta_banco||')') conta_banco"
        Dim documento As String = ", a.nosso_numero, a.nota_fiscal, a.serie, a.pedido"
        Dim cobranca As String = ", e.nome||' ('||a.cobranca||')' desc_cobranca"
        ' vencido turns to V on the day after the due date, the same day interest starts, and
        ' fills the hidden last grid column.
        Dim fim As String = ", a.filial, case when trunc(sysdate) > trunc(a.vencto) then 'V' else 'N' end vencido"
        ' Comma joins: the (+) markers below make the collection, bank account and city tables
        ' optional.
        Dim origem As String = " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f, sist_cidade g"
        ' The client, representative and currency joins have no (+), so a title lacking any of
        ' those rows is left out of both the detail and the chart.
        Dim condicoes As String = " where a.empresa = :empresa and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) and a.data_cancto is null" &
            " and a.cliente = b.codigo and a.repres = c.codigo and a.moeda = d.codigo and a.cobranca = e.codigo(+)" &
            " and a.empresa = f.empresa(+) and a.filial_conta = f.filial(+) and a.conta_banco = f.codigo(+) and b.cidade = g.codigo(+)"

        ' Per tab: the grouping column, the title's columns, the order, the chart's grouping and
        ' where the rows go.
        Dim grupo, colunas, ordem, grupoGrafico, rotulo As String
        Dim ds As DataSet
        Dim ordemVista As String
        ' The balance a row stands for: the whole title's, or on the revenue-account tab its share.
        Dim saldo As String = "a.saldo"
        ' Each branch sets the five strings plus ds and ordemVista; grupo is always the second
        ' select column, right after vazio, so it lands in grid column 2, where the subtotals
        ' group.
        If GuiaVencto.IsSelected Then
            ' 'YYYY/month' groups the detail by month, while the chart groups by the day,
            ' trunc(a.vencto).
            grupo = "to_char(a.vencto, 'YYYY/month') quebra_vencto"
            colunas = titulo & cliente & cpfCnpj & repres & valores & contaBanco & documento & cobranca & fim
            ordem = "a.vencto, b.nome" : grupoGrafico = "trunc(a.vencto)" : rotulo = "vencto"
            ' Sorting by the date keeps each month's rows together for the grouping on column 2.
            ds = dsVencto : ordemVista = "vencto, nome_cliente"
        ElseIf GuiaEmissao.IsSelected Then
            grupo = "to_char(a.emissao, 'YYYY/month') quebra_emissao"
            colunas = titulo & cliente & cpfCnpj & repres & valores & contaBanco & documento & cobranca & fim
            ordem = "a.emissao, b.nome" : grupoGrafico = "trunc(a.emissao)" : rotulo = "emissao"
            ds = dsEmissao : ordemVista = "emissao, nome_cliente"
        ElseIf GuiaContaBanco.IsSelected Then
            ' Titles outside any bank account share the label 'Não está em banco' in both the
            ' chart and the grouping column.
            grupoGrafico = "decode(a.conta_banco, null, 'Não está em banco', f.nome||' ('||a.conta_banco||')')" : rotulo = "conta_banco"
            grupo = "'Conta: '||" & grupoGrafico & " conta_banco"
            ' contaBanco is left out because the account already is the grouping column, which
            ' moves Filial and the later columns one place left.
            colunas = titulo & cliente & cpfCnpj & repres & valores & documento & cobranca & fim
            ' Order by 2 refers to the second select column, the account label built in grupo.
            ordem = "2, a.vencto, b.nome" : ds = dsContaBanco : ordemVista = "conta_banco, vencto, nome_cliente"
        ElseIf GuiaCliente.IsSelected Then
            ' The heading joins name, code and phone, but the chart groups by name alone, so two
            ' clients with the same name share one chart row.
            grupo = "b.nome||' ('||a.cliente||') '||'Fone: '||b.ddd_fone||'-'||b.fone nome_cliente"
            colunas = titulo & cpfCnpj & repres & valores & contaBanco & documento & cobranca & fim
            ordem = "b.nome, a.vencto" : grupoGrafico = "b.nome" : rotulo = "nome_cliente"
            ds = dsCliente : ordemVista = "nome_cliente, vencto"
        ElseIf GuiaRepresentante.IsSelected Then
            grupo = "c.nome||' ('||a.repres||')'||' Fone: '||c.ddd_fone||'-'||c.fone nome_repres"
            ' Only this tab appends the three commission columns, after the overdue flag.
            colunas = titulo & cliente & cpfCnpj & valores & contaBanco & documento & cobranca & fim & ", a.comissao, a.comissao_2, a.valor_comissao"
            ordem = "c.nome, a.vencto" : grupoGrafico = "c.nome" : rotulo = "nome_repres"
            ds = dsRepresentante : ordemVista = "nome_repres, vencto"
        ElseIf GuiaCidade.IsSelected Then
            grupoGrafico = "g.descricao||' ('||b.cidade||')'" : rotulo = "desc_cidade"
            grupo = grupoGrafico & " desc_cidade"
            colunas = titulo & cliente & cpfCnpj & valores & contaBanco & documento & cobranca & fim
            ordem = "g.descricao, a.vencto" : ds = dsCidade : ordemVista = "desc_cidade, vencto"
        ElseIf GuiaCobranca.IsSelected Then
            grupoGrafico = "e.nome||' ('||a.cobranca||')'" : rotulo = "desc_cobranca"
            grupo = grupoGrafico & " desc_cobranca"
            colunas = titulo & cliente & cpfCnpj & valores & contaBanco & documento & fim
            ordem = "e.nome, a.vencto" : ds = dsCobranca : ordemVista = "desc_cobranca, vencto"
        Else
            ' A title split over several revenue accounts stands once per account, with its share
            ' of the balance (open, corrected and in the chart); one without accounts stands under
            ' "Sem conta de custo".
            grupoGrafico = "decode(z.titulo, null, 'Sem conta de custo', z.titulo)||' ('||w.conta_custo||')'" : rotulo = "desc_conta_custo"
            grupo = grupoGrafico & " desc_conta_custo"
            ' A 40 percent share of a balance of 500 gives 200; a title with no account row has a
            ' null percentual and keeps its whole balance.
            saldo = "decode(w.percentual, null, a.saldo, a.saldo * (w.percentual / 100))"
            ' Replace swaps every a.saldo in these columns, so the open value, the corrected value
            ' and its interest all use the share.
            colunas = (titulo & cliente & cpfCnpj & valores & contaBanco & documento & cobranca & fim).Replace("a.saldo", saldo)
            ' The w and z tables are outer-joined, so a title without accounts still appears once.
            origem &= ", crec_titulo_conta_custo w, cust_plano_contas z"
            condicoes &= " and a.empresa = w.empresa(+) and a.filial = w.filial(+) and a.titulo = w.titulo(+) and w.empresa = z.empresa(+) and w.conta_custo = z.codigo(+)"
            ordem = "2, a.vencto" : ds = dsContaCusto : ordemVista = "desc_conta_custo, vencto"
        End If

        Dim conexao As System.Data.OracleClient.OracleConnection = Classe.ConexaoBanco()
        ' The detail's column order is vazio, grupo, then colunas; the grid headings and the
        ' column numbers in UpdateTotals depend on it.
        Dim comando As New System.Data.OracleClient.OracleCommand("select '' vazio, " & grupo & colunas & origem & condicoes & Filtro & " order by " & ordem, conexao)
        ' The chart query repeats the same tables, conditions and filters, so its sums cover the
        ' same titles; on the revenue-account tab the sum uses the share expression.
        Dim comandoGrafico As New System.Data.OracleClient.OracleCommand("select " & grupoGrafico & " " & rotulo & ", sum(" & saldo & ") valor_aberto" & origem & condicoes & Filtro &
                                                                         " group by " & grupoGrafico & " order by 1", conexao)
        ' An OracleParameter can belong to only one parameter collection, so each is copied by
        ' name and value into both commands.
        For Each parametro As System.Data.OracleClient.OracleParameter In parametros
            comando.Parameters.Add(New System.Data.OracleClient.OracleParameter(parametro.ParameterName, parametro.Value))
            comandoGrafico.Parameters.Add(New System.Data.OracleClient.OracleParameter(parametro.ParameterName, parametro.Value))
        Next
        ' Fill adds to the rows already there: the tab's tables start empty.
        ds.Clear()
        ' Table names come from rotulo: on the due-date tab they are vencto and venctoGrafico.
        Dim nome As String = rotulo
        Call New System.Data.OracleClient.OracleDataAdapter(comando).Fill(ds, nome)
        Call New System.Data.OracleClient.OracleDataAdapter(comandoGrafico).Fill(ds, nome & "Grafico")
        conexao.Close()
        Dim detalhe As DataTable = ds.Tables(nome)
        ' The grid binds through the table's default view, so this sort sets the order it shows
        ' and keeps each group's rows adjacent.
        detalhe.DefaultView.Sort = ordemVista
        Dim grafico As DataTable = ds.Tables(nome & "Grafico")
        ' The chart rows are ordered by their label.
        grafico.DefaultView.Sort = rotulo

        ' The tab tested here is the same one that chose the query above; its two fields are
        ' replaced by the new pair.
        If GuiaVencto.IsSelected Then
            dtVencto = detalhe : dtVenctoGrafico = grafico
        ElseIf GuiaEmissao.IsSelected Then
            dtEmissao = detalhe : dtEmissaoGrafico = grafico
        ElseIf GuiaContaBanco.IsSelected Then
            dtContaBanco = detalhe : dtContaBancoGrafico = grafico
        ElseIf GuiaCliente.IsSelected Then
            dtCliente = detalhe : dtClienteGrafico = grafico
        ElseIf GuiaRepresentante.IsSelected Then
            dtRepresentante = detalhe : dtRepresentanteGrafico = grafico
        ElseIf GuiaCidade.IsSelected Then
            dtCidade = detalhe : dtCidadeGrafico = grafico
        ElseIf GuiaCobranca.IsSelected Then
            dtCobranca = detalhe : dtCobrancaGrafico = grafico
        Else
            dtContaCusto = detalhe : dtContaCustoGrafico = grafico
        End If
        ' Only the detail table is returned; the chart table is reached through the fields just
        ' set.
        Return detalhe
    End Function

    ''' <summary>
    ''' The value columns sit one place further right on the Vencto, Emissão and Conta/banco grids
    ''' because those queries carry client, CPF/CNPJ and representative before the currency, where
    ''' the other tabs carry only two of them.
    ''' </summary>
    Private Sub UpdateTotals()
        If GuiaVencto.IsSelected Then
            fgVencto.Subtotal(AggregateEnum.Clear)
            Try
                ' Level 0 subtotals add a row each time the value in column 2 changes, captioned
                ' with that value through "{0}"; an exception here is swallowed, so the formats
                ' and the grand total still apply.
                fgVencto.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}")
                fgVencto.Subtotal(AggregateEnum.Sum, 0, 2, 11, "{0}")
            Catch
            End Try
            ' Two decimals with digit grouping: 1234567.5 shows as 1,234,567.50, with the current
            ' culture's separators.
            fgVencto.Cols(10).Format = "###,###,##0.00"
            fgVencto.Cols(11).Format = "###,###,##0.00"

            ' Level -1 with group column -1 adds a single row totalling the whole grid, captioned
            ' "Total Geral".
            fgVencto.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgVencto.Subtotal(AggregateEnum.Sum, -1, -1, 11, "Total Geral")
            ' AutoSizeCols runs last so the widths fit the subtotal captions and the formatted
            ' totals.
            fgVencto.AutoSizeCols()

        ElseIf GuiaEmissao.IsSelected Then

            fgEmissao.Subtotal(AggregateEnum.Clear)
            Try
                fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}")
                fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 11, "{0}")
            Catch
            End Try
            fgEmissao.Cols(10).Format = "###,###,##0.00"
            fgEmissao.Cols(11).Format = "###,###,##0.00"

            fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 11, "Total Geral")
            fgEmissao.AutoSizeCols()

        ElseIf GuiaContaBanco.IsSelected Then

            fgContaBanco.Subtotal(AggregateEnum.Clear)
            Try
                fgContaBanco.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}")
                fgContaBanco.Subtotal(AggregateEnum.Sum, 0, 2, 11, "{0}")
            Catch
            End Try
            fgContaBanco.Cols(10).Format = "###,###,##0.00"
            fgContaBanco.Cols(11).Format = "###,###,##0.00"

            fgContaBanco.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgContaBanco.Subtotal(AggregateEnum.Sum, -1, -1, 11, "Total Geral")
            fgContaBanco.AutoSizeCols()

        ElseIf GuiaCliente.IsSelected Then

            fgCliente.Subtotal(AggregateEnum.Clear)
            Try
                ' Columns 9 and 10 here, because the client is the grouping column rather than a
                ' detail column.
                fgCliente.Subtotal(AggregateEnum.Sum, 0, 2, 9, "{0}")
                fgCliente.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}")
            Catch
            End Try
            fgCliente.Cols(9).Format = "###,###,##0.00"
            fgCliente.Cols(10).Format = "###,###,##0.00"

            fgCliente.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")
            fgCliente.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgCliente.AutoSizeCols()

        ElseIf GuiaRepresentante.IsSelected Then

            fgRepresentante.Subtotal(AggregateEnum.Clear)
            Try
                ' Columns 9 and 10 here, because the representative is the grouping column rather
                ' than a detail column.
                fgRepresentante.Subtotal(AggregateEnum.Sum, 0, 2, 9, "{0}")
                fgRepresentante.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}")
            Catch
            End Try
            fgRepresentante.Cols(9).Format = "###,###,##0.00"
            fgRepresentante.Cols(10).Format = "###,###,##0.00"

            fgRepresentante.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")
            fgRepresentante.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgRepresentante.AutoSizeCols()

        ElseIf GuiaCidade.IsSelected Then

            fgCidade.Subtotal(AggregateEnum.Clear)
            Try
                ' Column 2 holds the city label, so each city gets its own subtotal row.
                fgCidade.Subtotal(AggregateEnum.Sum, 0, 2, 9, "{0}")
                fgCidade.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}")
            Catch
            End Try
            fgCidade.Cols(9).Format = "###,###,##0.00"
            fgCidade.Cols(10).Format = "###,###,##0.00"

            fgCidade.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")
            fgCidade.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgCidade.AutoSizeCols()

        ElseIf GuiaCobranca.IsSelected Then

            fgCobranca.Subtotal(AggregateEnum.Clear)
            Try
                ' Column 2 holds the collection label, so each collection gets its own subtotal
                ' row.
                fgCobranca.Subtotal(AggregateEnum.Sum, 0, 2, 9, "{0}")
                fgCobranca.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}")
            Catch
            End Try
            fgCobranca.Cols(9).Format = "###,###,##0.00"
            fgCobranca.Cols(10).Format = "###,###,##0.00"


            fgCobranca.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")
            fgCobranca.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgCobranca.AutoSizeCols()

        ElseIf GuiaContaReceita.IsSelected Then

            fgContaCusto.Subtotal(AggregateEnum.Clear)
            Try
                ' These sums add the per-account shares the query computed, not whole balances, so
                ' each account's subtotal holds only its part of each title.
                fgContaCusto.Subtotal(AggregateEnum.Sum, 0, 2, 9, "{0}")
                fgContaCusto.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}")
            Catch
            End Try
            fgContaCusto.Cols(9).Format = "###,###,##0.00"
            fgContaCusto.Cols(10).Format = "###,###,##0.00"


            fgContaCusto.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral")
            fgContaCusto.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral")
            fgContaCusto.AutoSizeCols()

        End If
    End Sub
#End Region
#End Region

End Class
