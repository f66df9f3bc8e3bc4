' Edits a catalogue of programs together with the report parameters and display fields that belong
' to each program, all kept in one Oracle-backed DataSet. Load builds the data adapters, fills
' every table through Preenche, and creates three grids. The programs grid is bound to
' sist_programas, and the two child grids reach their tables through the ProgramaParametros and
' ProgramaCampos relations, so they follow the selected program. MontaCombo then attaches the
' lookup dropdowns. Edits stay in the DataSet until Gravar writes them back. Closing the form goes
' through VerificaGravacao, which offers to save pending changes and keeps the form open if that
' save throws.
Imports ClasseBelvebex.ClasseBelvebex
Imports System.Data.OracleClient
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1List
Imports C1.Win.C1Input
Imports System.Data
Imports System.ComponentModel
Imports SControle

#Region "Programa Parâmetros"
Public Class FormPrograma

#Region "Carga das Tabelas"
    ''' <summary>
    ''' Classe supplies the grid and combo factories and the visual styles. SControle supplies the
    ''' Oracle adapters, created with the session taken from the connection settings.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Public SControle As New SControle.SControle

    ''' <summary>
    ''' Each adapter fills one table of ds. Only the programs, report-parameter and field adapters
    ''' are used to write back, in Gravar; the three lookup adapters are only filled.
    ''' </summary>
    Private adapterSist_programas As OracleDataAdapter
    Private adapterSist_programas_relatorio As OracleDataAdapter
    Private adapterSist_Modulos As OracleDataAdapter
    Private adapterSist_tipo_negocio As OracleDataAdapter
    Private adapterSist_tabelas_relatorio As OracleDataAdapter
    Private adapterSist_programas_campos As OracleDataAdapter
    ''' <summary>
    ''' Scratch reference to the display columns of whichever grid or dropdown is being configured
    ''' at the moment; it is reassigned before each block of column settings.
    ''' </summary>
    Private Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection

    Private Sessao As String
    Private c1TDBDropDownModulo As C1TrueDBDropdown
    Private c1TDBDropDownTipoNegocio As C1TrueDBDropdown
    Private c1TDBGridProgramas As C1TrueDBGrid
    Private c1TDBGridParametrosRelatorio As C1TrueDBGrid
    Private c1TDBGridProgramasCampos As C1TrueDBGrid
    Private c1TDBDropDownAlimentarTabela As C1TrueDBDropdown

    ''' <summary>
    ''' Holds the six tables and the two relations. Every grid, navigator and dropdown on the form
    ''' binds to this one DataSet.
    ''' </summary>
    Dim ds As New DataSet()
    ' Set by VerificaGravacao when saving on close fails, so FormClosing keeps the form open.
    Dim cancelaFechamento As Boolean

    ''' <summary>
    ''' Called only from FormClosing. GetChanges returns Nothing when no row is added, modified or
    ''' deleted, so an unchanged form closes without asking anything.
    ''' </summary>
    Private Sub VerificaGravacao()
        Dim Resposta As DialogResult = Windows.Forms.DialogResult.No
        Dim dschanges As DataSet = Nothing

        ' Pushes any cell still being edited into the DataSet first; otherwise an edit in progress
        ' would be missing from GetChanges and could be lost on close.
        Me.AtualizarGrade()
        Try
            dschanges = ds.GetChanges()
            If Not dschanges Is Nothing Then
                Resposta = Windows.Forms.MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                If Resposta = Windows.Forms.DialogResult.Yes Then
                    Gravar()
                End If
            End If
        Catch erro As Exception
            ' A failed save shows the error and keeps the form open, so the edits are not lost.
            cancelaFechamento = True
            Windows.Forms.MessageBox.Show(erro.ToString, "ERRO: ", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here. The adapters must exist before Preenche, and Preenche must create the
    ''' tables before any grid, relation or dropdown refers to their columns. The grids must exist
    ''' before MontaCombo attaches dropdowns to them.
    ''' </summary>
    Private Sub FormPrograma_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Sessao = BelvebexConecta.Default.Sessao
        Classe.Sessao = Me.Sessao
        Dim sqlSist_Modulos As String = ""

        sqlSist_Modulos = "select codigo, descricao from sist_modulos_05 order by descricao"
        adapterSist_Modulos = Me.SControle.SQL_CONSULTA(Me.Sessao, sqlSist_Modulos)
        sqlSist_Modulos = "select codigo, descricao from sist_tipo_negocio order by descricao"
        adapterSist_tipo_negocio = Me.SControle.SQL_CONSULTA(Me.Sessao, sqlSist_Modulos)
        sqlSist_Modulos = "select codigo, descricao from sist_tabelas_relatorio order by descricao"
        adapterSist_tabelas_relatorio = Me.SControle.SQL_CONSULTA(Me.Sessao, sqlSist_Modulos)
        adapterSist_programas = Me.SControle.SIST_PROGRAMAS(Me.Sessao)
        ' The programs query runs with a null :codigo parameter; this value is set once here and
        ' is reused by every later Fill.
        adapterSist_programas.SelectCommand.Parameters(":codigo").Value = DBNull.Value
        adapterSist_programas_relatorio = Me.SControle.SIST_PROGRAMAS_RELATORIO(Me.Sessao)
        adapterSist_programas_campos = Me.SControle.SIST_PROGRAMAS_CAMPOS(Me.Sessao)
        ' The first Fill creates each DataTable with its columns, so every column name used below
        ' comes from these queries.
        Preenche()
        ' Each grid is created with the style saved in the connection settings and is then placed
        ' in its own panel.
        c1TDBGridProgramas = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        c1TDBGridParametrosRelatorio = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        c1TDBGridParametrosRelatorio.Dock = DockStyle.Fill
        c1TDBGridProgramasCampos = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        c1TDBGridProgramasCampos.Dock = DockStyle.Fill
        c1PainelProgramas.Controls.Add(c1TDBGridProgramas)
        c1PainelParametrosRelatorio.Controls.Add(c1TDBGridParametrosRelatorio)
        painelProgramasCampos.Controls.Add(c1TDBGridProgramasCampos)

        ' The validation handlers are attached only to the report-parameter grid; the other grids
        ' have no row checks.
        AddHandler c1TDBGridParametrosRelatorio.AfterColUpdate, AddressOf c1TDBGridParametrosRelatorio_AfterColUpdate
        AddHandler c1TDBGridParametrosRelatorio.BeforeColUpdate, _
            New C1.Win.C1TrueDBGrid.BeforeColUpdateEventHandler(AddressOf c1TDBGridParametrosRelatorio_BeforeColUpdate)

        AddHandler c1TDBGridParametrosRelatorio.BeforeUpdate, AddressOf c1TDBGridParametrosRelatorio_BeforeUpdate


        ' The navigator and the grid use the same data source and member, so they move over the
        ' same program rows.
        Me.NavSIST_PROGRAMAS.SetDataBinding(Me.ds, "sist_programas")
        c1TDBGridProgramas.SetDataBinding(Me.ds, "sist_programas")

        MeuEstilo()
        c1TDBGridProgramas.Columns("codigo").Caption = "Código"
        c1TDBGridProgramas.Columns("titulo").Caption = "Descrição"
        c1TDBGridProgramas.Columns("modulo_05").Caption = "Módulo"
        c1TDBGridProgramas.Columns("tipo").Caption = "No menu"
        c1TDBGridProgramas.Columns("tipo_negocio").Caption = "Tipo de Negócio"
        c1TDBGridProgramas.Columns("tipo_programa").Caption = "Tipo de Programa"

        c1TDBGridProgramas.AllowAddNew = True
        c1TDBGridProgramas.AllowDelete = True
        c1TDBGridProgramas.AllowSort = True

        ' Cols(0) and Cols(1) are addressed by position and so depend on codigo and titulo being
        ' the first two columns returned by the query.
        Cols = c1TDBGridProgramas.Splits(0).DisplayColumns
        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols.Item("modulo_05").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols.Item("modulo_05").Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols.Item("tipo_negocio").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols.Item("tipo_negocio").Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols.Item("tipo_programa").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols.Item("tipo_programa").Style.HorizontalAlignment = AlignHorzEnum.Near

        Cols("codigo").Width = 55
        Cols("titulo").Width = 250
        Cols("modulo_05").Width = 150
        Cols("tipo").Width = 100
        Cols("tipo_negocio").Width = 200
        Cols("tipo_programa").Width = 100
        Cols("obs").Width = 250
        c1TDBGridProgramas.ExtendRightColumn = True

        Dim vi As ValueItems
        ' With Translate on, the column stores the code letter and shows its text; a stored "R",
        ' for example, is displayed as "Relatório".
        vi = c1TDBGridProgramas.Columns("tipo").ValueItems
        vi.Presentation = PresentationEnum.ComboBox
        vi.Values.Clear()
        vi.Values.Add(New ValueItem("P", "Cadastro"))
        vi.Values.Add(New ValueItem("C", "Consulta"))
        vi.Values.Add(New ValueItem("R", "Relatório"))
        vi.Translate = True
        c1TDBGridProgramas.Splits(0).DisplayColumns("tipo").ButtonAlways = True

        ' tipo_programa stores the codes "1" to "5" and shows their descriptions in a combo.
        vi = c1TDBGridProgramas.Columns("tipo_programa").ValueItems
        vi.Presentation = PresentationEnum.ComboBox
        vi.Values.Clear()
        vi.Values.Add(New ValueItem("1", "Oracle Forms"))
        vi.Values.Add(New ValueItem("2", "Oracle Reports"))
        vi.Values.Add(New ValueItem("3", "Dotnet"))
        vi.Values.Add(New ValueItem("4", "Executável externo"))
        vi.Values.Add(New ValueItem("5", "Reports com parâmetros dotnet"))
        vi.Translate = True
        c1TDBGridProgramas.Splits(0).DisplayColumns("tipo_programa").ButtonAlways = True

        ' Adding the relation also adds constraints over the filled data, so it throws if, for
        ' example, codigo has duplicates or a parameter row points to a program that is not
        ' loaded. In that case the form is discarded and the rest of the setup is skipped.
        Try
            ds.Relations.Add("ProgramaParametros", ds.Tables("sist_programas").Columns("codigo"), ds.Tables("sist_programas_relatorio").Columns("programa"))
        Catch erro As Exception
            MessageBox.Show("Não foi possível vincular parâmetros de relatórios a programas, encaminhe este erro a Belvebex. " + erro.ToString)
            Me.Dispose()
            Me.Close()
            Exit Sub
        End Try
        ' This relation has no Try, so a failure here propagates out of Load.
        ds.Relations.Add("ProgramaCampos", ds.Tables("sist_programas").Columns("codigo"), ds.Tables("sist_programas_campos").Columns("programa"))

        ' Binding through the relation path shows only the parameter rows whose programa equals
        ' the codigo of the current program row.
        Me.NavSIST_PROGRAMAS_RELATORIO.SetDataBinding(Me.ds, "sist_programas.ProgramaParametros")
        c1TDBGridParametrosRelatorio.SetDataBinding(Me.ds, "sist_programas.ProgramaParametros")

        Cols = c1TDBGridParametrosRelatorio.Splits(0).DisplayColumns
        Cols("tipo_campo").Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols("tipo_campo").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols("alimentar_campo").Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols("alimentar_campo").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near

        Cols("parametro").Width = 140
        Cols("descricao").Width = 160
        Cols("tipo_campo").Width = 150
        Cols("alimentar_campo").Width = 170
        Cols("sequencia").Width = 80
        Cols("tamanho_campo").Width = 80
        ' Key and bookkeeping columns stay in the table for updates but are hidden from the user.
        Cols("parametro_orig").Visible = False
        Cols("chavepk").Visible = False
        Cols("programa").Visible = False

        c1TDBGridParametrosRelatorio.ExtendRightColumn = True
        c1TDBGridParametrosRelatorio.Columns("parametro").Caption = "Parâmetro"
        c1TDBGridParametrosRelatorio.Columns("descricao").Caption = "Descrição"
        c1TDBGridParametrosRelatorio.Columns("sequencia").Caption = "Seq./tela"
        c1TDBGridParametrosRelatorio.Columns("tipo_campo").Caption = "Tipo de Campo"
        c1TDBGridParametrosRelatorio.Columns("alimentar_campo").Caption = "Alimentar Campo"
        c1TDBGridParametrosRelatorio.Columns("tamanho_campo").Caption = "Tamanho"

        ' The codes "1", "2" and "3" (text, combobox, date) are the values tested by the
        ' BeforeUpdate, BeforeColUpdate and AfterColUpdate handlers below.
        vi = c1TDBGridParametrosRelatorio.Columns("tipo_campo").ValueItems
        vi.Presentation = PresentationEnum.ComboBox
        vi.Values.Clear()
        vi.Values.Add(New ValueItem("1", "Caixa de texto"))
        vi.Values.Add(New ValueItem("2", "Caixa de itens (Combobox)"))
        vi.Values.Add(New ValueItem("3", "Campo data"))
        vi.Values.Add(New ValueItem("4", "Múltipla escolha"))
        vi.Translate = True
        c1TDBGridParametrosRelatorio.Splits(0).DisplayColumns("tipo_campo").ButtonAlways = True
        c1TDBGridParametrosRelatorio.Splits(0).DisplayColumns("alimentar_campo").ButtonAlways = True
        ' The dropdown itself is attached later, in MontaCombo, because its lookup table is wired
        ' up there.
        c1TDBGridParametrosRelatorio.Columns("alimentar_campo").ValueItems.MaxComboItems = 20

        Me.NavSist_programas_campos.SetDataBinding(Me.ds, "sist_programas.ProgramaCampos")
        c1TDBGridProgramasCampos.SetDataBinding(Me.ds, "sist_programas.ProgramaCampos")

        ' The handler copies the current program's key into each new field row. Adding and
        ' deleting rows directly in this grid is then switched off.
        AddHandler c1TDBGridProgramasCampos.OnAddNew, AddressOf c1TDBGridProgramasCampos_OnAddNew
        c1TDBGridProgramasCampos.AllowAddNew = False
        c1TDBGridProgramasCampos.AllowDelete = False

        Cols = c1TDBGridProgramasCampos.Splits(0).DisplayColumns
        Cols("descricao").Width = 200
        Cols("mostrar").Width = 60
        Cols("campo").Visible = False
        Cols("campo_label").Visible = False
        Cols("campo_orig").Visible = False
        Cols("chavepk").Visible = False
        Cols("programa").Visible = False


        c1TDBGridProgramasCampos.ExtendRightColumn = True
        c1TDBGridProgramasCampos.Columns("descricao").Caption = "Descrição do campo"
        c1TDBGridProgramasCampos.Columns("mostrar").Caption = "Mostrar"

        vi = c1TDBGridProgramasCampos.Columns("mostrar").ValueItems
        vi.Presentation = PresentationEnum.ComboBox
        vi.Values.Clear()
        vi.Values.Add(New ValueItem("S", "Sim"))
        vi.Values.Add(New ValueItem("N", "Não"))
        vi.Translate = True
        c1TDBGridProgramasCampos.Splits(0).DisplayColumns("mostrar").ButtonAlways = True

        c1TDBGridProgramas.Splits(0).DisplayColumns("modulo_05").ButtonAlways = True
        c1TDBGridProgramas.Splits(0).DisplayColumns("tipo_negocio").ButtonAlways = True


        ' Runs last because it needs both the grids created above and the lookup tables filled by
        ' Preenche.
        MontaCombo()

    End Sub

    ''' <summary>
    ''' Applies the style saved in the connection settings to the panels and the docking tab; the
    ''' grids and combos get theirs when they are created.
    ''' </summary>
    Private Sub MeuEstilo()
        c1Painel.VisualStyle = Classe.EstiloPainel(BelvebexConecta.Default.MeuEstilo)
        c1PainelNavProgramas.VisualStyle = Classe.EstiloPainel(BelvebexConecta.Default.MeuEstilo)
        c1PainelParametrosRelatorio.VisualStyle = Classe.EstiloPainel(BelvebexConecta.Default.MeuEstilo)
        c1PainelProgramas.VisualStyle = Classe.EstiloPainel(BelvebexConecta.Default.MeuEstilo)
        c1DockingTab1.VisualStyle = Classe.EstiloGuia(BelvebexConecta.Default.MeuEstilo)

    End Sub

    ''' <summary>
    ''' Builds three dropdowns that follow the same pattern. Each one is bound to a lookup table
    ''' with codigo as its value and descricao as its display, so the grid column stores the code
    ''' and shows the description; a modulo_05 holding a module code, for example, shows that
    ''' module's name.
    ''' </summary>
    Private Sub MontaCombo()
        c1TDBDropDownModulo = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo)
        Me.Controls.Add(c1TDBDropDownModulo)
        c1TDBDropDownModulo.DataSource = ds.Tables("sist_modulos_05")
        c1TDBGridProgramas.Columns("modulo_05").DropDown = c1TDBDropDownModulo
        c1TDBDropDownModulo.ValueMember = "codigo"
        c1TDBDropDownModulo.DisplayMember = "descricao"
        c1TDBGridProgramas.Columns("modulo_05").ValueItems.Translate = True
        c1TDBDropDownModulo.ValueTranslate = True
        c1TDBDropDownModulo.ExtendRightColumn = True
        c1TDBDropDownModulo.Columns("codigo").Caption = "Código"
        c1TDBDropDownModulo.Columns("Descricao").Caption = "Descrição"
        Cols = c1TDBDropDownModulo.DisplayColumns
        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(0).Width = 90
        Cols(1).Width = 500

        ' Same setup as the module dropdown, this time for the tipo_negocio column of the programs
        ' grid.
        c1TDBDropDownTipoNegocio = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo)
        Me.Controls.Add(c1TDBDropDownTipoNegocio)
        c1TDBDropDownTipoNegocio.DataSource = ds.Tables("sist_tipo_negocio")
        c1TDBGridProgramas.Columns("tipo_negocio").DropDown = c1TDBDropDownTipoNegocio
        c1TDBDropDownTipoNegocio.ValueMember = "codigo"
        c1TDBDropDownTipoNegocio.DisplayMember = "descricao"
        c1TDBGridProgramas.Columns("tipo_negocio").ValueItems.Translate = True
        c1TDBDropDownTipoNegocio.ValueTranslate = True
        c1TDBDropDownTipoNegocio.ExtendRightColumn = True
        c1TDBDropDownTipoNegocio.Columns("codigo").Caption = "Código"
        c1TDBDropDownTipoNegocio.Columns("descricao").Caption = "Descrição"
        Cols = c1TDBDropDownTipoNegocio.DisplayColumns
        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(0).Width = 90
        Cols(1).Width = 500

        'Combobox com as tabelas pra alimentar automaticamente
        c1TDBDropDownAlimentarTabela = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo)
        Me.Controls.Add(c1TDBDropDownAlimentarTabela)
        ' In BeforeColUpdate, codes up to 5 are treated as date sources and codes from 6 up as
        ' tables, as its messages state.
        c1TDBDropDownAlimentarTabela.DataSource = ds.Tables("sist_tabelas_relatorio")
        c1TDBDropDownAlimentarTabela.Width = 350
        c1TDBGridParametrosRelatorio.Columns("alimentar_campo").DropDown = c1TDBDropDownAlimentarTabela
        c1TDBDropDownAlimentarTabela.ValueMember = "codigo"
        c1TDBDropDownAlimentarTabela.DisplayMember = "descricao"
        c1TDBGridParametrosRelatorio.Columns("alimentar_campo").ValueItems.Translate = True
        c1TDBDropDownAlimentarTabela.ValueTranslate = True
        c1TDBDropDownAlimentarTabela.ExtendRightColumn = True
        c1TDBDropDownAlimentarTabela.Columns("codigo").Caption = "Código"
        c1TDBDropDownAlimentarTabela.Columns("descricao").Caption = "Descrição"
        Cols = c1TDBDropDownAlimentarTabela.DisplayColumns
        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(0).Width = 90
        Cols(1).Width = 500

    End Sub
#End Region

#Region "Eventos principais(Gravar,Refresh,FechamentoForm)"

    ''' <summary>
    ''' The confirmation defaults to No. After a successful save the form reloads everything from
    ''' the database. If Gravar throws, the error is shown and the pending rows stay as they were,
    ''' unless an earlier table was already written.
    ''' </summary>
    Private Sub BtGravar_Click(sender As Object, e As EventArgs)
        Dim Resposta As DialogResult = Windows.Forms.DialogResult.No

        Resposta = Windows.Forms.MessageBox.Show("Deseja gravar?", "Salvar Cadastro", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Resposta = Windows.Forms.DialogResult.Yes Then
            Try
                Gravar()
                BtRefresh_Click(Nothing, Nothing)
            Catch Erro As Exception
                Windows.Forms.MessageBox.Show("Houve um erro ao gravar: " + Erro.ToString)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' The programs table is written first, so that new programs exist before their parameter and
    ''' field rows are inserted. AcceptChanges then marks every row unchanged, so GetChanges finds
    ''' nothing until the next edit.
    ''' </summary>
    Private Sub Gravar()
        adapterSist_programas.Update(ds.Tables("sist_programas"))
        adapterSist_programas_relatorio.Update(ds.Tables("sist_programas_relatorio"))
        adapterSist_programas_campos.Update(ds.Tables("sist_programas_campos"))
        ds.Tables("sist_programas_relatorio").AcceptChanges()
        ds.Tables("sist_programas_campos").AcceptChanges()
        ds.Tables("sist_programas").AcceptChanges()
        Windows.Forms.MessageBox.Show("Cadastro salvo com sucesso")
    End Sub

    ''' <summary>
    ''' Commits the cell being edited in each grid to its bound row. Without this step, unfinished
    ''' edits would not be counted as changes.
    ''' </summary>
    Private Sub AtualizarGrade()
        c1TDBGridProgramas.UpdateData()
        c1TDBGridParametrosRelatorio.UpdateData()
        c1TDBGridProgramasCampos.UpdateData()
    End Sub


    ''' <summary>
    ''' Discards any unsaved edits. The child tables are cleared before sist_programas because a
    ''' parent table cannot be cleared while the relation constraints still have child rows to
    ''' enforce.
    ''' </summary>
    Private Sub BtRefresh_Click(sender As Object, e As EventArgs)
        ds.Tables("sist_programas_relatorio").Clear()
        ds.Tables("sist_programas_campos").Clear()
        ds.Tables("sist_programas").Clear()
        ds.Tables("sist_modulos_05").Clear()
        ds.Tables("sist_tipo_negocio").Clear()
        ds.Tables("sist_tabelas_relatorio").Clear()
        Preenche()
    End Sub

    ''' <summary>
    ''' Fills the parent table before its children, so that on a refresh the relation constraints
    ''' find each program before its parameter and field rows arrive. BtRefresh_Click clears the
    ''' tables first, so these fills start from empty.
    ''' </summary>
    Private Sub Preenche()

        adapterSist_Modulos.Fill(ds, "sist_modulos_05")
        adapterSist_tipo_negocio.Fill(ds, "sist_tipo_negocio")
        adapterSist_programas.Fill(ds, "sist_programas")
        ' As with :codigo, the child queries are run with a null :programa parameter.
        adapterSist_programas_relatorio.SelectCommand.Parameters(":programa").Value = DBNull.Value
        adapterSist_programas_relatorio.Fill(ds, "sist_programas_relatorio")
        adapterSist_tabelas_relatorio.Fill(ds, "sist_tabelas_relatorio")
        adapterSist_programas_campos.SelectCommand.Parameters(":programa").Value = DBNull.Value
        adapterSist_programas_campos.Fill(ds, "sist_programas_campos")


    End Sub

    ''' <summary>
    ''' The flag is reset on every close attempt, so a failed save only blocks the attempt in which
    ''' it happened.
    ''' </summary>
    Private Sub FormPrograma_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs)

        cancelaFechamento = False
        VerificaGravacao()
        If cancelaFechamento Then
            e.Cancel = True
            Exit Sub
        End If
        ' Runs only when the form is actually going to close.
        ds.Dispose()

    End Sub

    Private Sub FormPrograma_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs)
        Me.Dispose()
    End Sub
#End Region

#Region "Eventos: Sanitização do Parâmetro Usuário"

    ''' <summary>
    ''' Runs before a parameter row is committed, and the row is kept in edit while e.Cancel is
    ''' True. Both checks run, so one row can produce two messages. The indexes 6 and 5 passed to
    ''' SetActiveCell are grid column positions.
    ''' </summary>
    Private Sub c1TDBGridParametrosRelatorio_BeforeUpdate(sender As System.Object, e As System.ComponentModel.CancelEventArgs)
        'Verifica se o tamanho do campo está dento dos padrões
        Dim tamanho As Decimal

        If Not c1TDBGridParametrosRelatorio.Columns("tamanho_campo").Text.ToString().Length > 0 Then
            MessageBox.Show("Favor informar o tamanho do campo")
            c1TDBGridParametrosRelatorio.SetActiveCell(c1TDBGridParametrosRelatorio.Row, 6)
            e.Cancel = True
        ElseIf Not Decimal.TryParse(c1TDBGridParametrosRelatorio.Columns("tamanho_campo").Text, tamanho) OrElse tamanho < 50 OrElse tamanho > 315 Then
            MessageBox.Show("O tamanho do campo deverá estar entre 50 e 315")
            c1TDBGridParametrosRelatorio.SetActiveCell(c1TDBGridParametrosRelatorio.Row, 6)
            e.Cancel = True
        End If

        'Verifica se um campo do tipo combobox tem uma tabela informada
        Dim valor As Decimal = New Decimal(0)
        Try
            ' An empty or null alimentar_campo cannot be converted and ends up as 0, which counts
            ' as not filled in.
            valor = Convert.ToDecimal(c1TDBGridParametrosRelatorio.Columns("alimentar_campo").Value.ToString)
        Catch
            valor = New Decimal(0)
        End Try
        If valor = New Decimal(0) AndAlso c1TDBGridParametrosRelatorio.Columns("tipo_campo").Value.ToString = "2" Then
            MessageBox.Show("Campos do tipo combobox precisam ter informado o item Alimentar Campo")
            c1TDBGridParametrosRelatorio.SetActiveCell(c1TDBGridParametrosRelatorio.Row, 5)
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Fires when the user changes the column at index 5 (alimentar_campo) and checks the new value
    ''' against the field type in column 4. Type "1" rejects any value. Type "3" rejects codes above
    ''' 5, for example 7. Type "2" rejects codes below 6, including an empty value. In each rejected
    ''' case the text is cleared and the edit is cancelled.
    ''' </summary>
    Private Sub c1TDBGridParametrosRelatorio_BeforeColUpdate(sender As Object, e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs)

        'Verifica nos campos de campo alimentar se o tipo de campo está correspondendo por tabela

        If e.ColIndex = 5 Then

            If c1TDBGridParametrosRelatorio.Item(c1TDBGridParametrosRelatorio.Row, 4).ToString = "1" Then
                If c1TDBGridParametrosRelatorio.Columns("alimentar_campo").Text.ToString.Length > 0 Then
                    MessageBox.Show("Campos do tipo texto não podem ser alimentados automaticamente")
                    c1TDBGridParametrosRelatorio.Columns("alimentar_campo").Text = ""
                    e.Cancel = True
                    Exit Sub
                End If
            ElseIf c1TDBGridParametrosRelatorio.Item(c1TDBGridParametrosRelatorio.Row, 4).ToString = "3" Then
                Dim valor As Decimal = New Decimal(0)
                Try
                    valor = Convert.ToDecimal(c1TDBGridParametrosRelatorio.Columns("alimentar_campo").Value.ToString)
                Catch
                    valor = New Decimal(0)
                End Try
                If valor > 5 Then
                    MessageBox.Show("Campos do tipo data não podem ser alimentados por tabela")
                    c1TDBGridParametrosRelatorio.Columns("alimentar_campo").Text = ""
                    e.Cancel = True
                    Exit Sub
                End If
            ElseIf c1TDBGridParametrosRelatorio.Item(c1TDBGridParametrosRelatorio.Row, 4).ToString = "2" Then
                Dim valor As Decimal = New Decimal(0)
                Try
                    valor = Convert.ToDecimal(c1TDBGridParametrosRelatorio.Columns("alimentar_campo").Value.ToString)
                Catch
                    valor = New Decimal(0)
                End Try
                If valor < 6 Then
                    MessageBox.Show("Campos do tipo combobox não podem ser alimentados por datas ou ficar sem preencher")
                    c1TDBGridParametrosRelatorio.Columns("alimentar_campo").Text = ""
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the field type in column 4 changes, a default size is filled in: 120 for text and date,
    ''' and 315 (the upper limit checked in BeforeUpdate) for combobox. Type "4" leaves the size as
    ''' it was.
    ''' </summary>
    Private Sub c1TDBGridParametrosRelatorio_AfterColUpdate(sender As Object, e As C1.Win.C1TrueDBGrid.ColEventArgs)
        If e.ColIndex = 4 Then
            If c1TDBGridParametrosRelatorio.Item(c1TDBGridParametrosRelatorio.Row, 4).ToString = "1" Then
                c1TDBGridParametrosRelatorio.Columns("tamanho_campo").Text = "120"
            ElseIf c1TDBGridParametrosRelatorio.Item(c1TDBGridParametrosRelatorio.Row, 4).ToString = "3" Then
                c1TDBGridParametrosRelatorio.Columns("tamanho_campo").Text = "120"

            ElseIf c1TDBGridParametrosRelatorio.Item(c1TDBGridParametrosRelatorio.Row, 4).ToString = "2" Then
                c1TDBGridParametrosRelatorio.Columns("tamanho_campo").Text = "315"

            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the first cell of the current program row into the first cell of the new field row
    ''' and commits it at once, so the new row is linked to the selected program.
    ''' </summary>
    Private Sub c1TDBGridProgramasCampos_OnAddNew(sender As Object, e As EventArgs)
        c1TDBGridProgramasCampos.Item(c1TDBGridProgramasCampos.Row, 0) = c1TDBGridProgramas.Item(c1TDBGridProgramas.Row, 0).ToString
        c1TDBGridProgramasCampos.UpdateData()
    End Sub

#End Region

End Class
#End Region
