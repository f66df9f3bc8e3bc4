' Shows a financial analysis for the logged-in company in three tabs: a monthly chart of amounts
' paid, received and their difference, and two tree grids listing receipts and payments grouped by
' month with subtotals and a grand total. Load fills the filter combos, sets the default period
' and draws the chart once. The generate button then rebuilds only the tab that is selected. The
' chart query and the grid queries build the same filter text and use the same parameter routine,
' so the branch, company group and date range apply alike to every view. Most helpers pick their
' grid by the selected tab rather than by an argument, so building a grid, its totals and its
' colors must all happen while that grid's tab is active.
Imports System.Data.OracleClient
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports DataTree
Imports System.Drawing.Drawing2D

Public Class FormAnaliseFinanceira

    ''' <summary>
    ''' Single adapter shared by every query; each run replaces it with a new one bound to that
    ''' run's command.
    ''' </summary>
    Dim adapter As OracleDataAdapter

    ''' <summary>
    ''' Chart data table, reassigned to the "Financeiro" table of ds after each fill and used as the
    ''' chart's data source.
    ''' </summary>
    Dim dt As DataTable = New DataTable
    ''' <summary>
    ''' Keeps the "Financeiro" table between runs, which is why GerarGrafico clears it before
    ''' filling again.
    ''' </summary>
    Dim ds As DataSet = New DataSet

    Dim tituloPrograma As String = ""
    ''' <summary>
    ''' Both tree grids are created in code by InicializaFlex rather than placed on the form, and
    ''' each is added to its own tab panel.
    ''' </summary>
    Dim fgRecebimento, fgPagamento As C1FlexDataTree
    ''' <summary>
    ''' Helper object used for the database connection and for single-value lookups; its session is
    ''' set on load before any query runs through it.
    ''' </summary>
    Public Classe As ClasseBelvebex.ClasseBelvebex = New ClasseBelvebex.ClasseBelvebex

    ''' <summary>
    ''' Company and branch of the login, read on load and concatenated into the title lookup and the
    ''' company-group filters.
    ''' </summary>
    Dim _empresa As Integer
    Dim _filial As Integer

    ''' <summary>
    ''' True while the colored subtotal styles are applied to the receipts grid; MostrarCores flips
    ''' it on every call.
    ''' </summary>
    Dim mostraCoresRecebimento As Boolean
    Dim mostraCoresPagamento As Boolean

    ''' <summary>
    ''' Tree level currently shown on the receipts grid; collapse lowers it to 0 at least and expand
    ''' raises it to maxNiveisRecebimento + 1 at most, which is 3 with the value below.
    ''' </summary>
    Dim nivelContraidoRecebimento As Integer = 1
    ''' <summary>
    ''' Upper bound used by the expand button; with 2 the shown level can reach 3.
    ''' </summary>
    Dim maxNiveisRecebimento As Integer = 2
    ''' <summary>
    ''' Receipts data, cleared and refilled by GetDataSource each time the receipts grid is built.
    ''' </summary>
    Dim dsRecebimento As DataSet = New DataSet
    Dim dtRecebimento As DataTable = New DataTable

    ''' <summary>
    ''' Tree level currently shown on the payments grid, with the same limits as the receipts
    ''' counter: 0 to maxNiveisPagamento + 1.
    ''' </summary>
    Dim nivelContraidoPagamento As Integer = 1
    Dim maxNiveisPagamento As Integer = 2
    ''' <summary>
    ''' Payments data, cleared and refilled by GetDataSource each time the payments grid is built.
    ''' </summary>
    Dim dsPagamento As DataSet = New DataSet
    Dim dtPagamento As DataTable = New DataTable

    ''' <summary>
    ''' The grids are built right after the designer controls so the panels already hold them when
    ''' Load runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        InicializaFlex()
    End Sub

    Private Sub InicializaFlex()
        fgRecebimento = New C1FlexDataTree
        ' BeginInit and EndInit bracket the property settings so the grid applies them as one
        ' batch.
        CType(fgRecebimento, System.ComponentModel.ISupportInitialize).BeginInit()
        fgRecebimento.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        fgRecebimento.BackColor = SystemColors.Window
        ' Initial column layout in the grid's own format; the actual columns come later from the
        ' bound table.
        fgRecebimento.ColumnInfo = "10,1,0,0,0,75,Columns:"
        fgRecebimento.Location = New Point(8, 32)
        fgRecebimento.Name = "fgRecebimento"
        fgRecebimento.Size = New Size(536, 280)
        ' Named styles the grid uses for fixed cells, highlight, subtotals and the grand total;
        ' GrandTotal and Subtotal0 to Subtotal4 are recolored later by MostrarCores.
        fgRecebimento.Styles = New CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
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
        fgRecebimento.TabIndex = 0
        ' Dock Fill makes the grid fill its panel, so the location and size above only apply until
        ' docking takes effect.
        fgRecebimento.Dock = DockStyle.Fill
        fgRecebimento.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        painelRecebimento.Controls.Add(fgRecebimento)
        CType(fgRecebimento, System.ComponentModel.ISupportInitialize).EndInit()

        ' The payments grid is built with the same settings as the receipts grid so both views
        ' look and behave alike.
        fgPagamento = New C1FlexDataTree
        CType(fgPagamento, System.ComponentModel.ISupportInitialize).BeginInit()
        fgPagamento.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        fgPagamento.BackColor = SystemColors.Window
        fgPagamento.ColumnInfo = "10,1,0,0,0,75,Columns:"
        fgPagamento.Location = New Point(8, 32)
        fgPagamento.Name = "fgPagamento"
        fgPagamento.Size = New Size(536, 280)
        fgPagamento.Styles = New CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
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
        fgPagamento.TabIndex = 0
        fgPagamento.Dock = DockStyle.Fill
        fgPagamento.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        painelPagamento.Controls.Add(fgPagamento)
        CType(fgPagamento, System.ComponentModel.ISupportInitialize).EndInit()

        Me.ResumeLayout(False)
    End Sub

    Private Sub FormAnaliseFinanceira_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim strsql As String

        ' The session is copied before any call through Classe, because the title lookup and every
        ' later query depend on it.
        Classe.Sessao = BelvebexConecta.Default.Sessao
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial

        ' Default period starts on January 1 of the current year.
        Dim textoDataInicial As String = "01/01/" & Date.Now.Year.ToString
        data_inicial.Text = textoDataInicial
        ' Last day of the current month: go back to day 1, add one month, then go back one day; on
        ' day 15 of a 30-day month this gives day 1, then day 1 of the next month, then day 30.
        Dim ultimoDiaMes As Date = Date.Now.AddDays(-(Date.Now.Day - 1)).AddMonths(1).AddDays(-1)
        data_final.Text = ultimoDiaMes.ToShortDateString

        ' Company caption built as trade name followed by company and branch codes in parentheses;
        ' it is appended to the window title below.
        Dim DESCRICAO_EMPRESA As String = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)

        tituloPrograma = Belvebex.Default.DescricaoPrograma
        Me.Text = tituloPrograma & " - " & DESCRICAO_EMPRESA

        ' Chart type choices are built as literal rows so the combo can be filled by the same
        ' routine as the others; codes 1 to 6 are the values tested in
        ' cbTipoGrafico_SelectedValueChanged.
        Dim sql As String = "select 1 codigo, 'Pontos' nome from dual " & _
                            "union all " & _
                            "select 2 codigo, 'Linha' nome from dual " & _
                            "union all " & _
                            "select 3 codigo, 'Linhas espaçadas' nome from dual " & _
                            "union all " & _
                            "select 4 codigo, 'Barras' nome from dual " & _
                            "union all " & _
                            "select 5 codigo, 'Coluna' nome from dual " & _
                            "union all " & _
                            "select 6 codigo, 'Área' nome from dual  order by 2"

        Belvebex.Default.PreencherCbo(cbTipoGrafico, "codigo", "nome", sql)
        ' Code 4 is 'Barras', matching the Bar type the three series receive below, so combo and
        ' chart agree on first display.
        cbTipoGrafico.SelectedValue = 4D


        'Filial 
        'Opçao para escolher qual filial quer
        strsql = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa " & _
                    "from sist_empresa_usuario a, sist_empresa b " & _
                    "where(a.empresa = b.empresa) " & _
                    "and a.filial = b.filial " & _
                    "and a.usuario = " & BelvebexConecta.Default.CodigoUsuario & " " & _
                    "and b.empresa = " & _empresa & " " & _
                    "union all " & _
                    "select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual  " & _
                    "order by 2"

        ' Lists only branches the current user is linked to in this company, plus -1 for all; -1
        ' is the value the filter code checks to skip the branch condition.
        Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", strsql)
        cbFilial.SelectedValue = -1D

        'Grupo de empresas

        strsql = "select codigo, descricao  from sist_grupo_empresa  where empresa = " & _empresa & " and filial = " & _filial & _
                 " union all  select -1, 'Todos' descricao from dual  order by 2 "

        ' Company groups of the current company and branch plus -1 for all; -1 again means no
        ' group filter is applied.
        Belvebex.Default.PreencherCbo(cbGrupoEmpresas, "codigo", "descricao", strsql)
        cbGrupoEmpresas.SelectedValue = -1D

        ' Attached only after the initial value is set, so that assignment cannot run the handler
        ' before the three series exist; it would index Series(0) and end in the error message.
        AddHandler cbTipoGrafico.SelectedValueChanged, AddressOf cbTipoGrafico_SelectedValueChanged
        'Séries para poder alterar o tipo de gráfico na hora de escolher

        Grafico.Series.Add("Pago")
        ' Series order matters: index 0 is paid, 1 received and 2 profit, matching the column
        ' bindings in GerarGrafico.
        Grafico.Series.Add("Recebido")
        Grafico.Series.Add("Lucro")

        'para começar a ser gerado o gráfico de barras
        Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
        Grafico.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Bar
        Grafico.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Bar

        'Para já gerar a primeira vez que abre o programa
        GerarGrafico()

    End Sub
    ''' <summary>
    ''' Maps the selected code to one chart type and applies it to all three series; any other value
    ''' leaves the current types, and any exception shows a message instead of propagating.
    ''' </summary>
    Private Sub cbTipoGrafico_SelectedValueChanged(sender As Object, e As EventArgs)
        'serve para fazer a alteração do gráfico entre coluna, barras etc... facilitando a visualização do usário
        Try
            ' SelectedValue is compared as text, so the numeric code 4 matches "4".
            If Me.cbTipoGrafico.SelectedValue.ToString = "1" Then
                Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Point
                Grafico.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Point
                Grafico.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Point

            ElseIf Me.cbTipoGrafico.SelectedValue.ToString = "2" Then
                Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                Grafico.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                Grafico.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Line

            ElseIf Me.cbTipoGrafico.SelectedValue.ToString = "3" Then
                ' Code 3, 'Linhas espaçadas', is drawn as a step line.
                Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.StepLine
                Grafico.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.StepLine
                Grafico.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.StepLine

            ElseIf Me.cbTipoGrafico.SelectedValue.ToString = "4" Then
                Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
                Grafico.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Bar
                Grafico.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Bar

            ElseIf Me.cbTipoGrafico.SelectedValue.ToString = "5" Then
                Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
                Grafico.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Column
                Grafico.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Column

            ElseIf Me.cbTipoGrafico.SelectedValue.ToString = "6" Then
                Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
                Grafico.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Area
                Grafico.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Area
            End If
        Catch
            MessageBox.Show("Houve um erro na escolha do tipo de gráfico")
        End Try

    End Sub
    ''' <summary>
    ''' Reads only RB3D, so either radio button's handler gives the same result: the chart follows
    ''' whatever state RB3D has at that moment.
    ''' </summary>
    Private Sub Habilita3D2D()
        'Quando muda de 3d para 2d e vise-versa
        If RB3D.Checked = True Then
            Grafico.ChartAreas(0).Area3DStyle.Enable3D = True
        Else
            Grafico.ChartAreas(0).Area3DStyle.Enable3D = False
        End If
    End Sub

    ''' <summary>
    ''' Moving the selection between the two buttons fires both change events; each call leaves the
    ''' same final state.
    ''' </summary>
    Private Sub RB3D_CheckedChanged(sender As Object, e As EventArgs) Handles RB3D.CheckedChanged
        Habilita3D2D()

    End Sub

    Private Sub RB2D_CheckedChanged(sender As Object, e As EventArgs) Handles RB2D.CheckedChanged
        Habilita3D2D()
    End Sub

    ''' <summary>
    ''' Only the selected tab is rebuilt; the other tabs keep their last content until they are
    ''' selected and the button is pressed again.
    ''' </summary>
    Private Sub BtGerar_Click(sender As Object, e As EventArgs) Handles BtGerar.Click


        'Para gerar o gráfico

        If GuiaGrafico.IsSelected = True Then
            'Primeiro gerar gráfico
            GerarGrafico()

        ElseIf GuiaRecebimento.IsSelected = True Then
            'Aqui caso seja selecionado a guia de recebimento
            MontaPlanilhaRecebimento()

        ElseIf GuiaPagamento.IsSelected = True Then
            'Se for Pagamento
            MontaPlanilhaPagamento()
        End If

    End Sub

    ''' <summary>
    ''' Builds the monthly chart: one row per month in the period with totals received and paid and
    ''' their difference, bound to the three series.
    ''' </summary>
    Private Sub GerarGrafico()

        Dim strsql As String
        Dim DataCon As OracleConnection
        Dim DataCmd As OracleCommand

        Dim filtros As String = ""

        'Empresa já é selecionada pela tela de login

        If Convert.ToInt32(cbFilial.SelectedValue) <> -1 Then
            filtros = filtros & " and a.filial = :filial_selecionada"
        End If

        If Convert.ToString(cbGrupoEmpresas.SelectedValue) <> "-1" Then
            ' Keeps rows whose company is in the chosen group as registered for the logged-in
            ' company and branch, with the group item's branch tied to the row's branch; the
            ' second condition also requires the row's branch to be listed in that group.
            filtros = filtros & " and a.empresa in ( select x.empresa  from sist_grupo_empresa_item x " & _
                            " where x.grupo_empresa = :grupo_empresa_x and x.empresa1 = " & _empresa & " and x.filial1 = " & _filial & " and x.filial = a.filial)"

            filtros = filtros & " and a.filial in ( select y.filial  from sist_grupo_empresa_item y " & _
                            " where y.grupo_empresa = :grupo_empresa_y and y.empresa1 = " & _empresa & " and y.filial1 = " & _filial & ")"

        End If

        ' trunc drops the time part of the payment date, so an entry made late on the final day
        ' still falls inside the range.
        filtros = filtros & " and trunc(a.data_pagto) between :data_inicial and :data_final "

        strsql = ""

        DataCon = Classe.ConexaoBanco

        ' Groups by the readable 'YYYY/MONTH' label and also by 'YYYY/MM' so rows can be ordered
        ' by month number; ordering by the month name would sort alphabetically. A month with 1000
        ' received and 400 paid yields profit 600.
        strsql = " select to_char(a.data_pagto,'YYYY/MONTH') data, sum(a.valor_receber) recebido, sum(a.valor_pagar) pago, sum(a.valor_receber) - sum(a.valor_pagar) lucro " & _
                 " from v_analise_financeira a where a.empresa = " & _empresa & filtros & _
                          " group by to_char(a.data_pagto,'YYYY/MONTH'), to_char(a.data_pagto,'YYYY/MM')  order by to_char(a.data_pagto,'YYYY/MM')"

        'Carregando a dataset com as informações
        Try
            ' Fill appends rows to an existing table, so clearing first keeps a rerun from
            ' stacking new months on top of old ones; the empty Catch lets the first run proceed
            ' as well.
            ds.Clear()
        Catch
        End Try

        DataCon.Open()

        DataCmd = Nothing
        DataCmd = New OracleCommand(strsql, DataCon)
        DataCmd.CommandType = CommandType.Text
        AdicionaParametrosFiltro(DataCmd)


        adapter = New OracleDataAdapter
        adapter.SelectCommand = DataCmd


        ' Closing here does not stop the load, because the adapter opens a closed connection
        ' itself for the fill and closes it again afterwards.
        DataCon.Close()

        ' The first run creates the "Financeiro" table inside ds; later runs refill the same
        ' table.
        adapter.Fill(ds, "Financeiro")

        dt = ds.Tables("Financeiro")
        ' An empty sort leaves rows in the query's month order.
        dt.DefaultView.Sort = ""

        'Monta o gráfico
        Grafico.DataSource = dt
        ' X values come from the month label; the Y columns below follow the series order set on
        ' load.
        Grafico.Series(0).XValueMember = "data"
        Grafico.Series(0).YValueMembers = "pago"
        Grafico.Series(1).YValueMembers = "recebido"
        Grafico.Series(2).YValueMembers = "lucro"

        ' DataBind reads the current rows of dt into the series points, so the chart reflects this
        ' run's query.
        Grafico.DataBind()

    End Sub

    ''' <summary>
    ''' Adds values for exactly the placeholders present in the filter text: the branch only when a
    ''' branch is chosen, both group placeholders only when a group is chosen, and the two dates
    ''' always. The group value goes in twice because the filter names it twice.
    ''' </summary>
    Private Sub AdicionaParametrosFiltro(ByVal comando As OracleCommand)
        'Valores dos filtros passados como parâmetros da consulta
        If Convert.ToInt32(cbFilial.SelectedValue) <> -1 Then
            comando.Parameters.AddWithValue("filial_selecionada", cbFilial.SelectedValue.ToString)
        End If

        If Convert.ToString(cbGrupoEmpresas.SelectedValue) <> "-1" Then
            comando.Parameters.AddWithValue("grupo_empresa_x", cbGrupoEmpresas.SelectedValue.ToString)
            comando.Parameters.AddWithValue("grupo_empresa_y", cbGrupoEmpresas.SelectedValue.ToString)
        End If

        ' Dates are passed without time so they compare cleanly with the truncated payment date.
        comando.Parameters.AddWithValue("data_inicial", data_inicial.Value.Date)
        comando.Parameters.AddWithValue("data_final", data_final.Value.Date)
    End Sub

    ''' <summary>
    ''' Builds and runs the detail query for the selected tab, receipts or payments, and returns the
    ''' filled table for the grid to bind. The filter text is built exactly as in GerarGrafico and
    ''' shares its parameter routine.
    ''' </summary>
    Private Function GetDataSource() As DataTable

        Dim strsql As String
        Dim DataCon As OracleConnection
        Dim DataCmd As OracleCommand

        Dim filtros As String = ""

        'Empresa já é selecionada pela tela de login

        DataCon = Classe.ConexaoBanco


        'Verifica quais campos deve trazer para este relatório
        If Convert.ToInt32(cbFilial.SelectedValue) <> -1 Then
            filtros = filtros & " and a.filial = :filial_selecionada"
        End If

        If Convert.ToString(cbGrupoEmpresas.SelectedValue) <> "-1" Then
            filtros = filtros & " and a.empresa in ( select x.empresa  from sist_grupo_empresa_item x " & _
                            " where x.grupo_empresa = :grupo_empresa_x and x.empresa1 = " & _empresa & " and x.filial1 = " & _filial & " and x.filial = a.filial)"

            filtros = filtros & " and a.filial in ( select y.filial  from sist_grupo_empresa_item y " & _
                            " where y.grupo_empresa = :grupo_empresa_y and y.empresa1 = " & _empresa & " and y.filial1 = " & _filial & ")"

        End If


        filtros = filtros & " and trunc(a.data_pagto) between :data_inicial and :data_final "

        strsql = ""

        If GuiaRecebimento.IsSelected Then


            ' Both the set and the table are cleared so refilling does not append to the previous
            ' run's rows.
            dsRecebimento.Clear()
            dtRecebimento.Clear()

            ' Column order is positional for the grid: the empty first column becomes grid column
            ' 1 and carries the tree, the month caption becomes column 2 and is the grouping key,
            ' and the amount becomes column 6, which UpdateTotals sums. Reordering the select
            ' shifts every index in MontaPlanilhaRecebimento and UpdateTotals.
            strsql = "select '' vazio, " & _
                        "'Mês recebimento: '||to_char(a.data_pagto,'YYYY/MM') mes_pagto, " & _
                        "a.data_pagto, " & _
                        "a.titulo, " & _
                        "decode(c.nome,null, a.historico,c.nome||' ('||a.correntista||')') nome_cliente, " & _
                        "a.valor_receber, " & _
                        "b.nome||' ('||a.conta||')' desc_conta_banco, " & _
                        " a.nota_fiscal, a.serie, a.pedido, a.filial, a.conta_custo, a.desc_conta_custo " & _
                        " from v_analise_financeira a, cont_conta_banco b, v_coml_cliente c " & _
                        " where a.empresa = b.empresa(+) " & _
                        " and a.filial = b.filial(+) " & _
                        " and a.conta = b.codigo(+) " & _
                        " and a.correntista = c.codigo(+) " & _
                        " and a.valor_receber > 0 " & filtros & _
                        " order by a.data_pagto, c.nome "

        ElseIf GuiaPagamento.IsSelected Then

            ' Payments set and table cleared for the same reason as the receipts ones.
            dsPagamento.Clear()
            dtPagamento.Clear()

            ' Same layout as the receipts query with the amount paid in column 6; here column 12
            ' combines cost account description and code, and column 13 holds the code alone.
            strsql = "select '' vazio, " & _
                        "'Mês pagamento: '||to_char(a.data_pagto,'YYYY/MM') mes_pagto, " & _
                        "a.data_pagto, " & _
                        "a.titulo, " & _
                        "decode(c.nome,null, a.historico,c.nome||' ('||a.correntista||')') nome_fornecedor, " & _
                        "a.valor_pagar, " & _
                        "b.nome||' ('||a.conta||')' desc_conta_banco, " & _
                        " a.nota_fiscal, a.serie, a.pedido, a.filial, " & _
                        "a.desc_conta_custo||' ('||a.conta_custo||')', a.conta_custo " & _
                        " from v_analise_financeira a, cont_conta_banco b, v_cpag_fornecedor c " & _
                        " where a.empresa = b.empresa(+) " & _
                        " and a.filial = b.filial(+) " & _
                        " and a.conta = b.codigo(+) " & _
                        " and a.correntista = c.codigo(+) " & _
                        " and a.valor_pagar > 0 " & filtros & _
                        " order by a.data_pagto, c.nome "

        End If

        'Carregando a dataset com as informações

        DataCon.Open()

        ' A new command per run, so parameters from an earlier run are never carried over.
        DataCmd = Nothing
        DataCmd = New OracleCommand(strsql, DataCon)
        DataCmd.CommandType = CommandType.Text
        AdicionaParametrosFiltro(DataCmd)


        adapter = New OracleDataAdapter
        adapter.SelectCommand = DataCmd


        DataCon.Close()


        ' The tab is checked again to choose the target set; anything other than receipts fills
        ' the payments set.
        If GuiaRecebimento.IsSelected Then
            adapter.Fill(dsRecebimento, "recebimento")

            dtRecebimento = dsRecebimento.Tables("recebimento")
            ' A grid bound to a DataTable shows its default view, so this sort fixes the rows as
            ' date then name before subtotal rows are inserted between them.
            dtRecebimento.DefaultView.Sort = "data_pagto, nome_cliente"

            Return dtRecebimento

        Else
            adapter.Fill(dsPagamento, "pagamento")

            dtPagamento = dsPagamento.Tables("pagamento")
            dtPagamento.DefaultView.Sort = "data_pagto, nome_fornecedor"

            Return dtPagamento

        End If

    End Function

    ''' <summary>
    ''' Rebuilds the receipts tree: clears the grid, binds fresh data, sets headers, inserts month
    ''' subtotals and a grand total, colors them and collapses to level 1. It relies on the receipts
    ''' tab being selected, since GetDataSource, UpdateTotals and MostrarCores all test it.
    ''' </summary>
    Private Sub MontaPlanilhaRecebimento()

        System.Windows.Forms.Cursor.Current = Cursors.AppStarting
        Me.Cursor = Cursors.AppStarting

        ' Tree and cells are cleared first so nodes from a previous run do not remain.
        fgRecebimento.Tree.Clear()
        fgRecebimento.Clear()

        fgRecebimento.AllowSorting = AllowSortingEnum.None
        fgRecebimento.AllowMerging = AllowMergingEnum.Nodes
        fgRecebimento.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        ' Column 0 is the fixed row-header column; a quarter of the default width keeps it narrow.
        fgRecebimento.Cols(0).Width = fgRecebimento.Cols.DefaultSize \ 4
        fgRecebimento.Tree.Style = TreeStyleFlags.Complete
        ' Tree lines go in column 1, the empty first column of the query, so they do not cover
        ' data.
        fgRecebimento.Tree.Column = 1

        fgRecebimento.Styles.Normal.Border.Style = BorderStyleEnum.None
        fgRecebimento.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter

        ' Replaces the Cell mode set above; selection is by range of rows.
        fgRecebimento.SelectionMode = SelectionModeEnum.RowRange
        fgRecebimento.FocusRect = FocusRectEnum.Solid
        fgRecebimento.Styles.Highlight.BackColor = System.Drawing.Color.Red


        'Adiciona o datasource
        fgRecebimento.DataSource = GetDataSource()


        'Subtotal.
        fgRecebimento.Tree.Column = 1


        ' Removes any subtotal rows before headers are written; UpdateTotals clears again before
        ' adding its own.
        fgRecebimento.Subtotal(AggregateEnum.Clear)

        fgRecebimento.AllowSorting = AllowSortingEnum.None

        fgRecebimento.AllowAddNew = False
        fgRecebimento.AllowDelete = False


        'Adiciona títulos
        fgRecebimento(0, 1) = ""
        ' Header indexes follow the query order: 3 date, 4 title, 5 client, 6 amount and so on;
        ' column 2 holds the month caption and is hidden later.
        fgRecebimento(0, 3) = "Data pagto"
        fgRecebimento(0, 4) = "Título"
        fgRecebimento(0, 5) = "Cliente"
        fgRecebimento(0, 6) = "Valor recebido"
        fgRecebimento(0, 7) = "Conta/Banco"
        fgRecebimento(0, 8) = "NF"
        fgRecebimento(0, 9) = "Série"
        fgRecebimento(0, 10) = "Pedido"
        fgRecebimento(0, 11) = "Filial"

        ' Cost account code and description stay in the data but are not shown.
        fgRecebimento.Cols(12).Visible = False
        fgRecebimento.Cols(13).Visible = False

        ' Runs after binding and headers, because subtotals are computed from the bound rows.
        UpdateTotals()

        ' Set after UpdateTotals, whose AutoSizeCols would otherwise override this width.
        fgRecebimento.Cols(6).Width = 100

        ' Setting false makes MostrarCores take the branch that applies the colors and then set
        ' the flag true, so a freshly built grid always starts colored.
        mostraCoresRecebimento = False
        MostrarCores()

        ' Hidden only after subtotals exist, since column 2 is the grouping key; each subtotal row
        ' still shows the month text through its "{0}" caption.
        fgRecebimento.Cols(2).Visible = False

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Me.Cursor = Cursors.Default

        ' The grid is a report view, so cells are made read-only.
        fgRecebimento.AllowEditing = False

        'TIPO DE VISUALIZAÇÃO NA ÁRVORE, EM QUE NIVEL EU ESTOU/ESTOU CLICANDO
        fgRecebimento.Tree.Show(1)
        ' The counter is reset to the level just shown, so the next collapse or expand steps from
        ' 1.
        nivelContraidoRecebimento = 1

    End Sub
    ''' <summary>
    ''' Payments counterpart of MontaPlanilhaRecebimento with the same order of steps; it relies on
    ''' the payments tab being selected for the same reasons.
    ''' </summary>
    Private Sub MontaPlanilhaPagamento()

        System.Windows.Forms.Cursor.Current = Cursors.AppStarting
        Me.Cursor = Cursors.AppStarting

        fgPagamento.Tree.Clear()
        fgPagamento.Clear()

        fgPagamento.AllowSorting = AllowSortingEnum.None
        fgPagamento.AllowMerging = AllowMergingEnum.Nodes
        fgPagamento.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        fgPagamento.Cols(0).Width = fgPagamento.Cols.DefaultSize \ 4
        fgPagamento.Tree.Style = TreeStyleFlags.Complete
        fgPagamento.Tree.Column = 1

        fgPagamento.Styles.Normal.Border.Style = BorderStyleEnum.None
        fgPagamento.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter

        fgPagamento.SelectionMode = SelectionModeEnum.RowRange
        fgPagamento.FocusRect = FocusRectEnum.Solid
        fgPagamento.Styles.Highlight.BackColor = System.Drawing.Color.Red


        'Adiciona o datasource
        fgPagamento.DataSource = GetDataSource()


        'Subtotal.
        fgPagamento.Tree.Column = 1


        fgPagamento.Subtotal(AggregateEnum.Clear)

        fgPagamento.AllowSorting = AllowSortingEnum.None

        fgPagamento.AllowAddNew = False
        fgPagamento.AllowDelete = False


        'Adiciona títulos
        fgPagamento(0, 1) = ""
        fgPagamento(0, 3) = "Data pagto"
        fgPagamento(0, 4) = "Título"
        fgPagamento(0, 5) = "Cliente/Histórico"
        fgPagamento(0, 6) = "Valor recebido"
        fgPagamento(0, 7) = "Conta/Banco"
        fgPagamento(0, 8) = "NF"
        fgPagamento(0, 9) = "Série"
        fgPagamento(0, 10) = "Pedido"
        fgPagamento(0, 11) = "Filial"
        ' Column 12 here holds the combined cost account text, so only the bare code in column 13
        ' is hidden.
        fgPagamento(0, 12) = "Conta Custo"
        fgPagamento.Cols(13).Visible = False

        UpdateTotals()

        fgPagamento.Cols(6).Width = 100

        ' Forces MostrarCores into its coloring branch, as for receipts.
        mostraCoresPagamento = False
        MostrarCores()

        fgPagamento.Cols(2).Visible = False

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Me.Cursor = Cursors.Default

        fgPagamento.AllowEditing = False

        'TIPO DE VISUALIZAÇÃO NA ÁRVORE, EM QUE NIVEL EU ESTOU/ESTOU CLICANDO
        fgPagamento.Tree.Show(1)
        ' Counter reset to match the level just shown.
        nivelContraidoPagamento = 1

    End Sub

    ''' <summary>
    ''' Inserts subtotals on the grid of the selected tab: one row per month, then a grand total. On
    ''' the chart tab neither branch runs and nothing changes.
    ''' </summary>
    Private Sub UpdateTotals()

        If guiaRecebimento.IsSelected Then
            ' Old subtotal rows are removed first; otherwise a rebuild would add a second set on
            ' top of the first.
            fgRecebimento.Subtotal(AggregateEnum.Clear)

            Try
                ' Level 0, grouped on column 2 (the month caption), summing column 6; "{0}" puts
                ' the group's value as the row's caption. Exceptions are swallowed so the grand
                ' total below is still added.
                fgRecebimento.Subtotal(AggregateEnum.Sum, 0, 2, 6, "{0}")
            Catch

            End Try

            ' Thousands grouping with two decimals, so 1234567.5 displays as 1,234,567.50 with the
            ' current culture's separators.
            fgRecebimento.Cols(6).Format = "###,###,##0.00"
            ' Group and level -1 produce one row summing the whole of column 6, labeled 'Total
            ' Geral'.
            fgRecebimento.Subtotal(AggregateEnum.Sum, -1, -1, 6, "Total Geral")
            ' Sizes every column to its content, including the new subtotal rows.
            fgRecebimento.AutoSizeCols()

        ElseIf guiaPagamento.IsSelected Then
            ' Payments grid gets the same sequence: clear, month subtotals, format, grand total,
            ' auto-size.
            fgPagamento.Subtotal(AggregateEnum.Clear)

            Try
                fgPagamento.Subtotal(AggregateEnum.Sum, 0, 2, 6, "{0}")
            Catch

            End Try

            fgPagamento.Cols(6).Format = "###,###,##0.00"
            fgPagamento.Subtotal(AggregateEnum.Sum, -1, -1, 6, "Total Geral")
            fgPagamento.AutoSizeCols()

        End If

    End Sub

    ''' <summary>
    ''' Toggles the selected grid's subtotal styles between colors and plain white, all in bold. The
    ''' flag records the current state: when true the styles go white and it becomes false, when
    ''' false the colors are applied and it becomes true. Only GrandTotal and Subtotal0 to Subtotal4
    ''' change.
    ''' </summary>
    Private Sub MostrarCores()
        'Coloca e tira as cores com = true e = false
        If guiaRecebimento.IsSelected Then
            Dim CS As CellStyle

            If mostraCoresRecebimento Then
                ' menos específicos
                CS = fgRecebimento.Styles(CellStyleEnum.GrandTotal)
                CS.BackColor = Color.White
                CS.ForeColor = Color.Black
                ' Bold font derived from the grid's own font so size and family stay consistent.
                CS.Font = New Font(fgRecebimento.Font, FontStyle.Bold)

                CS = fgRecebimento.Styles(CellStyleEnum.Subtotal0)
                CS.BackColor = Color.White
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgRecebimento.Font, FontStyle.Bold)

                CS = fgRecebimento.Styles(CellStyleEnum.Subtotal1)
                CS.BackColor = Color.White
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgRecebimento.Font, FontStyle.Bold)

                CS = fgRecebimento.Styles(CellStyleEnum.Subtotal2)
                CS.BackColor = Color.White
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgRecebimento.Font, FontStyle.Bold)

                CS = fgRecebimento.Styles(CellStyleEnum.Subtotal3)
                CS.BackColor = Color.White
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgRecebimento.Font, FontStyle.Bold)

                CS = fgRecebimento.Styles(CellStyleEnum.Subtotal4)
                CS.BackColor = Color.White
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgRecebimento.Font, FontStyle.Bold)

                mostraCoresRecebimento = False
            Else
                ' menos específicos
                CS = fgRecebimento.Styles(CellStyleEnum.GrandTotal)
                ' Each subtotal level gets its own background so month rows and the grand total
                ' are told apart at a glance.
                CS.BackColor = Color.DarkSeaGreen
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgRecebimento.Font, FontStyle.Bold)

                CS = fgRecebimento.Styles(CellStyleEnum.Subtotal0)
                CS.BackColor = Color.Tan
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgRecebimento.Font, FontStyle.Bold)

                CS = fgRecebimento.Styles(CellStyleEnum.Subtotal1)
                CS.BackColor = Color.Wheat
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgRecebimento.Font, FontStyle.Bold)

                CS = fgRecebimento.Styles(CellStyleEnum.Subtotal2)
                CS.BackColor = Color.AntiqueWhite
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgRecebimento.Font, FontStyle.Bold)

                CS = fgRecebimento.Styles(CellStyleEnum.Subtotal3)
                CS.BackColor = Color.Khaki
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgRecebimento.Font, FontStyle.Bold)

                CS = fgRecebimento.Styles(CellStyleEnum.Subtotal4)
                CS.BackColor = Color.LemonChiffon
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgRecebimento.Font, FontStyle.Bold)

                mostraCoresRecebimento = True
            End If


        ElseIf guiaPagamento.IsSelected Then
            Dim CS As CellStyle

            ' Payments grid toggled the same way, using its own flag so the two grids keep
            ' independent states.
            If mostraCoresPagamento Then
                ' menos específicos
                CS = fgPagamento.Styles(CellStyleEnum.GrandTotal)
                CS.BackColor = Color.White
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgPagamento.Font, FontStyle.Bold)

                CS = fgPagamento.Styles(CellStyleEnum.Subtotal0)
                CS.BackColor = Color.White
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgPagamento.Font, FontStyle.Bold)

                CS = fgPagamento.Styles(CellStyleEnum.Subtotal1)
                CS.BackColor = Color.White
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgPagamento.Font, FontStyle.Bold)

                CS = fgPagamento.Styles(CellStyleEnum.Subtotal2)
                CS.BackColor = Color.White
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgPagamento.Font, FontStyle.Bold)

                CS = fgPagamento.Styles(CellStyleEnum.Subtotal3)
                CS.BackColor = Color.White
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgPagamento.Font, FontStyle.Bold)

                CS = fgPagamento.Styles(CellStyleEnum.Subtotal4)
                CS.BackColor = Color.White
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgPagamento.Font, FontStyle.Bold)

                mostraCoresPagamento = False
            Else
                ' menos específicos
                CS = fgPagamento.Styles(CellStyleEnum.GrandTotal)
                CS.BackColor = Color.DarkSeaGreen
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgPagamento.Font, FontStyle.Bold)

                CS = fgPagamento.Styles(CellStyleEnum.Subtotal0)
                CS.BackColor = Color.Tan
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgPagamento.Font, FontStyle.Bold)

                CS = fgPagamento.Styles(CellStyleEnum.Subtotal1)
                CS.BackColor = Color.Wheat
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgPagamento.Font, FontStyle.Bold)

                CS = fgPagamento.Styles(CellStyleEnum.Subtotal2)
                CS.BackColor = Color.AntiqueWhite
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgPagamento.Font, FontStyle.Bold)

                CS = fgPagamento.Styles(CellStyleEnum.Subtotal3)
                CS.BackColor = Color.Khaki
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgPagamento.Font, FontStyle.Bold)

                CS = fgPagamento.Styles(CellStyleEnum.Subtotal4)
                CS.BackColor = Color.LemonChiffon
                CS.ForeColor = Color.Black
                CS.Font = New Font(fgPagamento.Font, FontStyle.Bold)

                mostraCoresPagamento = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lowers the shown level by one down to 0 and shows it; further clicks at 0 keep 0.
    ''' </summary>
    Private Sub bt_contrair_Click(sender As Object, e As EventArgs) Handles bt_contrair.Click


        If guiaRecebimento.IsSelected Then
            'recebimentos
            If nivelContraidoRecebimento > 0 Then nivelContraidoRecebimento -= 1
            fgRecebimento.Tree.Show(nivelContraidoRecebimento)

        ElseIf guiaPagamento.IsSelected Then
            If nivelContraidoPagamento > 0 Then nivelContraidoPagamento -= 1
            fgPagamento.Tree.Show(nivelContraidoPagamento)
        End If

    End Sub

    ''' <summary>
    ''' Raises the shown level up to maxNiveis + 1: from 1, two clicks reach 3 and a third leaves it
    ''' at 3.
    ''' </summary>
    Private Sub bt_expandir_Click(sender As Object, e As EventArgs) Handles bt_expandir.Click

        If guiaRecebimento.IsSelected Then
            'recebimentos
            If nivelContraidoRecebimento < maxNiveisRecebimento + 1 Then nivelContraidoRecebimento += 1
            fgRecebimento.Tree.Show(nivelContraidoRecebimento)

        ElseIf guiaPagamento.IsSelected Then
            If nivelContraidoPagamento < maxNiveisPagamento + 1 Then nivelContraidoPagamento += 1
            fgPagamento.Tree.Show(nivelContraidoPagamento)
        End If


    End Sub
    ''' <summary>
    ''' Uses the selected tab, so only that grid's colors toggle; on the chart tab nothing happens.
    ''' </summary>
    Private Sub bt_retirarCores_Click(sender As Object, e As EventArgs) Handles bt_retirarCores.Click
        MostrarCores()
    End Sub

    ''' <summary>
    ''' Only the two grids can be exported; on the chart tab a message explains this.
    ''' </summary>
    Private Sub BtExportarExcel_Click(sender As Object, e As EventArgs) Handles BtExportarExcel.Click
        If GuiaGrafico.IsSelected Then
            MessageBox.Show("O gráfico não pode ser exportado para o excel, apenas os relatórios")

        ElseIf GuiaRecebimento.IsSelected Then
            Try
                DialogoBox.FileName = "Recebimentos.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"

                If DialogoBox.ShowDialog() = DialogResult.OK Then
                    If DialogoBox.FileName.ToString.Length > 0 Then
                        ' Writes the grid's content to the chosen file; any failure while writing
                        ' lands in the Catch and shows the permission message.
                        fgRecebimento.SaveExcel(DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If

            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try

        ElseIf GuiaPagamento.IsSelected Then
            Try
                DialogoBox.FileName = "Pagamentos.xls"
                DialogoBox.Filter = "Arquivos de Excel |*.xls"

                If DialogoBox.ShowDialog() = DialogResult.OK Then
                    If DialogoBox.FileName.ToString.Length > 0 Then
                        fgPagamento.SaveExcel(DialogoBox.FileName.ToString)
                        MessageBox.Show("Relatório exportado com sucesso")
                    End If
                End If

            Catch
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada")
            End Try
        End If
    End Sub

    Private Sub BtImprimir_Click(sender As Object, e As EventArgs) Handles BtImprimir.Click

        ' FitToPageWidth scales the grid to the page width, and ShowPrintDialog lets the user pick
        ' the printer before printing.
        Dim Flags As PrintGridFlags = PrintGridFlags.FitToPageWidth Or PrintGridFlags.ShowPrintDialog

        Dim Empresa_selecionada As String = ""

        ' Company caption is looked up again at print time with the same query used for the window
        ' title.
        Empresa_selecionada = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)


        ' The chart tab only shows a message; the separate If below matches neither grid tab in
        ' that case, so nothing prints.
        If GuiaGrafico.IsSelected Then
            MessageBox.Show("O programa não permite a impressão do gráfico apenas visualização em tela")
        End If
        If GuiaRecebimento.IsSelected = True Then

            fgRecebimento.PrintParameters.HeaderFont = New Font("Arial Narrow", 6, FontStyle.Bold)
            fgRecebimento.PrintParameters.FooterFont = New Font("Arial Narrow", 6, FontStyle.Italic)

            ' Header sections are separated by tabs, with the company, the period read from the
            ' date fields and the print time; in the footer the grid fills "{0} de {1}" with page
            ' number and page count.
            Me.fgRecebimento.PrintGrid("rel0294", _
                                      Flags, _
                                      Empresa_selecionada & _
                                      "  " & "[0294] Recebimentos no período de: " & Convert.ToDateTime(data_inicial.Text).ToShortDateString & " à " & Convert.ToDateTime(data_final.Text).ToShortDateString & vbTab & vbTab & "Impresso em: " & Convert.ToDateTime(Date.Now).ToString, _
                                      vbTab & " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")

        ElseIf GuiaPagamento.IsSelected = True Then

            fgPagamento.PrintParameters.HeaderFont = New Font("Arial Narrow", 6, FontStyle.Bold)
            fgPagamento.PrintParameters.FooterFont = New Font("Arial Narrow", 6, FontStyle.Italic)

            Me.fgPagamento.PrintGrid("rel0294", _
                                      Flags, _
                                      Empresa_selecionada & _
                                      "  " & "[0294] Pagamentos no período de: " & Convert.ToDateTime(data_inicial.Text).ToShortDateString & " à " & Convert.ToDateTime(data_final.Text).ToShortDateString & vbTab & vbTab & "Impresso em: " & Convert.ToDateTime(Date.Now).ToString, _
                                      vbTab & " - Página {0} de {1}" & vbTab & "Belvebex Tecnologia")

        End If

    End Sub


End Class
