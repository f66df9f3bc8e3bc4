' A stock lookup window: when it loads it fills the filter combos from SQL lists, each with a
' synthetic "all" row unioned in and preselected, then builds a read-only grid bound to the
' produtos_estoque table of the shared DataSet. Preenche turns the combo choices into extra WHERE
' clauses, clears that same table and refills it through a new adapter, so the bound grid shows
' the new rows without rebinding. The load runs Preenche(False) first so the table and its columns
' exist before captions and widths are set; the consult button later runs Preenche(True).
' FetchCellStyle colors the stock total per row against that row's minimum and maximum. A shared
' default instance is kept until it closes.
Partial Public Class FormConsultaEstoque

#Region " Declarações do Sistema "

    Private Shared defaultInstance As FormConsultaEstoque
    ''' <summary>
    ''' Returns the shared instance, building a new form on first use or after the previous default
    ''' closed.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormConsultaEstoque
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New FormConsultaEstoque
            End If
            Return defaultInstance
        End Get
    End Property

    ''' <summary>
    ''' Dropping the reference means the next Default call builds a fresh form instead of returning
    ''' the closed one.
    ''' </summary>
    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Private SControle As New SControle.SControle
    Dim ComboBelvebex As New ComboBelvebex.ComboBelvebex

    ''' <summary>
    ''' Replaced on every Preenche run by the adapter for the latest query.
    ''' </summary>
    Private adapterEstoque As System.Data.OracleClient.OracleDataAdapter
    ''' <summary>
    ''' Holds the one table, produtos_estoque, that the grid is bound to. Preenche clears and
    ''' refills this same table rather than creating a new one, so the grid binding made at load
    ''' keeps working.
    ''' </summary>
    Private ds As New DataSet
    Private c1TDBGridEstoque As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    ''' <summary>
    ''' Passed to Classe.CriaGrade when the grid is created at load.
    ''' </summary>
    Public MeuEstilo As Decimal = 1
    Private Sessao As String = ""

    Public Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection
    Private fonteNegrito As Font

    Public tituloConsultar As String = ""
    Private sqlTitulo As String
    Dim tituloConsultado As String = ""
    Dim tituloPrograma As String = ""
    Public CodigoEmpresa As Integer
    Public CodigoFilial As Integer

    Dim percentual As Double
    Dim valorCusto As Double
    Dim valorTitulo As Double
    ''' <summary>
    ''' Set once at load from BelvebexConecta and concatenated into every query as the company
    ''' filter.
    ''' </summary>
    Dim _empresa As Integer
    Dim _filial As Integer

#End Region

    Public Sub New()
        InitializeComponent()
        ' Only the first instance built becomes the default. Later New calls give independent
        ' forms that Default will not return.
        If defaultInstance Is Nothing Then
            defaultInstance = Me
            AddHandler Me.FormClosed, AddressOf defaultInstance_FormClosed
        End If
    End Sub

    Private Sub FormConsultaEstoque_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        '--------Separar titulo do programa e nome da empresa
        Sessao = BelvebexConecta.Default.Sessao
        ' The same session string is kept here for Preenche's queries and handed to Classe for its
        ' own lookups.
        Classe.Sessao = BelvebexConecta.Default.Sessao

        Dim descricaoEmpresa As String

        painelRodape.Visible = False

        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial

        ' Builds a label as fantasia(empresa/filial), e.g. company 1, branch 2 gives "Name(1/2)",
        ' which is appended to the window title.
        descricaoEmpresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)

        tituloPrograma = Belvebex.Default.DescricaoPrograma

        Me.Text = tituloPrograma & " - " & descricaoEmpresa

        Dim sqlSlect As String

        'Filial------------------------------------------------------------------------------

        sqlSlect = "select to_char(lpad(b.empresa,3,'0')||lpad(b.filial,3,'0')) codigo_empresa, " & _
                   " b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa " & _
                   "from sist_empresa_usuario a, " & _
                   " sist_empresa b " & _
                   "where(a.empresa = b.empresa) and" & _
                   " a.filial = b.filial and" & _
                   " a.usuario = " & BelvebexConecta.Default.CodigoUsuario

        sqlSlect = sqlSlect & " and b.empresa = " & _empresa

        ' Real rows carry company and branch each padded to three digits, e.g. company 1, branch
        ' 12 becomes "001012". The synthetic "000000" row means all branches: Preenche reads its
        ' first three digits as 0 and adds no branch clause.
        sqlSlect = sqlSlect & " union all select '000000' codigo_empresa, 'Todas' nome_empresa from dual "

        ' Sorting by the display name puts the "Todas" row in alphabetical order among the
        ' branches.
        sqlSlect = sqlSlect & " order by 2 "

        Belvebex.Default.PreencherC1Combo(cbFilial, "codigo_empresa", "nome_empresa", sqlSlect)

        cbFilial.SelectedValue = "000000"

        'Grupo-------------------------------------------------------------

        sqlSlect = "select rpad(a.codigo,4,' ')||rpad(b.sub_grupo,4,' ') codigo, a.nome||' / '||b.nome descricao " & _
                   " from admm_grupo a, admm_sub_grupo b " & _
                   " where a.empresa = b.empresa " & _
                   " and a.codigo = b.grupo " & _
                   " and a.empresa = " & _empresa

        ' Group and subgroup are right-padded to four characters each, e.g. group "12" and
        ' subgroup "3" give "12  3   ". Preenche splits this back by position and trims.
        ' "00000000" stands for all groups.
        sqlSlect = sqlSlect & " union all select '00000000' codigo, 'Todos' descricao from dual " & _
                   " order by 2"

        Belvebex.Default.PreencherC1Combo(cbGrupoProduto, "codigo", "descricao", sqlSlect)

        cbGrupoProduto.SelectedValue = "00000000"

        'Familia-------------------------------------------------

        sqlSlect = "select codigo, nome from admm_familia_produto " & _
                   " where empresa = " & _empresa

        sqlSlect = sqlSlect & " union all select -1 codigo, 'Todas' nome from dual " & _
                   " order by nome"

        Belvebex.Default.PreencherC1Combo(cbFamilia, "codigo", "nome", sqlSlect)

        cbFamilia.SelectedValue = "-1"

        'Produto-----------------------------------------------------------------------

        sqlSlect = "select produto, desc_produto from v_enge_produto_cadastro a where a.empresa = " & _empresa

        sqlSlect = sqlSlect & " union all select '-1' produto, 'Todos' desc_produto from dual "

        sqlSlect = sqlSlect & " order by 2 "

        Belvebex.Default.PreencherC1Combo(cbProduto, "produto", "desc_produto", sqlSlect)

        cbProduto.SelectedValue = "-1"

        'Estoque-----------------------------------------------------------------------

        sqlSlect = "select estoque, nome from esto_tipo "

        ' -2 is read by Preenche as stock 1, also keeping products that have no stock row. -1 adds
        ' no stock clause.
        sqlSlect = sqlSlect & " union all select -2 estoque, 'Produtos para venda (Estoque 1)' nome from dual "
        sqlSlect = sqlSlect & " union all select -1 estoque, 'Todos estoques' nome from dual "

        sqlSlect = sqlSlect & " order by 2 "

        Belvebex.Default.PreencherC1Combo(cbEstoque, "estoque", "nome", sqlSlect)

        cbEstoque.SelectedValue = "-2"

        'Tipo de produto
        sqlSlect = "select codigo, descricao from enge_produto_tipo"

        sqlSlect = sqlSlect & " union all select '-1' codigo, 'Todos os tipos' descricao from dual "

        sqlSlect = sqlSlect & " order by 2 "

        Belvebex.Default.PreencherC1Combo(cbTipoProduto, "codigo", "descricao", sqlSlect)

        cbTipoProduto.SelectedValue = "-1"

        'Lista produtos sem estoque-----------------------------------------------------------------------

        sqlSlect = "select 'S' codigo, 'Sim' descricao from dual "
        sqlSlect = sqlSlect & " union all select 'N' codigo, 'Não' descricao from dual "
        sqlSlect = sqlSlect & " union all select 'T' codigo, 'Todos' descricao " & _
                              " from dual "

        sqlSlect = sqlSlect & " order by 2 "

        Belvebex.Default.PreencherC1Combo(cbEstoqueNegativo, "codigo", "descricao", sqlSlect)

        ' Only "N" changes the query, adding b.qtde > 0. "S" and "T" leave the list unfiltered.
        cbEstoqueNegativo.SelectedValue = "T"

        '-----------------------------------
        'Criando grade

        c1TDBGridEstoque = Classe.CriaGrade(MeuEstilo)

        Me.painelEstoque.Controls.Add(c1TDBGridEstoque)

        ' Fill creates produtos_estoque with all its columns here. The binding, captions and
        ' widths below look those columns up by name and would fail without this run.
        Preenche(False)

        c1TDBGridEstoque.AllowAddNew = False
        c1TDBGridEstoque.AllowDelete = False
        c1TDBGridEstoque.AllowUpdate = False

        c1TDBGridEstoque.ExtendRightColumn = True
        c1TDBGridEstoque.DataSource = ds.Tables("produtos_estoque")

        c1TDBGridEstoque.Columns("produto").Caption = "Código"
        c1TDBGridEstoque.Columns("descricao").Caption = "Descrição do produto"
        c1TDBGridEstoque.Columns("desc_estoque").Caption = "Estoque"
        c1TDBGridEstoque.Columns("desc_filial").Caption = "Filial/loja"
        c1TDBGridEstoque.Columns("complemento").Caption = "Complemento"
        c1TDBGridEstoque.Columns("qtde").Caption = "Qtde"
        c1TDBGridEstoque.Columns("total_em_estoque").Caption = "Qtde em todas lojas"
        c1TDBGridEstoque.Columns("valor").Caption = "Valor"
        c1TDBGridEstoque.Columns("unidade_uso").Caption = "Unidade"
        c1TDBGridEstoque.Columns("codigo_fabricante").Caption = "Código fabricante"
        c1TDBGridEstoque.Columns("estoque_minimo").Caption = "Mínimo"
        c1TDBGridEstoque.Columns("estoque_maximo").Caption = "Máximo"

        Cols = c1TDBGridEstoque.Splits(0).DisplayColumns
        Cols("Produto").Width = 80
        Cols("descricao").Width = 300
        Cols("desc_estoque").Width = 95
        Cols("Qtde").Width = 70
        Cols("total_em_estoque").Width = 110
        Cols("valor").Width = 100
        Cols("desc_filial").Width = 160
        Cols("complemento").Width = 180
        Cols("unidade_uso").Width = 80
        Cols("codigo_fabricante").Width = 100
        Cols("estoque_minimo").Width = 70
        Cols("estoque_maximo").Width = 70

        ' Shows two decimals with group separators. Zero still prints as 0.00 because of the
        ' trailing zeros.
        c1TDBGridEstoque.Columns("valor").NumberFormat = "##,###,###,##0.00"
        c1TDBGridEstoque.Columns("qtde").NumberFormat = "##,###,###,##0.00"
        c1TDBGridEstoque.Columns("total_em_estoque").NumberFormat = "##,###,###,##0.00"

        AddHandler Me.c1TDBGridEstoque.FetchCellStyle, AddressOf c1TDBGridEstoque_FetchCellStyle

        ' Only display column 7 raises FetchCellStyle, so only its cells change color.
        c1TDBGridEstoque.Splits(0).DisplayColumns(7).FetchStyle = True

    End Sub

    ''' <summary>
    ''' Columns are read by index in the SELECT order of Preenche: 7 is total_em_estoque, 8 is
    ''' estoque_minimo and 9 is estoque_maximo. Any change to that column order changes what is
    ''' compared here.
    ''' </summary>
    Private Sub c1TDBGridEstoque_FetchCellStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchCellStyleEventArgs)

        ' The bold font is built once and reused for every cell instead of allocating a new font
        ' per paint.
        If fonteNegrito Is Nothing Then
            Dim vTemp As New C1.Win.C1TrueDBGrid.Style
            fonteNegrito = New Font(vTemp.Font, FontStyle.Bold)
        End If
        Dim vFont As Font = fonteNegrito

        Dim estoqueQtde As Double = 0
        Dim estoqueMinimo As Double = 0
        Dim estoqueMaximo As Double = Double.MaxValue

        Try
            estoqueQtde = Convert.ToDouble(c1TDBGridEstoque(e.Row, 7).ToString)
        Catch
        End Try

        Try
            estoqueMinimo = Convert.ToDouble(c1TDBGridEstoque(e.Row, 8).ToString)
        Catch
        End Try

        Try
            estoqueMaximo = Convert.ToDouble(c1TDBGridEstoque(e.Row, 9).ToString)
        Catch
        End Try

        ' A quantity or minimum that is empty or fails to convert stays 0, and such a maximum
        ' stays Double.MaxValue. With no minimum set, a row is never
        ' red unless its total is negative.
        If estoqueQtde < estoqueMinimo Then
            ' Example: a total of 3 with minimum 5 and maximum 20 turns red and bold. A total of
            ' 25 turns blue. A total of 10 keeps the default style.
            e.CellStyle.ForeColor = Color.Red
            e.CellStyle.Font = vFont
        End If

        ' This test runs after the red one, so blue wins when a minimum above the maximum makes
        ' both true. With no maximum set, the row never turns blue.
        If estoqueQtde > estoqueMaximo Then
            e.CellStyle.ForeColor = Color.Blue
            e.CellStyle.Font = vFont
        End If

    End Sub

    ''' <summary>
    ''' With controle False, only the placeholder product clause and the product type filter are
    ''' applied. With True, each combo adds its own clause. Each filter has its own Try, so a combo
    ''' with no selection, whose SelectedValue.ToString throws, simply skips that filter.
    ''' </summary>
    Private Sub Preenche(ByVal controle As Boolean)

        Dim sqlPreenche As String = ""
        Dim sqlCondicao2 As String = ""
        ' Passed as the third argument of f_esto_qtde in the query, and stays "-1" when all stocks
        ' are chosen.
        Dim estoque As String = "-1"

        Try
            ' On the first call the table does not exist yet, so the lookup returns Nothing and
            ' Clear throws. The Catch lets that first run go on to create the table.
            ds.Tables("produtos_estoque").Clear()
        Catch
        End Try

        If controle = False Then
            sqlCondicao2 = "and a.produto = '----0000000'"
        Else

            Dim extensao As Integer
            Dim filial As Integer

            Try
                ' "001012" gives extensao 1 and filial 12. "000000" gives extensao 0, so no clause
                ' is added. The clause also accepts a null filial, which the outer join produces
                ' for products with no stock row.
                extensao = Integer.Parse(cbFilial.SelectedValue.ToString.Substring(0, 3))
                filial = Integer.Parse(cbFilial.SelectedValue.ToString.Substring(3, 3))
                If extensao <> 0 Then
                    sqlCondicao2 = sqlCondicao2 & " and (b.filial is null or b.filial = " & filial & ")"
                End If
            Catch
            End Try

            Try
                If cbEstoqueNegativo.SelectedValue.ToString = "N" Then
                    ' A null b.qtde from the outer join is not greater than 0, so this also drops
                    ' products with no stock row.
                    sqlCondicao2 = sqlCondicao2 & " and b.qtde > 0"
                End If
            Catch
            End Try

            Try
                If cbFamilia.SelectedValue.ToString <> "-1" Then
                    ' The family code is inserted unquoted, as a number.
                    sqlCondicao2 = sqlCondicao2 & " and a.familia_produto = " & cbFamilia.SelectedValue.ToString
                End If
            Catch

            End Try

            Try
                If cbGrupoProduto.SelectedValue.ToString <> "00000000" Then
                    ' Characters 0 to 3 give the group and 4 to 7 the subgroup, each trimmed of
                    ' padding. "12  3   " becomes group "12" and subgroup "3".
                    sqlCondicao2 = sqlCondicao2 & " and a.grupo = '" & cbGrupoProduto.SelectedValue.ToString.Substring(0, 4).Trim.Replace("'", "''") & "' and a.sub_grupo = '" & cbGrupoProduto.SelectedValue.ToString.Substring(4, 4).Trim.Replace("'", "''") & "'"
                End If
            Catch
            End Try

            Try
                ' A name fragment takes precedence: when it is filled, the product combo is
                ' ignored. Typing "cola" matches any description containing "COLA" in any case.
                If TxtParteNome.Text.Length > 0 Then
                    sqlCondicao2 = sqlCondicao2 & " and upper(a.desc_produto) like('%" & TxtParteNome.Text.ToUpper.Replace("'", "''") & "%')"
                ElseIf cbProduto.SelectedValue.ToString <> "-1" Then
                    sqlCondicao2 = sqlCondicao2 & " and upper(a.produto) = '" & cbProduto.SelectedValue.ToString.ToUpper.Replace("'", "''") & "'"
                End If
            Catch
            End Try

            Try
                ' Stock -2 maps to stock 1 and lets rows with no stock record through. A specific
                ' stock restricts b.estoque. In each case the value is also passed to f_esto_qtde.
                If cbEstoque.SelectedValue.ToString = "-2" Then
                    sqlCondicao2 = sqlCondicao2 & " and (b.estoque is null or b.estoque = 1) "
                    estoque = "1"
                ElseIf cbEstoque.SelectedValue.ToString <> "-1" Then
                    sqlCondicao2 = sqlCondicao2 & " and b.estoque = " & cbEstoque.SelectedValue.ToString
                    estoque = cbEstoque.SelectedValue.ToString
                Else
                    estoque = "-1"
                End If
            Catch
            End Try

        End If

        Try
            ' This sits outside the controle test, so the product type filter applies even on the
            ' initial empty load.
            If cbTipoProduto.SelectedValue.ToString <> "-1" Then
                sqlCondicao2 = sqlCondicao2 & " and a.tipo_produto = '" & cbTipoProduto.SelectedValue.ToString.Replace("'", "''") & "'"
            End If
        Catch
        End Try

        ' The (+) outer joins keep every active product of the company even without a stock, price
        ' or branch row. Rows are ordered by description and then product code.
        sqlPreenche = "select a.desc_produto descricao, a.produto, a.complemento, " & _
                      " d.valor_liquido valor, b.qtde, " & _
                      " decode(e.fantasia, null, '', e.fantasia||'( '||e.empresa||'/'||e.filial||')') desc_filial, " & _
                      " c.nome desc_estoque, " & _
                      " f_esto_qtde(b.empresa, -1," & estoque & ", a.produto) total_em_estoque, a.estoque_minimo, a.estoque_maximo, " & _
                      " a.unidade_uso, " & _
                      " a.codigo_fabricante " & _
                      "  from v_enge_produto_cadastro a, esto_estoque b, esto_tipo c, cust_produto_venda d, sist_empresa e " & _
                      " where a.empresa = b.empresa(+) " & _
                      " and a.produto = b.produto(+) " & _
                      " and b.estoque = c.estoque(+) " & _
                      " and b.empresa = d.empresa(+) " & _
                      " and b.filial = d.filial(+) " & _
                      " and b.produto = d.produto(+) " & _
                      " and d.codigo_tabela is null " & _
                      " and b.empresa = e.empresa(+) " & _
                      " and b.filial = e.filial(+) " & _
                      " and a.data_inativo is null " & _
                      " and a.empresa = " & _empresa & " " & _
                      sqlCondicao2 & _
                      " order by 1, 2"

        ' Fill adds rows into the existing table, which was cleared above, so results from earlier
        ' queries do not accumulate.
        adapterEstoque = Me.SControle.SQL_CONSULTA(Sessao, sqlPreenche)
        adapterEstoque.Fill(ds, "produtos_estoque")
    End Sub


    Private Sub BtConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Runs the full query with every filter chosen in the combos.
        Call Preenche(True)
    End Sub

    Private Sub TxtCodigoProduto_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            If TxtCodigoProduto.Text.Length > 0 Then
                ' Setting SelectedValue to a code with no matching item leaves the combo text
                ' empty. That emptiness is how an unknown code is detected, and the field and
                ' combo are then reset to "all".
                cbProduto.SelectedValue = TxtCodigoProduto.Text
                If cbProduto.Text.Length = 0 Then
                    MessageBox.Show("Código de produto não existe.")
                    cbProduto.SelectedValue = "-1"
                    TxtCodigoProduto.Text = ""
                    Exit Sub
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub FormConsultaEstoque_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim formTela As Form = CType(sender, Form)
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus forward to the next control, including controls that are not tab
            ' stops, searching nested containers and wrapping from the last control to the first.
            SelectNextControl(formTela.ActiveControl, True, False, True, True)
        End If

    End Sub
End Class
