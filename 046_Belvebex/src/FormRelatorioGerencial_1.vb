' Builds a two-tab management report: a daily financial summary filled from the
' pkgBelvebex.relatorio_gerencial_1 stored procedure, and a stock valuation grouped by product
' family from a plain SQL query. Each report has its own FlexGrid, created in code by the
' constructor. On load, the form sets the current month as the period, puts a single "all" entry
' (value -1) in each filter combo and runs the financial report. The full combo lists are loaded
' later, the first time a combo opens or a typed code is validated. The generate, print and Excel
' export buttons all check which tab is selected and act on that tab's grid.
Imports C1.Win.C1Schedule

Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Data.OracleClient
Imports System.ComponentModel 

Public Class FormRelatorioGerencial_1

    ''' <summary>
    ''' Grid for the daily financial report. It is filled by Planilha, and printing and export use
    ''' it when the financial tab is selected.
    ''' </summary>
    Private _flex As C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' Grid for the stock valuation report. It is data-bound by PlanilhaGerencialEstoqueVenda and
    ''' gets family subtotals from UpdateTotals.
    ''' </summary>
    Private fg As C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' Row counts that double as "already loaded" flags for the lazy combo fills. Each Alimenta*
    ''' method loads its combo only while its count is zero, so a table with zero rows is queried
    ''' again every time.
    ''' </summary>
    Dim totalFornecedores As Decimal
    Dim totalClientes As Decimal
    Dim totalRepresentantes As Decimal
    Dim totalFamilia As Decimal
    ''' <summary>
    ''' Kept in a field but only used inside GetDataSource.
    ''' </summary>
    Dim adapter As OracleDataAdapter

    Dim Classe As New ClasseBelvebex.ClasseBelvebex
    Dim ComboBelvebex As New ComboBelvebex.ComboBelvebex
    ''' <summary>
    ''' Reused on every stock query. GetDataSource clears it first, so Fill refills the "ESTOQUE"
    ''' table instead of adding rows to it.
    ''' </summary>
    Dim ds As New DataSet
    Dim dt As New DataTable

#Region "Tratamento das planilhas e carregamento do form"
    ''' <summary>
    ''' Company code from the login session. Both the stored procedure and the stock query filter by
    ''' it.
    ''' </summary>
    Private _empresa As Integer

    ''' <summary>
    ''' InitializeComponent has to run first because InicializaFlex adds the grids to panels that
    ''' the designer code creates.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        InicializaFlex()
    End Sub

    ''' <summary>
    ''' Creates both grids with the same settings and docks each one into its own tab panel.
    ''' </summary>
    Private Sub InicializaFlex()

        ' cria um novo flex
        _flex = New C1.Win.C1FlexGrid.C1FlexGrid
        ' Putting property setup between BeginInit and EndInit lets the grid apply its settings in
        ' one pass.
        CType(_flex, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()

        '_flex
        _flex.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        _flex.BackColor = System.Drawing.SystemColors.Window
        _flex.ColumnInfo = "10,1,0,0,0,75,Columns:"
        _flex.Location = New System.Drawing.Point(8, 32)
        _flex.Name = "_flex"
        _flex.Size = New System.Drawing.Size(536, 280)
        ' Each style is written as "Name{attributes}" and separated from the next by a tab.
        ' Subtotal0 to Subtotal5 style the subtotal rows of the matching outline level.
        _flex.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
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
        _flex.TabIndex = 0
        ' With Dock set to Fill, the control fills the panel, so the Anchor, Location and Size
        ' values above do not take effect.
        _flex.Dock = DockStyle.Fill
        _flex.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        painelPlanilha.Controls.Add(_flex)

        CType(_flex, System.ComponentModel.ISupportInitialize).EndInit()


        ' cria um novo flex
        fg = New C1.Win.C1FlexGrid.C1FlexGrid
        CType(fg, System.ComponentModel.ISupportInitialize).BeginInit()

        'fg
        fg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        fg.BackColor = System.Drawing.SystemColors.Window
        fg.ColumnInfo = "10,1,0,0,0,75,Columns:"
        fg.Location = New System.Drawing.Point(8, 32)
        fg.Name = "fg"
        fg.Size = New System.Drawing.Size(536, 280)
        fg.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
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
        fg.TabIndex = 0
        fg.Dock = DockStyle.Fill
        fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        painelAvaliaEstoque.Controls.Add(fg)

        CType(fg, System.ComponentModel.ISupportInitialize).EndInit()
        ' Passing False resumes layout without forcing a layout pass right away.
        ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' The default period is the current month. The first day plus one month minus one day gives
    ''' the last day, for example the 30th in a 30-day month.
    ''' </summary>
    Private Sub FormRelatorioGerencial_1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The session must be set before any Classe database call, including the connection that
        ' Planilha opens at the end of this method.
        Classe.Sessao = BelvebexConecta.Default.Sessao
        Dim InicioMes As Date
        Dim FinalMes As Date
        InicioMes = New Date(Date.Now.Year, Date.Now.Month, 1)
        FinalMes = InicioMes.AddMonths(+1).AddDays(-1)
        data_inicial.Value = InicioMes
        data_final.Value = FinalMes

        _empresa = BelvebexConecta.Default.CodigoEmpresa

        ' The filial list holds the branches this user may access in the session company, plus a
        ' -1 "Todas as filiais" row. "order by 2" sorts all rows together by the display name.
        Dim Script As String = "select b.filial codigo_empresa," & _
                                  " b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa" & _
                                " from sist_empresa_usuario a, sist_empresa b" & _
                                " where(a.empresa = b.empresa)" & _
                                " and a.filial = b.filial" & _
                                " and a.usuario = " & BelvebexConecta.Default.CodigoUsuario & _
                                " and b.empresa = " & _empresa & _
                                " union all" & _
                                " select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual " & _
                                " order by 2"

        Belvebex.Default.PreencherC1Combo(cbFilial, "codigo_empresa", "nome_empresa", Script)
        ' -1 selects the "all" row. Planilha sends this value as p_filial.
        cbFilial.SelectedValue = -1

        Script = "select -1 codigo, 'Todos' nome from dual " & _
                                " order by 2"
        Belvebex.Default.PreencherC1Combo(cbFornecedor, "codigo", "nome", Script)
        cbFornecedor.SelectedValue = -1

        Script = "select -1 codigo, 'Todos' nome from dual " & _
                                " order by 2"
        Belvebex.Default.PreencherC1Combo(cbCliente, "codigo", "nome", Script)
        cbCliente.SelectedValue = -1

        Script = "select -1 codigo, 'Todos' nome from dual " & _
                                " order by 2"
        Belvebex.Default.PreencherC1Combo(cbRepresentante, "codigo", "nome", Script)
        cbRepresentante.SelectedValue = -1

        Script = "select -1 codigo, 'Todos' nome from dual " & _
                                " order by 2"
        Belvebex.Default.PreencherC1Combo(cbFamiliaVenda, "codigo", "nome", Script)
        cbFamiliaVenda.SelectedValue = -1

        ' Runs the financial report with the defaults set above, so the tab is not empty when the
        ' form opens.
        Planilha()

    End Sub
    ''' <summary>
    ''' Reads the pkgBelvebex.relatorio_gerencial_1 cursor and writes one grid row per day plus a
    ''' final accumulated row. Rows with the same dia are summed only while they arrive one after
    ''' another, so the cursor must come grouped by dia. For example, dia 1, 1, 2 gives two grid
    ''' rows, but dia 1, 2, 1 gives three.
    ''' </summary>
    Private Sub Planilha()

        ' Setting both the form cursor and Cursor.Current shows the busy cursor right away, even
        ' before the form processes messages again.
        Me.Cursor = Cursors.AppStarting
        Cursor.Current = Cursors.AppStarting

        Dim conexao As OracleConnection
        conexao = Classe.ConexaoBanco
        Dim Linha As String = ""

        Dim TotalItem As Double = 0
        Dim TotalFatura As Double = 0
        Dim TotalCusto As Double = 0
        Dim TotalMargem As Double = 0
        Dim TotalMargemProporcional As Double = 0

        Dim linhaTotal As Double = 0
        Dim faturado As Double = 0
        Dim compras As Double = 0
        Dim pagamentos As Double = 0
        Dim recebimentos As Double = 0

        Dim servicos As Double = 0
        Dim totalServicos As Double = 0

        ' Setting Rows.Count to 1 removes the rows from the last run and keeps only the header
        ' row. Column 0 is the fixed row-header column, so data fills columns 1 to 6.
        _flex.Cols.Count = 7
        _flex.Rows.Count = 1

        _flex(0, 1) = "Dia"
        _flex(0, 2) = "Faturamento"
        _flex(0, 3) = "Pedidos"
        _flex(0, 4) = "Compras"

        _flex(0, 5) = "Pagamentos"
        _flex(0, 6) = "Recebimentos"

        ' The connection is opened before the command runs. Both the Catch and Finally blocks
        ' close and dispose it.
        conexao.Open()
        Dim comando As OracleCommand
        comando = Classe.ConexaoComando("pkgBelvebex.relatorio_gerencial_1")

        comando.Connection = conexao
        comando.CommandType = CommandType.StoredProcedure

        ' The filter values come straight from the combos. -1 is the "all" entry set in Load.
        comando.Parameters.Add("p_empresa", OracleType.Number, 20).Value = _empresa
        comando.Parameters.Add("p_filial", OracleType.Number, 20).Value = cbFilial.SelectedValue
        comando.Parameters.Add("p_cliente", OracleType.Number, 10).Value = cbCliente.SelectedValue
        comando.Parameters.Add("p_fornecedor", OracleType.Number, 10).Value = cbFornecedor.SelectedValue
        comando.Parameters.Add("p_representante", OracleType.Number, 10).Value = cbRepresentante.SelectedValue
        comando.Parameters.Add("p_data_ini", OracleType.DateTime).Value = Me.data_inicial.Text
        comando.Parameters.Add("p_data_fin", OracleType.DateTime).Value = Me.data_final.Text
        ' The procedure returns its rows through this REF CURSOR output parameter, and
        ' ExecuteReader reads it as a normal result set.
        comando.Parameters.Add("cur_retorno", OracleType.Cursor).Direction = ParameterDirection.Output

        Try

            Dim dr As OracleDataReader
            dr = Classe.DBReader
            dr = comando.ExecuteReader()
            ' Zero marks "no day started yet". The first row read sets the first day and clears
            ' the per-day sums.
            Dim DiaAtual As Integer = 0

            While dr.Read()

                If DiaAtual = 0 Then
                    linhaTotal = 0
                    faturado = 0
                    compras = 0
                    pagamentos = 0
                    recebimentos = 0
                    servicos = 0

                    DiaAtual = Convert.ToInt32(dr("dia").ToString)
                End If

                ' A row for the same day adds to that day's running sums. A new day value writes
                ' the finished day to the grid in the Else branch.
                If DiaAtual = Convert.ToInt32(dr("dia").ToString) Then
                    faturado = faturado + (Convert.ToDouble(dr("valor_fatura").ToString))
                    linhaTotal = linhaTotal + (Convert.ToDouble(dr("valor_pedidos").ToString))
                    compras = compras + (Convert.ToDouble(dr("valor_compras").ToString))
                    pagamentos = pagamentos + (Convert.ToDouble(dr("valor_pagamentos").ToString))
                    recebimentos = recebimentos + (Convert.ToDouble(dr("valor_recebimentos").ToString))
                    servicos = servicos + (Convert.ToDouble(dr("valor_servicos").ToString))

                Else
                    ' The line starts with a tab, so column 0 stays blank and the fields go into
                    ' columns 1 to 6. Values are formatted with the current culture's separators;
                    ' for example, 1234567.5 becomes 1,234,567.50 in a culture that uses a comma
                    ' for thousands.
                    Linha = vbTab & DiaAtual & vbTab & faturado.ToString("###,###,##0.00") & vbTab & _
                                             linhaTotal.ToString("###,###,##0.00") & vbTab & _
                                             compras.ToString("###,###,##0.00") & vbTab & _
                                             pagamentos.ToString("###,###,##0.00") & vbTab & _
                                             recebimentos.ToString("###,###,##0.00")

                    ' AddItem splits the tab-separated string across the columns of a new row at
                    ' the bottom of the grid.
                    _flex.AddItem(Linha)

                    ' The names of the totals do not match the columns. TotalMargem adds Pedidos,
                    ' TotalFatura adds Faturamento, TotalItem adds Compras, TotalCusto adds
                    ' Pagamentos and TotalMargemProporcional adds Recebimentos.
                    TotalMargem = TotalMargem + linhaTotal
                    TotalFatura = TotalFatura + faturado
                    TotalItem = TotalItem + compras
                    TotalCusto = TotalCusto + pagamentos
                    TotalMargemProporcional = TotalMargemProporcional + recebimentos
                    totalServicos = totalServicos + servicos


                    ' The sums are cleared and then loaded with the current row's values. The row
                    ' that started the new day would be lost if it were only used to close the old
                    ' one.
                    linhaTotal = 0
                    faturado = 0
                    compras = 0
                    pagamentos = 0
                    recebimentos = 0
                    servicos = 0

                    Linha = ""

                    ' --------------------- Define o segundo dia do acumulado
                    DiaAtual = Convert.ToInt32(dr("dia").ToString)

                    faturado = faturado + (Convert.ToDouble(dr("valor_fatura").ToString))
                    linhaTotal = linhaTotal + (Convert.ToDouble(dr("valor_pedidos").ToString))
                    compras = compras + (Convert.ToDouble(dr("valor_compras").ToString))
                    pagamentos = pagamentos + (Convert.ToDouble(dr("valor_pagamentos").ToString))
                    recebimentos = recebimentos + (Convert.ToDouble(dr("valor_recebimentos").ToString))
                    servicos = servicos + (Convert.ToDouble(dr("valor_servicos").ToString))


                End If

            End While
            ' --------------------- Adiciona a linha do último dia
            Linha = vbTab & _
                    DiaAtual & _
                    vbTab & _
                    faturado.ToString("###,###,##0.00") & _
                    vbTab & _
                    linhaTotal.ToString("###,###,##0.00") & _
                    vbTab & _
                    compras.ToString("###,###,##0.00") & _
                    vbTab & _
                    pagamentos.ToString("###,###,##0.00") & _
                    vbTab & _
                    recebimentos.ToString("###,###,##0.00")

            ' The loop only writes a day when the next day starts, so the last day is written
            ' here. If the cursor returns no rows, this still adds one row with day 0 and zero
            ' amounts.
            _flex.AddItem(Linha)

            TotalMargem = TotalMargem + linhaTotal
            TotalFatura = TotalFatura + faturado
            TotalItem = TotalItem + compras
            TotalCusto = TotalCusto + pagamentos
            TotalMargemProporcional = TotalMargemProporcional + recebimentos


            ' --------------------- Adiciona uma linha com o acumulado
            Linha = vbTab & "Acumulado mensal" & _
                    vbTab & _
                    TotalFatura.ToString("###,###,##0.00") & _
                    vbTab & _
                    TotalMargem.ToString("###,###,##0.00") & _
                    vbTab & _
                    TotalItem.ToString("###,###,##0.00") & _
                    vbTab & _
                    TotalCusto.ToString("###,###,##0.00") & _
                    vbTab & _
                    TotalMargemProporcional.ToString("###,###,##0.00")

            ' The accumulated row adds up every day row, using the same column order as the day
            ' rows.
            _flex.AddItem(Linha)

            ' --------------------- Cria um style para os totais
            Dim estilo As C1.Win.C1FlexGrid.CellStyle

            ' The styles are created by name so they can be looked up by name later.
            estilo = _flex.Styles.Add("EstiloTotal")
            estilo.Font = New Font(_flex.Font, FontStyle.Bold)

            ' --------------------- Cria um style para os negativos

            estilo = _flex.Styles.Add("EstiloNegativo")
            estilo.Font = New Font(_flex.Font, FontStyle.Bold)
            estilo.ForeColor = Color.Red

            ' --------------------- Aplica o style de totais na última linha

            Dim lastrow As Integer = _flex.Rows.Count - 1

            ' The last row is always the "Acumulado mensal" row just added, so it is shown in
            ' bold.
            _flex.Rows(lastrow).Style = _flex.Styles("EstiloTotal")

        Catch ex As Exception
            ' An error shows the full exception text. The grid keeps any rows added before the
            ' failure, and the layout settings below still run.
            comando.Dispose()
            conexao.Close()
            conexao.Dispose()
            MessageBox.Show("Erro: " & ex.ToString)
        Finally
            comando.Dispose()
            conexao.Close()
            conexao.Dispose()
        End Try

        _flex.AllowDragging = 0
        ' Integer division makes the row-header column one third of the default width. For
        ' example, a default of 75 gives 25.
        _flex.Cols(0).WidthDisplay = _flex.Cols.DefaultSize \ 3
        ' Column 1 holds the day, so tree lines are drawn there.
        _flex.Tree.Column = 1

        _flex.Cols(1).Width = 110
        _flex.Cols(2).Width = 90
        _flex.Cols(3).Width = 90
        _flex.Cols(4).Width = 90
        _flex.Cols(5).Width = 90
        _flex.Cols(6).Width = 90

        ' The cells already hold formatted text. These formats apply when a cell holds a number.
        _flex.Cols(2).Format = "###,###,##0.00"
        _flex.Cols(3).Format = "###,###,##0.00"
        _flex.Cols(4).Format = "###,###,##0.00"
        _flex.Cols(5).Format = "###,###,##0.00"
        _flex.Cols(6).Format = "###,###,##0.00"

        ' The grid is read-only, and sorting is off so the "Acumulado mensal" row stays last.
        _flex.AllowEditing = False
        _flex.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        _flex.AllowAddNew = False
        _flex.AllowDelete = False

        Me.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default

    End Sub
#End Region

    ''' <summary>
    ''' Rebuilds only the report on the visible tab. The other grid keeps its old contents.
    ''' </summary>
    Private Sub BtGerarConsulta_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If GuiasGerencialFinanceiro.IsSelected Then
            Planilha()
        Else
            PlanilhaGerencialEstoqueVenda()
        End If

    End Sub
#Region "Planilha Avaliação de estoque"
    ''' <summary>
    ''' Fills fg from GetDataSource, sets the header texts, numbers the rows and adds family
    ''' subtotals plus a grand total.
    ''' </summary>
    Private Sub PlanilhaGerencialEstoqueVenda()

        Me.Cursor = Cursors.AppStarting
        Cursor.Current = Cursors.AppStarting

        ' Both calls are needed to start from an empty grid: one clears the outline, the other
        ' clears the cells.
        fg.Tree.Clear()
        fg.Clear()

        ' turn off sort so we can control the order of colums
        fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None

        ' merge by nodes
        fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Nodes

        ' selection by cell
        fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell

        ' Integer division makes the row-number column a quarter of the default width.
        fg.Cols(0).Width = fg.Cols.DefaultSize \ 4

        ' display tree bitmaps
        fg.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Simple

        ' set which column to display the bitmaps
        fg.Tree.Column = 1

        ' change the cell border style
        fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Inset
        fg.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter

        ' selection by row only
        fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row

        ' set some colors for easier viewing
        Dim cs As C1.Win.C1FlexGrid.CellStyle
        ' The later Row selection mode replaces the earlier Cell setting. Subtotal0 colours the
        ' level 0 "Total Geral" row built in UpdateTotals, and the level 1 family rows keep the
        ' Subtotal1 style from InicializaFlex.
        cs = fg.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2)
        cs.BackColor = Color.Lavender
        cs.ForeColor = Color.Black
        cs.TextEffect = C1.Win.C1FlexGrid.TextEffectEnum.Flat
        cs.Font = New Font(Me.Font, FontStyle.Bold)

        cs = fg.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0)
        cs.BackColor = Color.Blue
        cs.ForeColor = Color.White
        cs.Font = New Font(Me.Font, FontStyle.Bold)
        cs = fg.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Highlight)
        cs.BackColor = Color.Blue
        cs.ForeColor = Color.White
        cs.Font = New Font(Me.Font, FontStyle.Bold)
        cs = fg.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal3)
        cs.BackColor = Color.Khaki
        cs.ForeColor = Color.Black
        cs.Font = New Font(Me.Font, FontStyle.Bold)


        ' a bit more time-consuming, we populate the grid using the DataSet object:
        fg.DataSource = GetDataSource()
        ' Binding the data source adds no subtotal rows yet. UpdateTotals rebuilds them after the
        ' rows are numbered.
        fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear)

        ' The headers follow the query's column order, moved right by one because column 0 is
        ' fixed: 1 is vazio, 2 familia, 3 filial, 4 produto, 5 desc_produto, 6 situacao, 7 qtde, 8
        ' valor_liquido and 9 total.
        fg.Item(0, 1) = ""
        fg.Item(0, 2) = "Família"
        fg.Item(0, 3) = "Filial"
        fg.Item(0, 4) = "Produto"
        fg.Item(0, 5) = "Descrição do produto"
        fg.Item(0, 6) = "Situação"
        fg.Item(0, 7) = "Qtde"
        fg.Item(0, 8) = "Valor"
        fg.Item(0, 9) = "Total"
        ' The family column is hidden, but it stays in the grid because UpdateTotals groups on
        ' column 2.
        fg.Cols(2).Visible = False
        fg.AllowEditing = False

        fg.Tree.Show(0)
        TotalizaLinhasCurvaProduto()

        Me.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Numbers the data rows in column 0 and then adds the totals. The numbering must run before
    ''' UpdateTotals; otherwise the inserted subtotal rows would be numbered too.
    ''' </summary>
    Private Sub TotalizaLinhasCurvaProduto()

        Dim TotalRows As Integer = fg.Rows.Count
        Dim ContaLinhas As Integer = 1

        ' The loop runs Rows.Count minus 1 times and writes 1, 2, 3 and so on into rows 1, 2, 3.
        ' For example, a header plus three data rows gives a count of 4, and the rows are labelled
        ' "1", "2" and "3".
        For I As Integer = 2 To TotalRows
            fg(ContaLinhas, 0) = ContaLinhas.ToString
            ContaLinhas += 1
        Next

        ' Subtotal rows added here have no number in column 0, so the numbering continues across
        ' family breaks, for example 1, 2, then the family row, then 3.
        UpdateTotals()

        'faz o autosize no código, pois a própria grid não aceita autosize com o subtotal
        fg.AutoSizeCols()

    End Sub
    ''' <summary>
    ''' Family subtotals are level 1 and grouped on column 2, one call per column: 7 Qtde, 8 Valor
    ''' and 9 Total. The "{0}" caption puts the family value in the subtotal row. For example, a
    ''' family with totals of 10 and 20 shows 30 in column 9.
    ''' </summary>
    Private Sub UpdateTotals()

        ' set subtotals, include both group-level and grand totals
        fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear)
        ' The Clear call before these three removes the old subtotal rows, so running the method
        ' again does not add a second set.
        fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 2, 7, "{0}")
        fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 2, 8, "{0}")
        fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 2, 9, "{0}")
        fg.Cols(7).Format = "###,###,##0.00"
        fg.Cols(8).Format = "###,###,##0.00"
        fg.Cols(9).Format = "###,###,##0.00"

        Try
            ' A groupOn of -1 treats the whole grid as one group, which gives a single "Total
            ' Geral" row at level 0. Any error from these calls is ignored, and the grid then
            ' shows only the family subtotals.
            fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 7, "Total Geral")
            fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 8, "Total Geral")
            fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 9, "Total Geral")
        Catch
        End Try
        'faz o autosize no código, pois a própria grid não aceita autosize com o subtotal
        fg.AutoSizeCols()

    End Sub
    ''' <summary>
    ''' Returns the stock rows for the session company, optionally filtered by family. Only stock 1
    ''' rows with a quantity above zero are included, sorted by family and then by product
    ''' description.
    ''' </summary>
    Private Function GetDataSource() As DataTable

        Dim conexao As OracleConnection
        conexao = Classe.ConexaoBanco

        Dim AndFamilia As String = ""

        Try
            If Convert.ToInt32(cbFamiliaVenda.SelectedValue) <> -1 Then
                AndFamilia = AndFamilia & " and b.familia_produto = " & Convert.ToInt32(cbFamiliaVenda.SelectedValue).ToString
            End If
        Catch

        End Try

        Dim Script As String = ""
        ds.Clear()
        dt.Clear()

        ' The (+) outer joins keep stock rows that have no price row or no family row. When there
        ' is no price row, the c columns are null, so "c.codigo_tabela is null" passes and
        ' valor_liquido and total come back null. With no family name, decode shows 'Sem família';
        ' otherwise it shows the name with the family code in parentheses.
        Script = "select '' vazio," & _
                        " decode(d.nome,null,'Sem família',d.nome||' ('||b.familia_produto||')') familia, " & _
                        " a.filial," & _
                        " a.produto," & _
                        " b.desc_produto," & _
                        " decode(b.data_inativo,null,'Ativo','Inativo') situacao," & _
                        " a.qtde," & _
                        " c.valor_liquido," & _
                        " (a.qtde * c.valor_liquido) total" & _
                " from esto_estoque a," & _
                     " v_enge_produto_cadastro b," & _
                     " cust_produto_venda c," & _
                     " admm_familia_produto d " & _
                " where a.empresa = " & _empresa & _
                  " and a.empresa = b.empresa " & _
                  " and a.produto = b.produto " & _
                  " and a.empresa = c.empresa(+) " & _
                  " and a.filial = c.filial(+) " & _
                  " and a.produto = c.produto(+) " & _
                  " and b.empresa = d.empresa(+) " & _
                  " and b.familia_produto = d.codigo(+) " & _
                  " and c.codigo_tabela is null " & _
                  " and a.estoque = 1 " & _
                  " and a.qtde > 0 " & _
                  AndFamilia & _
                  "  order by 2, 5 "

        ' If the open fails, the exception passes to the caller, because the Try block starts
        ' after this line.
        conexao.Open()

        Dim comando As OracleCommand = Nothing
        Try
            comando = New OracleCommand(Script, conexao)
            comando.CommandType = CommandType.Text

            adapter = New OracleDataAdapter
            adapter.SelectCommand = comando
            ' Filling into the same "ESTOQUE" table each time works because ds.Clear above emptied
            ' its rows.
            adapter.Fill(ds, "ESTOQUE")

            dt = ds.Tables("ESTOQUE")
            ' The DefaultView sort uses the same order as the SQL "order by 2, 5", so the grid
            ' shows the rows grouped by family, which the family subtotals need.
            dt.DefaultView.Sort = "familia, desc_produto"

        Finally
            If comando IsNot Nothing Then comando.Dispose()
            conexao.Close()
        End Try

        Return dt

    End Function
#End Region
    Private Sub BtImprimir_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The flags are separate bits, so adding them combines both options into one flag value.
        Dim flags As C1.Win.C1FlexGrid.PrintGridFlags = C1.Win.C1FlexGrid.PrintGridFlags.FitToPageHeight + C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth

        _flex.PrintParameters.HeaderFont = New Font("Arial Narrow", 7, FontStyle.Bold)
        _flex.PrintParameters.FooterFont = New Font("Arial Narrow", 7, FontStyle.Italic)

        Dim nomeEmpresa As String = ""
        ' The header uses the company and branch from the login session, not the branch selected
        ' in cbFilial.
        nomeEmpresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & BelvebexConecta.Default.CodigoFilial)
        ' In the PrintGrid header and footer, tabs split the text into left, centre and right
        ' parts. In the footer, {0} is the page number and {1} is the page count.
        If GuiasGerencialFinanceiro.IsSelected Then
            _flex.PrintGrid("rel1957", _
                            flags, _
                            nomeEmpresa & "   Gerencial [1957] do período: " & Convert.ToDateTime(Me.data_inicial.Text).ToShortDateString & " à " & Convert.ToDateTime(Me.data_final.Text).ToShortDateString & vbTab & vbTab & "Impresso em: " & Convert.ToDateTime(Date.Now).ToString, _
                            vbTab & "Página {0} de {1}" & vbTab & "Belvebex Tecnologia")

        Else
            fg.PrintGrid("rel1957", _
                           flags, _
                           nomeEmpresa & "  Avaliação do estoque de venda [1957] " & vbTab & vbTab & "Impresso em: " & Convert.ToDateTime(Date.Now).ToString, _
                           vbTab & "Página {0} de {1}" & vbTab & "Belvebex Tecnologia")

        End If

    End Sub


    ''' <summary>
    ''' Loads the full supplier list into cbFornecedor the first time it is needed. A progress form
    ''' with only a text label stays visible while the combo fills.
    ''' </summary>
    Private Sub AlimentaFornecedores()

        If totalFornecedores = 0 Then

            Dim Script As String = "select count(*) from v_cpag_fornecedor "
            totalFornecedores = Classe.RetornaNumero(Script)

            ' The bar and percentage label are hidden, and the text label is moved to y 48 so it
            ' is easier to see alone.
            FormBarraProgresso.Default.MaximoBarra = CInt(totalFornecedores)
            FormBarraProgresso.Default.LblBarraProgresso.Text = "Alimentando tabela com " & totalFornecedores & " fornecedores..."
            FormBarraProgresso.Default.LblPercentual.Visible = False
            FormBarraProgresso.Default.BarraProgresso.Visible = False
            FormBarraProgresso.Default.LblBarraProgresso.Location = New Point(FormBarraProgresso.Default.LblBarraProgresso.Location.X, 48)
            FormBarraProgresso.Default.Show()
            FormBarraProgresso.Default.Update()

            ' The form is shown and repainted before this call so the message is visible while the
            ' combo loads.
            ComboBelvebex.ComboFornecedor(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbFornecedor, True)

            FormBarraProgresso.Default.Visible = False
            FormBarraProgresso.Default.Hide()
            ' The selection goes back to the -1 "all" entry, so the report filter does not change
            ' just because the list was loaded.
            cbFornecedor.SelectedValue = "-1"

        End If

    End Sub
    ''' <summary>
    ''' Same lazy loading as AlimentaFornecedores, but for product families in cbFamiliaVenda. This
    ''' combo feeds the family filter in GetDataSource.
    ''' </summary>
    Private Sub AlimentaFamilia()

        If totalFamilia = 0 Then

            Dim Script As String = "select count(*) from admm_familia_produto "
            totalFamilia = Classe.RetornaNumero(Script)

            FormBarraProgresso.Default.MaximoBarra = CInt(totalFamilia)
            FormBarraProgresso.Default.LblBarraProgresso.Text = "Alimentando tabela com " & totalFamilia & " famílias..."
            FormBarraProgresso.Default.LblPercentual.Visible = False
            FormBarraProgresso.Default.BarraProgresso.Visible = False
            FormBarraProgresso.Default.LblBarraProgresso.Location = New Point(FormBarraProgresso.Default.LblBarraProgresso.Location.X, 48)
            FormBarraProgresso.Default.Show()
            FormBarraProgresso.Default.Update()

            ComboBelvebex.ComboFamiliaProduto(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbFamiliaVenda)

            FormBarraProgresso.Default.Visible = False
            FormBarraProgresso.Default.Hide()
            cbFamiliaVenda.SelectedValue = "-1"

        End If

    End Sub
    ''' <summary>
    ''' Same lazy loading as AlimentaFornecedores, but for clients in cbCliente.
    ''' </summary>
    Private Sub AlimentaClientes()

        If totalClientes = 0 Then

            Dim Script As String = "select count(*) from v_coml_cliente "
            totalClientes = Classe.RetornaNumero(Script)

            FormBarraProgresso.Default.MaximoBarra = CInt(totalClientes)
            FormBarraProgresso.Default.LblBarraProgresso.Text = "Alimentando tabela com " & totalClientes & " clientes..."
            FormBarraProgresso.Default.LblPercentual.Visible = False
            FormBarraProgresso.Default.BarraProgresso.Visible = False
            FormBarraProgresso.Default.LblBarraProgresso.Location = New Point(FormBarraProgresso.Default.LblBarraProgresso.Location.X, 48)
            FormBarraProgresso.Default.Show()
            FormBarraProgresso.Default.Update()

            ComboBelvebex.ComboCliente(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbCliente, True)

            FormBarraProgresso.Default.Visible = False
            FormBarraProgresso.Default.Hide()
            cbCliente.SelectedValue = "-1"

        End If

    End Sub
    ''' <summary>
    ''' Same lazy loading as AlimentaFornecedores, but for sales representatives in cbRepresentante.
    ''' </summary>
    Private Sub AlimentaRepresentante()

        If totalRepresentantes = 0 Then

            Dim Script As String = "select count(*) from v_coml_repres "
            totalRepresentantes = Classe.RetornaNumero(Script)

            FormBarraProgresso.Default.MaximoBarra = CInt(totalRepresentantes)
            FormBarraProgresso.Default.LblBarraProgresso.Text = "Alimentando tabela com " & totalRepresentantes & " representantes..."
            FormBarraProgresso.Default.LblPercentual.Visible = False
            FormBarraProgresso.Default.BarraProgresso.Visible = False
            FormBarraProgresso.Default.LblBarraProgresso.Location = New Point(FormBarraProgresso.Default.LblBarraProgresso.Location.X, 48)
            FormBarraProgresso.Default.Show()
            FormBarraProgresso.Default.Update()

            ComboBelvebex.ComboRepresentante(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbRepresentante, True)

            FormBarraProgresso.Default.Visible = False
            FormBarraProgresso.Default.Hide()
            cbRepresentante.SelectedValue = "-1"


        End If

    End Sub

    Private Sub cbFornecedor_BeforeOpen(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        AlimentaFornecedores()

    End Sub
    Private Sub cbCliente_BeforeOpen(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        AlimentaClientes()

    End Sub

    ''' <summary>
    ''' The list is loaded first so that a typed supplier code can be found in the combo.
    ''' </summary>
    Private Sub TxtCodigoFornecedor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        AlimentaFornecedores()
        Try
            ' Length is an Integer used as a Boolean, so any non-empty text counts as True.
            If TxtCodigoFornecedor.Text.Length Then
                cbFornecedor.SelectedValue = TxtCodigoFornecedor.Text
                ' If no item has the typed code, the combo shows no text. The code is then
                ' rejected and the filter goes back to "all". Any exception here is ignored.
                If cbFornecedor.Text.Length = 0 Then
                    MessageBox.Show("Código de fornecedor não existe.")
                    cbFornecedor.SelectedValue = "-1"
                    TxtCodigoFornecedor.Text = ""
                End If
            End If
        Catch

        End Try

    End Sub
    Private Sub TxtCodigoCliente_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        AlimentaClientes()

        Try
            If TxtCodigoCliente.Text.Length Then
                cbCliente.SelectedValue = TxtCodigoCliente.Text
                If cbCliente.Text.Length = 0 Then
                    MessageBox.Show("Código de cliente não existe.")
                    cbCliente.SelectedValue = "-1"
                    TxtCodigoCliente.Text = ""
                End If
            End If
        Catch

        End Try

    End Sub
    Private Sub TxtCodigoRepres_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        AlimentaRepresentante()

        Try
            If TxtCodigoRepres.Text.Length Then
                cbRepresentante.SelectedValue = TxtCodigoRepres.Text
                If cbRepresentante.Text.Length = 0 Then
                    MessageBox.Show("Código de representante não existe.")
                    cbRepresentante.SelectedValue = "-1"
                    TxtCodigoRepres.Text = ""
                End If
            End If
        Catch

        End Try

    End Sub
    Private Sub cbRepresentante_BeforeOpen(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        AlimentaRepresentante()

    End Sub

    ''' <summary>
    ''' Pressing Enter moves focus to the next control. The False argument lets focus also land on
    ''' controls that are not tab stops.
    ''' </summary>
    Private Sub FormRelatorioGerencial_1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim frm As Form = CType(sender, Form)

        ' enter key
        If e.KeyCode = Keys.Enter Then

            ' the true tells it to wrap around at the end of the form so you never get trapped:
            SelectNextControl(frm.ActiveControl, True, False, True, True)

        End If
    End Sub

    ''' <summary>
    ''' Exports the grid on the visible tab to an .xls file. Any error during the dialog or the save
    ''' shows the same permission message.
    ''' </summary>
    Private Sub BtExportarExcel_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If GuiasGerencialFinanceiro.IsSelected Then
            Try
                DialogoBox.FileName = "GerencialFinanceiro.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If DialogoBox.FileName.ToString().Length > 0 Then
                        ' Saves the grid's current contents, so the file matches what is on
                        ' screen, including subtotal rows for the stock grid.
                        _flex.SaveExcel(DialogoBox.FileName.ToString())
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        Else
            Try
                DialogoBox.FileName = "AvaliacaoEstoque.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"
                If DialogoBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If DialogoBox.FileName.ToString().Length > 0 Then
                        fg.SaveExcel(DialogoBox.FileName.ToString())
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If
            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Loads the family list before the drop-down opens.
    ''' </summary>
    Private Sub cbFamiliaVenda_BeforeOpen(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        AlimentaFamilia()
    End Sub


End Class
