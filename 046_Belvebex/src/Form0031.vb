' Maintains several reference tables (streets, neighbourhoods, regions, countries, states with
' their CFOP rows, and cities) as grids over one shared DataSet, filled through Oracle adapters
' that SControle returns for the current session. Load fills each table, binds its grid and
' navigator, and sets captions, widths and alignments; it also wires lookup dropdowns for country
' on the state grid, CFOP on the child grid, and state and region on the city grid. Save buttons
' send a table's pending changes through Classe.Salva or the adapter's Update and then call
' AcceptChanges. Refresh buttons clear the affected tables and call the matching Preenche method.
' AfterColEdit handlers upper-case text cells, and the print buttons pass a grid to
' Classe.ImprimeGrade.
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1InputPanel
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Data.OracleClient
Imports ClasseBelvebex
Imports SControle
Imports ComboBelvebex


Public Class Form0031

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each edited table has its own adapter. Regions, states and countries also get a second
    ''' adapter that fills a lookup copy (CONSULTAREGIAO, CONSULTAESTADO, CONSULTAPAIS), so that
    ''' copy is filled and cleared apart from the editable table.
    ''' </summary>
    Dim adapterSist_ruas As OracleDataAdapter
    Dim adapterSist_bairro As OracleDataAdapter
    Dim adapterSist_cidade As OracleDataAdapter
    Dim adapterComl_regiao As OracleDataAdapter
    Dim adapterComboRegiaoCidade As OracleDataAdapter
    Dim adapterComboEstadoCidade As OracleDataAdapter
    Dim adapterComboPaisEstado As OracleDataAdapter
    Dim adapterSist_estado As OracleDataAdapter
    Dim adapterSist_pais As OracleDataAdapter
    Dim adapterFisc_nat_operacao As OracleDataAdapter
    Dim adapterSist_estado_cfop As OracleDataAdapter
    ''' <summary>
    ''' Unlike the other grids, this one is built at run time in Load and placed on
    ''' c1PainelGradeCidade, so its AfterColEdit handler is attached with AddHandler there instead
    ''' of a Handles clause.
    ''' </summary>
    Dim c1TDBGridCidade As c1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim ComboEstado As c1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Dim ComboRegiao As c1.Win.C1TrueDBGrid.C1TrueDBDropdown
    ''' <summary>
    ''' Scratch reference that is reassigned before each grid is formatted; any Cols(n) line acts on
    ''' whichever collection was assigned last.
    ''' </summary>
    Dim Cols As c1.Win.C1TrueDBGrid.C1DisplayColumnCollection

    ''' <summary>
    ''' Classe supplies saving, the numeric query, grid creation and printing; SControle returns the
    ''' configured adapters; ComboBelvebex builds the state, region and CFOP dropdowns.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Public SControle As New SControle.SControle
    Public SControladoria As New SControladoria.SControladoria
    Public ComboBelvebex As New ComboBelvebex.ComboBelvebex
    ''' <summary>
    ''' Every table on the form lives here. Lookups by name fall back to a case-insensitive match,
    ''' so a table filled as "SIST_RUAS" is also found as "sist_ruas".
    ''' </summary>
    Dim ds As New DataSet
    Dim tituloPrograma As String = ""
    ''' <summary>
    ''' Session, company and branch are read from BelvebexConecta.Default in Load. Company and
    ''' branch filter the CFOP adapter and are passed to every print call.
    ''' </summary>
    Dim Sessao As String
    Dim _empresa As Integer
    Dim _filial As Integer
    ''' <summary>
    ''' Style value passed to Classe.CriaGrade for the city grid. The dropdowns are built with
    ''' BelvebexConecta.Default.MeuEstilo instead.
    ''' </summary>
    Public MeuEstilo As Decimal = 1.0

    ''' <summary>
    ''' The order of steps matters. Each adapter must be created and given its parameters before its
    ''' Preenche call. Tables must be filled before grids are bound and captioned, because the grid
    ''' columns only exist once a data source is set. Both state tables must exist before the
    ''' relation between them is added.
    ''' </summary>
    Private Sub Form0031_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Inicia controlador
        Sessao = BelvebexConecta.Default.Sessao

        Classe.Sessao = Sessao
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial
        tituloPrograma = Belvebex.Default.DescricaoPrograma
        Me.Text = tituloPrograma

        'Carregando dados cadastrados no sistema para cadastro das ruas
        adapterSist_ruas = SControle.SIST_RUAS(Sessao)
        ' The select takes a :codigo parameter, and it is given DBNull here. Every other adapter
        ' in Load is set up the same way except the CFOP one.
        adapterSist_ruas.SelectCommand.Parameters(":codigo").Value = DBNull.Value
        ' PreencheRuas also binds the grid and navigator, so the street captions can be set right
        ' after it.
        PreencheRuas()
        c1TDBGridRua.Columns("codigo").Caption = "Código"
        c1TDBGridRua.Columns("descricao").Caption = "Descrição"

        c1TDBGridRua.ExtendRightColumn = True
        c1TDBGridRua.AllowAddNew = True
        c1TDBGridRua.AllowDelete = True
        c1TDBGridRua.AllowSort = True

        ' Alignment is set by position: the first display column is right-aligned and the second
        ' left-aligned, both cell and heading. These indexes follow the column order that the
        ' select returns.
        Cols = c1TDBGridRua.Splits(0).DisplayColumns

        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.Far
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Near

        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near

        'Carregando dados cadastrados no sistema para cadastro de Bairros
        adapterSist_bairro = SControle.SIST_BAIRRO(Sessao)
        adapterSist_bairro.SelectCommand.Parameters(":codigo").Value = DBNull.Value
        PreencheBairro()
        ' The neighbourhood grid is bound here rather than in PreencheBairro. The refresh button
        ' relies on Clear keeping the same DataTable, so this binding stays valid after a refresh.
        c1TDBGridBairro.DataSource = ds.Tables("sist_bairro")
        NavSIST_BAIRRO.DataSource = ds.Tables("sist_bairro")
        c1TDBGridBairro.Columns("codigo").Caption = "Código"
        c1TDBGridBairro.Columns("descricao").Caption = "Descrição"

        c1TDBGridBairro.ExtendRightColumn = True
        c1TDBGridBairro.AllowAddNew = True
        c1TDBGridBairro.AllowDelete = True
        c1TDBGridBairro.AllowSort = True

        Cols = c1TDBGridBairro.Splits(0).DisplayColumns

        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.Far
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Near

        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near

        'Combo Regioes (Dropdown usado nas cidades)
        adapterComboRegiaoCidade = SControle.COML_REGIAO(Sessao)
        ' COML_REGIAO is requested twice. This adapter fills the CONSULTAREGIAO copy, and the next
        ' one fills the editable COML_REGIAO; both must exist before PreencheRegiao, which fills
        ' both.
        adapterComboRegiaoCidade.SelectCommand.Parameters(":regiao").Value = DBNull.Value

        'Carregando dados cadastrados no sistema para cadastro de Regiões
        adapterComl_regiao = SControle.COML_REGIAO(Sessao)
        adapterComl_regiao.SelectCommand.Parameters(":regiao").Value = DBNull.Value
        PreencheRegiao()
        c1TDBGridRegiao.DataSource = ds.Tables("coml_regiao")
        NavCOML_REGIAO.DataSource = ds.Tables("coml_regiao")
        c1TDBGridRegiao.Columns("regiao").Caption = "Código"
        c1TDBGridRegiao.Columns("nome").Caption = "Descrição"

        c1TDBGridRegiao.ExtendRightColumn = True

        'Carregando dados cadastrados no sistema para cadastro de países (c1TDBGridPais)
        adapterSist_pais = SControle.SIST_PAIS(Sessao)
        adapterSist_pais.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        ' Fills CONSULTAPAIS, the source of the state grid's country dropdown. Because it is a
        ' separate table, edits in the country grid do not reach the dropdown until the country
        ' refresh refills it.
        adapterComboPaisEstado = SControle.SIST_PAIS(Sessao)
        adapterComboPaisEstado.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        PreenchePais()
        c1TDBGridPais.DataSource = ds.Tables("sist_pais")
        NavSIST_PAIS.DataSource = ds.Tables("sist_pais")
        c1TDBGridPais.Columns("codigo").Caption = "Código"
        c1TDBGridPais.Columns("descricao").Caption = "Descrição"
        c1TDBGridPais.Columns("sigla").Caption = "Sigla"
        c1TDBGridPais.Columns("CODIGO_SISCOMEX").Caption = "Código Siscomex"

        c1TDBGridPais.ExtendRightColumn = True
        c1TDBGridPais.AllowAddNew = True
        c1TDBGridPais.AllowDelete = True
        c1TDBGridPais.AllowSort = True

        Cols = c1TDBGridPais.Splits(0).DisplayColumns

        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.Far
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Near

        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near

        Cols("codigo_siscomex").Width = 100

        'Carregando dados cadastrados no sistema para cadastro de UF e CFOP (c1TDBGridEstado)
        adapterSist_estado = SControle.SIST_ESTADO(Sessao)
        adapterSist_estado.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterComboEstadoCidade = SControle.SIST_ESTADO(Sessao)
        adapterComboEstadoCidade.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        ' The CFOP rows are read with the session's company and branch as :Empresa and :Filial.
        adapterSist_estado_cfop = SControle.SIST_ESTADO_CFOP(Sessao)
        adapterSist_estado_cfop.SelectCommand.Parameters(":Empresa").Value = _empresa
        adapterSist_estado_cfop.SelectCommand.Parameters(":Filial").Value = _filial

        ' Fills the state table first, then the lookup copy, then the CFOP rows, so that both
        ' tables of the relation below exist.
        PreencheEstado()
        ' Parent sist_estado.codigo, child sist_estado_cfop.estado. This form of Relations.Add
        ' also creates a unique constraint on the parent column and a foreign-key constraint on
        ' the child column, which is why the state refresh clears the CFOP table before the state
        ' table.
        ds.Relations.Add("EstadoCFOP", ds.Tables("sist_estado").Columns("codigo"), ds.Tables("sist_estado_cfop").Columns("estado"))
        c1TDBGridEstado.DataSource = ds
        c1TDBGridEstado.SetDataBinding(ds, "SIST_ESTADO")
        NavSIST_ESTADO.DataSource = ds
        NavSIST_ESTADO.SetDataBinding(ds, "SIST_ESTADO")

        c1TDBGridEstadoCFOP.DataSource = ds
        ' Binding the child grid and its navigator to the path SIST_ESTADO.EstadoCFOP makes them
        ' show only the CFOP rows of the state row selected in c1TDBGridEstado.
        c1TDBGridEstadoCFOP.SetDataBinding(ds, "SIST_ESTADO.EstadoCFOP")
        NavSIST_ESTADO_CFOP.DataSource = ds
        NavSIST_ESTADO_CFOP.SetDataBinding(ds, "SIST_ESTADO.EstadoCFOP")

        ' The country column stores the code (ValueMember) and, with Translate on, displays the
        ' description (DisplayMember). For example, a stored code of 10 is shown as the name of
        ' the CONSULTAPAIS row whose codigo is 10.
        c1TDBDropdownPais.DataSource = ds.Tables("CONSULTAPAIS")

        c1TDBGridEstado.Columns("pais").DropDown = c1TDBDropdownPais

        c1TDBDropdownPais.ValueMember = "codigo"
        c1TDBDropdownPais.DisplayMember = "descricao"

        'Traduz os dados
        c1TDBGridEstado.Columns("pais").ValueItems.Translate = True
        c1TDBDropdownPais.ValueTranslate = True

        ' The designer's dropdown is replaced by one built by ComboBelvebex.
        ' c1TDBGridEstadoCFOP_AfterColEdit reads columns 1 and 3 of this dropdown's current row,
        ' so its column order is relied on there.
        c1TDBDropdownCFOP = ComboBelvebex.DropDownFiscNatOperacao(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, Me)
        c1TDBGridEstadoCFOP.Columns("cfop").DropDown = c1TDBDropdownCFOP
        c1TDBGridEstadoCFOP.Columns("cfop").ValueItems.Translate = True
        c1TDBGridEstadoCFOP.Splits(0).DisplayColumns("cfop").ButtonAlways = True
        c1TDBGridEstadoCFOP.Splits(0).DisplayColumns("cfop").AutoComplete = True

        c1TDBGridEstado.Columns("codigo").Caption = "Código"
        c1TDBGridEstado.Columns("pais").Caption = "País"
        c1TDBGridEstado.Columns("descricao").Caption = "Descrição"
        c1TDBGridEstado.Columns("sigla").Caption = "Sigla"
        c1TDBGridEstado.Columns("perc_icms").Caption = "% ICMS"
        c1TDBGridEstado.Columns("desconto").Caption = "Desconto"
        c1TDBGridEstado.Columns("perc_icms_entrada").Caption = "% ICMS Entrada"
        c1TDBGridEstado.Columns("codigo_ibge").Caption = "Código IBGE"
        c1TDBGridEstado.Columns("retem_st").Caption = "Retem ST"

        c1TDBDropdownPais.ExtendRightColumn = True
        c1TDBDropdownPais.Width = 400
        Cols = c1TDBGridEstado.Splits(0).DisplayColumns

        ' The first six columns are sized by position and the later ones by name.
        Cols(0).Width = 50
        Cols(1).Width = 200
        Cols(2).Width = 220
        Cols(3).Width = 60
        Cols(4).Width = 60
        Cols(5).Width = 60
        Cols("perc_icms_entrada").Width = 90
        Cols("codigo_ibge").Width = 80
        Cols("retem_st").Width = 60

        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.Far
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols(2).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols(3).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols(4).Style.HorizontalAlignment = AlignHorzEnum.Far
        Cols(5).Style.HorizontalAlignment = AlignHorzEnum.Far

        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(2).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(3).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(4).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far
        Cols(5).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far

        ' The country dropdown shows three columns, sized and aligned by position.
        Cols = c1TDBDropdownPais.DisplayColumns


        Cols(0).Width = 50
        Cols(1).Width = 40
        Cols(2).Width = 180

        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.Far
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols(2).Style.HorizontalAlignment = AlignHorzEnum.Near

        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(2).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near

        ' retem_st holds "N" or "S". The combo presentation with Translate shows "Não" or "Sim"
        ' and writes back the letter, and ButtonAlways keeps the combo button visible on every
        ' row.
        Dim vl As ValueItems
        vl = c1TDBGridEstado.Columns("retem_st").ValueItems

        vl.Presentation = PresentationEnum.ComboBox
        vl.Values.Clear()
        vl.Values.Add(New ValueItem("N", "Não"))
        vl.Values.Add(New ValueItem("S", "Sim"))
        vl.Translate = True
        c1TDBGridEstado.Splits(0).DisplayColumns("retem_st").ButtonAlways = True

        'Configuração da grade filha (CFOP por UF)
        Cols = c1TDBGridEstadoCFOP.Splits(0).DisplayColumns
        ' Columns 0, 2, 4 and 5 are hidden here but filled automatically by
        ' c1TDBGridEstadoCFOP_AfterColEdit. Of the first six columns, only column 3 is left for
        ' the user to see.
        Cols(0).Visible = False
        Cols(1).Visible = False
        Cols(2).Visible = False
        Cols(4).Visible = False
        Cols(5).Visible = False

        Cols("cfop_original").Visible = False
        Cols("cfop_seq_original").Visible = False
        Cols("tipo_saida_original").Visible = False

        Cols(2).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols(3).Style.HorizontalAlignment = AlignHorzEnum.Near

        Cols(2).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(3).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near

        c1TDBGridEstadoCFOP.Columns("empresa").Caption = "Empresa"
        c1TDBGridEstadoCFOP.Columns("estado").Caption = "Estado"
        c1TDBGridEstadoCFOP.Columns("cfop").Caption = "CFOP"
        c1TDBGridEstadoCFOP.Columns("cfop_seq").Caption = "CFOP Seq"
        c1TDBGridEstadoCFOP.Columns("filial").Caption = "Filial"
        c1TDBGridEstadoCFOP.Columns("Tipo_saida").Caption = "Tipo de saída"

        c1TDBGridEstado.Columns("descricao").ValueItems.CycleOnClick = True

        'Carregando dados cadastrados no sistema para cadastro das cidades (TDBGridCidade)

        c1TDBGridCidade = Classe.CriaGrade(MeuEstilo)
        c1PainelGradeCidade.Controls.Add(c1TDBGridCidade)

        adapterSist_cidade = SControle.SIST_CIDADE(Sessao)
        adapterSist_cidade.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        ' PreencheCidades only rebinds the navigator, so the grid itself is bound on the next
        ' line.
        PreencheCidades()

        c1TDBGridCidade.DataSource = ds.Tables("sist_cidade")
        NavSist_cidade.DataSource = ds.Tables("sist_cidade")

        c1TDBGridCidade.Columns("codigo").Caption = "Código"
        c1TDBGridCidade.Columns("descricao").Caption = "Descrição"
        c1TDBGridCidade.Columns("estado").Caption = "UF"
        c1TDBGridCidade.Columns("ibge").Caption = "Código IBGE"
        c1TDBGridCidade.Columns("codigo_dipj").Caption = "DIPJ"
        c1TDBGridCidade.Columns("regiao").Caption = "Região"
        c1TDBGridCidade.Columns("num_lojas").Caption = "Concorrentes"
        c1TDBGridCidade.Columns("previsao_venda").Caption = "Previsão vendas"
        c1TDBGridCidade.Columns("DDD").Caption = "DDD"

        c1TDBGridCidade.Columns("pib").Caption = "PIB"
        c1TDBGridCidade.Columns("pop_urbana").Caption = "Pop. urbana"
        c1TDBGridCidade.Columns("pop_rural").Caption = "Pop. rural"
        c1TDBGridCidade.Columns("latitude").Caption = "Latitude"
        c1TDBGridCidade.Columns("longitude").Caption = "Longitude"
        c1TDBGridCidade.Columns("area").Caption = "Área M2"
        c1TDBGridCidade.Columns("Altitude").Caption = "Altitude"
        c1TDBGridCidade.Columns("ano_criacao").Caption = "Ano fundação"

        Cols = c1TDBGridCidade.Splits(0).DisplayColumns
        c1TDBGridCidade.ExtendRightColumn = True

        Cols("codigo").Width = 60
        Cols("descricao").Width = 300
        Cols("estado").Width = 200
        Cols("regiao").Width = 200
        Cols("ibge").Width = 80
        Cols("codigo_dipj").Width = 80
        Cols("num_lojas").Width = 90
        Cols("ddd").Width = 50
        Cols("pib").Width = 50
        Cols("pop_urbana").Width = 80
        Cols("pop_rural").Width = 80
        Cols("latitude").Width = 80
        Cols("area").Width = 80
        Cols("Altitude").Width = 80
        Cols("ano_criacao").Width = 90

        Cols("estado").Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols("estado").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near


        ' The state and region columns store codes and, with Translate on, show the dropdown's
        ' display text. AutoComplete lets the user type to pick a row.
        ComboEstado = ComboBelvebex.DropDownSist_Estado(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, Me)
        c1TDBGridCidade.Columns("estado").DropDown = ComboEstado

        c1TDBGridCidade.Columns("estado").ValueItems.Translate = True

        c1TDBGridCidade.Splits(0).DisplayColumns("estado").ButtonAlways = True
        c1TDBGridCidade.Splits(0).DisplayColumns("estado").AutoComplete = True

        ComboRegiao = ComboBelvebex.DropDownRegiao(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, Me)
        c1TDBGridCidade.Columns("regiao").DropDown = ComboRegiao

        c1TDBGridCidade.Columns("regiao").ValueItems.Translate = True

        c1TDBGridCidade.Splits(0).DisplayColumns("regiao").ButtonAlways = True
        c1TDBGridCidade.Splits(0).DisplayColumns("regiao").AutoComplete = True

        'Coloca caixa alta
        AddHandler Me.c1TDBGridCidade.AfterColEdit, AddressOf Me.c1TDBGridCidade_AfterColEdit

    End Sub


    'Mensagem de erro
    Private Function MensagemErro(ByVal c As InputComponent, ByVal [error] As String) As String
        ' Builds tooltip markup: the component's current tooltip text, followed by a one-row table
        ' on a light red background holding an error image and the message passed in.
        Return String.Format("{0}<table style='background-color:#FFDDDD'><tr style='vertical-align:top;'><td><img src='res://errorinfo'/><td>{1}</table>", c.ToolTipText, [error])
    End Function

    'RUAS
    'Gravando dados da tabela SIST_RUAS
    Private Sub BtGravarRuas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGravarRuas.Click

        Try
            ' Streets pass the whole DataSet and Nothing for the table, whereas the other tables
            ' pass Nothing and the table itself. If Salva throws, the AcceptChanges below is
            ' skipped, so the pending changes stay marked for another try.
            Classe.Salva(Sessao, adapterSist_ruas, ds, Nothing)
            ' Marks every row unchanged so that a later save does not send the same inserts,
            ' updates or deletes again.
            ds.Tables("sist_ruas").AcceptChanges()
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    'Atualizando tela
    Private Sub BTRefreshRuas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRefreshRuas.Click

        Try
            ' Clear keeps the table and its columns, so the grid binding survives. Fill then adds
            ' rows to whatever the table holds, so clearing first stops rows appearing twice.
            ds.Tables("sist_ruas").Clear()
            PreencheRuas()

        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    'BAIRROS
    'Gravando dados da tabela SIST_BAIRRO
    Private Sub BtGravarBairro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGravarBairro.Click

        ' Same save-then-AcceptChanges pattern as streets, with no handler here, so an exception
        ' from Salva leaves the changes pending and is not caught by this method.
        Classe.Salva(Sessao, adapterSist_bairro, Nothing, ds.Tables("sist_bairro"))
        ds.Tables("sist_bairro").AcceptChanges()

    End Sub

    'Atualizando dados da tabela SIST_BAIRRO
    Private Sub BtRefreshBairro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRefreshBairro.Click

        ds.Tables("sist_bairro").Clear()
        PreencheBairro()

    End Sub

    'REGIÕES
    'Gravando dados da tabela COML_REGIAO
    Private Sub BtGravarRegiao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGravarRegiao.Click

        ' Saves the editable region table only; the CONSULTAREGIAO copy is refreshed separately.
        Classe.Salva(Sessao, adapterComl_regiao, Nothing, ds.Tables("coml_regiao"))
        ds.Tables("coml_regiao").AcceptChanges()

    End Sub

    'Atualizando dados da tabela COML_REGIAO
    Private Sub BtRefreshRegiao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRefreshRegiao.Click

        ' Both the editable and lookup region tables are cleared because PreencheRegiao refills
        ' both.
        ds.Tables("coml_regiao").Clear()
        ds.Tables("CONSULTAREGIAO").Clear()
        PreencheRegiao()

    End Sub

    'PAÍSES
    'Gravando dados da tabela SIST_PAIS
    Private Sub BtGravarPais_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGravarPais.Click


        ' Saves only sist_pais. The CONSULTAPAIS copy used by the state grid keeps its old
        ' contents until the country refresh.
        Classe.Salva(Sessao, adapterSist_pais, Nothing, ds.Tables("sist_pais"))
        ds.Tables("sist_pais").AcceptChanges()

    End Sub

    'Atualizando dados da tabela SIST_PAIS
    Private Sub BtRefreshPais_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRefreshPais.Click

        ' CONSULTAPAIS is cleared with sist_pais because PreenchePais refills both.
        ds.Tables("sist_pais").Clear()
        ds.Tables("CONSULTAPAIS").Clear()
        PreenchePais()

    End Sub

    'ESTADOS
    'Gravando dados da tabela SIST_ESTADO
    Private Sub BtGravarEstados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGravarEstados.Click

        ' States are written through the adapters directly, parent table first. A new state is
        ' therefore sent before the CFOP rows that point to it.
        adapterSist_estado.Update(ds.Tables("sist_estado"))
        adapterSist_estado_cfop.Update(ds.Tables("sist_estado_cfop"))

        ' AcceptChanges runs only after both updates succeed; an exception from either update
        ' skips it and the message below.
        ds.Tables("sist_estado").AcceptChanges()
        ds.Tables("sist_estado_cfop").AcceptChanges()

        MessageBox.Show("Tabela de estado gravada com sucesso")
    End Sub

    'Atualizando dados da tabela SIST_ESTADO
    Private Sub BtRefreshEstados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRefreshEstados.Click

        ' The CFOP table is cleared first: clearing sist_estado while child rows still reference
        ' it would break the foreign-key constraint created with the EstadoCFOP relation.
        ds.Tables("SIST_ESTADO_cfop").Clear()
        ds.Tables("SIST_ESTADO").Clear()
        ds.Tables("CONSULTAESTADO").Clear()

        ' Refills parent, lookup and child in that order, so every reloaded CFOP row finds its
        ' state.
        PreencheEstado()


    End Sub


    Private Sub c1TDBGridEstadoCFOP_BeforeColEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColEditEventArgs) Handles c1TDBGridEstadoCFOP.BeforeColEdit
    End Sub

    'Transforma para caixa alta - GRADE RUA
    Private Sub c1TDBGridRua_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles c1TDBGridRua.AfterColEdit

        Dim variavel As String = ""

        ' Only column index 1 is upper-cased. The value is read by position through the grid
        ' indexer at the current row and written back through the column named descricao, so index
        ' 1 and descricao must stay the same column.
        If e.ColIndex = 1 Then
            variavel = Me.c1TDBGridRua(c1TDBGridRua.Row, e.ColIndex).ToString.ToUpper
            c1TDBGridRua.Columns("descricao").Text = variavel
        End If


    End Sub

    'Transforma para caixa alta - GRADE REGIAO
    Private Sub c1TDBGridRegiao_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles c1TDBGridRegiao.AfterColEdit

        Dim variavel As String = ""

        ' Region upper-cases both the first and second columns and writes each back to the same
        ' index it read from. For example, an edit of "sul" in column 0 becomes "SUL".
        If e.ColIndex = 0 Or e.ColIndex = 1 Then
            variavel = Me.c1TDBGridRegiao(c1TDBGridRegiao.Row, e.ColIndex).ToString.ToUpper
            c1TDBGridRegiao.Columns(e.ColIndex).Text = variavel
        End If


    End Sub


    'Refresh da ruas
    Private Sub PreencheRuas()
        ' The only Preenche method that also binds its grid, which is why BTRefreshRuas_Click
        ' needs no separate binding.
        adapterSist_ruas.Fill(ds, "SIST_RUAS")
        c1TDBGridRua.DataSource = ds.Tables("sist_ruas")
        NavSIST_RUA.DataSource = ds.Tables("sist_ruas")
    End Sub

    'Refresh do Cidades
    Private Sub PreencheCidades()
        ' Used by Load and by the city refresh. The grid keeps its binding because the table
        ' object is only cleared, never replaced.
        adapterSist_cidade.Fill(ds, "SIST_CIDADE")
        NavSist_cidade.DataSource = ds.Tables("sist_cidade")
    End Sub

    'Refresh do Estado
    Private Sub PreencheEstado()
        ' Parent before child so the relation constraint finds each state when its CFOP rows
        ' arrive.
        adapterSist_estado.Fill(ds, "SIST_ESTADO")
        adapterComboEstadoCidade.Fill(ds, "CONSULTAESTADO")
        adapterSist_estado_cfop.Fill(ds, "SIST_ESTADO_CFOP")

    End Sub

    'Refresh do Regiao
    Private Sub PreencheRegiao()
        ' Fills the editable region table and the CONSULTAREGIAO copy from two separate adapters.
        adapterComl_regiao.Fill(ds, "COML_REGIAO")
        adapterComboRegiaoCidade.Fill(ds, "CONSULTAREGIAO")
    End Sub

    'Refresh do Bairro 
    Private Sub PreencheBairro()
        ' Binding is left to Load; a refresh reuses the same table.
        adapterSist_bairro.Fill(ds, "SIST_BAIRRO")
    End Sub

    'Refresh do Pais
    Private Sub PreenchePais()

        ' The editable table and the dropdown copy are filled by separate adapters.
        adapterSist_pais.Fill(ds, "SIST_PAIS")

        adapterComboPaisEstado.Fill(ds, "CONSULTAPAIS")
    End Sub

    'Refresh do FISC_NAT_OPERACAO
    Private Sub PreencheCFOP()

        adapterFisc_nat_operacao.Fill(ds, "FISC_NAT_OPERACAO")
    End Sub

    'Transforma para caixa alta - GRADE BAIRRO
    Private Sub c1TDBGridBairro_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles c1TDBGridBairro.AfterColEdit

        Dim variavel As String = ""

        ' Same rule as the street grid: only column index 1 is upper-cased, and it is written back
        ' through the column named descricao.
        If e.ColIndex = 1 Then
            variavel = Me.c1TDBGridBairro(c1TDBGridBairro.Row, e.ColIndex).ToString.ToUpper
            c1TDBGridBairro.Columns("descricao").Text = variavel
        End If

    End Sub

    'Transforma para caixa alta - GRADE PAIS
    Private Sub c1TDBGridPais_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles c1TDBGridPais.AfterColEdit

        Dim variavel As String = ""

        ' Upper-cases the second and third columns of the country grid, chosen by position.
        If e.ColIndex = 1 Or e.ColIndex = 2 Then
            variavel = Me.c1TDBGridPais(c1TDBGridPais.Row, e.ColIndex).ToString.ToUpper
            c1TDBGridPais.Columns(e.ColIndex).Text = variavel
        End If

    End Sub


    'Transforma para caixa alta - GRADE ESTADO
    Private Sub c1TDBGridEstado_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles c1TDBGridEstado.AfterColEdit

        Dim variavel As String = ""


        ' Upper-cases the third and fourth columns of the state grid, chosen by position.
        If e.ColIndex = 2 Or e.ColIndex = 3 Then
            variavel = Me.c1TDBGridEstado(c1TDBGridEstado.Row, e.ColIndex).ToString.ToUpper
            c1TDBGridEstado.Columns(e.ColIndex).Text = variavel
        End If

    End Sub


    'Transforma para caixa alta - GRADE CIDADE
    Private Sub c1TDBGridCidade_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs)

        Dim variavel As String = ""
        ' Upper-cases only column index 1 of the city grid, written back by index.
        If e.ColIndex = 1 Then
            variavel = Me.c1TDBGridCidade(c1TDBGridCidade.Row, e.ColIndex).ToString.ToUpper
            c1TDBGridCidade.Columns(e.ColIndex).Text = variavel
        End If

    End Sub


    'ESTADOS
    Private Sub c1TDBGridEstado_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1TDBGridEstado.OnAddNew

        ' Commits the current row's pending cell edits to the data source when a new row is
        ' started. Any exception from the commit is discarded, so the new row still opens.
        Try
            c1TDBGridEstado.UpdateData()

        Catch

        End Try

    End Sub

    'PAIS
    Private Sub c1TDBGridPais_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1TDBGridPais.OnAddNew

        ' Same commit-before-add step as the state grid, with any exception discarded.
        Try
            c1TDBGridPais.UpdateData()

        Catch

        End Try

    End Sub

    'Libera objetos
    Private Sub Form0031_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Runs after FormClosing has already disposed ds.
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Lets Enter move focus like Tab.
    ''' </summary>
    Private Sub Form0031_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Dim f As Form = CType(sender, Form)
        If e.KeyCode = Keys.Enter Then
            ' The arguments mean: move forward, include controls whose TabStop is off, search
            ' nested controls, and wrap from the last control back to the first.
            Me.SelectNextControl(f.ActiveControl, True, False, True, True)
        End If

    End Sub

    ''' <summary>
    ''' Runs before FormClosed, so the DataSet is released before the form itself is disposed.
    ''' </summary>
    Private Sub Form0031_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ds.Dispose()

    End Sub

    Private Sub c1TDBGridEstadoCFOP_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles c1TDBGridEstadoCFOP.AfterColEdit

        ' Runs after an edit to any column of the child grid. Column 2 takes column 3 of the
        ' dropdown's current row and column 4 takes its column 1; column 5 gets the session branch
        ' and column 0 the session company. These are the columns hidden in Load.
        Me.c1TDBGridEstadoCFOP.Item(Me.c1TDBGridEstadoCFOP.Row, 2) = Me.c1TDBDropdownCFOP.Columns(3).CellValue(Me.c1TDBDropdownCFOP.Row)
        Me.c1TDBGridEstadoCFOP.Item(Me.c1TDBGridEstadoCFOP.Row, 4) = Me.c1TDBDropdownCFOP.Columns(1).CellValue(Me.c1TDBDropdownCFOP.Row)
        Me.c1TDBGridEstadoCFOP.Item(Me.c1TDBGridEstadoCFOP.Row, 5) = BelvebexConecta.Default.CodigoFilial
        Me.c1TDBGridEstadoCFOP.Item(Me.c1TDBGridEstadoCFOP.Row, 0) = BelvebexConecta.Default.CodigoEmpresa
    End Sub


    'CIDADES
    'Gravando dados da tabela SIST_CIDADE
    Private Sub BtGravarCidade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGravarCidade.Click

        'Valor que será inserido na coluna codigo
        Dim codigo As Decimal

        ' nvl turns the null max of an empty table into 0, so the first code is 1. For example, a
        ' max of 57 gives 58, and three new rows with blank codes then get 58, 59 and 60.
        Try 'Caso a tabela esteja vazia

            'Calculando o campo chave
            Dim sql As String = "select nvl(max(codigo),0)+1 from sist_cidade "
            ' If this query throws, the message is shown and numbering starts from 0.
            codigo = Classe.RetornaNumero(sql)

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            codigo = 0
        End Try

        Try

            Dim i As Integer
            ' Walks every row of the table, including rows marked deleted.
            For i = 0 To ds.Tables("sist_cidade").Rows.Count - 1
                ' Deleted rows are skipped because reading a field of a deleted row throws.
                If ds.Tables("sist_cidade").Rows(i).RowState = DataRowState.Deleted Then
                Else
                    ' A DBNull code converts to an empty string, so both null and empty codes
                    ' count as blank and get the next number. Existing codes are left unchanged.
                    If ds.Tables("sist_cidade").Rows(i)("codigo").ToString.Length < 1 Then
                        ds.Tables("sist_cidade").Rows(i)("codigo") = codigo
                        codigo = codigo + 1
                    End If
                End If
            Next

        Catch

        End Try

        ' Any exception in the numbering loop above is discarded, and the save still runs with
        ' whatever codes were assigned.
        Classe.Salva(Sessao, adapterSist_cidade, Nothing, ds.Tables("sist_cidade"))
        ds.Tables("sist_cidade").AcceptChanges()

    End Sub


    'Atualizando dados da tabela SIST_CIDADE
    Private Sub BtAtualizaTelaCidade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAtualizaTelaCidade.Click

        ' Clears and refills the same table, so both grid and navigator stay bound.
        ds.Tables("sist_cidade").Clear()
        PreencheCidades()

    End Sub


    'IMPRESSOES
    'RUAS
    Private Sub BtImprimirRua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtImprimirRua.Click
        ' Streets, neighbourhoods and cities pass True as the last argument; regions, states and
        ' countries pass False.
        Classe.ImprimeGrade(c1TDBGridRua, _empresa, _filial, tituloPrograma, True)
    End Sub

    'BAIRROS
    Private Sub BtImprimirBairro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtImprimirBairro.Click
        Classe.ImprimeGrade(c1TDBGridBairro, _empresa, _filial, tituloPrograma, True)
    End Sub

    'CIDADES
    Private Sub BtImprimirCidade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtImprimirCidade.Click

        ' Narrows the city grid for printing: nine columns are hidden and the description is set
        ' to 200 wide. The lines after the print undo each change.
        Cols = c1TDBGridCidade.Splits(0).DisplayColumns
        Cols("ddd").Visible = False
        Cols("descricao").Width = 200
        Cols("pib").Visible = False
        Cols("pop_urbana").Visible = False
        Cols("pop_rural").Visible = False
        Cols("latitude").Visible = False
        Cols("area").Visible = False
        Cols("Altitude").Visible = False
        Cols("ano_criacao").Visible = False
        Cols("longitude").Visible = False

        Dim Fonte As Font

        ' Keeps the grid's current font so it can be put back after printing.
        Fonte = c1TDBGridCidade.Font

        ' A 7-point regular font in the same family is used only for the printout.
        Dim NovaFonte As New Font(c1TDBGridCidade.Font.Name, 7, FontStyle.Regular)
        c1TDBGridCidade.Font = NovaFonte
        Classe.ImprimeGrade(c1TDBGridCidade, _empresa, _filial, tituloPrograma, True)

        Cols("ddd").Visible = True
        ' The description width goes back to the 300 set in Load.
        Cols("descricao").Width = 300
        Cols("pib").Visible = True
        Cols("pop_urbana").Visible = True
        Cols("pop_rural").Visible = True
        Cols("latitude").Visible = True
        Cols("area").Visible = True
        Cols("Altitude").Visible = True
        Cols("ano_criacao").Visible = True
        Cols("longitude").Visible = True

        ' The original font goes back on the grid before the temporary one is disposed, so the
        ' grid never holds a disposed font.
        c1TDBGridCidade.Font = Fonte
        NovaFonte.Dispose()

    End Sub

    'REGIAO
    Private Sub BtImprimirRegiao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtImprimirRegiao.Click
        ' Prints the region grid as displayed, with False as the last argument.
        Classe.ImprimeGrade(c1TDBGridRegiao, _empresa, _filial, tituloPrograma, False)
    End Sub


    'UF
    Private Sub BtImprimirUF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtImprimirUF.Click
        ' Prints the state grid only; the CFOP child grid is not passed.
        Classe.ImprimeGrade(c1TDBGridEstado, _empresa, _filial, tituloPrograma, False)
    End Sub

    'PAIS
    Private Sub BtImprimirPais_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtImprimirPais.Click
        Classe.ImprimeGrade(c1TDBGridPais, _empresa, _filial, tituloPrograma, False)
    End Sub
End Class
