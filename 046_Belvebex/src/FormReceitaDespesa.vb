' Builds a revenue and expense report in three C1FlexGrid views: a list of individual entries
' (analytic), totals per account (grouped), and a month-by-month table (synthetic). Each builder
' calls an Oracle stored procedure with the company, branch, period, date type and supplier
' filters taken from the form, and fills its grid. UpdateTotals then adds tree subtotals per
' account level, a percent loop fills the share column, and Totais can append receita, despesa and
' resultado rows. The shared helpers and buttons (totals, contract, expand, colors, export, print)
' choose their grid by which tab is selected when they run, not by which grid was last built. The
' fields valorReceita, valorDespesa, maxNiveis, nivelContraido and mostraCores carry state from a
' builder to those later calls.
Imports C1.Win.C1FlexGrid

''' <summary>
''' Meant to be reached through Default, which keeps one live instance and drops it when the form
''' closes. The constructor adds the three grids, and the Load handler fills the filters and builds
''' the analytic grid.
''' </summary>
Public Class FormReceitaDespesa
    ''' <summary>
    ''' All three grids are created in InicializaFlex, not by the designer: _flex shows the analytic
    ''' entries, fg the monthly table bound to dt, and fgAgrupador the grouped totals, each in its
    ''' own tab panel.
    ''' </summary>
    Dim _flex, fg, fgAgrupador As C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' Every GetDataSource call replaces this with a new adapter, so only the last one is kept.
    ''' </summary>
    Dim adapter As System.Data.OracleClient.OracleDataAdapter
    ''' <summary>
    ''' GetDataSource fills ds under the table name EMP and points dt at that table, so
    ''' valoresTotais and the synthetic grid read whatever the last GetDataSource call loaded.
    ''' </summary>
    Dim ds As New DataSet
    Dim dt As New DataTable
    ''' <summary>
    ''' Per-month totals of the synthetic report. valoresTotais writes indexes 1 to 12 and the
    ''' percent loop in PlanilhaSintetico divides by them; index 0 is never written.
    ''' </summary>
    Dim totalMes(12) As Double
    ''' <summary>
    ''' Database helper used for connections, commands and single-value queries. Load gives it the
    ''' session before any of these run.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    ''' <summary>
    ''' Backing field of Default, reset to Nothing by defaultInstance_FormClosed.
    ''' </summary>
    Private Shared defaultInstance As FormReceitaDespesa
    ''' <summary>
    ''' Color toggles that MostrarCores reads and flips. mostraCores serves both the analytic and
    ''' the synthetic grid, and mostraCoresAgrupado serves only the grouped one.
    ''' </summary>
    Private mostraCores, mostraCoresAgrupado As Boolean
    ''' <summary>
    ''' Deepest account level of cust_plano_contas for the grouped grid. PlanilhaAgrupadora sets it,
    ''' and UpdateTotals then lowers it by one and caps it at 5.
    ''' </summary>
    Private maxNiveisAgrupado As Integer
    ''' <summary>
    ''' Running sums of tipo 0 and tipo 1 values. Each builder resets them, and the percent loops
    ''' and Totais read them; valoresTotais reuses valorDespesa for its twelve-month sum.
    ''' </summary>
    Private valorReceita, valorDespesa As Double
    ''' <summary>
    ''' Same role as maxNiveisAgrupado, for the analytic grid; the synthetic branch of bt_expandir
    ''' also reads it.
    ''' </summary>
    Private maxNiveis As Integer
    ''' <summary>
    ''' Tree level that bt_contrair last showed, shared by the analytic and synthetic grids.
    ''' Builders set it one above the deepest subtotal level, so the first contract click shows that
    ''' level.
    ''' </summary>
    Private nivelContraido As Integer = 1
    ''' <summary>
    ''' Counterpart of nivelContraido for the grouped grid.
    ''' </summary>
    Private nivelContraidoAgrupado As Integer = 1

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Runs after InitializeComponent because it adds the grids to painelGradeAnalitico,
        ' painelGradeSintetico and painelAgrupador, which the designer code creates.
        InicializaFlex()
    End Sub
    ' Inicializando componentes
    Private Sub InicializaFlex()

        ' Analítico
        _flex = New C1.Win.C1FlexGrid.C1FlexGrid()
        ' BeginInit and EndInit batch the property changes below. The SuspendLayout here pairs
        ' with the ResumeLayout(False) at the end of the method, after all three grids are added.
        _flex.BeginInit()
        Me.SuspendLayout()
        _flex.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or _
                System.Windows.Forms.AnchorStyles.Bottom) _
                Or (System.Windows.Forms.AnchorStyles.Left _
                Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        _flex.BackColor = System.Drawing.SystemColors.Window
        _flex.ColumnInfo = "10,1,0,0,0,75,Columns:"
        _flex.Location = New System.Drawing.Point(8, 32)
        _flex.Name = "_flex"
        _flex.Size = New System.Drawing.Size(536, 280)
        ' Tab-separated style definitions. The Subtotal0 to Subtotal5 entries are the node styles
        ' that MostrarCores later recolors, one per subtotal level.
        _flex.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab &
                "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab &
                "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab &
                "Frozen{BackColor:Beige;}" & vbTab &
                "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab &
                "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab &
                "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab &
                "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab &
                "Subtotal2{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab &
                "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab &
                "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab &
                "Subtotal5{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab)
        _flex.TabIndex = 0
        ' Dock Fill stretches the grid over its panel, so once the grid is parented it overrides
        ' the Location, Size and Anchor set above.
        _flex.Dock = System.Windows.Forms.DockStyle.Fill
        _flex.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' The grid is parented before EndInit, so it is laid out inside the analytic tab's panel.
        painelGradeAnalitico.Controls.Add(_flex)
        _flex.EndInit()

        ' sintético
        fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        fg.BeginInit()
        fg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or _
                System.Windows.Forms.AnchorStyles.Bottom) _
                Or (System.Windows.Forms.AnchorStyles.Left _
                Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        fg.BackColor = System.Drawing.SystemColors.Window
        fg.ColumnInfo = "10,1,0,0,0,75,Columns:"
        fg.Location = New System.Drawing.Point(8, 32)
        fg.Name = "_flexSintetico"
        fg.Size = New System.Drawing.Size(536, 280)
        fg.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab &
                "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab &
                "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab &
                "Frozen{BackColor:Beige;}" & vbTab &
                "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab &
                "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab &
                "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab &
                "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab &
                "Subtotal2{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab &
                "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab &
                "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab &
                "Subtotal5{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab)
        fg.TabIndex = 0
        fg.Dock = System.Windows.Forms.DockStyle.Fill
        fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        painelGradeSintetico.Controls.Add(fg)
        fg.EndInit()

        ' The grouped grid repeats the same setup and goes into painelAgrupador.
        fgAgrupador = New C1.Win.C1FlexGrid.C1FlexGrid()
        fgAgrupador.BeginInit()
        fgAgrupador.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or _
                                System.Windows.Forms.AnchorStyles.Bottom) _
                               Or (System.Windows.Forms.AnchorStyles.Left _
                               Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        fgAgrupador.BackColor = System.Drawing.SystemColors.Window
        fgAgrupador.ColumnInfo = "10,1,0,0,0,75,Columns:"
        fgAgrupador.Location = New System.Drawing.Point(8, 32)
        fgAgrupador.Name = "_flexSintetico"
        fgAgrupador.Size = New System.Drawing.Size(536, 280)
        fgAgrupador.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab &
                "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab &
                "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab &
                "Frozen{BackColor:Beige;}" & vbTab &
                "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab &
                "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab &
                "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab &
                "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab &
                "Subtotal2{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab &
                "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab &
                "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab &
                "Subtotal5{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab)
        fgAgrupador.TabIndex = 0
        fgAgrupador.Dock = System.Windows.Forms.DockStyle.Fill
        fgAgrupador.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        painelAgrupador.Controls.Add(fgAgrupador)
        fgAgrupador.EndInit()

        ' **********************************************************
        Me.ResumeLayout(False)
    End Sub


    ''' <summary>
    ''' Creates one shared instance on first use and hooks FormClosed. After the user closes the
    ''' form, the next access builds a fresh one instead of returning the disposed form.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormReceitaDespesa
        Get
            If (defaultInstance Is Nothing) Then
                defaultInstance = New FormReceitaDespesa()
                AddHandler defaultInstance.FormClosed, New FormClosedEventHandler(AddressOf defaultInstance_FormClosed)

            End If

            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

    ''' <summary>
    ''' Prepares the filters and builds the first report. It sets the session, appends the company
    ''' name to the title, fills the branch and date-type combos, defaults the period to the current
    ''' month, hooks the double-click handler and runs PlanilhaDespesas.
    ''' </summary>
    Private Sub FormReceitaDespesa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sqlFilial As String

        ' faz a conexão
        Classe.Sessao = BelvebexConecta.Default.Sessao

        ' exibir no form o nome da empresa conectada
        Dim nome_empresa As String
        ' This is the first database call, so it must come after the Sessao assignment. The
        ' fantasia(empresa/filial) text it returns is appended to the caption after a dash.
        Me.Text = Me.Text & " - " & Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & BelvebexConecta.Default.CodigoEmpresa & " and filial = " & BelvebexConecta.Default.CodigoFilial)

        ' Lists the branches of the current company that the user may access, plus a row with code
        ' -1 meaning all branches. The order by 2 sorts the list by display name.
        sqlFilial = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa " & _
            "from sist_empresa_usuario a, sist_empresa b " & _
            "where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " & BelvebexConecta.Default.CodigoUsuario & _
            " and b.empresa = " & BelvebexConecta.Default.CodigoEmpresa & _
            " union all" & _
            " select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual " & _
                " order by 2"
        Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", sqlFilial)
        ' The D suffix makes -1 a Decimal, the type OracleClient returns for NUMBER columns, so
        ' the combo can match the all-branches item. The builders pass this value as
        ' p_filial_escolhida.
        cbFilial.SelectedValue = -1D

        ' The variable is reused to hold a fixed list of five date types built from dual. Codes 1
        ' to 5 go to p_tipo_data_filtrar, and the list is sorted by description.
        nome_empresa = "select 1 codigo, 'Vencimento' descricao from dual " & _
                "union all " & _
                " select 2 codigo, 'Emissão' descricao from dual " & _
                "union all " & _
                " select 3 codigo, 'Data de cadastro' descricao from dual " & _
                "union all " & _
                " select 4 codigo, 'Data entrada nota' descricao from dual " & _
                "union all " & _
                " select 5 codigo, 'Data de custo' descricao from dual " & _
                " order by 2"
        Belvebex.Default.PreencherCbo(cbFiltrarData, "codigo", "descricao", nome_empresa)
        ' Code 1, the due date, is the default date filter.
        cbFiltrarData.SelectedValue = 1D

        ' Subtracting Day minus 1 days lands on the first of the month: on 15 March it subtracts
        ' 14 days, giving 1 March.
        data_inicial.Text = Date.Now.AddDays((Date.Now.Day - 1) * -1).ToShortDateString
        ' One month forward from the first, minus one day, is the last day of the month: 1
        ' February 2024 gives 29 February 2024.
        data_final.Text = Date.Now.AddDays((Date.Now.Day - 1) *
                    -1).AddMonths(1).AddDays(-1).ToShortDateString

        ' Hooked here rather than with Handles because _flex is created in code. The handler acts
        ' only while the analytic tab is selected.
        AddHandler _flex.BeforeDoubleClick, AddressOf ReceitaDespesa_BeforeDoubleClick
        ' The analytic grid is built only after the filters have values, since the procedure reads
        ' them.
        PlanilhaDespesas()


    End Sub

    ' Monta a planilha do relatório com as despesas
    Private Sub PlanilhaDespesas()
        ' Shows a busy cursor for the whole build. It is restored once the grid is finished, which
        ' also happens after a database error shown in the Catch.
        System.Windows.Forms.Cursor.Current = Cursors.AppStarting
        Me.Cursor = Cursors.AppStarting
        Dim conexao As System.Data.OracleClient.OracleConnection
        conexao = Classe.ConexaoBanco
        Dim valor As Double = 0
        ' Both sums start at 0 because the percent loop and Totais read them after this build.
        valorReceita = 0
        valorDespesa = 0
        Dim sqlMax As String = ""
        Dim nivel As Decimal
        ' estabelece o número de colunas no grid do analítico
        _flex.Cols.Count = 15
        ' Keeping only the header row drops the previous build, including its subtotal and total
        ' rows, before new rows are appended.
        _flex.Rows.Count = 1
        _flex(0, 1) = "Contas totalizadas"
        _flex(0, 2) = "Nível 2"
        _flex(0, 3) = "Nível 3"
        _flex(0, 4) = "Nível 4"
        _flex(0, 5) = "Nível 5"
        _flex(0, 6) = "Conta do lançamento"
        _flex(0, 7) = "Histórico/Fornecedor"
        _flex(0, 8) = "Docto"
        _flex(0, 9) = "Data"
        _flex(0, 10) = "NF"
        _flex(0, 11) = "Valor"
        _flex(0, 12) = "%"
        _flex(0, 13) = "Filial"
        _flex(0, 14) = "Tipo"
        ' Column 14 keeps the tipo code for ReceitaDespesa_BeforeDoubleClick while staying out of
        ' view.
        _flex.Cols(14).Visible = False

        ' The connection is opened before the command is built, and the Finally below closes and
        ' disposes it whether or not reading succeeds.
        conexao.Open()
        Dim oraComando As System.Data.OracleClient.OracleCommand
        ' The procedure returns its rows through the cur_despesas output cursor, and ExecuteReader
        ' exposes that cursor as the reader's result set.
        oraComando = Classe.ConexaoComando("pkgBelvebex.p_despesa_custos")
        oraComando.Connection = conexao
        oraComando.CommandType = CommandType.StoredProcedure
        oraComando.Parameters.Add("p_empresa", OracleClient.OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoEmpresa
        oraComando.Parameters.Add("p_filial", OracleClient.OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoFilial
        ' The selected branch, -1 for all, is passed alongside the logged-in company and branch.
        oraComando.Parameters.Add("p_filial_escolhida", OracleClient.OracleType.Number, 20).Value = cbFilial.SelectedValue
        oraComando.Parameters.Add("p_data_inicial", OracleClient.OracleType.DateTime).Value = data_inicial.Text
        oraComando.Parameters.Add("p_data_final", OracleClient.OracleType.DateTime).Value = data_final.Text
        ' No account filter: DBNull sends SQL NULL for p_conta.
        oraComando.Parameters.Add("p_conta", OracleClient.OracleType.Number, 20).Value = DBNull.Value
        oraComando.Parameters.Add("p_tipo_data_filtrar", OracleClient.OracleType.Number, 20).Value = cbFiltrarData.SelectedValue
        ' Text typed in TxtParteNome goes to p_fornecedor as is, and is empty when nothing is
        ' typed.
        oraComando.Parameters.Add("p_fornecedor", OracleClient.OracleType.VarChar, 100).Value = TxtParteNome.Text
        ' The output cursor parameter must be declared before ExecuteReader so the procedure's
        ' rows can be read.
        oraComando.Parameters.Add("cur_despesas", OracleClient.OracleType.Cursor).Direction = ParameterDirection.Output

        ' count always equals the index of the row AddItem just appended, because row 0 is the
        ' header and the read loop only adds rows at the end.
        Dim count As Integer = 1
        ' Rows above linha use valorReceita as the percent divisor, so linha marks the boundary.
        ' It stays -1 until a row with a codigo_conta other than 0 arrives.
        Dim linha As Integer = -1
        Dim nivel_lancamento As Integer = 0
        ' nivel_1 to nivel_5 hold the code and description of the current ancestor at each account
        ' level. They become columns 1 to 5 of every entry row, so Subtotal can group on them.
        Dim nivel_1 As String = ""
        Dim nivel_2 As String = ""
        Dim nivel_3 As String = ""
        Dim nivel_4 As String = ""
        Dim nivel_5 As String = ""

        sqlMax = "select max(a.nivel) from cust_plano_contas a " & _
            " where a.empresa = " & BelvebexConecta.Default.CodigoEmpresa
        ' The company's deepest account level decides how many subtotal levels UpdateTotals
        ' creates; UpdateTotals lowers this value by one and caps it at 5.
        nivel = Classe.RetornaNumero(sqlMax)
        maxNiveis = nivel

        Dim oraReader As OracleClient.OracleDataReader
        Try
            oraReader = Classe.DBReader
            ' ExecuteReader replaces the reader from Classe.DBReader, and only the command's
            ' reader is read below.
            oraReader = oraComando.ExecuteReader

            While oraReader.Read

                valor = Convert.ToDouble(oraReader("valor").ToString)

                ' se é o primeiro valor não totalizado
                If oraReader("codigo_conta").ToString <> "0" Then
                    ' Example: if the first nonzero codigo_conta arrives when the grid holds the
                    ' header and three rows, Rows.Count is 4 and linha becomes 6. Rows 0 to 5 then
                    ' divide by valorReceita in the percent loop when Check_receitas is checked.
                    If linha = -1 Then
                        linha = _flex.Rows.Count + 2
                    End If
                End If

                ' verifica qual o nível da conta
                nivel_lancamento = Convert.ToInt32(oraReader("nivel").ToString)

                ' A row for account level k sets nivel_k and clears the deeper levels, so each
                ' entry carries only its current ancestors; codigo_conta 0 counts as level 1.
                ' Example: level 1 row 10, level 2 row 11 and level 3 row 111 fill nivel_1 to
                ' nivel_3, and a later level 2 row 12 replaces nivel_2 and clears nivel_3.
                If oraReader("codigo_conta").ToString = "0" OrElse _
                            nivel_lancamento = 1 Then
                    nivel_1 = oraReader("codigo_conta").ToString & " - " & oraReader("descricao_conta").ToString
                    nivel_2 = "" : nivel_3 = "" : nivel_4 = "" : nivel_5 = ""

                ElseIf nivel_lancamento = 2 Then
                    nivel_2 = oraReader("codigo_conta").ToString &
                            " - " & oraReader("descricao_conta").ToString
                    nivel_3 = "" : nivel_4 = "" : nivel_5 = ""
                ElseIf nivel_lancamento = 3 Then
                    nivel_3 = oraReader("codigo_conta").ToString &
                            " - " & oraReader("descricao_conta").ToString
                    nivel_4 = "" : nivel_5 = ""
                ElseIf nivel_lancamento = 4 Then
                    nivel_4 = oraReader("codigo_conta").ToString &
                        " - " & oraReader("descricao_conta").ToString
                    nivel_5 = ""
                ElseIf nivel_lancamento = 5 Then
                    ' Level 5 clears nothing because no deeper column exists. A level above 5
                    ' changes none of the five strings.
                    nivel_5 = oraReader("codigo_conta").ToString &
                        " - " & oraReader("descricao_conta").ToString
                End If

                ' Only positive values are listed. tipo 1 rows qualify on their own, and tipo 0
                ' rows qualify only when Check_receitas is checked.
                If valor > 0 Then
                    If (Convert.ToInt16(oraReader("tipo").ToString) = 0 AndAlso Check_receitas.Checked) OrElse _
                        (Convert.ToInt16(oraReader("tipo").ToString) = 1) Then
                        ' Rows with an empty data field are skipped, which also keeps them out of
                        ' valorReceita and valorDespesa.
                        If oraReader("data").ToString.Length > 0 Then

                            Dim linhaFlex As String
                            ' The leading tab leaves column 0 empty for the row number, and the
                            ' five level strings fill columns 1 to 5. The double tab leaves column
                            ' 12 empty for the percentage computed later, and filial and tipo land
                            ' in columns 13 and 14.
                            linhaFlex = vbTab & nivel_1 &
                                vbTab & nivel_2 &
                                vbTab & nivel_3 &
                                vbTab & nivel_4 &
                                vbTab & nivel_5 &
                                vbTab & oraReader("codigo_conta").ToString & " - " & oraReader("descricao_conta").ToString &
                                vbTab & oraReader("historico").ToString &
                                vbTab & oraReader("docto").ToString &
                                vbTab & oraReader("data").ToString &
                                vbTab & oraReader("docto_entrada").ToString &
                                vbTab & valor.ToString("###,###,##0.00") &
                                vbTab & vbTab & oraReader("filial").ToString &
                                vbTab & oraReader("tipo").ToString

                            _flex.AddItem(linhaFlex)

                            ' The number in column 0 later tells the percent loop which rows are
                            ' entries rather than subtotal or total rows.
                            _flex(count, 0) = count
                            count += 1

                            ' tipo 0 adds to valorReceita and tipo 1 to valorDespesa.
                            If Convert.ToInt16(oraReader("tipo").ToString) = 0 Then
                                valorReceita += valor
                            Else
                                valorDespesa += valor
                            End If
                        End If
                    End If
                End If
            End While
        Catch ex As Exception
            ' On an error, the message shows the full exception text. The Finally still runs, and
            ' the build continues with whatever rows were already added.
            oraComando.Dispose()
            conexao.Close()
            conexao.Dispose()
            MessageBox.Show("Erro: " & ex.ToString)
        Finally
            ' Cleanup here runs on both paths, after the Catch has already closed and disposed the
            ' same objects when an error occurred.
            oraComando.Dispose()
            conexao.Close()
            conexao.Dispose()
        End Try

        ' coloca no formato de árvore a primeira coluna
        _flex.AllowDragging = 0
        ' Column 0 only carries the row numbers, so it is narrowed to a third of the default
        ' column width; integer division drops the remainder.
        _flex.Cols(0).WidthDisplay = _flex.Cols.DefaultSize \ 3
        ' The tree outline of the subtotal nodes is drawn in column 1.
        _flex.Tree.Column = 1

        ' Subtotals are added before the percent loop so node rows also get a percentage of their
        ' summed column 11.
        UpdateTotals()

        ' Levels 2 to 5 are hidden once the nodes exist, because after grouping the tree shows
        ' them.
        _flex.Cols(2).Visible = False
        _flex.Cols(3).Visible = False
        _flex.Cols(4).Visible = False
        _flex.Cols(5).Visible = False
        ' These fixed widths replace the widths that AutoSizeCols set inside UpdateTotals for the
        ' listed columns.
        _flex.Cols(1).Width = 260
        _flex.Cols(6).Width = 180
        _flex.Cols(7).Width = 240
        _flex.Cols(8).Width = 90
        _flex.Cols(11).Width = 100
        _flex.Cols(12).Width = 70

        ' Coloca no campo percentual a % para cada linha com conta lançamento
        For lin As Integer = 0 To _flex.Rows.Count - 1
            ' The Try skips any row whose column 11 does not convert, such as the header text
            ' Valor. A zero divisor does not reach the Catch, since Double division gives infinity
            ' or NaN instead of throwing.
            Try
                Dim percentual As Double = 0
                ' When Check_receitas is checked, rows above linha divide by valorReceita and the
                ' rest by valorDespesa; when it is unchecked, every row divides by valorDespesa.
                ' Example: a row of 250 with valorDespesa 1000 gets 0.25, shown as 25.00% by the
                ' column format.
                If Check_receitas.Checked AndAlso lin < linha Then
                    percentual = Convert.ToDouble(_flex(lin, 11)) / valorReceita
                Else
                    percentual = Convert.ToDouble(_flex(lin, 11)) / valorDespesa
                End If
                _flex(lin, 12) = percentual
                ' Entry rows carry a row number, so their copy of the level-1 text in column 1 is
                ' blanked. Rows without a number keep column 1.
                If _flex(lin, 0).ToString.Length > 0 Then
                    _flex(lin, 1) = ""
                End If
            Catch
            End Try
        Next

        ' The value is stored as a fraction, and the % in the format multiplies it by 100 for
        ' display.
        _flex.Cols(12).Format = "###,##0.00%"

        ' Totais runs after the percent loop, so its receita, despesa and resultado rows get no
        ' percentage.
        Totais()

        ' não permite a edição
        _flex.AllowEditing = False

        ' UpdateTotals has already lowered maxNiveis. A deepest account level of 4 gives maxNiveis
        ' 3 and nivelContraido 4, so the first contract click shows level 3.
        nivelContraido = maxNiveis + 1
        mostraCores = False
        ' mostraCores is reset first, so MostrarCores applies the colored palette to the selected
        ' tab's grid after every build and sets the flag back to True.
        MostrarCores()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ' Monta a planilha agrupadora (último form de custos)
    Private Sub PlanilhaAgrupadora()
        ' Builds the grouped grid with the same read loop as PlanilhaDespesas, but from the
        ' p_1097_agrupador procedure. It has nine columns (levels, account, value, percent) and no
        ' historico, document, date or branch columns.
        System.Windows.Forms.Cursor.Current = Cursors.AppStarting
        Me.Cursor = Cursors.AppStarting
        Dim conexao As System.Data.OracleClient.OracleConnection
        conexao = Classe.ConexaoBanco
        Dim valor As Double = 0
        valorReceita = 0
        valorDespesa = 0
        Dim sqlMax As String = ""
        Dim nivel As Decimal
        ' estabelece o número de colunas no grid do agrupador
        fgAgrupador.Cols.Count = 9
        ' Keeping only the header row drops any previous grouped build.
        fgAgrupador.Rows.Count = 1
        fgAgrupador(0, 1) = "Contas totalizadas"
        fgAgrupador(0, 2) = "Nível 2"
        fgAgrupador(0, 3) = "Nível 3"
        fgAgrupador(0, 4) = "Nível 4"
        fgAgrupador(0, 5) = "Nível 5"
        fgAgrupador(0, 6) = "Conta do lançamento"
        fgAgrupador(0, 7) = "Valor"
        fgAgrupador(0, 8) = "%"

        conexao.Open()
        Dim oraComando As System.Data.OracleClient.OracleCommand
        oraComando = Classe.ConexaoComando("pkgBelvebex.p_1097_agrupador")
        oraComando.Connection = conexao
        oraComando.CommandType = CommandType.StoredProcedure
        oraComando.Parameters.Add("p_empresa", OracleClient.OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoEmpresa
        oraComando.Parameters.Add("p_filial", OracleClient.OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoFilial
        ' The branch is fixed at -1, the all-branches code of the combo, so cbFilial does not
        ' affect this report.
        oraComando.Parameters.Add("p_filial_escolhida", OracleClient.OracleType.Number, 20).Value = "-1"
        oraComando.Parameters.Add("p_data_inicial", OracleClient.OracleType.DateTime).Value = data_inicial.Text
        oraComando.Parameters.Add("p_data_final", OracleClient.OracleType.DateTime).Value = data_final.Text
        oraComando.Parameters.Add("p_conta", OracleClient.OracleType.Number, 20).Value = DBNull.Value
        oraComando.Parameters.Add("p_tipo_data_filtrar", OracleClient.OracleType.Number, 20).Value = cbFiltrarData.SelectedValue
        oraComando.Parameters.Add("p_fornecedor", OracleClient.OracleType.VarChar, 100).Value = TxtParteNome.Text
        oraComando.Parameters.Add("cur_despesas", OracleClient.OracleType.Cursor).Direction = ParameterDirection.Output

        Dim count As Integer = 1
        Dim linha As Integer = -1
        Dim nivel_lancamento As Integer = 0
        Dim nivel_1 As String = ""
        Dim nivel_2 As String = ""
        Dim nivel_3 As String = ""
        Dim nivel_4 As String = ""
        Dim nivel_5 As String = ""

        sqlMax = "select max(a.nivel) from cust_plano_contas a " & _
            " where a.empresa = " & BelvebexConecta.Default.CodigoEmpresa
        nivel = Classe.RetornaNumero(sqlMax)
        ' Stored in maxNiveisAgrupado so the grouped grid's subtotal depth and contract state stay
        ' separate from the analytic grid's.
        maxNiveisAgrupado = nivel

        Dim oraReader As OracleClient.OracleDataReader
        Try
            oraReader = Classe.DBReader
            oraReader = oraComando.ExecuteReader

            While oraReader.Read

                valor = Convert.ToDouble(oraReader("valor").ToString)

                ' se é o primeiro valor não totalizado
                If oraReader("codigo_conta").ToString <> "0" Then
                    If linha = -1 Then
                        linha = fgAgrupador.Rows.Count + 2
                    End If
                End If

                ' verifica qual o nível da conta
                nivel_lancamento = Convert.ToInt32(oraReader("nivel").ToString)

                ' Same level bookkeeping as the analytic loop: level k sets nivel_k and clears the
                ' deeper strings.
                If oraReader("codigo_conta").ToString = "0" OrElse _
                            nivel_lancamento = 1 Then
                    nivel_1 = oraReader("codigo_conta").ToString & " - " & oraReader("descricao_conta").ToString
                    nivel_2 = "" : nivel_3 = "" : nivel_4 = "" : nivel_5 = ""

                ElseIf nivel_lancamento = 2 Then
                    nivel_2 = oraReader("codigo_conta").ToString &
                            " - " & oraReader("descricao_conta").ToString
                    nivel_3 = "" : nivel_4 = "" : nivel_5 = ""
                ElseIf nivel_lancamento = 3 Then
                    nivel_3 = oraReader("codigo_conta").ToString &
                            " - " & oraReader("descricao_conta").ToString
                    nivel_4 = "" : nivel_5 = ""
                ElseIf nivel_lancamento = 4 Then
                    nivel_4 = oraReader("codigo_conta").ToString &
                        " - " & oraReader("descricao_conta").ToString
                    nivel_5 = ""
                ElseIf nivel_lancamento = 5 Then
                    nivel_5 = oraReader("codigo_conta").ToString &
                        " - " & oraReader("descricao_conta").ToString
                End If

                If valor > 0 Then
                    ' Same filter as the analytic loop, except that rows without a data value are
                    ' not skipped here.
                    If (Convert.ToInt16(oraReader("tipo").ToString) = 0 AndAlso Check_receitas.Checked) OrElse _
                        (Convert.ToInt16(oraReader("tipo").ToString) = 1) Then

                        Dim linhaFlex As String
                        ' Column 0 is left empty for the row number, columns 1 to 5 hold the
                        ' levels, 6 the account and 7 the value. The trailing tab leaves column 8
                        ' for the percentage.
                        linhaFlex = vbTab & nivel_1 &
                            vbTab & nivel_2 &
                            vbTab & nivel_3 &
                            vbTab & nivel_4 &
                            vbTab & nivel_5 &
                            vbTab & oraReader("codigo_conta").ToString & " - " & oraReader("descricao_conta").ToString &
                            vbTab & valor.ToString("###,###,##0.00") &
                            vbTab

                        fgAgrupador.AddItem(linhaFlex)

                        fgAgrupador(count, 0) = count
                        count += 1

                        If Convert.ToInt16(oraReader("tipo").ToString) = 0 Then
                            valorReceita += valor
                        Else
                            valorDespesa += valor
                        End If
                    End If
                End If
            End While
        Catch ex As Exception
            oraComando.Dispose()
            conexao.Close()
            conexao.Dispose()
            MessageBox.Show("Erro: " & ex.ToString)
        Finally
            oraComando.Dispose()
            conexao.Close()
            conexao.Dispose()
        End Try

        ' coloca no formato de árvore a primeira coluna
        fgAgrupador.AllowDragging = 0

        fgAgrupador.Cols(0).WidthDisplay = fgAgrupador.Cols.DefaultSize \ 3
        fgAgrupador.Tree.Column = 1

        ' UpdateTotals picks its branch from the selected tab, so grouped subtotals are built only
        ' when the grouped tab is selected.
        UpdateTotals()

        ' Level columns 2 to 5 are hidden, and the fixed widths override the AutoSizeCols run
        ' inside UpdateTotals.
        fgAgrupador.Cols(2).Visible = False
        fgAgrupador.Cols(3).Visible = False
        fgAgrupador.Cols(4).Visible = False
        fgAgrupador.Cols(5).Visible = False
        fgAgrupador.Cols(1).Width = 260
        fgAgrupador.Cols(6).Width = 180
        fgAgrupador.Cols(7).Width = 100
        fgAgrupador.Cols(8).Width = 70

        ' Coloca no campo percentual a % para cada linha com conta lançamento
        For lin As Integer = 0 To fgAgrupador.Rows.Count - 1
            Try
                Dim percentual As Double = 0
                ' Same divisor rule as the analytic grid, applied to column 7: rows above linha
                ' use valorReceita when Check_receitas is checked, and all others use
                ' valorDespesa.
                If Check_receitas.Checked AndAlso lin < linha Then
                    percentual = Convert.ToDouble(fgAgrupador(lin, 7)) / valorReceita
                Else
                    percentual = Convert.ToDouble(fgAgrupador(lin, 7)) / valorDespesa
                End If
                fgAgrupador(lin, 8) = percentual
                ' As in the analytic grid, entry rows numbered in column 0 lose their level-1 text
                ' in column 1.
                If fgAgrupador(lin, 0).ToString.Length > 0 Then
                    fgAgrupador(lin, 1) = ""
                End If
            Catch
            End Try
        Next

        fgAgrupador.Cols(8).Format = "###,##0.00%"

        Totais()

        ' não permite a edição
        fgAgrupador.AllowEditing = False

        ' Mirrors the analytic build: maxNiveisAgrupado was already lowered by UpdateTotals, so
        ' contraction starts one level above it, and colors are switched on.
        nivelContraidoAgrupado = maxNiveisAgrupado + 1
        mostraCoresAgrupado = False
        MostrarCores()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Builds a two-level layout of _flex with eleven columns: a level-1 account, a level-2
    ''' account, the entry account and its document fields, value, percent and branch.
    ''' </summary>
    Private Sub PlanilhaDespesasAnterior()
        Dim conexao As System.Data.OracleClient.OracleConnection
        conexao = Classe.ConexaoBanco
        Dim valor As Double = 0
        ' Reset so the percent loop and Totais see only this build's sums.
        valorReceita = 0
        valorDespesa = 0
        _flex.Cols.Count = 11
        _flex.Rows.Count = 1

        _flex(0, 1) = "Primeiro nível"
        _flex(0, 2) = "Conta de custo"
        _flex(0, 3) = "Conta do lançamento"
        _flex(0, 4) = "Histórico/Fornecedor"
        _flex(0, 5) = "Docto"
        _flex(0, 6) = "Data"
        _flex(0, 7) = "NF"
        _flex(0, 8) = "Valor"
        _flex(0, 9) = "%"
        _flex(0, 10) = "Filial"

        conexao.Open()
        Dim oraComando As System.Data.OracleClient.OracleCommand
        oraComando = Classe.ConexaoComando("pkgBelvebex.p_despesa_custos")
        oraComando.Connection = conexao
        oraComando.CommandType = CommandType.StoredProcedure
        oraComando.Parameters.Add("p_empresa", OracleClient.OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoEmpresa
        oraComando.Parameters.Add("p_filial", OracleClient.OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoFilial
        oraComando.Parameters.Add("p_filial_escolhida", OracleClient.OracleType.Number, 20).Value = cbFilial.SelectedValue
        oraComando.Parameters.Add("p_data_inicial", OracleClient.OracleType.DateTime).Value = data_inicial.Text
        oraComando.Parameters.Add("p_data_final", OracleClient.OracleType.DateTime).Value = data_final.Text
        oraComando.Parameters.Add("p_conta", OracleClient.OracleType.Number, 20).Value = DBNull.Value
        oraComando.Parameters.Add("p_tipo_data_filtrar", OracleClient.OracleType.Number, 20).Value = cbFiltrarData.SelectedValue
        oraComando.Parameters.Add("p_fornecedor", OracleClient.OracleType.VarChar, 100).Value = TxtParteNome.Text
        oraComando.Parameters.Add("cur_despesas", OracleClient.OracleType.Cursor).Direction = ParameterDirection.Output


        ' linhaNivel and linhaContaLancamento hold the current level-1 and level-2 account text
        ' that each entry row repeats.
        Dim count As Integer = 1
        Dim nivel As String = ""
        Dim linhaNivel As String = ""
        Dim linhaContaLancamento As String = ""
        Dim linha As Integer = -1
        Dim oraReader As OracleClient.OracleDataReader
        Try
            oraReader = Classe.DBReader
            oraReader = oraComando.ExecuteReader

            While oraReader.Read

                valor = Convert.ToDouble(oraReader("valor").ToString)

                ' se é o primeiro valor não totalizado
                If oraReader("codigo_conta").ToString <> "0" Then
                    If linha = -1 Then
                        linha = _flex.Rows.Count + 2
                    End If
                End If

                ' The first row, or any codigo_conta 0 row, sets linhaNivel; otherwise a nivel 1
                ' row replaces it. Entries therefore keep the last level-1 account seen.
                If linhaNivel.Length < 1 OrElse oraReader("codigo_conta").ToString = "0" Then
                    linhaNivel = oraReader("codigo_conta").ToString & " - " & oraReader("descricao_conta").ToString
                ElseIf linhaNivel.Length < 1 OrElse oraReader("nivel").ToString = "1" Then
                    linhaNivel = oraReader("codigo_conta").ToString & " - " & oraReader("descricao_conta").ToString
                End If

                ' The first row, or any nivel 2 row, sets linhaContaLancamento; deeper rows leave
                ' it as it is.
                If linhaContaLancamento.Length < 1 OrElse oraReader("nivel").ToString = "2" Then
                    linhaContaLancamento = oraReader("codigo_conta").ToString & " - " & oraReader("descricao_conta").ToString
                End If


                If valor > 0 Then
                    If (Convert.ToInt16(oraReader("tipo").ToString) = 0 AndAlso Check_receitas.Checked) OrElse _
                        (Convert.ToInt16(oraReader("tipo").ToString) = 1) Then
                        If oraReader("data").ToString.Length > 0 Then

                            Dim linhaFlex As String
                            ' Column 0 is empty, columns 1 and 2 hold the two level strings, 3 the
                            ' entry account, 4 to 7 the historico, document, date and NF fields,
                            ' and 8 the value. The double tab leaves column 9 for the percentage,
                            ' and column 10 gets the branch.
                            linhaFlex = vbTab & linhaNivel &
                                vbTab & linhaContaLancamento &
                                vbTab & oraReader("codigo_conta").ToString & " - " & oraReader("descricao_conta").ToString &
                                vbTab & oraReader("historico").ToString &
                                vbTab & oraReader("docto").ToString &
                                vbTab & oraReader("data").ToString &
                                vbTab & oraReader("docto_entrada").ToString &
                                vbTab & valor.ToString("###,###,##0.00") &
                                vbTab & vbTab & oraReader("filial").ToString

                            _flex.AddItem(linhaFlex)

                            _flex(count, 0) = count
                            count += 1

                            If Convert.ToInt16(oraReader("tipo").ToString) = 0 Then
                                valorReceita += valor
                            Else
                                valorDespesa += valor
                            End If
                        End If
                    End If
                End If

                If oraReader("nivel").ToString <> nivel Then
                    Dim primeiroNivel = oraReader("codigo_conta").ToString & " - " & oraReader("descricao_conta").ToString
                    nivel = oraReader("nivel").ToString
                End If
            End While
        Catch ex As Exception
            oraComando.Dispose()
            conexao.Close()
            conexao.Dispose()
            MessageBox.Show("Erro: " & ex.ToString)
        Finally
            oraComando.Dispose()
            conexao.Close()
            conexao.Dispose()
        End Try

        ' coloca no formato de árvore a primeira coluna
        _flex.AllowDragging = 0
        _flex.Cols(0).WidthDisplay = _flex.Cols.DefaultSize \ 3
        _flex.Tree.Column = 1


        UpdateTotals()
        ' Column 2 holds the level-2 account and is hidden.
        _flex.Cols(2).Visible = False
        _flex.Cols(1).Width = 210
        _flex.Cols(3).Width = 180
        _flex.Cols(4).Width = 210
        _flex.Cols(8).Width = 100
        _flex.Cols(9).Width = 70

        ' Coloca no campo percentual a % para cada linha com conta lançamento
        For lin As Integer = 0 To _flex.Rows.Count - 1
            Try
                Dim percentual As Double = 0
                ' Percentages in column 9 follow the same divisor rule as PlanilhaDespesas, taken
                ' from the value in column 8.
                If Check_receitas.Checked AndAlso lin < linha Then
                    percentual = Convert.ToDouble(_flex(lin, 8)) / valorReceita
                Else
                    percentual = Convert.ToDouble(_flex(lin, 8)) / valorDespesa
                End If
                _flex(lin, 9) = percentual
            Catch
            End Try
        Next

        _flex.Cols(9).Format = "###,##0.00%"

        Totais()

        ' não permite a edição
        _flex.AllowEditing = False
    End Sub

    ''' <summary>
    ''' Rebuilds the tree subtotals of the selected tab's grid. It clears old nodes, adds a grand
    ''' total unless Check_receitas is checked, then adds one node level per account level, summing
    ''' the value column.
    ''' </summary>
    Private Sub UpdateTotals()
        If GuiaAnalitico.IsSelected Then
            ' Each call lowers the stored depth by one and then caps it at 5, so it must run
            ' exactly once per build, after the builder reloads maxNiveis. Example: a depth of 7
            ' from the database becomes 6 and is capped to 5; a second call would drop one more
            ' level.
            maxNiveis -= 1
            If maxNiveis > 5 Then
                maxNiveis = 5
            End If

            ' Clearing first removes node rows from an earlier Subtotal pass, so sums are not
            ' counted twice.
            _flex.Subtotal(AggregateEnum.Clear)

            ' With Check_receitas checked, the grid mixes tipo 0 and tipo 1 values, so no grand
            ' total is added; Totais appends separate totals instead.
            If Not Check_receitas.Checked Then
                _flex.Subtotal(AggregateEnum.Sum, 0, -1, 11, "Total Geral")
            End If

            ' Level i groups on column i, the nivel_i text, and sums column 11 into a node whose
            ' caption is the group value through {0}. With maxNiveis 3, nodes are built on columns
            ' 1, 2 and 3.
            For i As Integer = 1 To maxNiveis
                _flex.Subtotal(AggregateEnum.Sum, i, i, 11, "{0}")
            Next

            ' show 2 decimals
            _flex.Cols(11).Format = "###,###,##0.00"
            ' adjust columns to data width
            _flex.AutoSizeCols()
        ElseIf GuiaAgrupador.IsSelected Then
            ' Same depth rule as the analytic branch, applied to maxNiveisAgrupado.
            maxNiveisAgrupado -= 1
            If maxNiveisAgrupado > 5 Then
                maxNiveisAgrupado = 5
            End If

            ' Same steps for the grouped grid, summing column 7 instead of 11.
            fgAgrupador.Subtotal(AggregateEnum.Clear)

            If Not Check_receitas.Checked Then
                fgAgrupador.Subtotal(AggregateEnum.Sum, 0, -1, 7, "Total Geral")
            End If

            For i As Integer = 1 To maxNiveisAgrupado
                fgAgrupador.Subtotal(AggregateEnum.Sum, i, i, 7, "{0}")
            Next

            ' show 2 decimals
            fgAgrupador.Cols(7).Format = "###,###,##0.00"
            ' adjust columns to data width
            fgAgrupador.AutoSizeCols()
        End If

    End Sub

    'ao clicar diretamento no documento abre uma consulta
    Private Sub ReceitaDespesa_BeforeDoubleClick(sender As Object, e As C1.Win.C1FlexGrid.BeforeMouseDownEventArgs)
        ' Opens the payable-title query for a tipo 1 entry of the analytic grid. Other tabs and
        ' other rows are ignored.
        If GuiaAnalitico.IsSelected Then

            Try
                ' Column 14 holds tipo, and only tipo 1 rows open the query. A row with no value
                ' in that cell, such as a subtotal or total row, throws on ToString and leaves
                ' through the Catch.
                If _flex(_flex.Row, 14).ToString = "1" Then
                    BelvebexConecta.Default.empresaConsulta = BelvebexConecta.Default.CodigoEmpresa
                    ' The branch from column 13 and the document from column 8 are stored on the
                    ' shared connection object before CriaInstancia opens FormConsultaTituloPagar
                    ' by name.
                    BelvebexConecta.Default.filialConsulta = Convert.ToInt32(_flex(_flex.Row, 13).ToString)
                    BelvebexConecta.Default.tituloPagarConsulta = _flex(_flex.Row, 8).ToString
                    ' passar os parâmetros de documento, fornecedor, empresa e filial
                    Belvebex.Default.CriaInstancia("FormConsultaTituloPagar")
                End If
            Catch
                Exit Sub
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Only when Check_receitas is checked, appends to the selected tab's grid a blank row and
    ''' three bold rows: total receitas, total despesas and their difference. A negative resultado
    ''' is shown in red.
    ''' </summary>
    Private Sub Totais()
        If GuiaAnalitico.IsSelected Then
            Dim s As String = ""
            If Check_receitas.Checked Then
                Dim resultado As Double = 0
                ' Nine tabs make an empty spacer row.
                s = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab
                _flex.AddItem(s)
                ' The label goes in column 1, and ten tabs put the value in column 11, the Valor
                ' column.
                s = vbTab & "Total receitas" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & valorReceita.ToString("###,###,##0.00") & vbTab
                _flex.AddItem(s)
                s = vbTab & "Total despesas" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & valorDespesa.ToString("###,###,##0.00") & vbTab
                _flex.AddItem(s)
                ' Example: receitas 1000 and despesas 1500 give resultado -500, which selects
                ' EstiloNegativo below.
                resultado = valorReceita - valorDespesa
                s = vbTab & "Resultado" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & resultado.ToString("###,###,##0.00") & vbTab
                _flex.AddItem(s)

                Dim estilo As C1.Win.C1FlexGrid.CellStyle
                ' A bold style for the total rows, and a bold red style for a negative resultado.
                estilo = _flex.Styles.Add("EstiloTotal")
                estilo.Font = New Font(_flex.Font, FontStyle.Bold)
                estilo = _flex.Styles.Add("EstiloNegativo")
                estilo.Font = New Font(_flex.Font, FontStyle.Bold)
                estilo.ForeColor = Color.Red
                ' set the style for the Resultado line
                Dim i As Integer = _flex.Rows.Count - 1
                ' The last appended row is Resultado. Stepping back twice styles Total despesas
                ' and Total receitas, while the blank row keeps the default style.
                If resultado < 0 Then
                    _flex.Rows(i).Style = _flex.Styles("EstiloNegativo")
                Else
                    _flex.Rows(i).Style = _flex.Styles("EstiloTotal")
                End If
                i -= 1
                _flex.Rows(i).Style = _flex.Styles("EstiloTotal")
                i -= 1
                _flex.Rows(i).Style = _flex.Styles("EstiloTotal")
                ' set the style for the Total receitas line
            End If
        ElseIf GuiaAgrupador.IsSelected Then
            Dim s As String = ""
            If Check_receitas.Checked Then
                Dim resultado As Double = 0
                ' Grouped grid: eight tabs make the spacer, and six tabs after each label put the
                ' value in column 7, the Valor column.
                s = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab
                fgAgrupador.AddItem(s)
                s = vbTab & "Total receitas" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & valorReceita.ToString("###,###,##0.00") & vbTab
                fgAgrupador.AddItem(s)
                s = vbTab & "Total despesas" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & valorDespesa.ToString("###,###,##0.00") & vbTab
                fgAgrupador.AddItem(s)
                resultado = valorReceita - valorDespesa
                s = vbTab & "Resultado" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & resultado.ToString("###,###,##0.00") & vbTab
                fgAgrupador.AddItem(s)

                Dim estilo As C1.Win.C1FlexGrid.CellStyle
                estilo = fgAgrupador.Styles.Add("EstiloTotal")
                estilo.Font = New Font(fgAgrupador.Font, FontStyle.Bold)
                estilo = fgAgrupador.Styles.Add("EstiloNegativo")
                estilo.Font = New Font(fgAgrupador.Font, FontStyle.Bold)
                estilo.ForeColor = Color.Red
                ' set the style for the Resultado line
                Dim i As Integer = fgAgrupador.Rows.Count - 1
                If resultado < 0 Then
                    fgAgrupador.Rows(i).Style = fgAgrupador.Styles("EstiloNegativo")
                Else
                    fgAgrupador.Rows(i).Style = fgAgrupador.Styles("EstiloTotal")
                End If
                i -= 1
                fgAgrupador.Rows(i).Style = fgAgrupador.Styles("EstiloTotal")
                i -= 1
                fgAgrupador.Rows(i).Style = fgAgrupador.Styles("EstiloTotal")
                ' set the style for the Total receitas line
            End If
        Else
            Dim s As String = ""
            If Check_receitas.Checked Then
                Dim resultado As Double = 0
                s = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab
                fg.AddItem(s)
                ' Synthetic grid: four leading tabs put the label in column 4, and three more tabs
                ' put the value in column 7.
                s = vbTab & vbTab & vbTab & vbTab & "Total receitas" & vbTab & vbTab & vbTab & valorReceita.ToString("###,###,##0.00") & vbTab
                fg.AddItem(s)
                s = vbTab & vbTab & vbTab & vbTab & "Total despesas" & vbTab & vbTab & vbTab & valorDespesa.ToString("###,###,##0.00") & vbTab
                fg.AddItem(s)
                resultado = valorReceita - valorDespesa
                s = vbTab & vbTab & vbTab & vbTab & "Resultado" & vbTab & vbTab & vbTab & resultado.ToString("###,###,##0.00") & vbTab
                fg.AddItem(s)

                Dim estilo As C1.Win.C1FlexGrid.CellStyle
                estilo = fg.Styles.Add("EstiloTotal")
                estilo.Font = New Font(fg.Font, FontStyle.Bold)
                estilo = fg.Styles.Add("EstiloNegativo")
                estilo.Font = New Font(fg.Font, FontStyle.Bold)
                estilo.ForeColor = Color.Red
                ' set the style for the Resultado line
                Dim i As Integer = fg.Rows.Count - 1
                If resultado < 0 Then
                    fg.Rows(i).Style = fg.Styles("EstiloNegativo")
                Else
                    fg.Rows(i).Style = fg.Styles("EstiloTotal")
                End If
                i -= 1
                fg.Rows(i).Style = fg.Styles("EstiloTotal")
                i -= 1
                fg.Rows(i).Style = fg.Styles("EstiloTotal")
            End If
        End If
    End Sub

    ' contrai o relatório
    Private Sub bt_contrair_Click(sender As Object, e As EventArgs) Handles bt_contrair.Click
        ' Hides the account, historico and document columns and shows one tree level less on each
        ' click, stopping at level 0.
        If GuiaAnalitico.IsSelected Then
            _flex.Cols(6).Visible = False
            _flex.Cols(7).Visible = False
            _flex.Cols(8).Visible = False
            nivelContraido -= 1
            If nivelContraido < 0 Then
                nivelContraido = 0
            End If
            ' Example: with nivelContraido 4, successive clicks show levels 3, 2, 1 and 0, and
            ' further clicks stay at 0.
            _flex.Tree.Show(nivelContraido)
        ElseIf GuiaAgrupador.IsSelected Then
            ' In the grouped grid only the account column is hidden, so the value in column 7
            ' stays visible.
            fgAgrupador.Cols(6).Visible = False
            nivelContraidoAgrupado -= 1
            If nivelContraidoAgrupado < 0 Then
                nivelContraidoAgrupado = 0
            End If
            fgAgrupador.Tree.Show(nivelContraidoAgrupado)
        Else
            ' The synthetic grid shares nivelContraido with the analytic grid, so contracting one
            ' changes where the other continues from.
            nivelContraido -= 1
            If nivelContraido < 0 Then
                nivelContraido = 0
            End If
            fg.Tree.Show(nivelContraido)
        End If
    End Sub

    ' expande o relatório
    Private Sub bt_expandir_Click(sender As Object, e As EventArgs) Handles bt_expandir.Click
        ' Shows the detail columns again and expands to one level past the deepest subtotal. The
        ' contraction level is set to match, so the next contract click starts one level below it.
        If GuiaAnalitico.IsSelected Then
            _flex.Cols(6).Visible = True
            _flex.Cols(7).Visible = True
            _flex.Cols(8).Visible = True
            _flex.Tree.Show(maxNiveis + 1)
            nivelContraido = maxNiveis + 1
        ElseIf GuiaAgrupador.IsSelected Then
            fgAgrupador.Cols(6).Visible = True
            fgAgrupador.Cols(7).Visible = True
            fgAgrupador.Cols(8).Visible = True
            fgAgrupador.Tree.Show(maxNiveisAgrupado + 1)
            nivelContraidoAgrupado = maxNiveisAgrupado + 1
        Else
            ' The synthetic grid uses the analytic grid's maxNiveis here.
            fg.Tree.Show(maxNiveis + 1)
            nivelContraido = maxNiveis + 1
        End If
    End Sub

    ''' <summary>
    ''' Saves the selected tab's grid to a file through SaveExcel, offering a default file name for
    ''' each view.
    ''' </summary>
    Private Sub BtExportarExcel_1_Click(sender As Object, e As EventArgs) Handles BtExportarExcel_1.Click
        If GuiaAnalitico.IsSelected Then
            Try
                DialogoBox.FileName = "DespesasAnalitico.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' An empty file name after OK skips the save.
                    If Not DialogoBox.FileName.ToString.Length = 0 Then
                        _flex.SaveExcel(DialogoBox.FileName.ToString)
                        MessageBox.Show("Planilha exportada com sucesso")
                    End If
                End If
            Catch
                ' Any exception from the dialog or the save lands here, and the message always
                ' points to folder permissions.
                MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada")
            End Try
        ElseIf GuiaAgrupador.IsSelected Then
            Try
                DialogoBox.FileName = "DespesasAgrupado.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If Not DialogoBox.FileName.ToString.Length = 0 Then
                        fgAgrupador.SaveExcel(DialogoBox.FileName.ToString)
                        MessageBox.Show("Planilha exportada com sucesso")
                    End If
                End If
            Catch
                MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada")
            End Try
        Else
            Try
                DialogoBox.FileName = "DespesasSintetico.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If Not DialogoBox.FileName.ToString.Length = 0 Then
                        fg.SaveExcel(DialogoBox.FileName.ToString)
                        MessageBox.Show("Planilha exportada com sucesso")
                    End If
                End If
            Catch
                MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Prints the selected tab's grid with a preview dialog, fitted to the page width. The header
    ''' holds the company, the period and the print time, and the footer holds page numbers.
    ''' </summary>
    Private Sub BtImprimir_1_Click(sender As Object, e As EventArgs) Handles BtImprimir_1.Click
        If GuiaAnalitico.IsSelected Then
            Dim flag As C1.Win.C1FlexGrid.PrintGridFlags
            ' FitToPageWidth scales the columns to one page width, and ShowPreviewDialog shows the
            ' preview before printing.
            flag = C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth Or C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog
            _flex.PrintParameters.HeaderFont = New Font("Arial Narrow", 7, FontStyle.Bold)
            _flex.PrintParameters.FooterFont = New Font("Arial Narrow", 7, FontStyle.Italic)

            Dim empresa As String = ""
            ' The company text is read again from sist_empresa at each print.
            empresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & BelvebexConecta.Default.CodigoEmpresa & " and filial = " & BelvebexConecta.Default.CodigoFilial)
            ' Convert.ToDateTime throws if a date box does not hold a valid date, and nothing here
            ' catches it. In the footer, {0} and {1} become the page number and the page count.
            _flex.PrintGrid("rel1097", flag, _
                    empresa & "   Despesas no período de: " &
                    Convert.ToDateTime(data_inicial.Text).ToShortDateString & " à " &
                    Convert.ToDateTime(data_final.Text).ToShortDateString &
                    vbTab & vbTab & "Impresso em: " &
                    Convert.ToDateTime(Date.Now).ToString,
                    vbTab & "Página {0} de {1}" &
                    vbTab & "Belvebex Tecnologia")
        ElseIf GuiaAgrupador.IsSelected Then

            Dim flag As C1.Win.C1FlexGrid.PrintGridFlags
            flag = C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth Or C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog
            fgAgrupador.PrintParameters.HeaderFont = New Font("Arial Narrow", 7, FontStyle.Bold)
            fgAgrupador.PrintParameters.FooterFont = New Font("Arial Narrow", 7, FontStyle.Italic)

            Dim empresa As String = ""
            empresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & BelvebexConecta.Default.CodigoEmpresa & " and filial = " & BelvebexConecta.Default.CodigoFilial)
            fgAgrupador.PrintGrid("rel1097", flag, _
                    empresa & "   Despesas no período de: " &
                    Convert.ToDateTime(data_inicial.Text).ToShortDateString & " à " &
                    Convert.ToDateTime(data_final.Text).ToShortDateString &
                    vbTab & vbTab & "Impresso em: " &
                    Convert.ToDateTime(Date.Now).ToString,
                    vbTab & "Página {0} de {1}" &
                    vbTab & "Belvebex Tecnologia")
        Else
            Dim flag As C1.Win.C1FlexGrid.PrintGridFlags
            flag = C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth Or C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog
            fg.PrintParameters.HeaderFont = New Font("Arial Narrow", 7, FontStyle.Bold)
            fg.PrintParameters.FooterFont = New Font("Arial Narrow", 7, FontStyle.Italic)

            Dim empresa As String = ""
            empresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & BelvebexConecta.Default.CodigoEmpresa & " and filial = " & BelvebexConecta.Default.CodigoFilial)
            fg.PrintGrid("rel1097", flag, _
                    empresa & "   Despesas no período de: " &
                    Convert.ToDateTime(data_inicial.Text).ToShortDateString & " à " &
                    Convert.ToDateTime(data_final.Text).ToShortDateString &
                    vbTab & vbTab & "Impresso em: " &
                    Convert.ToDateTime(Date.Now).ToString,
                    vbTab & "Página {0} de {1}" &
                    vbTab & "Belvebex Tecnologia")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the report of the selected tab. The synthetic report is built only after the period
    ''' length is checked.
    ''' </summary>
    Private Sub BtGerarConsulta_1_Click(sender As Object, e As EventArgs) Handles BtGerarConsulta_1.Click
        ' There is no Exit Sub here, so with the analytic tab selected control goes on to the date
        ' check and to PlanilhaSintetico below.
        If GuiaAnalitico.IsSelected Then
            PlanilhaDespesas()
        End If

        ' The grouped report has no period check and returns at once.
        If GuiaAgrupador.IsSelected Then
            PlanilhaAgrupadora()
            Exit Sub
        End If

        Dim inicial, final As Date
        ' A date that fails to parse stays Date.MinValue. A bad initial date therefore makes the
        ' difference huge, and a bad final date makes it negative.
        Date.TryParse(data_inicial.Text, inicial)
        Date.TryParse(data_final.Text, final)

        Dim dif As TimeSpan = final.Subtract(inicial)
        ' Up to 366 days pass: 1 January 2024 to 1 January 2025 is exactly 366 days and is
        ' accepted, while one more day is rejected.
        If dif.Days > 366 Then
            MessageBox.Show("O período para o relatório sintético não pode ser superior a 12 meses")
            Exit Sub
        End If
        ' Equal dates give 0 days, and a final date before the initial one gives a negative count;
        ' both are rejected.
        If dif.Days < 1 Then
            MessageBox.Show("O período para o relatório precisa ser superior a 12 meses")
            Exit Sub
        End If

        ' planilha sintético
        PlanilhaSintetico()
    End Sub

    ' pega os dados do SQL para exibição no relatório sintético
    Private Function GetDataSource() As System.Data.DataTable
        ' Clearing ds empties the rows loaded by the previous call before the procedure and the
        ' select run again.
        ds.Clear()

        ' monta a tabela principal
        Dim conexao As System.Data.OracleClient.OracleConnection
        conexao = Classe.ConexaoBanco
        Dim oraComando As System.Data.OracleClient.OracleCommand

        ' Runs the synthetic generator procedure with the form's filters; it returns no cursor.
        ' The select below reads temp_rel_1097, so this call comes first.
        oraComando = Classe.ConexaoComando("pkgBelvebex.p_gera_1097_sintetico")
        oraComando.Connection = conexao
        oraComando.CommandType = CommandType.StoredProcedure
        oraComando.Parameters.Add("p_empresa", OracleClient.OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoEmpresa
        oraComando.Parameters.Add("p_filial", OracleClient.OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoFilial
        oraComando.Parameters.Add("p_filial_escolhida", OracleClient.OracleType.Number, 20).Value = cbFilial.SelectedValue
        oraComando.Parameters.Add("p_data_inicial", OracleClient.OracleType.DateTime).Value = data_inicial.Text
        oraComando.Parameters.Add("p_data_final", OracleClient.OracleType.DateTime).Value = data_final.Text
        oraComando.Parameters.Add("p_conta", OracleClient.OracleType.Number, 20).Value = DBNull.Value
        oraComando.Parameters.Add("p_tipo_data_filtrar", OracleClient.OracleType.Number, 20).Value = cbFiltrarData.SelectedValue
        oraComando.Parameters.Add("p_fornecedor", OracleClient.OracleType.VarChar, 100).Value = TxtParteNome.Text

        Try
            ' If the procedure fails, the error is shown and the method still goes on to the
            ' select.
            conexao.Open()
            oraComando.ExecuteNonQuery()
            conexao.Close()
        Catch ex As Exception
            conexao.Close()
            MessageBox.Show("Erro na geração dos dados: " & ex.ToString)
        End Try

        Dim receitas As String
        receitas = ""

        ' The filter is always tipo = 1, so the synthetic report lists only tipo 1 rows whatever
        ' the state of Check_receitas.
        receitas = " and a.tipo = 1"

        ' Each level code is joined to its own copy of cust_plano_contas to get its title, using
        ' outer joins so codes without a plan entry still appear. A level code of 0 is labeled
        ' Despesas sem conta de custo. percent_1 to percent_12 come back as 0, so the grid has
        ' cells for PlanilhaSintetico to fill.
        Dim sqlSessions As String = "select a.nivel_1||'-'||decode(a.nivel_1,0,'Despesas sem conta de custo',b.titulo) nivel_1, " & _
            " a.nivel_2||'-'||decode(a.nivel_2,0,'Despesas sem conta de custo',c.titulo) nivel_2, " & _
            " a.nivel_3||'-'||decode(a.nivel_3,0,'Despesas sem conta de custo',d.titulo) nivel_3, " & _
            " a.codigo_conta, a.codigo_conta||' - '||a.descricao descricao, " & _
            " a.valor_1, 0 percent_1, a.valor_2, 0 percent_2, " & _
            " a.valor_3, 0 percent_3, a.valor_4, 0 percent_4, a.valor_5, 0 percent_5, a.valor_6, 0 percent_6, a.valor_7, 0 percent_7, " & _
            " a.valor_8, 0 percent_8, a.valor_9, 0 percent_9, a.valor_10, 0 percent_10, a.valor_11, 0 percent_11, a.valor_12, 0 percent_12, " & _
            " a.tipo " & _
            " from temp_rel_1097 a, cust_plano_contas b, cust_plano_contas c, cust_plano_contas d" & _
            " where a.empresa = b.empresa(+) " & _
            " and a.nivel_1 = b.codigo(+) " & _
            " and a.empresa = c.empresa(+) " & _
            " and a.nivel_2 = c.codigo(+) " & _
            " and a.empresa = d.empresa(+) " & _
            " and a.nivel_3 = d.codigo(+) " & receitas & _
            " order by a.tipo, a.codigo_conta"

        ' The connection is opened again for the select, and the Finally closes it even if Fill
        ' throws.
        conexao.Open()
        Dim cmd As System.Data.OracleClient.OracleCommand = Nothing
        Try
            cmd = New System.Data.OracleClient.OracleCommand(sqlSessions, conexao)
            cmd.CommandType = System.Data.CommandType.Text
            adapter = New System.Data.OracleClient.OracleDataAdapter()
            adapter.SelectCommand = cmd

            ' Fill loads the rows into the EMP table of ds, creating that table on the first call.
            adapter.Fill(ds, "EMP")
            dt = ds.Tables("EMP")
            ' The default view is sorted by tipo and account code, the same order the SQL already
            ' uses.
            dt.DefaultView.Sort = "tipo, codigo_conta"
        Finally
            If cmd IsNot Nothing Then cmd.Dispose()
            conexao.Close()
        End Try

        ' dt is also kept in the field, so valoresTotais can compute sums over it.
        Return dt
    End Function

    ''' <summary>
    ''' Writes month captions over the synthetic grid's value and percent column pairs for the
    ''' chosen period, and hides the pairs beyond it.
    ''' </summary>
    Private Sub LabelsDatas()
        Dim inicio As Date
        ' An unparseable date leaves the variable at Date.MinValue, which is year 1, month 1.
        Date.TryParse(data_inicial.Text, inicio)
        Dim mesInicial As Integer = inicio.Month
        Dim anoInicial As Integer = inicio.Year

        Date.TryParse(data_final.Text, inicio)
        Dim mesFinal As Integer = inicio.Month
        Dim anoFinal As Integer = inicio.Year

        ' Column 6 is valor_1, because the bound table puts nivel_1 to nivel_3, codigo_conta and
        ' descricao in columns 1 to 5, after the fixed column 0.
        Dim coluna As Integer = 6
        Dim ano As Integer = anoInicial
        ' A range crossing a year end has mesFinal below mesInicial, and adding 12 keeps the loop
        ' counting up. November to February gives 11 to 14: four months, Nov, Dec, Jan and Feb of
        ' the next year. A range ending in its start month of the next year gets the twelve
        ' months the grid holds.
        If mesFinal < mesInicial OrElse anoFinal > anoInicial Then
            mesFinal = Math.Min(mesFinal + 12, mesInicial + 11)
        End If

        Dim mes As Integer = mesInicial
        Dim qtMeses As Integer = 0
        ' The loop counter i alone decides the year change. Since mesFinal is at most mesInicial +
        ' 11, i passes 12 at most once, and there mes wraps to 1 and ano moves on.
        For i As Integer = mesInicial To mesFinal
            Dim data As Date = New Date(ano, mes, 1, 0, 0, 0, 0)

            ' MMMM gives the full month name in the current culture, and /year is appended to it.
            Dim mesString As String = String.Format("{0:MMMM}", data) & "/" & data.Year

            ' Each month fills a value column and the % column after it, both with fixed widths,
            ' so coluna steps by two.
            fg(0, coluna) = mesString
            fg(0, coluna + 1) = "%"
            fg.Cols(coluna).Width = 90
            fg.Cols(coluna + 1).Width = 80
            coluna += 2

            If i = 12 Then
                mes = 1
                ano += 1
            Else
                mes += 1
            End If
            qtMeses += 1
        Next

        ' Example: four months give 6 + 8 = 14, so columns 14 onward are hidden. That includes the
        ' unused value pairs and the tipo column at the end.
        Dim maxColunas As Integer = 6 + (qtMeses * 2)
        For i As Integer = maxColunas To fg.Cols.Count - 1
            fg.Cols(i).Visible = False
        Next

    End Sub

    ' calcula os totais mensais para ser usado na geração da planilha com os percentuais
    Private Sub valoresTotais()
        ' Sums each month's value column over dt's tipo 1 rows into totalMes(1 to 12), and their
        ' total into valorDespesa. GetDataSource must have loaded dt first.
        For i As Integer = 1 To 12
            totalMes(i) = 0
        Next
        Dim retornoEstrutura As Object

        ' Only tipo 1 rows count toward the monthly totals.
        Dim exp As String = "tipo = 1"
        valorDespesa = 0
        ' Compute returns DBNull when no row matches. Its ToString is empty, so TryParse fails and
        ' stores 0 for that month.
        retornoEstrutura = dt.Compute("Sum(valor_1)", exp)
        Double.TryParse(retornoEstrutura.ToString, totalMes(1))

        retornoEstrutura = dt.Compute("Sum(valor_2)", exp)
        Double.TryParse(retornoEstrutura.ToString, totalMes(2))

        retornoEstrutura = dt.Compute("Sum(valor_3)", exp)
        Double.TryParse(retornoEstrutura.ToString, totalMes(3))

        retornoEstrutura = dt.Compute("Sum(valor_4)", exp)
        Double.TryParse(retornoEstrutura.ToString, totalMes(4))

        retornoEstrutura = dt.Compute("Sum(valor_5)", exp)
        Double.TryParse(retornoEstrutura.ToString, totalMes(5))

        retornoEstrutura = dt.Compute("Sum(valor_6)", exp)
        Double.TryParse(retornoEstrutura.ToString, totalMes(6))

        retornoEstrutura = dt.Compute("Sum(valor_7)", exp)
        Double.TryParse(retornoEstrutura.ToString, totalMes(7))

        retornoEstrutura = dt.Compute("Sum(valor_8)", exp)
        Double.TryParse(retornoEstrutura.ToString, totalMes(8))

        retornoEstrutura = dt.Compute("Sum(valor_9)", exp)
        Double.TryParse(retornoEstrutura.ToString, totalMes(9))

        retornoEstrutura = dt.Compute("Sum(valor_10)", exp)
        Double.TryParse(retornoEstrutura.ToString, totalMes(10))

        retornoEstrutura = dt.Compute("Sum(valor_11)", exp)
        Double.TryParse(retornoEstrutura.ToString, totalMes(11))

        retornoEstrutura = dt.Compute("Sum(valor_12)", exp)
        Double.TryParse(retornoEstrutura.ToString, totalMes(12))

        ' Example: monthly totals of 1000 and 2000 with zeros elsewhere give valorDespesa 3000.
        For i As Integer = 1 To 12
            valorDespesa += totalMes(i)
        Next
    End Sub

    ' monta a planilha do relatório sintético de custos com as despesas
    Private Sub PlanilhaSintetico()

        ' Builds the synthetic grid. It restyles fg and binds it to GetDataSource, fills the
        ' monthly percentages, labels the months, formats and subtotals the columns, then
        ' collapses the tree to level 1.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.AppStarting
        Me.Cursor = System.Windows.Forms.Cursors.AppStarting
        fg.Tree.Clear()
        fg.Clear()
        fg.AllowSorting = AllowSortingEnum.None
        ' Merging on node rows lets a subtotal caption spread over the empty cells next to it.
        fg.AllowMerging = AllowMergingEnum.Nodes
        fg.SelectionMode = SelectionModeEnum.Cell
        ' Column 0 is a quarter of the default width; integer division drops the remainder.
        fg.Cols(0).Width = fg.Cols.DefaultSize \ 4
        ' Symbols and Lines draw the outline's expand and collapse symbols and its connecting
        ' lines.
        fg.Tree.Style = TreeStyleFlags.Symbols + TreeStyleFlags.Lines
        fg.Tree.Column = 1

        ' desenhar o grid
        fg.Styles.Normal.Border.Style = BorderStyleEnum.None
        fg.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter
        Dim cs As CellStyle
        ' These colors for the grand total and the first three subtotal levels are set before
        ' MostrarCores runs. MostrarCores then applies its own palette to the Subtotal styles of
        ' the selected tab's grid.
        cs = fg.Styles(CellStyleEnum.GrandTotal)
        cs.BackColor = Color.Black
        cs.ForeColor = Color.White

        cs = fg.Styles(CellStyleEnum.Subtotal0)
        cs.BackColor = Color.Gold
        cs.ForeColor = Color.Black

        cs = fg.Styles(CellStyleEnum.Subtotal1)
        cs.BackColor = Color.Khaki
        cs.ForeColor = Color.Black

        cs = fg.Styles(CellStyleEnum.Subtotal2)
        cs.BackColor = Color.LightGoldenrodYellow
        cs.ForeColor = Color.Black
        ' preenchimento dos dados
        Dim totalTemplate As String = "{0}"
        ' Binding gives the grid the columns of the select, so the fixed indexes used below (6 for
        ' valor_1, 7 for percent_1, up to 29 for percent_12) follow the column order of that
        ' query.
        fg.DataSource = GetDataSource()

        ' Must run after binding, because it sums dt, which GetDataSource has just loaded.
        valoresTotais()

        fg.Tree.Column = 1
        ' Node rows are removed before the percentages are written, so the loop below sees only
        ' data rows.
        fg.Subtotal(AggregateEnum.Clear)
        ' Sorting was switched off while the grid was cleared and rebound, and is switched back on
        ' here for single columns.
        fg.AllowSorting = AllowSortingEnum.SingleColumn

        ' calcula o percentual de cada valor mensal sobre o total do mês
        Dim totalLinhas As Integer = fg.Rows.Count
        Dim percentual As Double = 0
        Dim mes As Integer = 0
        ' The odd columns 7 to 29 are the percent columns, and each month's value sits just left
        ' of its percent column; coluna 7 pairs with month 1 and coluna 29 with month 12. Example:
        ' a value of 500 in a month whose total is 2000 gives 0.25.
        For coluna As Integer = 7 To 29 Step 2
            mes += 1
            For linha As Integer = 1 To totalLinhas - 1
                ' A cell that does not convert leaves percentual at the previous row's value, and
                ' that value is still written. A zero month total gives infinity or NaN rather
                ' than an exception.
                Try
                    percentual = Convert.ToDouble(fg(linha, coluna - 1)) / totalMes(mes)
                Catch
                End Try
                ' Writing to the bound grid stores the fraction in the DataTable's percent column.
                fg(linha, coluna) = percentual
            Next
        Next

        ' Captions for the level, code and description columns; LabelsDatas sets the month
        ' captions.
        fg(0, 1) = "Nível conta"
        fg(0, 4) = "Código"
        fg(0, 5) = "Descrição"

        LabelsDatas()

        ' ajustes de design
        fg.Cols(1).Width = 220
        fg.Cols(4).Width = 100
        fg.Cols(5).Width = 220

        ' Columns are looked up by the query's field names, so the formats and subtotals below
        ' follow those names.
        Dim col_valor_1 As Integer = fg.Cols("valor_1").SafeIndex
        Dim col_valor_2 As Integer = fg.Cols("valor_2").SafeIndex
        Dim col_valor_3 As Integer = fg.Cols("valor_3").SafeIndex
        Dim col_valor_4 As Integer = fg.Cols("valor_4").SafeIndex
        Dim col_valor_5 As Integer = fg.Cols("valor_5").SafeIndex
        Dim col_valor_6 As Integer = fg.Cols("valor_6").SafeIndex
        Dim col_valor_7 As Integer = fg.Cols("valor_7").SafeIndex
        Dim col_valor_8 As Integer = fg.Cols("valor_8").SafeIndex
        Dim col_valor_9 As Integer = fg.Cols("valor_9").SafeIndex
        Dim col_valor_10 As Integer = fg.Cols("valor_10").SafeIndex
        Dim col_valor_11 As Integer = fg.Cols("valor_11").SafeIndex
        Dim col_valor_12 As Integer = fg.Cols("valor_12").SafeIndex

        Dim col_percent_1 As Integer = fg.Cols("percent_1").SafeIndex
        Dim col_percent_2 As Integer = fg.Cols("percent_2").SafeIndex
        Dim col_percent_3 As Integer = fg.Cols("percent_3").SafeIndex
        Dim col_percent_4 As Integer = fg.Cols("percent_4").SafeIndex
        Dim col_percent_5 As Integer = fg.Cols("percent_5").SafeIndex
        Dim col_percent_6 As Integer = fg.Cols("percent_6").SafeIndex
        Dim col_percent_7 As Integer = fg.Cols("percent_7").SafeIndex
        Dim col_percent_8 As Integer = fg.Cols("percent_8").SafeIndex
        Dim col_percent_9 As Integer = fg.Cols("percent_9").SafeIndex
        Dim col_percent_10 As Integer = fg.Cols("percent_10").SafeIndex
        Dim col_percent_11 As Integer = fg.Cols("percent_11").SafeIndex
        Dim col_percent_12 As Integer = fg.Cols("percent_12").SafeIndex
        ' formato das colunas de valores
        fg.Cols(col_valor_1).Format = "###,###,##0.00"
        fg.Cols(col_valor_2).Format = "###,###,##0.00"
        fg.Cols(col_valor_3).Format = "###,###,##0.00"
        fg.Cols(col_valor_4).Format = "###,###,##0.00"
        fg.Cols(col_valor_5).Format = "###,###,##0.00"
        fg.Cols(col_valor_6).Format = "###,###,##0.00"
        fg.Cols(col_valor_7).Format = "###,###,##0.00"
        fg.Cols(col_valor_8).Format = "###,###,##0.00"
        fg.Cols(col_valor_9).Format = "###,###,##0.00"
        fg.Cols(col_valor_10).Format = "###,###,##0.00"
        fg.Cols(col_valor_11).Format = "###,###,##0.00"
        fg.Cols(col_valor_12).Format = "###,###,##0.00"
        ' formato das colunas dos percentuais
        fg.Cols(col_percent_1).Format = "###,##0.00%"
        fg.Cols(col_percent_2).Format = "###,##0.00%"
        fg.Cols(col_percent_3).Format = "###,##0.00%"
        fg.Cols(col_percent_4).Format = "###,##0.00%"
        fg.Cols(col_percent_5).Format = "###,##0.00%"
        fg.Cols(col_percent_6).Format = "###,##0.00%"
        fg.Cols(col_percent_7).Format = "###,##0.00%"
        fg.Cols(col_percent_8).Format = "###,##0.00%"
        fg.Cols(col_percent_9).Format = "###,##0.00%"
        fg.Cols(col_percent_10).Format = "###,##0.00%"
        fg.Cols(col_percent_11).Format = "###,##0.00%"
        fg.Cols(col_percent_12).Format = "###,##0.00%"
        ' faz a soma das colunas relativas aos valores e percentuais
        If Not Check_receitas.Checked Then
            ' Only when Check_receitas is unchecked, grand totals sum every value column and every
            ' percent column. Summing shares of 0.25 and 0.75 gives 1, shown as 100.00%.
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_valor_1, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_valor_2, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_valor_3, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_valor_4, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_valor_5, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_valor_6, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_valor_7, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_valor_8, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_valor_9, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_valor_10, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_valor_11, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_valor_12, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_percent_1, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_percent_2, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_percent_3, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_percent_4, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_percent_5, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_percent_6, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_percent_7, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_percent_8, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_percent_9, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_percent_10, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_percent_11, "Total Geral")
            fg.Subtotal(AggregateEnum.Sum, 0, -1, col_percent_12, "Total Geral")
        End If

        ' Levels 1 to 3 group on the nivel_1 to nivel_3 columns, so a node's percent is its
        ' group's share of that month's total.
        For i As Integer = 1 To 3
            ' acrescenta os totalizadores por nível
            fg.Subtotal(AggregateEnum.Sum, i, i, col_valor_1, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_valor_2, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_valor_3, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_valor_4, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_valor_5, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_valor_6, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_valor_7, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_valor_8, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_valor_9, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_valor_10, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_valor_11, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_valor_12, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_percent_1, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_percent_2, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_percent_3, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_percent_4, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_percent_5, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_percent_6, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_percent_7, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_percent_8, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_percent_9, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_percent_10, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_percent_11, totalTemplate)
            fg.Subtotal(AggregateEnum.Sum, i, i, col_percent_12, totalTemplate)
        Next

        ' Resetting the flag makes MostrarCores apply the colored palette to the selected tab's
        ' grid and set the flag back to True.
        mostraCores = False
        MostrarCores()

        ' esconde algumas colunas
        fg.Cols(2).Visible = False
        fg.Cols(3).Visible = False
        fg.Cols(4).Visible = False
        ' Columns 27 to 29 (percent_11, valor_12 and percent_12) are hidden whatever months
        ' LabelsDatas showed.
        fg.Cols(27).Visible = False
        fg.Cols(28).Visible = False
        fg.Cols(29).Visible = False

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Cursor = System.Windows.Forms.Cursors.Default

        fg.AllowEditing = False
        ' Opens the report collapsed to level-1 nodes; nivelContraido is not changed here.
        fg.Tree.Show(1)
    End Sub

    ''' <summary>
    ''' Each click switches the selected tab's grid between the colored palette and plain white
    ''' subtotal rows.
    ''' </summary>
    Private Sub bt_retirarCores_Click(sender As Object, e As EventArgs) Handles bt_retirarCores.Click
        MostrarCores()
    End Sub

    ' mostra/esconde as cores do relatório - colorido ou preto e branco
    Private Sub MostrarCores()
        ' Toggles the Subtotal0 to Subtotal5 styles of the selected tab's grid. When the flag is
        ' True it sets white backgrounds, otherwise a color per level, and then it flips the flag,
        ' so consecutive calls alternate; every branch sets a bold black font.
        If GuiaAnalitico.IsSelected Then

            ' mostraCores is shared with the synthetic branch, so toggling here also decides what
            ' the next synthetic toggle does.
            If mostraCores Then
                Dim cscl3 As C1.Win.C1FlexGrid.CellStyle
                cscl3 = _flex.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0)
                cscl3.BackColor = Color.White
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(_flex.Font, FontStyle.Bold)

                cscl3 = _flex.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1)
                cscl3.BackColor = Color.White
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(_flex.Font, FontStyle.Bold)

                cscl3 = _flex.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2)
                cscl3.BackColor = Color.White
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(_flex.Font, FontStyle.Bold)

                cscl3 = _flex.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal3)
                cscl3.BackColor = Color.White
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(_flex.Font, FontStyle.Bold)

                cscl3 = _flex.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal4)
                cscl3.BackColor = Color.White
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(_flex.Font, FontStyle.Bold)

                cscl3 = _flex.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal5)
                cscl3.BackColor = Color.White
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(_flex.Font, FontStyle.Bold)
                mostraCores = False
            Else
                ' Each level gets its own color, from DarkSeaGreen at Subtotal0 to LemonChiffon at
                ' Subtotal5.
                Dim cscl3 As C1.Win.C1FlexGrid.CellStyle
                cscl3 = _flex.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0)
                cscl3.BackColor = Color.DarkSeaGreen
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(_flex.Font, FontStyle.Bold)

                cscl3 = _flex.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1)
                cscl3.BackColor = Color.Tan
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(_flex.Font, FontStyle.Bold)

                cscl3 = _flex.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2)
                cscl3.BackColor = Color.Wheat
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(_flex.Font, FontStyle.Bold)

                cscl3 = _flex.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal3)
                cscl3.BackColor = Color.AntiqueWhite
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(_flex.Font, FontStyle.Bold)

                cscl3 = _flex.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal4)
                cscl3.BackColor = Color.Khaki
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(_flex.Font, FontStyle.Bold)

                cscl3 = _flex.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal5)
                cscl3.BackColor = Color.LemonChiffon
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(_flex.Font, FontStyle.Bold)
                mostraCores = True
            End If
        ElseIf GuiaAgrupador.IsSelected Then
            ' The grouped grid has its own flag, so its color state does not depend on the other
            ' two grids.
            If mostraCoresAgrupado Then
                Dim cscl3 As C1.Win.C1FlexGrid.CellStyle
                cscl3 = fgAgrupador.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0)
                cscl3.BackColor = Color.White
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fgAgrupador.Font, FontStyle.Bold)

                cscl3 = fgAgrupador.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1)
                cscl3.BackColor = Color.White
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fgAgrupador.Font, FontStyle.Bold)

                cscl3 = fgAgrupador.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2)
                cscl3.BackColor = Color.White
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fgAgrupador.Font, FontStyle.Bold)

                cscl3 = fgAgrupador.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal3)
                cscl3.BackColor = Color.White
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fgAgrupador.Font, FontStyle.Bold)

                cscl3 = fgAgrupador.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal4)
                cscl3.BackColor = Color.White
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fgAgrupador.Font, FontStyle.Bold)

                cscl3 = fgAgrupador.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal5)
                cscl3.BackColor = Color.White
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fgAgrupador.Font, FontStyle.Bold)
                mostraCoresAgrupado = False
            Else
                Dim cscl3 As C1.Win.C1FlexGrid.CellStyle
                cscl3 = fgAgrupador.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0)
                cscl3.BackColor = Color.DarkSeaGreen
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fgAgrupador.Font, FontStyle.Bold)

                cscl3 = fgAgrupador.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1)
                cscl3.BackColor = Color.Tan
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fgAgrupador.Font, FontStyle.Bold)

                cscl3 = fgAgrupador.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2)
                cscl3.BackColor = Color.Wheat
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fgAgrupador.Font, FontStyle.Bold)

                cscl3 = fgAgrupador.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal3)
                cscl3.BackColor = Color.AntiqueWhite
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fgAgrupador.Font, FontStyle.Bold)

                cscl3 = fgAgrupador.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal4)
                cscl3.BackColor = Color.Khaki
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fgAgrupador.Font, FontStyle.Bold)

                cscl3 = fgAgrupador.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal5)
                cscl3.BackColor = Color.LemonChiffon
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fgAgrupador.Font, FontStyle.Bold)
                mostraCoresAgrupado = True
            End If
        Else
            If mostraCores Then
                Dim cscl3 As C1.Win.C1FlexGrid.CellStyle
                cscl3 = fg.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0)
                cscl3.BackColor = Color.White
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fg.Font, FontStyle.Bold)

                cscl3 = fg.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1)
                cscl3.BackColor = Color.White
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fg.Font, FontStyle.Bold)

                cscl3 = fg.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2)
                cscl3.BackColor = Color.White
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fg.Font, FontStyle.Bold)

                cscl3 = fg.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal3)
                cscl3.BackColor = Color.White
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fg.Font, FontStyle.Bold)

                cscl3 = fg.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal4)
                cscl3.BackColor = Color.White
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fg.Font, FontStyle.Bold)

                cscl3 = fg.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal5)
                cscl3.BackColor = Color.White
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fg.Font, FontStyle.Bold)
                mostraCores = False
            Else
                Dim cscl3 As C1.Win.C1FlexGrid.CellStyle
                cscl3 = fg.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0)
                cscl3.BackColor = Color.DarkSeaGreen
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fg.Font, FontStyle.Bold)

                cscl3 = fg.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1)
                cscl3.BackColor = Color.Tan
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fg.Font, FontStyle.Bold)

                cscl3 = fg.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2)
                cscl3.BackColor = Color.Wheat
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fg.Font, FontStyle.Bold)

                cscl3 = fg.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal3)
                cscl3.BackColor = Color.AntiqueWhite
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fg.Font, FontStyle.Bold)

                cscl3 = fg.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal4)
                cscl3.BackColor = Color.Khaki
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fg.Font, FontStyle.Bold)

                cscl3 = fg.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal5)
                cscl3.BackColor = Color.LemonChiffon
                cscl3.ForeColor = Color.Black
                cscl3.Font = New Font(fg.Font, FontStyle.Bold)
                mostraCores = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only the analytic report is rebuilt when the box changes. The grouped and synthetic grids
    ''' keep their content until BtGerarConsulta_1 is clicked.
    ''' </summary>
    Private Sub Check_receitas_CheckedChanged(sender As Object, e As EventArgs) Handles Check_receitas.CheckedChanged
        If GuiaAnalitico.IsSelected Then
            PlanilhaDespesas()
        End If
    End Sub

End Class
