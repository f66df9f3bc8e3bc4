''' <summary>
''' Plots a caller-supplied DataTable as a chart and lets the user switch the chart type and toggle
''' 3D. Before the form loads, the caller fills dt and names its X column in CampoX and its Y column
''' or columns in CampoY. Load fills the type combo from a fixed list, binds dt to the first series
''' and only then attaches the combo's change handler. That handler maps the numeric code of the
''' chosen entry to a SeriesChartType. The 2D and 3D radio buttons both route through one method
''' that switches the first chart area between 2D and 3D.
''' </summary>
Public Class FormGrafico

    Public dt As New DataTable
    ''' <summary>
    ''' Must name a column of dt, because the first series uses it as its X value member.
    ''' </summary>
    Public CampoX As String = ""
    ''' <summary>
    ''' Passed as YValueMembers to the first series, so it must name one or more columns of dt.
    ''' </summary>
    Public CampoY As String = ""

    Private Sub FormGrafico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Cbo1SQL As String
        ' The fourteen options are built as a query against dual so PreencherCbo can fill the
        ' combo from SQL. "order by 2" sorts by name, so the list appears alphabetical while each
        ' code stays tied to its chart type in the handler.
        Cbo1SQL = "select 1 codigo, 'Pontos' nome from dual union all " _
                    & "select 2 codigo, 'Linha' nome from dual union all " _
                    & "select 3 codigo, 'Linhas espaçadas' nome from dual union all " _
                    & "select 4 codigo, 'Barras' nome from dual union all " _
                    & "select 5 codigo, 'Coluna' nome from dual union all " _
                    & "select 6 codigo, 'Área' nome from dual union all " _
                    & "select 7 codigo, 'Área empilhados' nome from dual union all " _
                    & "select 8 codigo, 'Pizza' nome from dual union all " _
                    & "select 9 codigo, 'Donuts' nome from dual union all " _
                    & "select 10 codigo, 'Série' nome from dual union all " _
                    & "select 11 codigo, 'Radar' nome from dual union all " _
                    & "select 12 codigo, 'Polar' nome from dual union all " _
                    & "select 13 codigo, 'Funil' nome from dual union all " _
                    & "select 14 codigo, 'Pirâmide' nome from dual  order by 2"

        Belvebex.Default.PreencherCbo(cbTipoGrafico, "codigo", "nome", Cbo1SQL)

        ' The handler is attached only after this line, so this first selection does not change
        ' the series chart type.
        cbTipoGrafico.SelectedValue = 14


        Grafico.DataSource = dt
        Grafico.Series(0).XValueMember = CampoX
        Grafico.Series(0).YValueMembers = CampoY
        ' DataBind turns each row of dt into a point using the member names set above.
        Grafico.DataBind()


        AddHandler cbTipoGrafico.SelectedValueChanged, AddressOf cbTipoGrafico_SelectedValueChanged
    End Sub

    ''' <summary>
    ''' Compares the text of the selected code with each option; for example, choosing "Pizza"
    ''' yields 8 and sets Pie. Code 10, listed as "Série", sets Range.
    ''' </summary>
    Private Sub cbTipoGrafico_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If cbTipoGrafico.SelectedValue.ToString = "1" Then
            Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Point
        ElseIf cbTipoGrafico.SelectedValue.ToString = "2" Then
            Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        ElseIf cbTipoGrafico.SelectedValue.ToString = "3" Then
            Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.StepLine
        ElseIf cbTipoGrafico.SelectedValue.ToString = "4" Then
            Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
        ElseIf cbTipoGrafico.SelectedValue.ToString = "5" Then
            Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        ElseIf cbTipoGrafico.SelectedValue.ToString = "6" Then
            Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
        ElseIf cbTipoGrafico.SelectedValue.ToString = "7" Then
            Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.StackedArea
        ElseIf cbTipoGrafico.SelectedValue.ToString = "8" Then
            Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
        ElseIf cbTipoGrafico.SelectedValue.ToString = "9" Then
            Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
        ElseIf cbTipoGrafico.SelectedValue.ToString = "10" Then
            Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Range
        ElseIf cbTipoGrafico.SelectedValue.ToString = "11" Then
            Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Radar
        ElseIf cbTipoGrafico.SelectedValue.ToString = "12" Then
            Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Polar
        ElseIf cbTipoGrafico.SelectedValue.ToString = "13" Then
            Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Funnel
        ElseIf cbTipoGrafico.SelectedValue.ToString = "14" Then
            Grafico.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
        End If

    End Sub

    ''' <summary>
    ''' The setting depends only on RB3D.Checked, so it does not matter which radio button raised
    ''' the event.
    ''' </summary>
    Private Sub Habilita3D2D()
        If RB3D.Checked = True Then
            Grafico.ChartAreas(0).Area3DStyle.Enable3D = True
        Else
            Grafico.ChartAreas(0).Area3DStyle.Enable3D = False
        End If
    End Sub

    ''' <summary>
    ''' Switching options raises CheckedChanged on both buttons; both calls set the same state.
    ''' </summary>
    Private Sub RB2D_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Habilita3D2D()
    End Sub

    Private Sub RB3D_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Habilita3D2D()
    End Sub
End Class
