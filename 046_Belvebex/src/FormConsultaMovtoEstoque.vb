' Shows stock movements from an Oracle database for the logged-in company in a tree-style
' C1FlexGrid, filtered by branch, group, family, product, stock, product type, document and date
' range, with export to Excel and printing. The constructor builds the grid inside painelEstoque.
' The Load handler reads the session and company, fills each filter combo with an extra "all" row,
' and calls Preenche(False) so the produtos_estoque table exists. It then binds the detail text
' boxes and the grid to that table and sets the grid's captions and hidden columns. After that,
' each query calls Preenche(True), which clears and refills the same DataTable, so the grid and
' bound text boxes follow without being rebound.
Imports C1.Win.C1FlexGrid
Imports System.Data.OracleClient
Imports System.Collections.Generic

Public Class FormConsultaMovtoEstoque

    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Private SControle As New SControle.SControle
    Private ComboBelvebex As New ComboBelvebex.ComboBelvebex
    ''' <summary>
    ''' Replaced on every Preenche call by the adapter returned from SControle.SQL_CONSULTA; it only
    ''' lives long enough to run Fill.
    ''' </summary>
    Private adapterEstoque As OracleDataAdapter
    ''' <summary>
    ''' Holds the single table produtos_estoque, which is the data source for the grid and for every
    ''' detail text box.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' Created in code by InicializaFlex rather than by the designer, so it only exists after the
    ''' constructor has run.
    ''' </summary>
    Private fg As C1FlexGrid
    Public MeuEstilo As Decimal = 1
    Public CodigoEmpresa As Integer
    Public CodigoFilial As Integer
    Public tituloConsultar As String = ""
    Private tituloPrograma As String = ""
    ''' <summary>
    ''' Company and branch codes read from BelvebexConecta at load; they are concatenated into the
    ''' SQL of the combos, the main query and the print header.
    ''' </summary>
    Private _empresa As Integer
    Private _filial As Integer
    ''' <summary>
    ''' Session key passed to SControle.SQL_CONSULTA when the query adapter is built.
    ''' </summary>
    Private Sessao As String = ""
    Public Sub New()
        InitializeComponent()
        InicializaFlex()
    End Sub

    ''' <summary>
    ''' Builds the grid and adds it to painelEstoque; BeginInit/EndInit and
    ''' SuspendLayout/ResumeLayout bracket the property changes so the grid and form lay out once at
    ''' the end.
    ''' </summary>
    Private Sub InicializaFlex()
        Me.fg = New C1FlexGrid

        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'fg
        '
        Me.fg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fg.BackColor = System.Drawing.SystemColors.Window
        ' Only a starting layout; the real columns come from the DataTable assigned as DataSource
        ' during Load.
        Me.fg.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fg.Location = New System.Drawing.Point(8, 32)
        Me.fg.Name = "fg"
        Me.fg.Size = New System.Drawing.Size(536, 280)
        Me.fg.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
            "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & _
            "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & _
            "Frozen{BackColor:Beige;}" & vbTab & _
            "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab & _
            "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab & _
            "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal2{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal5{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab)
        Me.fg.TabIndex = 0
        ' Dock Fill makes the grid fill painelEstoque, so the Anchor, Location and Size set above
        ' have no visible effect once it is added.
        Me.fg.Dock = DockStyle.Fill

        Me.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue

        Me.painelEstoque.Controls.Add(fg)

        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private Sub FormConsultaMovtoEstoque_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The session is copied into both this form and Classe so that DBRetornaValor and the
        ' SControle queries run on the same connection session.
        Sessao = BelvebexConecta.Default.Sessao
        Classe.Sessao = BelvebexConecta.Default.Sessao
        painelRodape.Visible = False

        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial

        Dim descEmpresa As String = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)
        tituloPrograma = Belvebex.Default.DescricaoPrograma
        Me.Text = tituloPrograma & " - " & descEmpresa
        ' Subtracting (day - 1) days gives the first day of the current month, e.g. on the 17th it
        ' subtracts 16 days and lands on the 1st.
        DataInicial_1.Text = DateTime.Now.AddDays(-(DateTime.Now.Day - 1)).ToShortDateString
        ' From the first of the month, add one month and go back one day to get the month's last
        ' day, e.g. March 1 becomes April 1 and then March 31.
        DataFinal_1.Text = DateTime.Now.AddDays(-(DateTime.Now.Day - 1)).AddMonths(1).AddDays(-1).ToShortDateString

        Dim Sql As String

        '---------------------------------------------------------------------------------------------------------------
        ' 1. Carrega filiais do cliente.
        '---------------------------------------------------------------------------------------------------------------
        Sql = "select to_char(lpad(b.empresa,3,'0')||lpad(b.filial,3,'0')) codigo_empresa, " & _
              " b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa " & _
              "from sist_empresa_usuario a, " & _
              " sist_empresa b " & _
              "where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " & BelvebexConecta.Default.CodigoUsuario
        Sql = Sql & " and b.empresa = " & _empresa
        Sql = Sql & " union all select '000000' codigo_empresa, 'Todas' nome_empresa from dual "
        Sql = Sql & " order by 2 "
        Belvebex.Default.PreencherC1Combo(cbFilial, "codigo_empresa", "nome_empresa", Sql)
        cbFilial.SelectedValue = "000000"

        '---------------------------------------------------------------------------------------------------------------
        ' 2. Carrega grupos.
        '---------------------------------------------------------------------------------------------------------------
        Sql = "select rpad(a.codigo,4,' ')||rpad(b.sub_grupo,4,' ') codigo, a.nome||' / '||b.nome descricao " & _
              " from admm_grupo a, admm_sub_grupo b " & _
              " where a.empresa = b.empresa " & _
              " and a.codigo = b.grupo " & _
              " and a.empresa = " & _empresa & _
              " union all select '00000000' codigo, 'Todos' descricao from dual  order by 2"
        Belvebex.Default.PreencherC1Combo(cbGrupoProduto, "codigo", "descricao", Sql)
        cbGrupoProduto.SelectedValue = "00000000"

        '---------------------------------------------------------------------------------------------------------------
        ' 3. Carrega famílias.
        '---------------------------------------------------------------------------------------------------------------
        Sql = "select codigo, nome from admm_familia_produto " & _
              " where empresa = " & _empresa & _
              " union all select -1 codigo, 'Todas' nome from dual  order by nome"
        Belvebex.Default.PreencherC1Combo(cbFamilia, "codigo", "nome", Sql)
        ' The sentinel -1 is numeric in the query, but Preenche compares SelectedValue.ToString
        ' with "-1", so both forms lead to the same check.
        cbFamilia.SelectedValue = "-1"

        '---------------------------------------------------------------------------------------------------------------
        ' 4. Carrega produtos.
        '---------------------------------------------------------------------------------------------------------------
        Sql = "select produto, desc_produto from v_enge_produto_cadastro a where a.empresa = " & _empresa
        Sql = Sql & " union all select '-1' produto, 'Todos' desc_produto from dual "
        Sql = Sql & " order by 2 "
        Belvebex.Default.PreencherC1Combo(cbProduto, "produto", "desc_produto", Sql)
        cbProduto.SelectedValue = "-1"

        '---------------------------------------------------------------------------------------------------------------
        ' 4. Carrega estoques.
        '---------------------------------------------------------------------------------------------------------------
        Sql = "select estoque, nome from esto_tipo "
        ' Two extra rows: -2 means stock 1 together with movements that have no stock, and -1
        ' means every stock; -2 is the default chosen just below.
        Sql = Sql & " union all select -2 estoque, 'Produtos para venda (Estoque 1)' nome from dual "
        Sql = Sql & " union all select -1 estoque, 'Todos estoques' nome from dual "
        Sql = Sql & " order by 2 "
        Belvebex.Default.PreencherC1Combo(cbEstoque, "estoque", "nome", Sql)
        cbEstoque.SelectedValue = "-2"

        '---------------------------------------------------------------------------------------------------------------
        ' 5. Carrega tipos de produtos.
        '---------------------------------------------------------------------------------------------------------------
        Sql = "select codigo, descricao from enge_produto_tipo"
        Sql = Sql & " union all select '-1' codigo, 'Todos os tipos' descricao from dual "
        Sql = Sql & " order by 2 "
        Belvebex.Default.PreencherC1Combo(cbTipoProduto, "codigo", "descricao", Sql)
        cbTipoProduto.SelectedValue = "-1"

        ' Running the query once here creates produtos_estoque with the query's columns,
        ' restricted to a fixed product code, so that the DataBindings and grid setup below find
        ' the table and its column names.
        Preenche(False)

        ' Every box is bound to the same DataTable, so they all show the fields of whichever row
        ' is current in that table's binding context.
        TxtDataSistema.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "data_sistema")
        TxtSeqEntradaSaida.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "seq_entrada_saida")
        TxtContaCusto.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "desc_conta_custo")
        TxtLocalConsumo.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "local_consumo")
        TxtLogin.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "login")
        TxtIPTerminal.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "ip")
        TxtPedido.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "pedido")
        TxtNotaFiscal.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "nota_fiscal")
        TxtRequisicao.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "requisicao")
        TxtAviso.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "aviso")
        TxtLoteContabil.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "lote_contabil")
        TxtFilialLote.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "filial_lote")
        TxtPercICMS.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "perc_icms")
        TxtPercIPI.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "perc_ipi")
        TxtSeqMovto.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "seq_movto")
        TxtLoteFabricacao.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "lote_fabricacao")
        TxtDataFabricacao.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "fabricacao")
        TxtDataValidade.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "validade_fabricacao")
        TxtOBS.DataBindings.Add("Text", ds.Tables("produtos_estoque"), "obs")

        ' The grid is emptied before the layout, styles and DataSource below are applied.
        fg.Tree.Clear()
        fg.Clear()

        fg.AllowSorting = AllowSortingEnum.None
        fg.AllowMerging = AllowMergingEnum.Nodes

        fg.SelectionMode = SelectionModeEnum.Cell

        ' Column 0 is the fixed row-header column; it is shrunk to a quarter of the default width.
        fg.Cols(0).Width = fg.Cols.DefaultSize \ 4

        fg.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Complete
        fg.Styles.Normal.Border.Style = BorderStyleEnum.Raised
        fg.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter
        ' Named styles used by _flex_OwnerDrawCell to color cells by movement type.
        fg.Styles.Add("Vermelho").ForeColor = Color.Red
        fg.Styles.Add("Azul").ForeColor = Color.Blue

        ' OwnerDraw mode makes the grid raise OwnerDrawCell for each cell, which is how the
        ' red/blue coloring is applied.
        fg.DrawMode = DrawModeEnum.OwnerDraw
        AddHandler fg.OwnerDrawCell, AddressOf _flex_OwnerDrawCell

        fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue

        ' Binding generates one grid column per query column in select order, starting at column 1
        ' after the fixed column; the captions below depend on that order.
        fg.DataSource = ds.Tables("produtos_estoque")
        ' The tree lines are drawn in column 1, the product description, and AllowMerging Nodes
        ' lets repeated node values merge.
        fg.Tree.Column = 1
        fg.AllowSorting = AllowSortingEnum.None
        fg.AllowAddNew = False
        fg.AllowDelete = False

        ' Captions are set by position and must match the select list built in Preenche, e.g.
        ' column 8 is a.pilha shown as "Local", and column 10 is tipo_movto, which the owner-draw
        ' handler reads.
        fg.Item(0, 1) = "Descrição do produto"
        fg.Item(0, 2) = "Código"
        fg.Item(0, 3) = "Un.uso"
        fg.Item(0, 4) = "Filial"
        fg.Item(0, 5) = "Data"
        fg.Item(0, 6) = "Histórico"
        fg.Item(0, 7) = "Documento"
        fg.Item(0, 8) = "Local"
        fg.Item(0, 9) = "Qtde"
        fg.Item(0, 10) = "Tipo movto"
        fg.Item(0, 11) = "Valor"
        fg.Item(0, 12) = "Estoque atual"
        fg.Item(0, 13) = "Saldo anterior"
        fg.Item(0, 14) = "Qtde entrada"
        fg.Item(0, 15) = "Valor entrada"
        fg.Item(0, 16) = "Qtde saída"
        fg.Item(0, 17) = "Valor saída"
        fg.Item(0, 18) = "Qtde saldo"
        fg.Item(0, 19) = "Valor saldo"
        fg.Item(0, 20) = "Valor ICMS"
        fg.Item(0, 21) = "Valor IPI"
        fg.Item(0, 22) = "Estoque"
        fg.Item(0, 23) = "login"
        fg.Item(0, 24) = "IP"
        fg.Item(0, 25) = "Pedido"
        fg.Item(0, 26) = "% ICMS"
        fg.Item(0, 27) = "OBS"
        fg.Item(0, 28) = "Conta custo"
        fg.Item(0, 29) = "Aviso"
        fg.Item(0, 30) = "NF"
        fg.Item(0, 31) = "Local consumo"
        fg.Item(0, 32) = "Terminal"
        fg.Item(0, 33) = "Data sistema"
        fg.Item(0, 34) = "Seq. movto"
        fg.Item(0, 35) = "Requisição"
        fg.Item(0, 36) = "Seq.entrada saida"
        fg.Item(0, 37) = "% IPI"
        fg.Item(0, 38) = "Lote contábil"
        fg.Item(0, 39) = "Filial lote"
        fg.Item(0, 40) = "Lote fabricação"
        fg.Item(0, 41) = "Data fabric."
        fg.Item(0, 42) = "Data validade"

        ' Columns are hidden by their data column names, so this part does not depend on column
        ' order; the hidden values stay readable from code and through the text boxes.
        fg.Cols("qtde_entrada").Visible = False
        fg.Cols("valor_entrada").Visible = False
        fg.Cols("qtde_saida").Visible = False
        fg.Cols("valor_saida").Visible = False
        fg.Cols("estoque").Visible = False
        fg.Cols("login").Visible = False
        fg.Cols("ip").Visible = False
        fg.Cols("pedido").Visible = False
        fg.Cols("perc_icms").Visible = False
        fg.Cols("obs").Visible = False
        fg.Cols("desc_conta_custo").Visible = False
        fg.Cols("aviso").Visible = False
        fg.Cols("nota_fiscal").Visible = False
        fg.Cols("local_consumo").Visible = False
        fg.Cols("terminal").Visible = False
        fg.Cols("data_sistema").Visible = False
        fg.Cols("seq_movto").Visible = False
        fg.Cols("requisicao").Visible = False
        fg.Cols("seq_entrada_saida").Visible = False
        fg.Cols("perc_ipi").Visible = False
        fg.Cols("lote_contabil").Visible = False
        fg.Cols("lote_fabricacao").Visible = False
        fg.Cols("fabricacao").Visible = False
        fg.Cols("validade_fabricacao").Visible = False
        fg.Cols("filial_lote").Visible = False
        fg.Cols("tipo_movto").Visible = False
        fg.Cols("saldo_anterior").Visible = False

        fg.AllowEditing = False

    End Sub
    '-----------------------------------------------------------------------------------------------------------
    ' Nome :    Preenche()
    ' Função: Preenche banco de dados de acordo com a seleção do filtro definido pelo usuário
    '-----------------------------------------------------------------------------------------------------------
    Private Sub Preenche(ByVal controle As Boolean)
        Dim selectEstoque As String = ""
        Dim selectFiltros As String = ""
        Dim codigoEstoque As String = "-1"
        ' Parameters are collected first and attached to the adapter's command after SQL_CONSULTA
        ' has created it.
        Dim parametros As New List(Of OracleParameter)

        Try
            ' Clearing keeps the table, its columns and all bindings, and only drops rows. On the
            ' first call the table does not exist yet, so the exception this raises is swallowed.
            ds.Tables("produtos_estoque").Clear()
        Catch

        End Try

        If controle = False Then

            ' This fixed product code replaces all combo filters on the load-time call.
            selectFiltros = "and a.produto = '----0000000'"
        Else

            Dim filial As Integer
            Dim loja As Integer

            Try

                ' The first three digits are the company part and the last three the branch, e.g.
                ' "001002" gives 1 and 2. A company part of 0 means the "Todas" row, so no branch
                ' filter is added.
                filial = Integer.Parse(cbFilial.SelectedValue.ToString.Substring(0, 3))
                loja = Integer.Parse(cbFilial.SelectedValue.ToString.Substring(3, 3))
                If filial <> 0 Then
                    ' Movements with no branch are kept together with those of the chosen branch.
                    selectFiltros = selectFiltros & " and (a.filial is null or a.filial = " & loja & ")"
                End If

            Catch

            End Try

            ' Each filter has its own Try, so a combo with no selection only skips its own clause
            ' and leaves the others in place.
            Try

                If cbFamilia.SelectedValue.ToString <> "-1" Then
                    selectFiltros = selectFiltros & " and b.familia_produto = :p_familia"
                    parametros.Add(New OracleParameter("p_familia", cbFamilia.SelectedValue.ToString))
                End If

            Catch

            End Try

            Try

                If cbGrupoProduto.SelectedValue.ToString <> "00000000" Then
                    Dim grupo As String = cbGrupoProduto.SelectedValue.ToString.Substring(0, 4).Trim
                    Dim subGrupo As String = cbGrupoProduto.SelectedValue.ToString.Substring(4, 4).Trim
                    selectFiltros = selectFiltros & " and b.grupo = :p_grupo and b.sub_grupo = :p_sub_grupo"
                    parametros.Add(New OracleParameter("p_grupo", grupo))
                    parametros.Add(New OracleParameter("p_sub_grupo", subGrupo))
                End If

            Catch

            End Try

            Try

                ' A name fragment takes priority over the product combo; when text is typed, the
                ' combo's product is ignored.
                If TxtParteNome.Text.Length > 0 Then
                    selectFiltros = selectFiltros & " and upper(b.desc_produto) like('%' || :p_parte_nome || '%')"
                    parametros.Add(New OracleParameter("p_parte_nome", TxtParteNome.Text.ToUpper))
                ElseIf cbProduto.SelectedValue.ToString <> "-1" Then
                    selectFiltros = selectFiltros & " and upper(a.produto) = :p_produto"
                    parametros.Add(New OracleParameter("p_produto", cbProduto.SelectedValue.ToString.ToUpper))
                End If

            Catch

            End Try

            Try
                ' The -2 row keeps stock 1 and stockless movements, and also makes the
                ' current-quantity column use stock 1. A specific stock is bound as a parameter
                ' and reused for that column. The -1 row leaves both open.
                If cbEstoque.SelectedValue.ToString = "-2" Then
                    selectFiltros &= " and (a.estoque is null or a.estoque = 1) "
                    codigoEstoque = "1"
                ElseIf cbEstoque.SelectedValue.ToString <> "-1" Then
                    selectFiltros = selectFiltros & " and a.estoque = :p_estoque"
                    parametros.Add(New OracleParameter("p_estoque", cbEstoque.SelectedValue.ToString))
                    codigoEstoque = cbEstoque.SelectedValue.ToString
                Else
                    codigoEstoque = "-1"
                End If

            Catch

            End Try

        End If

        Try

            ' This block and the document filter sit outside the controle test, so they also apply
            ' to the load-time call.
            If cbTipoProduto.SelectedValue.ToString <> "-1" Then
                selectFiltros = selectFiltros & " and b.tipo_produto = :p_tipo_produto"
                parametros.Add(New OracleParameter("p_tipo_produto", cbTipoProduto.SelectedValue.ToString))
            End If

        Catch

        End Try

        Try

            If TxtDocumento.Text.Length > 0 Then
                selectFiltros = selectFiltros & " and upper(a.documento) = :p_documento"
                parametros.Add(New OracleParameter("p_documento", TxtDocumento.Text.ToUpper))
            End If

        Catch

        End Try

        ' The date texts are inserted as quoted literals, so Oracle has to convert them using the
        ' session's date format; trunc drops the time part so that the final day is included
        ' whole.
        selectFiltros = selectFiltros & " and trunc(a.data) between '" & DataInicial_1.Text & "' and '" & DataFinal_1.Text & "'"

        ' The (+) outer joins keep movements that have no matching product, cost account or
        ' sector; valor takes the exit value when tipo_movto is 'S' and the entry value otherwise;
        ' qtde_atual comes from f_esto_qtde for the stock chosen through :p_codigo_estoque.
        selectEstoque = "select b.desc_produto, a.produto, b.unidade_uso, " & _
            " a.filial, a.data, a.desc_operacao||' - Estoque '||a.desc_nome_estoque historico, a.documento, a.pilha, a.qtde qtde_movto, " & _
            " a.tipo_movto, decode(a.tipo_movto, 'S', a.valor_saida, a.valor_entrada) valor, " & _
            " f_esto_qtde(a.empresa, a.filial, :p_codigo_estoque, a.produto) qtde_atual, " & _
            " a.saldo_anterior, a.qtde_entrada, a.valor_entrada, a.qtde_saida, a.valor_saida, a.qtde_saldo, a.valor_saldo, " & _
            " a.valor_do_icms, a.valor_ipi, a.estoque, f_sist_retorna_nome_usuario(a.login) login, a.ip, a.pedido, a.perc_icms, a.obs, d.titulo||' ('||a.conta_custo||')' desc_conta_custo, " & _
            " a.aviso, a.nota_fiscal, e.descricao||' ('||a.local_consumo||') ' local_consumo, a.terminal, a.data_sistema, " & _
            " a.seq_movto, a.requisicao, a.seq_entrada_saida, a.perc_ipi, a.lote_contabil, a.filial_lote, " & _
            " a.lote_fabricacao, to_char(a.fabricacao) fabricacao, to_char(a.validade_fabricacao) validade_fabricacao " & _
            " from v_esto_movto_completo a, v_enge_produto_cadastro b, cust_plano_contas d, rhum_setor e " & _
            " where a.empresa = b.empresa(+) " & _
            " and a.produto = b.produto(+) " & _
            " and a.empresa = d.empresa(+) " & _
            " and a.conta_custo = d.codigo(+) " & _
            " and a.empresa = e.empresa(+) " & _
            " and a.local_consumo = e.codigo(+) " & _
            " and a.empresa = " & _empresa & _
            " " & selectFiltros & _
            " order by b.desc_produto, a.data, a.seq_entrada_saida"

        ' Always added, because the select list uses :p_codigo_estoque on every call, including
        ' when it stays "-1".
        parametros.Add(New OracleParameter("p_codigo_estoque", codigoEstoque))

        adapterEstoque = SControle.SQL_CONSULTA(Sessao, selectEstoque)
        For Each parametro As OracleParameter In parametros
            adapterEstoque.SelectCommand.Parameters.Add(parametro)
        Next
        ' Fill appends to the existing produtos_estoque table, so the grid and text boxes bound to
        ' it update without being rebound.
        adapterEstoque.Fill(ds, "produtos_estoque")
    End Sub

    ''' <summary>
    ''' Toggles the panel holding the bound detail text boxes, which starts hidden at load.
    ''' </summary>
    Private Sub BtOutrasInformacoes_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If painelRodape.Visible = True Then
            painelRodape.Visible = False
        Else
            painelRodape.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' For data rows only, the date (5), quantity (9) and value (11) columns are drawn red when the
    ''' hidden tipo_movto column (10) holds "S" and blue for any other value; these indexes depend
    ''' on the select order in Preenche.
    ''' </summary>
    Private Sub _flex_OwnerDrawCell(ByVal sender As Object, ByVal e As OwnerDrawCellEventArgs)

        Dim tipoMovto As String = "S"

        If e.Row > 0 Then

            If e.Col = 5 OrElse e.Col = 9 OrElse e.Col = 11 Then

                ' Se o tipo de moviemntação for igual a 'S' pinta de vermelho, senão pinta de azul

                tipoMovto = fg.Item(e.Row, 10).ToString

                If tipoMovto = "S" Then
                    e.Style = fg.Styles("Vermelho")
                Else
                    e.Style = fg.Styles("Azul")
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Reruns the query with every filter applied; the grid refreshes because it is bound to the
    ''' same DataTable that Preenche refills.
    ''' </summary>
    Private Sub BtConsultar_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Preenche(True)
        Exit Sub

    End Sub

    ''' <summary>
    ''' Sets the typed code as the product combo's value. If no item has that value, the combo shows
    ''' no text, so the user is warned and both the combo and the text box go back to "all".
    ''' </summary>
    Private Sub TxtCodigoProduto_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Try

            If TxtCodigoProduto.Text.Length > 0 Then

                Me.cbProduto.SelectedValue = TxtCodigoProduto.Text

                If cbProduto.Text.Length = 0 Then
                    MessageBox.Show("Código de produto não existe.")
                    cbProduto.SelectedValue = "-1"
                    TxtCodigoProduto.Text = ""
                End If
            End If

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Saves the grid as it is displayed to the chosen file. Any failure while saving only produces
    ''' the permission message.
    ''' </summary>
    Private Sub BtExportarExcel_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            DialogoBox.FileName = "Rel0143.xls"
            DialogoBox.Filter = "Arquivos de Excel |*.xls"

            If DialogoBox.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' Guards against an empty file name before the export starts.
                If DialogoBox.FileName.ToString.Length > 0 Then
                    Me.Cursor = Cursors.WaitCursor
                    Me.fg.SaveExcel(DialogoBox.FileName.ToString)
                    Me.Cursor = Cursors.Default
                    MessageBox.Show("Planilha exportada com sucesso")
                End If
            End If

        Catch

            MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada")

        End Try

    End Sub

    ''' <summary>
    ''' Prints the grid with a preview, fitted to the page width, using small Arial Narrow fonts for
    ''' the header and footer.
    ''' </summary>
    Private Sub BtImprimir_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim flags As C1.Win.C1FlexGrid.PrintGridFlags = PrintGridFlags.FitToPageWidth Or PrintGridFlags.ShowPreviewDialog

        Me.fg.PrintParameters.HeaderFont = New System.Drawing.Font("Arial Narrow", 6, FontStyle.Bold)
        Me.fg.PrintParameters.FooterFont = New System.Drawing.Font("Arial Narrow", 6, FontStyle.Italic)

        Dim DescEmpresa As String = ""
        DescEmpresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)
        ' Tab characters split the header and footer into their separate sections. {0} and {1} are
        ' filled with the page number and page count. The dates come from parsing the filter texts
        ' again, so that text has to be a valid date for printing to work.
        Me.fg.PrintGrid("rel0217", flags, DescEmpresa & "  [0217] Faturamento no período de: " & Convert.ToDateTime(DataInicial_1.Text).ToShortDateString & " à " & Convert.ToDateTime(DataFinal_1.Text).ToShortDateString & vbTab & vbTab & "Impresso em: " & Convert.ToDateTime(DateTime.Now).ToString, vbTab & " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")

    End Sub

End Class
