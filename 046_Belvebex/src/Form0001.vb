' Maintains access profiles and system users in one DataSet: a profile grid drives three detail
' grids (companies, parameters and programs) through DataRelations, while a separate user grid
' edits its own table. Form_Load creates the grids and dropdowns at run time, gets Oracle adapters
' from SControle and fills every table through Preenche. It then sets primary keys and relations,
' binds and formats the grids and attaches handlers, so Preenche must run before the keys,
' relations and bindings that depend on its tables. Moving to another profile row calls
' MontaPerfil, which rebuilds a checkbox tree of modules, program types and programs; checking or
' unchecking a program adds or deletes its row in the programs detail table. Dropdown handlers
' build composite key strings, reject duplicates, and the save buttons push changes through the
' adapters and reload.
Imports ClasseBelvebex.ClasseBelvebex
Imports SControle.SControle
Imports SControladoria.SControladoria
Imports System.Data.OracleClient
Imports C1.Win.C1InputPanel
Imports C1.Win.C1Command
Imports C1.Win.C1TrueDBGrid

Public Class Form0001
    ''' <summary>
    ''' Shared helper instance used here to create grids and dropdowns, supply panel and tab styles,
    ''' hand out the connection used by MontaArvore and print the user grid; it receives the session
    ''' in Form_Load before any of those calls.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    ''' <summary>
    ''' Source of every Oracle adapter on the form: the profile, detail and user adapters and the
    ''' lookup queries built in Preenche, each created with the session string.
    ''' </summary>
    Public SControle As New SControle.SControle
    Public SControladoria As New SControladoria.SControladoria
    ''' <summary>
    ''' One DataSet for everything the form edits or looks up. BtRefresh_Click clears and refills
    ''' its tables in place, so the grids and navigators stay bound to the same table objects.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' True while MontaArvore loads check states into the tree; ChecarPrograma returns at once
    ''' while it is set, so loading saved grants does not add or delete detail rows.
    ''' </summary>
    Private MontandoArvore As Boolean
    Private mostrarInativos As String = ""
    ''' <summary>
    ''' Set from the program settings in Form_Load, used as the window caption and as the report
    ''' title in BtImprimirUsuario_Click.
    ''' </summary>
    Private tituloPrograma As String = ""

    Public ControleRegistro As Decimal
    ''' <summary>
    ''' Code of the profile on the current profile grid row, set by MontaPerfil. It is the 4-digit
    ''' prefix of every detail key built on this form, and -1 makes MontaArvore leave the tree
    ''' empty.
    ''' </summary>
    Public PerfilConsultado As Decimal
    Private Sessao As String
    ''' <summary>
    ''' Scratch reference to a grid's or dropdown's display columns; every formatting routine
    ''' reassigns it before use, so it never carries meaning between calls.
    ''' </summary>
    Private Cols As C1DisplayColumnCollection

    Private adapterPerfil As OracleDataAdapter 'adapter do perfil
    Private adapterEmpresas As OracleDataAdapter  'tabela de empresas do perfil
    Private adapterParametros As OracleDataAdapter 'tabela de parâmetros do perfil
    Private adapterProgramas As OracleDataAdapter 'programas do perfil
    Private adapterComboProgramas As OracleDataAdapter 'combo programas
    Private adapterComboParametros As OracleDataAdapter 'combo parâmetros
    Private adapterComboEmpresas As OracleDataAdapter 'combo empresas

    'precisao tres tabelas para montar a grade do tipo master/detail
    Private adapterUsuarios As OracleDataAdapter
    ''' <summary>
    ''' Lookup adapters for the user grid dropdowns; Preenche recreates each with a select built
    ''' there and fills its own lookup table.
    ''' </summary>
    Private adapterComboEmpresaUsuario As OracleDataAdapter
    Private adapterComboRepresUsuario As OracleDataAdapter
    Private adapterComboPerfilUsuario As OracleDataAdapter
    Private adapterComboSetorUsuario As OracleDataAdapter

    'Drop downs
    Private c1TDBDropDownPrograma As C1TrueDBDropdown
    Private c1TDBDropDownParametro As C1TrueDBDropdown
    ''' <summary>
    ''' The profile grid and the company detail grid each have their own company dropdown, but both
    ''' read the same sist_combo_empresa table.
    ''' </summary>
    Private c1TDBDropDownEmpresaPerfil As C1TrueDBDropdown
    Private c1TDBDropDownEmpresa As C1TrueDBDropdown
    Private c1TDBComboRepresUsuario As C1TrueDBDropdown
    Private c1TDBComboEmpresaUsuario As C1TrueDBDropdown
    Private c1TDBComboSetorUsuario As C1TrueDBDropdown
    Private c1TDBComboPerfilUsuario As C1TrueDBDropdown

    'Grades
    Private c1TDBGridUsuario As C1TrueDBGrid
    ''' <summary>
    ''' Grids are built at run time by Classe.CriaGrade and placed in the designer panels, which is
    ''' why their events are wired with AddHandler instead of Handles.
    ''' </summary>
    Private c1TDBGridPerfil As C1TrueDBGrid
    Private c1TDBGridEmpresas As C1TrueDBGrid
    Private c1TDBGridParametros As C1TrueDBGrid
    Private c1TDBProgramas As C1TrueDBGrid

    'Choose empresa filial do login
    Private _empresa As Integer
    ''' <summary>
    ''' Login company and branch, read here only by BtImprimirUsuario_Click for the report header;
    ''' locals of the same names in c1TDBDropDownEmpresa_SelChange shadow them.
    ''' </summary>
    Private _filial As Integer

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Conexão do banco de dados
        Sessao = BelvebexConecta.Default.Sessao
        ' The session must reach Classe before CriaGrade, CriaCombo and ConexaoBanco are used
        ' below.
        Classe.Sessao = Sessao

        'Choose empresa filial do login
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial

        'Impressão
        tituloPrograma = Belvebex.Default.DescricaoPrograma
        Me.Text = tituloPrograma

        ' Each grid and dropdown takes the user's visual style setting at creation.
        c1TDBGridUsuario = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        c1TDBGridPerfil = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        c1TDBGridEmpresas = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        c1TDBGridParametros = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        c1TDBProgramas = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)

        c1PainelGradeUsuario.Controls.Add(c1TDBGridUsuario)
        c1PainelPerfil.Controls.Add(c1TDBGridPerfil)
        c1PainelEmpresas.Controls.Add(c1TDBGridEmpresas)
        c1PainelParametros.Controls.Add(c1TDBGridParametros)
        c1PainelProgramas.Controls.Add(c1TDBProgramas)

        ' Handlers are attached by hand because these grid fields are not declared WithEvents.
        AddHandler c1TDBGridUsuario.OnAddNew, AddressOf c1TDBGridUsuario_OnAddNew
        AddHandler c1TDBGridUsuario.AfterColUpdate, AddressOf c1TDBGridUsuario_AfterColUpdate

        AddHandler c1TDBGridPerfil.OnAddNew, AddressOf c1TDBGridPerfil_OnAddNew
        AddHandler c1TDBGridPerfil.RowColChange, AddressOf c1TDBGridPerfil_RowColChange

        AddHandler c1TDBGridParametros.AfterColEdit, AddressOf c1TDBGridParametros_AfterColEdit
        AddHandler c1TDBGridParametros.BeforeUpdate, AddressOf c1TDBGridParametros_BeforeUpdate

        AddHandler c1TDBProgramas.OnAddNew, AddressOf c1TDBProgramas_OnAddNew
        AddHandler c1TDBProgramas.AfterColUpdate, AddressOf c1TDBProgramas_AfterColUpdate

        c1TDBDropDownPrograma = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo)
        c1TDBDropDownParametro = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo)
        c1TDBDropDownEmpresaPerfil = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo)
        c1TDBDropDownEmpresa = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo)
        c1TDBComboRepresUsuario = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo)
        c1TDBComboEmpresaUsuario = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo)
        c1TDBComboSetorUsuario = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo)
        c1TDBComboPerfilUsuario = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo)

        ' The dropdowns are parented to the form itself, not to a panel; each is later attached to
        ' a grid column through that column's DropDown property.
        Me.Controls.Add(c1TDBDropDownPrograma)
        Me.Controls.Add(c1TDBDropDownParametro)
        Me.Controls.Add(c1TDBDropDownEmpresaPerfil)
        Me.Controls.Add(c1TDBDropDownEmpresa)
        Me.Controls.Add(c1TDBComboRepresUsuario)
        Me.Controls.Add(c1TDBComboEmpresaUsuario)
        Me.Controls.Add(c1TDBComboSetorUsuario)
        Me.Controls.Add(c1TDBComboPerfilUsuario)

        'ebinding top para o perfil, segundo para parametros e terceiro para programas
        adapterPerfil = SControle.SIST_PERFIL(Sessao)
        ' The :codigo parameter is set to DBNull before filling; which rows that returns is
        ' decided by the query inside SIST_PERFIL.
        adapterPerfil.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        'Sql para Parametros de Empresa
        Dim sSql As String = "select b.perfil, a.codigo parametro, a.codigo descricao, b.valor, b.parametro parametro_orig, " & _
                " lpad(to_char(b.perfil),4,'0')||lpad(to_char(a.codigo),10,'0') ChavePK " & _
                " from sist_usuario_parametro a, sist_perfil_parametros b " & _
                " where a.codigo = b.parametro " & _
                " order by a.descricao"

        adapterParametros = SControle.SIST_PERFIL_PARAMETROS(Sessao, sSql)

        'Sql para Programas do perfil
        adapterProgramas = SControle.SIST_PERFIL_PROGRAMAS(Sessao)
        ' Program and company detail queries also start with a DBNull profile filter; the detail
        ' grids are narrowed to the current profile by the relations, not by these parameters.
        adapterProgramas.SelectCommand.Parameters(":perfil").Value = DBNull.Value

        'Sql para Empresas do perfil
        adapterEmpresas = SControle.SIST_PERFIL_EMPRESAS(Sessao)
        adapterEmpresas.SelectCommand.Parameters(":perfil").Value = DBNull.Value

        ' All tables must exist before the primary keys, relations and bindings below refer to
        ' them by name.
        Preenche()

        ' Each detail table is keyed on its string ChavePk so Rows.Find can detect duplicates; the
        ' DefaultView sort only sets the order the detail grids show.
        Dim keys(0) As DataColumn
        keys(0) = ds.Tables("sist_perfil_programas").Columns("ChavePk")
        ds.Tables("sist_perfil_programas").PrimaryKey = keys
        ds.Tables("sist_perfil_programas").DefaultView.Sort = "programa"

        keys(0) = ds.Tables("sist_perfil_empresas").Columns("ChavePk")
        ds.Tables("sist_perfil_empresas").PrimaryKey = keys
        ds.Tables("sist_perfil_empresas").DefaultView.Sort = "empresafilial"

        keys(0) = ds.Tables("sist_perfil_parametros").Columns("ChavePk")
        ds.Tables("sist_perfil_parametros").PrimaryKey = keys
        ds.Tables("sist_perfil_parametros").DefaultView.Sort = "descricao"

        'Relação entre perfil e parâmetros
        Try
            ds.Relations.Add("PerfilParametros", ds.Tables("sist_perfil").Columns("codigo"), _
                             ds.Tables("sist_perfil_parametros").Columns("perfil"))
        Catch
            MessageBox.Show("Existe parametros do perfil sem o perfil mestre")
        End Try

        'Relação entre perfil e programas
        Try
            ds.Relations.Add("PerfilProgramas", ds.Tables("sist_perfil").Columns("codigo"), _
                             ds.Tables("sist_perfil_programas").Columns("perfil"))
        Catch
            MessageBox.Show("Existe programas do perfil sem o perfil mestre")
        End Try

        'Relação entre perfil e empresas
        Try
            ds.Relations.Add("PerfilEmpresas", ds.Tables("sist_perfil").Columns("codigo"), _
                             ds.Tables("sist_perfil_empresas").Columns("perfil"))
        Catch
            MessageBox.Show("Existe empresas do perfil sem o perfil mestre")
        End Try


        ' The profile grid and its navigator share one binding, so navigating either moves the
        ' current profile and, through the relations, the detail grids.
        c1TDBGridPerfil.SetDataBinding(ds, "sist_perfil")
        NavSist_perfil.SetDataBinding(ds, "sist_perfil")

        Cols = c1TDBGridPerfil.Splits(0).DisplayColumns

        c1TDBGridPerfil.Columns("codigo").Caption = "Código"
        c1TDBGridPerfil.Columns("descricao").Caption = "Descrição"
        c1TDBGridPerfil.Columns("data_criacao").Caption = "Data Criação"
        c1TDBGridPerfil.Columns("tipo_liberacao").Caption = "Tipo Liberação"
        c1TDBGridPerfil.Columns("empresa").Caption = "Empresa"
        c1TDBGridPerfil.Columns("empresafilial").Caption = "Empresa/Filial"
        c1TDBGridPerfil.Columns("filial").Caption = "Filial"
        c1TDBGridPerfil.Columns("permite_chat").Caption = "Permite Chat"
        c1TDBGridPerfil.Columns("inativa_correntista").Caption = "Inativa Correntista"
        c1TDBGridPerfil.Columns("possui_privilegios").Caption = "Possui privilégios"

        'alinhando cabeçalho e linha de dados
        Cols("empresafilial").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols("empresafilial").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near

        c1TDBGridPerfil.ExtendRightColumn = True

        ' empresa and filial stay in the table but are hidden; empresafilial shows them combined
        ' and translated by the dropdown.
        Cols("tipo_liberacao").Visible = False

        Cols("codigo").Width = 90
        Cols("descricao").Width = 200

        ' codigo and data_criacao cannot be typed: the creation date is filled by
        ' c1TDBGridPerfil_OnAddNew, and MontaPerfil uses an empty codigo to recognise an unsaved
        ' profile.
        Cols("codigo").Locked = True
        Cols("data_criacao").Locked = True

        Cols("empresafilial").Width = 250
        Cols("data_criacao").Width = 80
        Cols("filial").Width = 100
        Cols("permite_chat").Width = 150
        Cols("inativa_correntista").Width = 150
        Cols("possui_privilegios").Width = 150

        Cols("filial").Visible = False
        Cols("Empresa").Visible = False

        'Campo lista de valor permite_chat, inativa_correntista e possui_privilegios *********
        Dim vi2 As C1.Win.C1TrueDBGrid.ValueItems
        vi2 = c1TDBGridPerfil.Columns("permite_chat").ValueItems
        vi2.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
        vi2.Values.Clear()
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
        vi2.Translate = True

        vi2 = c1TDBGridPerfil.Columns("inativa_correntista").ValueItems
        vi2.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
        vi2.Values.Clear()
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
        vi2.Translate = True

        vi2 = c1TDBGridPerfil.Columns("possui_privilegios").ValueItems
        vi2.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
        vi2.Values.Clear()
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
        vi2.Translate = True

        ' ButtonAlways keeps the combo button visible on every row, not only in the cell being
        ' edited.
        c1TDBGridPerfil.Splits(0).DisplayColumns("permite_chat").ButtonAlways = True
        c1TDBGridPerfil.Splits(0).DisplayColumns("inativa_correntista").ButtonAlways = True
        c1TDBGridPerfil.Splits(0).DisplayColumns("possui_privilegios").ButtonAlways = True

        ' MontaPerfil builds the tree for the first profile row. The detail grids must be bound
        ' before AlimentaCombo, because it attaches dropdowns to detail grid columns that only
        ' exist after binding.
        MontaPerfil() 'monta o grid na primeira vez *************
        AlimentaEmpresas()
        AlimentaParametros()
        AlimentaProgramas()
        AlimentaCombo()

        ' User data is loaded after the profile side; PreencheUsuario sets the :ativo filter from
        ' the checkbox before filling.
        adapterUsuarios = SControle.SIST_USUARIO(Sessao)
        adapterUsuarios.SelectCommand.Parameters(":codigo").Value = DBNull.Value
        PreencheUsuario()
        AlimentaGradeUsuarios()
        AlimentaComboUsuario()

        ' Styles are applied to the designer panels and tabs once the grids are in place.
        MeuEstilo()

        ' Selection handlers are attached after every dropdown has its data source and value
        ' members set.
        AddHandler c1TDBDropDownEmpresaPerfil.SelChange, AddressOf c1TDBDropDownEmpresaPerfil_SelChange
        AddHandler c1TDBDropDownEmpresaPerfil.DropDownClose, AddressOf c1TDBDropDownEmpresaPerfil_DropDownClose

        AddHandler c1TDBDropDownEmpresa.SelChange, AddressOf c1TDBDropDownEmpresa_SelChange
        AddHandler c1TDBDropDownParametro.SelChange, AddressOf c1TDBDropDownParametro_SelChange
        AddHandler c1TDBDropDownPrograma.SelChange, AddressOf c1TDBDropDownPrograma_SelChange
        AddHandler c1TDBComboEmpresaUsuario.SelChange, AddressOf c1TDBComboEmpresaUsuario_SelChange
        AddHandler c1TDBComboPerfilUsuario.SelChange, AddressOf c1TDBComboPerfilUsuario_SelChange

    End Sub


    ''' <summary>
    ''' Binding through the relation path "sist_perfil.PerfilEmpresas" makes the grid show only the
    ''' companies of the current profile row.
    ''' </summary>
    Private Sub AlimentaEmpresas()

        c1TDBGridEmpresas.SetDataBinding(ds, "sist_perfil.PerfilEmpresas")
        NavSist_empresas.SetDataBinding(ds, "sist_perfil.PerfilEmpresas")
        Cols = c1TDBGridEmpresas.Splits(0).DisplayColumns
        Cols("perfil").Visible = False
        ' The *_orig columns and chavepk stay in the table for the adapter and for duplicate
        ' checks but are not shown.
        Cols("empresa_orig").Visible = False
        Cols("filial_orig").Visible = False
        Cols("chavepk").Visible = False
        ' empresa and filial are filled from the company dropdown by VerificaEmpresaLiberada, so
        ' they cannot be typed.
        Cols("empresa").Locked = True
        Cols("filial").Locked = True


        c1TDBGridEmpresas.Columns("empresafilial").Caption = "Nome da empresa"
        c1TDBGridEmpresas.Columns("empresa").Caption = "Empresa"
        c1TDBGridEmpresas.Columns("filial").Caption = "Filial"

        c1TDBGridEmpresas.ExtendRightColumn = True

        ' Cols(0) is the first display column of the company table, whatever its name.
        Cols(0).Width = 100

    End Sub

    Private Sub AlimentaParametros()
        ' Bound through the PerfilParametros relation, so only the parameters of the current
        ' profile are listed.
        c1TDBGridParametros.SetDataBinding(ds, "sist_perfil.PerfilParametros")
        navSistPerfilParametros.SetDataBinding(ds, "sist_perfil.PerfilParametros")
        Cols = c1TDBGridParametros.Splits(0).DisplayColumns
        Cols("perfil").Visible = False
        Cols("parametro_orig").Visible = False
        Cols("chavepk").Visible = False

        c1TDBGridParametros.Columns("parametro").Caption = "Parâmetro"
        c1TDBGridParametros.Columns("descricao").Caption = "Descrição"
        c1TDBGridParametros.Columns("valor").Caption = "Valor"

        c1TDBGridParametros.ExtendRightColumn = True
        Cols("parametro").Width = 90

        ' parametro is filled from the parameter dropdown by VerificaParametroLiberado; the user
        ' picks a parameter through the descricao column instead.
        Cols("parametro").Locked = True

        'define largura da coluna text e alinhamento
        Cols("descricao").Width = 500

        Cols("descricao").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols("descricao").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near

    End Sub

    Private Sub AlimentaProgramas()
        ' Bound through the PerfilProgramas relation; ChecarPrograma and the program dropdown both
        ' add rows here.
        c1TDBProgramas.SetDataBinding(ds, "sist_perfil.PerfilProgramas")
        NavSist_programas.SetDataBinding(ds, "sist_perfil.PerfilProgramas")

        Cols = c1TDBProgramas.Splits(0).DisplayColumns
        Cols("perfil").Visible = False
        Cols("ChavePk").Visible = False
        Cols("programa_orig").Visible = False

        c1TDBProgramas.Columns("programa").Caption = "Programa"
        c1TDBProgramas.Columns("data_permissao").Caption = "Data Permissão"
        c1TDBProgramas.Columns("titulo").Caption = "Descrição do programa"
        c1TDBProgramas.ExtendRightColumn = True

        Cols("programa").Width = 90
        Cols("data_permissao").Width = 90

        ' data_permissao is stamped with the current time by the code that creates program rows,
        ' never typed.
        Cols("data_permissao").Locked = True

        Cols("data_permissao").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols("data_permissao").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
    End Sub

    Private Sub AlimentaGradeUsuarios()
        'Combos Repres, perfil, setor, empresa padrão, representante, etc...
        c1TDBGridUsuario.SetDataBinding(ds, "sist_usuario")
        NavSist_Usuario.SetDataBinding(ds, "sist_usuario")

        Dim vi2 As C1.Win.C1TrueDBGrid.ValueItems

        ' Each yes/no user flag stores "N" or "S" and shows "Não" or "Sim".
        vi2 = c1TDBGridUsuario.Columns("permite_chat").ValueItems
        vi2.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
        vi2.Values.Clear()
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
        vi2.Translate = True

        c1TDBGridUsuario.Splits(0).DisplayColumns("permite_chat").ButtonAlways = True
        c1TDBGridUsuario.Splits(0).DisplayColumns("inativa_correntista").ButtonAlways = True
        c1TDBGridUsuario.Splits(0).DisplayColumns("acesso_completo").ButtonAlways = True
        c1TDBGridUsuario.Splits(0).DisplayColumns("ativo").ButtonAlways = True

        vi2 = c1TDBGridUsuario.Columns("exclui_chat").ValueItems
        vi2.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
        vi2.Values.Clear()
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
        vi2.Translate = True
        c1TDBGridUsuario.Splits(0).DisplayColumns("exclui_chat").ButtonAlways = True

        vi2 = c1TDBGridUsuario.Columns("inativa_correntista").ValueItems
        vi2.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
        vi2.Values.Clear()
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
        vi2.Translate = True

        vi2 = c1TDBGridUsuario.Columns("acesso_completo").ValueItems
        vi2.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
        vi2.Values.Clear()
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
        vi2.Translate = True

        vi2 = c1TDBGridUsuario.Columns("ativo").ValueItems
        vi2.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
        vi2.Values.Clear()
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
        vi2.Translate = True

        'Preenchendo lista de values, para as colunas Permite Cupom e Tipo de Usuário
        vi2 = c1TDBGridUsuario.Columns("permite_cupom").ValueItems
        vi2.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
        vi2.Values.Clear()
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
        vi2.Translate = True

        ' tipo_usuario_cupom uses different codes, "O" for operator and "S" for supervisor.
        vi2 = c1TDBGridUsuario.Columns("tipo_usuario_cupom").ValueItems
        vi2.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
        vi2.Values.Clear()
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("O", "Operador"))
        vi2.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Supervisor"))
        vi2.Translate = True

        c1TDBGridUsuario.Splits(0).DisplayColumns("permite_cupom").ButtonAlways = True
        c1TDBGridUsuario.Splits(0).DisplayColumns("tipo_usuario_cupom").ButtonAlways = True

        'alinhamento das colunas
        Cols = c1TDBGridUsuario.Splits(0).DisplayColumns

        ' Cells being edited in the user grid get a beige background.
        c1TDBGridUsuario.Splits(0).EditorStyle.BackColor = Color.Beige
        c1TDBGridUsuario.Splits(0).EditorStyle.ForeColor = Color.Black

        Cols("empresa").Visible = False
        Cols("filial").Visible = False
        ' empresa and filial are filled from the company and profile dropdowns; senha is kept in
        ' the table but never shown.
        Cols("senha").Visible = False

        c1TDBGridUsuario.Columns("codigo").Caption = "Código"
        c1TDBGridUsuario.Columns("login").Caption = "Login"
        c1TDBGridUsuario.Columns("nome_usuario").Caption = "Nome"
        c1TDBGridUsuario.Columns("email").Caption = "E-mail"
        c1TDBGridUsuario.Columns("perfil_acesso").Caption = "Perfil"
        c1TDBGridUsuario.Columns("empresafilial").Caption = "Empresa/Filial Padrão"
        c1TDBGridUsuario.Columns("acesso_completo").Caption = "Possui privilégios"
        c1TDBGridUsuario.Columns("repres").Caption = "Vincular ao Representante"
        c1TDBGridUsuario.Columns("inativa_correntista").Caption = "Inativa Correntista"
        c1TDBGridUsuario.Columns("setor").Caption = "Setor"
        c1TDBGridUsuario.Columns("permite_chat").Caption = "Permite Chat"
        c1TDBGridUsuario.Columns("data_inativo").Caption = "Data Inativo"
        c1TDBGridUsuario.Columns("ativo").Caption = "Ativo"
        c1TDBGridUsuario.Columns("exclui_chat").Caption = "Exclui Chat"
        c1TDBGridUsuario.Columns("ddd_fone").Caption = "DDD"
        c1TDBGridUsuario.Columns("fone").Caption = "Telefone"
        c1TDBGridUsuario.Columns("permite_cupom").Caption = "Permite cupom"
        c1TDBGridUsuario.Columns("tipo_usuario_cupom").Caption = "Quanto ao cupom"


        'coloca na ultima coluna a parte extendida da grade
        c1TDBGridUsuario.ExtendRightColumn = True

        Cols("codigo").Width = 60
        Cols("login").Width = 80
        Cols("email").Width = 200

        Cols("repres").Width = 200
        Cols("setor").Width = 200
        Cols("nome_usuario").Width = 200
        Cols("empresafilial").Width = 200
        Cols("perfil").Width = 200
        Cols("permite_chat").Width = 70
        Cols("ativo").Width = 60
        Cols("data_inativo").Width = 70
        Cols("exclui_chat").Width = 70
        Cols("ddd_fone").Width = 70
        Cols("fone").Width = 100
        Cols("permite_cupom").Width = 90
        Cols("tipo_usuario_cupom").Width = 100

        ' data_inativo is set by c1TDBGridUsuario_AfterColUpdate when column 9 changes, so it
        ' cannot be typed.
        Cols("data_inativo").Locked = True

        Cols("data_inativo").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols("data_inativo").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near

        Cols("setor").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols("setor").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near

        Cols("perfil").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols("perfil").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near

        Cols("repres").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols("repres").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near

    End Sub

    Private Sub AlimentaCombo()
        'Combo programas, parametros e empresa

        Dim keys(0) As DataColumn
        ' The key on codigo lets VerificaProgramaLiberado use Rows.Find with a program number to
        ' check that it exists and to read its title.
        keys(0) = ds.Tables("sist_combo_programas").Columns("codigo")
        ds.Tables("sist_combo_programas").PrimaryKey = keys
        ds.Tables("sist_combo_programas").DefaultView.Sort = "titulo"

        ' Programs dropdown: ValueMember codigo and DisplayMember titulo with ValueTranslate on,
        ' so the grid's titulo column shows a title for the stored code. Cols(0) and Cols(1)
        ' follow the lookup query order, codigo then titulo.
        c1TDBDropDownPrograma.Width = 500
        c1TDBDropDownPrograma.DataSource = ds.Tables("sist_combo_programas")
        c1TDBProgramas.Columns("titulo").DropDown = c1TDBDropDownPrograma
        c1TDBDropDownPrograma.ValueMember = "codigo"
        c1TDBDropDownPrograma.DisplayMember = "titulo"
        c1TDBProgramas.Columns("titulo").ValueItems.Translate = True
        c1TDBDropDownPrograma.ValueTranslate = True
        c1TDBDropDownPrograma.ExtendRightColumn = True

        Cols = c1TDBDropDownPrograma.DisplayColumns
        Cols(0).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
        Cols(1).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(0).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
        Cols(1).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(0).Width = 90
        Cols(1).Width = 500
        c1TDBDropDownPrograma.Columns("codigo").Caption = "Código"
        c1TDBDropDownPrograma.Columns("titulo").Caption = "Descrição"

        'Combo de parâmetros
        c1TDBDropDownParametro.Width = 500
        c1TDBDropDownParametro.DataSource = ds.Tables("sist_combo_parametros")
        c1TDBGridParametros.Columns("descricao").DropDown = c1TDBDropDownParametro
        c1TDBDropDownParametro.ValueMember = "codigo"
        c1TDBDropDownParametro.DisplayMember = "descricao"
        c1TDBGridParametros.Columns("descricao").ValueItems.Translate = True
        c1TDBDropDownParametro.ValueTranslate = True
        c1TDBDropDownParametro.ExtendRightColumn = True

        Cols = c1TDBDropDownParametro.DisplayColumns
        Cols(0).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
        Cols(1).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(0).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
        Cols(1).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(0).Width = 90
        Cols(1).Width = 500
        c1TDBDropDownParametro.Columns("codigo").Caption = "Código"
        c1TDBDropDownParametro.Columns("descricao").Caption = "Descrição"

        'Combo empresa/filial...
        'dropDown de empresa filial
        c1TDBDropDownEmpresa.Width = 500
        ' Both company dropdowns read sist_combo_empresa, whose columns are empresa(0), filial(1),
        ' fantasia(2) and Empresafilial(3), matching the indexes used here and in the selection
        ' handlers.
        c1TDBDropDownEmpresa.DataSource = ds.Tables("sist_combo_empresa")

        'Segundo dropDown para a grade superior
        c1TDBDropDownEmpresaPerfil.Width = 500
        c1TDBDropDownEmpresaPerfil.DataSource = ds.Tables("sist_combo_empresa")


        Cols = c1TDBDropDownEmpresa.DisplayColumns
        Cols(0).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
        Cols(1).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(0).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
        Cols(1).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(0).Width = 90
        Cols(1).Width = 90
        Cols(2).Width = 500
        ' Cols(3), the combined key, is hidden but still used as the ValueMember.
        Cols(3).Visible = False


        c1TDBDropDownEmpresa.Columns("Empresa").Caption = "Empresa"
        c1TDBDropDownEmpresa.Columns("filial").Caption = "Filial"
        c1TDBDropDownEmpresa.Columns("fantasia").Caption = "Nome da Empresa"

        'Segundo dropDown para a grade superior
        Cols = c1TDBDropDownEmpresaPerfil.DisplayColumns
        Cols(0).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
        Cols(1).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(0).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
        Cols(1).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(0).Width = 90
        Cols(1).Width = 90
        Cols(2).Width = 500
        Cols(3).Visible = False


        c1TDBDropDownEmpresaPerfil.Columns("Empresa").Caption = "Empresa"
        c1TDBDropDownEmpresaPerfil.Columns("filial").Caption = "Filial"
        c1TDBDropDownEmpresaPerfil.Columns("fantasia").Caption = "Nome da Empresa"

        ' The company detail column stores the 6-character key built as empresa padded to 3 plus
        ' filial padded to 3, e.g. company 1, branch 2 give "001002", and shows the company name
        ' from fantasia.
        c1TDBGridEmpresas.Columns("empresafilial").DropDown = c1TDBDropDownEmpresa
        c1TDBDropDownEmpresa.ValueMember = "EmpresaFilial"
        c1TDBDropDownEmpresa.DisplayMember = "fantasia"
        c1TDBGridEmpresas.Columns("empresafilial").ValueItems.Translate = True
        c1TDBDropDownEmpresa.ValueTranslate = True
        c1TDBDropDownEmpresa.ExtendRightColumn = True

        ' The profile grid's EmpresaFilial column uses the second dropdown with the same key and
        ' display, so a new profile's default "001002"-style value shows as a name.
        c1TDBGridPerfil.Columns("EmpresaFilial").DropDown = c1TDBDropDownEmpresaPerfil
        c1TDBDropDownEmpresaPerfil.ValueMember = "EmpresaFilial"
        c1TDBDropDownEmpresaPerfil.DisplayMember = "fantasia"
        c1TDBGridPerfil.Columns("EmpresaFilial").ValueItems.Translate = True
        c1TDBDropDownEmpresaPerfil.ValueTranslate = True
        c1TDBDropDownEmpresaPerfil.ExtendRightColumn = True

        c1TDBGridPerfil.Splits(0).DisplayColumns("empresafilial").ButtonAlways = True
        c1TDBGridEmpresas.Splits(0).DisplayColumns("empresafilial").ButtonAlways = True
        c1TDBGridParametros.Splits(0).DisplayColumns("descricao").ButtonAlways = True
        c1TDBProgramas.Splits(0).DisplayColumns("titulo").ButtonAlways = True

    End Sub

    Private Sub AlimentaComboUsuario()
        'Combo usuários
        c1TDBComboEmpresaUsuario.Width = 500
        ' The user company lookup has empresa, filial, fantasia and EmpresaFilial in that order;
        ' its fantasia already carries the codes, e.g. "Name (1/2) ".
        c1TDBComboEmpresaUsuario.DataSource = ds.Tables("sist_combo_empresa_usuario")

        Cols = c1TDBComboEmpresaUsuario.DisplayColumns
        Cols(0).Width = 90
        Cols(1).Width = 90
        Cols(2).Width = 500
        ' The combined key is hidden but remains the ValueMember that the user grid stores.
        Cols("EmpresaFilial").Visible = False

        c1TDBComboEmpresaUsuario.Columns("Empresa").Caption = "Empresa"
        c1TDBComboEmpresaUsuario.Columns("filial").Caption = "Filial"
        c1TDBComboEmpresaUsuario.Columns("fantasia").Caption = "Nome da Empresa"

        c1TDBGridUsuario.Columns("empresafilial").DropDown = c1TDBComboEmpresaUsuario
        c1TDBComboEmpresaUsuario.ValueMember = "EmpresaFilial"
        c1TDBComboEmpresaUsuario.DisplayMember = "fantasia"
        c1TDBGridUsuario.Columns("empresafilial").ValueItems.Translate = True
        c1TDBComboEmpresaUsuario.ValueTranslate = True
        c1TDBComboEmpresaUsuario.ExtendRightColumn = True

        c1TDBComboRepresUsuario.Width = 500
        c1TDBComboRepresUsuario.DataSource = ds.Tables("sist_combo_repres_usuario")

        Cols = c1TDBComboRepresUsuario.DisplayColumns
        Cols(0).Width = 90
        Cols(1).Width = 500

        c1TDBComboRepresUsuario.Columns("codigo").Caption = "Código"
        c1TDBComboRepresUsuario.Columns("nome").Caption = "Nome do representante"

        c1TDBGridUsuario.Columns("repres").DropDown = c1TDBComboRepresUsuario
        c1TDBComboRepresUsuario.ValueMember = "codigo"
        c1TDBComboRepresUsuario.DisplayMember = "nome"
        c1TDBGridUsuario.Columns("repres").ValueItems.Translate = True
        c1TDBComboRepresUsuario.ValueTranslate = True
        c1TDBComboRepresUsuario.ExtendRightColumn = True

        c1TDBComboPerfilUsuario.Width = 500
        ' The profile lookup keeps extra columns hidden: c1TDBComboPerfilUsuario_SelChange reads
        ' them by index to copy the profile's defaults into the user row.
        c1TDBComboPerfilUsuario.DataSource = ds.Tables("sist_combo_perfil_usuario")

        Cols = c1TDBComboPerfilUsuario.DisplayColumns
        Cols(0).Width = 90
        Cols(1).Width = 500
        Cols("possui_privilegios").Visible = False
        Cols("empresa").Visible = False
        Cols("filial").Visible = False
        Cols("empresafilial").Visible = False
        Cols("inativa_correntista").Visible = False
        Cols("permite_chat").Visible = False

        c1TDBComboPerfilUsuario.Columns("codigo").Caption = "Código"
        c1TDBComboPerfilUsuario.Columns("descricao").Caption = "Descrição"

        c1TDBGridUsuario.Columns("perfil_acesso").DropDown = c1TDBComboPerfilUsuario
        c1TDBComboPerfilUsuario.ValueMember = "codigo"
        c1TDBComboPerfilUsuario.DisplayMember = "descricao"
        c1TDBGridUsuario.Columns("perfil_acesso").ValueItems.Translate = True
        c1TDBComboPerfilUsuario.ValueTranslate = True
        c1TDBComboPerfilUsuario.ExtendRightColumn = True

        c1TDBComboSetorUsuario.Width = 500
        ' Sector dropdown: the user grid stores the sector code and shows its description.
        c1TDBComboSetorUsuario.DataSource = ds.Tables("sist_combo_setor_usuario")

        Cols = c1TDBComboSetorUsuario.DisplayColumns
        Cols(0).Width = 90
        Cols(1).Width = 500

        c1TDBComboSetorUsuario.Columns("codigo").Caption = "Código"
        c1TDBComboSetorUsuario.Columns("descricao").Caption = "Descrição"

        c1TDBGridUsuario.Columns("setor").DropDown = c1TDBComboSetorUsuario
        c1TDBComboSetorUsuario.ValueMember = "codigo"
        c1TDBComboSetorUsuario.DisplayMember = "descricao"
        c1TDBGridUsuario.Columns("setor").ValueItems.Translate = True
        c1TDBComboSetorUsuario.ValueTranslate = True
        c1TDBComboSetorUsuario.ExtendRightColumn = True

        c1TDBGridUsuario.Splits(0).DisplayColumns("setor").ButtonAlways = True
        c1TDBGridUsuario.Splits(0).DisplayColumns("perfil_acesso").ButtonAlways = True
        c1TDBGridUsuario.Splits(0).DisplayColumns("repres").ButtonAlways = True
        c1TDBGridUsuario.Splits(0).DisplayColumns("empresafilial").ButtonAlways = True

    End Sub

    ''' <summary>
    ''' Releases the tree, the DataSet and the form after closing.
    ''' </summary>
    Private Sub Form_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.ArvoreProgramas.Dispose()
        ds.Dispose()
        MyBase.Dispose()

    End Sub

    ''' <summary>
    ''' Rebuilds the program tree for PerfilConsultado from its own query: one node per module, one
    ''' per program type under it and one checkbox per program, checked when the profile already has
    ''' that program.
    ''' </summary>
    Public Sub MontaArvore()

        Dim ultimoModulo As String = ""
        Dim ultimoTipo As String = ""

        Dim moduloNode As TreeNode = Nothing
        Dim tipoNode As TreeNode = Nothing
        Dim programasNode As TreeNode

        Dim desc_tipo As String = ""

        Dim sSql As String
        ' This local DataSet shadows the form's ds; the query result lives only here and is
        ' disposed at the end, leaving the bound tables untouched.
        Dim ds As New DataSet

        ' The tree is cleared even when PerfilConsultado is -1, which leaves it empty.
        ArvoreProgramas.Nodes.Clear()

        If PerfilConsultado <> -1 Then

            ' While this flag is set, check events raised by loading skip ChecarPrograma; the
            ' parent and child cascade in ArvoreProgramas_AfterCheck still runs.
            MontandoArvore = True


            ' Query notes: the (+) outer join on sist_perfil_programas with :perfil keeps every
            ' program of the modules tied to the contract CNPJ and marks Programa_liberado "S"
            ' only where this profile has a row. Types "R" and "G" both map to "Relatórios", so
            ' they share one node. Titles are formatted as the code padded to 4 digits, "-", then
            ' the title, e.g. program 42 "Vendas" becomes "0042-Vendas". Rows are sorted by
            ' module, then type, then title, which the grouping loop below depends on.
            Dim conn As OracleConnection = Classe.ConexaoBanco
            'fazer select dos programas existentes e fazendo 
            sSql = "select z.codigo codigo_modulo, z.descricao desc_modulo, a.tipo, " & _
                    " decode(a.tipo, 'P','Cadastros e Processos','C','Consultas','R','Relatórios','G','Relatórios') tipo_programa, " & _
                    " a.codigo, lpad(to_char(a.codigo),4,'0')||'-'||ltrim(a.titulo) titulo, " & _
                    " decode(d.perfil, null, 'N', 'S') Programa_liberado, d.perfil " & _
                    " from sist_modulos_05 z, sist_programas a, sist_consulti_modulos c, sist_perfil_programas d " & _
                    " where z.codigo = a.modulo_05 " & _
                    " and z.codigo = c.modulo " & _
                    " and :cnpj_contrato = c.cnpj_contrato " & _
                    " and a.codigo = d.programa(+) " & _
                    " and :perfil = d.perfil(+) " & _
                    " order by z.descricao, decode(a.tipo, 'P','Cadastros e Processos','C','Consultas','R','Relatórios','G','Relatórios'), a.titulo"


            Try
                conn.Open()
                Dim programasAdapter As New OracleDataAdapter(sSql, conn)
                ' Appending "" turns a missing CNPJ setting into an empty string rather than
                ' Nothing.
                programasAdapter.SelectCommand.Parameters.AddWithValue(":cnpj_contrato", BelvebexConecta.Default.CnpjContrato & "")
                programasAdapter.SelectCommand.Parameters.AddWithValue(":perfil", PerfilConsultado)
                Dim i As Integer

                ' The connection is opened by hand, so Fill leaves it open; it is closed right
                ' after the rows arrive.
                programasAdapter.Fill(ds, "sist_programas")
                conn.Close()

                ' BeginUpdate stops repainting while many nodes are added; EndUpdate comes after
                ' the Try block.
                ArvoreProgramas.BeginUpdate()

                'percorrendo todos os registros para agrupar pelo módulo
                For i = 0 To ds.Tables("sist_programas").Rows.Count - 1

                    ' Grouping relies on the sort order: a new module node is made only when
                    ' desc_modulo differs from the previous row, so unsorted rows would repeat
                    ' module nodes. ultimoTipo is reset so type nodes start over under each
                    ' module.
                    If ultimoModulo = "" OrElse ultimoModulo <> ds.Tables("sist_programas").Rows(i).Item("desc_modulo").ToString Then
                        'montando um node para o módulo
                        ultimoModulo = Convert.ToString(ds.Tables("sist_programas").Rows(i).Item("desc_modulo").ToString)
                        ultimoTipo = ""
                        moduloNode = ArvoreProgramas.Nodes.Add(ds.Tables("sist_programas").Rows(i).Item("desc_modulo").ToString)
                        ' Tags carry a 3-letter prefix and a code ("MOD", "TIP", "PRG");
                        ' ArvoreProgramas_AfterCheck only acts on "PRG" nodes.
                        moduloNode.Tag = "MOD" & ds.Tables("sist_programas").Rows(i).Item("codigo_modulo").ToString
                        moduloNode.Text = ds.Tables("sist_programas").Rows(i).Item("desc_modulo").ToString
                        moduloNode.ForeColor = Color.Olive

                    End If

                    Try
                        ' The first three letters of the type label decide the grouping: "Cad",
                        ' "Con" or "Rel". If a row's type is not one the decode maps, the label is
                        ' empty, Substring throws, the error is shown, and desc_tipo keeps the
                        ' previous row's value, placing that program under the previous type node.
                        desc_tipo = ds.Tables("sist_programas").Rows(i).Item("tipo_programa").ToString.Substring(0, 3)
                    Catch ex2 As Exception
                        MessageBox.Show("Programa: " & ds.Tables("sist_programas").Rows(i).Item("codigo").ToString & "-" & ex2.ToString, "ERRO na seleção Tipo Tabela: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try


                    ' A new type node is created under the current module whenever the 3-letter
                    ' type changes; its text shows the full label.
                    If ultimoTipo = "" OrElse ultimoTipo <> desc_tipo Then
                        Try
                            ultimoTipo = desc_tipo
                            tipoNode = moduloNode.Nodes.Add(desc_tipo)
                            tipoNode.Tag = ("TIP" & ds.Tables("sist_programas").Rows(i).Item("tipo").ToString)
                            tipoNode.Text = ds.Tables("sist_programas").Rows(i).Item("tipo_programa").ToString
                            tipoNode.ForeColor = Color.Olive
                        Catch ex As Exception
                            MessageBox.Show(ex.ToString & ds.Tables("sist_programas").Rows(i).Item("codigo").ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If

                    ' Program nodes hang from the latest type node, so the first row of every
                    ' module must pass through the type branch above.
                    programasNode = tipoNode.Nodes.Add(ds.Tables("sist_programas").Rows(i).Item("titulo").ToString)
                    programasNode.Tag = ("PRG" & ds.Tables("sist_programas").Rows(i).Item("codigo").ToString)
                    programasNode.Text = ds.Tables("sist_programas").Rows(i).Item("titulo").ToString
                    programasNode.ForeColor = Color.Black
                    ' Setting Checked raises AfterCheck; with MontandoArvore set, ChecarPrograma
                    ' ignores it, but the cascade may still check or uncheck the parent type node.
                    If ds.Tables("sist_programas").Rows(i).Item("programa_liberado").ToString = "S" Then
                        programasNode.Checked = True
                    Else
                        programasNode.Checked = False

                    End If
                Next


            Catch ex As Exception
                conn.Close()
                conn.Dispose()
                MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                conn.Close()
                conn.Dispose()
                MontandoArvore = False
            End Try
            ds.Clear()
            ds.Dispose()

            ArvoreProgramas.EndUpdate()
        End If

    End Sub

    ''' <summary>
    ''' Keeps the programs detail table in step with a tree checkbox. The key is the profile padded
    ''' to 4 plus the program padded to 5, e.g. profile 3 and program 42 give "000300042", the same
    ''' format c1TDBDropDownPrograma_SelChange and c1TDBProgramas_AfterColUpdate build.
    ''' </summary>
    Private Sub ChecarPrograma(ByVal Programa As Decimal, ByVal checado As Boolean, ByVal Titulo As String)
        Dim myRow As DataRow

        ' Ignored while MontaArvore is loading saved check states.
        If MontandoArvore Then Return

        Dim chaveRelacao As String = PerfilConsultado.ToString.PadLeft(4, "0") & Programa.ToString.PadLeft(5, "0")
        myRow = ds.Tables("sist_perfil_programas").Rows.Find(chaveRelacao)

        Dim findRecord As Integer = ds.Tables("sist_perfil_programas").DefaultView.Find(chaveRelacao)

        'Remove record from view
        If (Not myRow Is Nothing) Or (findRecord <> -1) Then
            ' An unchecked program that has a row is deleted; a row added since the last save is
            ' removed at once by DataRow.Delete, while a loaded row is marked for deletion on the
            ' next save.
            If Not checado Then
                Try
                    myRow.Delete()

                Catch
                End Try
            End If

        Else


            ' A checked program without a row is appended through the grid: moving past the last
            ' row puts the grid on its new-row position, and writing the column texts fills the
            ' new detail record.
            If checado Then
                c1TDBProgramas.MoveLast()
                c1TDBProgramas.Row = c1TDBProgramas.Row + 1
                c1TDBProgramas.Select()

                c1TDBProgramas.Columns("ChavePk").Text = chaveRelacao
                c1TDBProgramas.Columns("programa").Text = Programa.ToString
                c1TDBProgramas.Columns("data_permissao").Text = DateTime.Now.ToString
                c1TDBProgramas.Columns("titulo").Text = Titulo


            End If
        End If
    End Sub

    ''' <summary>
    ''' Fires on any row or column change in the profile grid, so the tree is rebuilt even when only
    ''' the column changes.
    ''' </summary>
    Private Sub c1TDBGridPerfil_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs)

        MontaPerfil()
    End Sub

    ''' <summary>
    ''' Decides from the current profile row whether detail rows may be added and which profile the
    ''' tree shows.
    ''' </summary>
    Private Sub MontaPerfil()

        'se a linha do perfil estiver vazio, remove os filhos e o pai
        If c1TDBGridPerfil.Item(c1TDBGridPerfil.Row, 0).ToString.Length = 0 AndAlso c1TDBGridPerfil.Item(c1TDBGridPerfil.Row, 1).ToString.Length <> 0 Then
            c1TDBGridPerfil.AllowAddNew = False
            c1TDBGridParametros.AllowAddNew = False
            c1TDBGridEmpresas.AllowAddNew = False
            c1TDBProgramas.AllowAddNew = False
            ArvoreProgramas.Nodes.Clear()
            Exit Sub

        End If

        'só carrega a arvore de perfis de acesso, se estiver preenchido
        If c1TDBGridPerfil.Item(c1TDBGridPerfil.Row, 0).ToString.Length <> 0 Then
            c1TDBGridPerfil.AllowAddNew = True
            c1TDBGridParametros.AllowAddNew = True
            c1TDBGridEmpresas.AllowAddNew = True
            c1TDBProgramas.AllowAddNew = True

            PerfilConsultado = Convert.ToDecimal(c1TDBGridPerfil.Item(c1TDBGridPerfil.Row, 0).ToString)
            MontaArvore()
        End If

    End Sub

    ''' <summary>
    ''' Handles a tree checkbox change. For a program node the tag "PRG42" gives program 42, and the
    ''' text "0042-Vendas" minus its first 5 characters gives "Vendas"; both go to ChecarPrograma.
    ''' </summary>
    Private Sub ArvoreProgramas_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles ArvoreProgramas.AfterCheck

        If e.Node.Tag.ToString.Substring(0, 3) = "PRG" Then
            Dim Programa As Decimal = Decimal.Parse(e.Node.Tag.ToString.Substring(3, e.Node.Tag.ToString.Length - 3))
            Dim Titulo As String = e.Node.Text.ToString.Substring(5, e.Node.Text.ToString.Length - 5)
            ChecarPrograma(Programa, e.Node.Checked, Titulo)
        End If

        ' Checking a node checks each unchecked child; each change raises this handler again, so
        ' checking a module reaches every program and ChecarPrograma runs for each.
        If (e.Node.Checked) Then
            If (e.Node.Nodes.Count > 0) Then
                For Each myTreeNode As TreeNode In e.Node.Nodes
                    If (Not myTreeNode.Checked) Then
                        myTreeNode.Checked = True
                    End If
                Next
            End If
            ' When all siblings end up checked, the parent is checked with the handler detached,
            ' so the parent's own cascade does not run; only one level up is updated this way.
            If (Not e.Node.Parent Is Nothing) Then
                Dim bAllChildNodesChecked As Boolean

                bAllChildNodesChecked = True
                For Each myTreeNode As TreeNode In e.Node.Parent.Nodes
                    If (Not myTreeNode.Checked) Then
                        bAllChildNodesChecked = False
                        Exit For
                    End If
                Next
                If (bAllChildNodesChecked) Then
                    RemoveHandler ArvoreProgramas.AfterCheck, AddressOf ArvoreProgramas_AfterCheck
                    e.Node.Parent.Checked = True
                    AddHandler ArvoreProgramas.AfterCheck, AddressOf ArvoreProgramas_AfterCheck
                End If
            End If
        Else
            ' Unchecking first unchecks the parent with the handler detached, so its siblings keep
            ' their state, then unchecks each checked child, which recurses through this handler.
            If (Not e.Node.Parent Is Nothing) Then
                RemoveHandler ArvoreProgramas.AfterCheck, AddressOf ArvoreProgramas_AfterCheck
                e.Node.Parent.Checked = False
                AddHandler ArvoreProgramas.AfterCheck, AddressOf ArvoreProgramas_AfterCheck
            End If
            If (e.Node.Nodes.Count > 0) Then
                For Each myTreeNode As TreeNode In e.Node.Nodes
                    If (myTreeNode.Checked) Then
                        myTreeNode.Checked = False
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the profile side after confirmation. No is the default button.
    ''' </summary>
    Private Sub BtGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGravar.Click
        Try
            Dim Msg As DialogResult = DialogResult.No
            Msg = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If Msg = DialogResult.Yes Then

                ' The master table is sent before its details; each Update applies that table's
                ' inserts, updates and deletes through the adapter's commands. If one throws, the
                ' tables before it are already written and the rest keep their pending changes.
                adapterPerfil.Update(ds.Tables("sist_perfil"))
                adapterParametros.Update(ds.Tables("sist_perfil_parametros"))
                adapterProgramas.Update(ds.Tables("sist_perfil_programas"))
                adapterEmpresas.Update(ds.Tables("sist_perfil_empresas"))

                'Limpando alterações e adições pendentes
                ds.Tables("sist_perfil_empresas").AcceptChanges()
                ds.Tables("sist_perfil_programas").AcceptChanges()
                ds.Tables("sist_perfil_parametros").AcceptChanges()
                ds.Tables("sist_perfil").AcceptChanges()

                'Recarregando tabela principal e reset
                BtRefresh_Click(Nothing, Nothing)

                c1TDBGridPerfil.AllowAddNew = True
                c1TDBGridParametros.AllowAddNew = True
                c1TDBGridEmpresas.AllowAddNew = True
                c1TDBProgramas.AllowAddNew = True

                MessageBox.Show("Cadastro salvo com sucesso")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Fills every profile and lookup table. Fill adds rows to tables that already exist, so
    ''' callers that refill, like BtRefresh_Click, clear the tables first.
    ''' </summary>
    Private Sub Preenche()
        'perfil do usuário
        adapterPerfil.Fill(ds, "sist_perfil")

        'Ajuste adapter de parametros
        adapterParametros.Fill(ds, "sist_perfil_parametros")

        adapterProgramas.Fill(ds, "sist_perfil_programas")

        'Preenchendo tabela com empresas do perfil
        adapterEmpresas.Fill(ds, "sist_perfil_empresas")

        'Empresa filial para a combo de empresas da grade usuário
        Dim sSql As String = ""

        ' User company lookup: EmpresaFilial is empresa padded to 3 plus filial padded to 3,
        ' matching the key stored in the user grid.
        sSql = "select a.empresa, a.filial, " & _
               " a.fantasia||' ('||trim(a.empresa)||'/'||trim(a.filial)||') ' fantasia, " & _
               " lpad(to_char(a.empresa),3,'0')||lpad(to_char(a.filial),3,'0') EmpresaFilial " & _
               " from sist_empresa a " & _
               " order by a.fantasia "

        adapterComboEmpresaUsuario = SControle.SQL_CONSULTA(Sessao, sSql)
        adapterComboEmpresaUsuario.Fill(ds, "sist_combo_empresa_usuario")

        'Representante para a combo de representantes da grade usuário
        sSql = "select codigo, nome " & _
               " from v_coml_repres " & _
               " where baixa is null " & _
               " order by nome "

        adapterComboRepresUsuario = SControle.SQL_CONSULTA(Sessao, sSql)
        adapterComboRepresUsuario.Fill(ds, "sist_combo_repres_usuario")

        ' Column order codigo(0), descricao(1), possui_privilegios(2), empresa(3), filial(4),
        ' EmpresaFilial(5), inativa_correntista(6), permite_chat(7) is relied on by
        ' c1TDBComboPerfilUsuario_SelChange.
        sSql = "select codigo, descricao, possui_privilegios, empresa, filial, " & _
               " lpad(to_char(empresa),3,'0')||lpad(to_char(filial),3,'0') EmpresaFilial, " & _
               " inativa_correntista, permite_chat " & _
               " from sist_perfil " & _
               " order by descricao "

        adapterComboPerfilUsuario = SControle.SQL_CONSULTA(Sessao, sSql)
        adapterComboPerfilUsuario.Fill(ds, "sist_combo_perfil_usuario")

        'Setor RHUM
        sSql = "select codigo, descricao " & _
               " from rhum_setor " & _
               " order by descricao "

        adapterComboSetorUsuario = SControle.SQL_CONSULTA(Sessao, sSql)
        adapterComboSetorUsuario.Fill(ds, "sist_combo_setor_usuario")

        'Combo de programas
        sSql = "select codigo, titulo from sist_programas " & _
               " order by titulo "

        adapterComboProgramas = SControle.SQL_CONSULTA(Sessao, sSql)
        adapterComboProgramas.Fill(ds, "sist_combo_programas")

        'Combo de parâmetros
        sSql = "select codigo, descricao from sist_usuario_parametro " & _
                " order by descricao "

        adapterComboParametros = SControle.SQL_CONSULTA(Sessao, sSql)
        adapterComboParametros.Fill(ds, "sist_combo_parametros")

        'Combo de empresas
        sSql = "select empresa, filial, fantasia, lpad(to_char(empresa), 3,'0')||lpad(to_char(filial),3,'0') Empresafilial " & _
               "from sist_empresa " & _
               " order by fantasia "

        ' Each call creates new lookup adapters; they are used only to fill and never to save.
        adapterComboEmpresas = SControle.SQL_CONSULTA(Sessao, sSql)
        adapterComboEmpresas.Fill(ds, "sist_combo_empresa")

    End Sub

    ''' <summary>
    ''' Applies the user's visual style setting to the designer panels and tabs.
    ''' </summary>
    Private Sub MeuEstilo()
        'Cor de fundo formulario 

        c1PainelPerfilParametros.VisualStyle = Classe.EstiloPainel(BelvebexConecta.Default.MeuEstilo)
        c1InputPanel2.VisualStyle = Classe.EstiloPainel(BelvebexConecta.Default.MeuEstilo)
        c1PainelPerfilProgramas.VisualStyle = Classe.EstiloPainel(BelvebexConecta.Default.MeuEstilo)
        c1PainelPerfilEmpresas.VisualStyle = Classe.EstiloPainel(BelvebexConecta.Default.MeuEstilo)
        c1PainelUsuario.VisualStyle = Classe.EstiloPainel(BelvebexConecta.Default.MeuEstilo)

        'Cor das guias
        c1GuiaGeral.VisualStyle = Classe.EstiloGuia(BelvebexConecta.Default.MeuEstilo)
        c1GuiaPerfilItens.VisualStyle = Classe.EstiloGuia(BelvebexConecta.Default.MeuEstilo)
    End Sub

    ''' <summary>
    ''' Loads users, filtering on :ativo: DBNull when the inactive checkbox is ticked, "S"
    ''' otherwise; the query inside SIST_USUARIO decides how DBNull is treated.
    ''' </summary>
    Private Sub PreencheUsuario()
        'Preenchendo tabela de usuário
        If CheckListaInativos.Checked Then
            adapterUsuarios.SelectCommand.Parameters(":ativo").Value = DBNull.Value
        Else
            adapterUsuarios.SelectCommand.Parameters(":ativo").Value = "S"
        End If

        ' On the first call the table does not exist yet, so Tables returns Nothing and Clear
        ' throws; the empty Catch lets that first fill go ahead.
        Try
            ds.Tables("sist_usuario").Clear()
        Catch

        End Try

        adapterUsuarios.Fill(ds, "sist_usuario")
    End Sub

    ''' <summary>
    ''' Details are cleared before the profile table because the relation constraints refuse to
    ''' clear a parent while child rows remain. The user table is left alone.
    ''' </summary>
    Private Sub BtRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRefresh.Click

        ds.Tables("sist_perfil_empresas").Clear()
        ds.Tables("sist_perfil_programas").Clear()
        ds.Tables("sist_perfil_parametros").Clear()
        ds.Tables("sist_perfil").Clear()
        ds.Tables("sist_combo_empresa_usuario").Clear()
        ds.Tables("sist_combo_repres_usuario").Clear()
        ds.Tables("sist_combo_perfil_usuario").Clear()
        ds.Tables("sist_combo_setor_usuario").Clear()
        ds.Tables("sist_combo_programas").Clear()
        ds.Tables("sist_combo_parametros").Clear()
        ds.Tables("sist_combo_empresa").Clear()
        ' After refilling, MontaPerfil rebuilds the tree for the current row, and adding is
        ' re-enabled on all four grids regardless of that row.
        Preenche()
        MontaPerfil()
        c1TDBGridPerfil.AllowAddNew = True
        c1TDBGridParametros.AllowAddNew = True
        c1TDBGridEmpresas.AllowAddNew = True
        c1TDBProgramas.AllowAddNew = True

    End Sub

    ''' <summary>
    ''' Fills a new profile row by index: 2 creation time, 4 the 6-digit company key, 5 and 6 the
    ''' login company and branch, then flags "S", "N", "N" in 7 to 9. Company 1, branch 2 give
    ''' "001002", which the profile company dropdown shows as a name.
    ''' </summary>
    Private Sub c1TDBGridPerfil_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)

        c1TDBGridPerfil.Item(c1TDBGridPerfil.Row, 2) = DateTime.Now.ToString
        Dim empfil As String = (BelvebexConecta.Default.CodigoEmpresa).ToString.PadLeft(3, "0") & (BelvebexConecta.Default.CodigoFilial).ToString.PadLeft(3, "0")
        c1TDBGridPerfil.Item(c1TDBGridPerfil.Row, 4) = empfil
        c1TDBGridPerfil.Item(c1TDBGridPerfil.Row, 5) = BelvebexConecta.Default.CodigoEmpresa
        c1TDBGridPerfil.Item(c1TDBGridPerfil.Row, 6) = BelvebexConecta.Default.CodigoFilial
        c1TDBGridPerfil.Item(c1TDBGridPerfil.Row, 7) = "S"
        c1TDBGridPerfil.Item(c1TDBGridPerfil.Row, 8) = "N"
        c1TDBGridPerfil.Item(c1TDBGridPerfil.Row, 9) = "N"
        c1TDBGridPerfil.UpdateData()

        ' Adding is then disabled on all four grids, so only one new profile exists until a save,
        ' refresh or move to a saved row turns it back on.
        c1TDBGridPerfil.AllowAddNew = False
        c1TDBGridParametros.AllowAddNew = False
        c1TDBGridEmpresas.AllowAddNew = False
        c1TDBProgramas.AllowAddNew = False

    End Sub

    ''' <summary>
    ''' Defaults for a new user row by index: 5 the login company key, flags in 6 to 9 and 16, and
    ''' the login company and branch in 13 and 14.
    ''' </summary>
    Private Sub c1TDBGridUsuario_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim empfil As String = (BelvebexConecta.Default.CodigoEmpresa).ToString.PadLeft(3, "0") & (BelvebexConecta.Default.CodigoFilial).ToString.PadLeft(3, "0")
        c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 5) = empfil
        c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 6) = "S"
        c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 7) = "N"
        c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 8) = "N"
        c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 9) = "S"
        c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 16) = "S"
        c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 13) = BelvebexConecta.Default.CodigoEmpresa
        c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 14) = BelvebexConecta.Default.CodigoFilial
        c1TDBGridUsuario.UpdateData()

    End Sub

    ''' <summary>
    ''' Builds the company detail key from the chosen dropdown row as profile, company and branch,
    ''' each padded to 4, e.g. profile 7, company 1, branch 2 give "000700010002"; the stored
    ''' company value uses 3+3 digits, "001002".
    ''' </summary>
    Private Sub c1TDBDropDownEmpresa_SelChange(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim ChavePk As String = Me.PerfilConsultado.ToString.PadLeft(4, "0") & c1TDBDropDownEmpresa.Columns(0).CellValue(c1TDBDropDownEmpresa.Row).ToString.PadLeft(4, "0") & c1TDBDropDownEmpresa.Columns(1).CellValue(c1TDBDropDownEmpresa.Row).ToString.PadLeft(4, "0")
        Dim Empresa_Filial As String = c1TDBDropDownEmpresa.Columns(0).CellValue(c1TDBDropDownEmpresa.Row).ToString.PadLeft(3, "0") & c1TDBDropDownEmpresa.Columns(1).CellValue(c1TDBDropDownEmpresa.Row).ToString.PadLeft(3, "0")
        Dim _empresa As Integer = Convert.ToInt16(c1TDBDropDownEmpresa.Columns(0).CellValue(c1TDBDropDownEmpresa.Row))
        Dim _filial As Integer = Convert.ToInt16(c1TDBDropDownEmpresa.Columns(1).CellValue(c1TDBDropDownEmpresa.Row))
        VerificaEmpresaLiberada(_empresa, _filial, ChavePk, Empresa_Filial)
    End Sub

    ''' <summary>
    ''' Parameter key is profile padded to 4 plus code padded to 10, matching the ChavePK computed
    ''' by the parameters query.
    ''' </summary>
    Private Sub c1TDBDropDownParametro_SelChange(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim ChavePk As String = Me.PerfilConsultado.ToString.PadLeft(4, "0") & c1TDBDropDownParametro.Columns(0).CellValue(c1TDBDropDownParametro.Row).ToString.PadLeft(10, "0")
        Dim _codigo As Integer = Convert.ToInt16(c1TDBDropDownParametro.Columns(0).CellValue(c1TDBDropDownParametro.Row))
        VerificaParametroLiberado(_codigo, ChavePk)
    End Sub

    ''' <summary>
    ''' Program key is profile padded to 4 plus program padded to 5, matching ChecarPrograma.
    ''' </summary>
    Private Sub c1TDBDropDownPrograma_SelChange(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim ChavePk As String = Me.PerfilConsultado.ToString.PadLeft(4, "0") & c1TDBDropDownPrograma.Columns(0).CellValue(c1TDBDropDownPrograma.Row).ToString.PadLeft(5, "0")
        Dim _programa As Integer = Convert.ToInt16(c1TDBDropDownPrograma.Columns(0).CellValue(c1TDBDropDownPrograma.Row))
        VerificaProgramaLiberado(_programa, ChavePk)
    End Sub

    ''' <summary>
    ''' Copies the chosen company's combined key, company and branch into profile columns 4, 5 and 6
    ''' and commits the row.
    ''' </summary>
    Private Sub c1TDBDropDownEmpresaPerfil_SelChange(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Me.c1TDBGridPerfil.Item(c1TDBGridPerfil.Row, 4) = c1TDBDropDownEmpresaPerfil.Columns(3).CellValue(c1TDBDropDownEmpresaPerfil.Row)
        Me.c1TDBGridPerfil.Item(c1TDBGridPerfil.Row, 5) = c1TDBDropDownEmpresaPerfil.Columns(0).CellValue(c1TDBDropDownEmpresaPerfil.Row)
        Me.c1TDBGridPerfil.Item(c1TDBGridPerfil.Row, 6) = c1TDBDropDownEmpresaPerfil.Columns(1).CellValue(c1TDBDropDownEmpresaPerfil.Row)
        c1TDBGridPerfil.UpdateData()

    End Sub

    ''' <summary>
    ''' Column 3 is valor; whatever is typed there is stored in upper case.
    ''' </summary>
    Private Sub c1TDBGridParametros_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs)
        If e.ColIndex = 3 Then
            Dim sCampo As String = ""
            sCampo = Me.c1TDBGridParametros.Columns(e.ColIndex).Text.ToString.ToUpper
            Me.c1TDBGridParametros.Columns(e.ColIndex).Text = sCampo
        End If
    End Sub

    ''' <summary>
    ''' Validates a program chosen for the current profile: it must exist in the program lookup and
    ''' must not already have a row with the same key. When valid, the row gets the key (4), program
    ''' (1), current time and the title copied from the lookup (3); otherwise a message is shown and
    ''' the current grid row is deleted.
    ''' </summary>
    Private Sub VerificaProgramaLiberado(ByVal _programa As Integer, ByVal _chave As String)
        Try
            Dim myrow As DataRow = ds.Tables("sist_combo_programas").Rows.Find(_programa)
            If Not myrow Is Nothing Then
                myrow = ds.Tables("sist_perfil_programas").Rows.Find(_chave)
                If myrow Is Nothing Then
                    c1TDBProgramas.Item(c1TDBProgramas.Row, 4) = _chave
                    c1TDBProgramas.Item(c1TDBProgramas.Row, 1) = _programa

                    c1TDBProgramas.Columns("data_permissao").Text = DateTime.Now.ToString

                    c1TDBProgramas.Item(c1TDBProgramas.Row, 3) = ds.Tables("sist_combo_programas").Rows.Find(c1TDBProgramas.Item(c1TDBProgramas.Row, 1))("titulo")
                Else
                    MessageBox.Show("O programa já consta na tabela como liberado. ")
                    c1TDBProgramas.Delete()
                End If

            Else
                MessageBox.Show("Programa não cadastrado")
                c1TDBProgramas.Delete()
            End If

        Catch

        End Try

        c1TDBProgramas.UpdateData()
    End Sub

    ''' <summary>
    ''' Adds the chosen company to the current profile unless a row with the same 12-digit key
    ''' exists: key in column 6, combined company key in 3, company in 1, branch in 2. A duplicate
    ''' is reported and the grid row deleted.
    ''' </summary>
    Private Sub VerificaEmpresaLiberada(ByVal _empresa As Integer, ByVal _filial As Integer, ByVal _chave As String, ByVal _empresafilial As String)
        Try
            Dim myrow As DataRow = ds.Tables("sist_perfil_empresas").Rows.Find(_chave)
            If myrow Is Nothing Then
                c1TDBGridEmpresas.Item(c1TDBGridEmpresas.Row, 6) = _chave
                c1TDBGridEmpresas.Item(c1TDBGridEmpresas.Row, 3) = _empresafilial
                c1TDBGridEmpresas.Item(c1TDBGridEmpresas.Row, 1) = _empresa
                c1TDBGridEmpresas.Item(c1TDBGridEmpresas.Row, 2) = _filial
            Else
                MessageBox.Show("A empresa já consta na tabela como liberada. ")
                c1TDBGridEmpresas.Delete()
            End If

        Catch

        End Try
        c1TDBGridEmpresas.UpdateData()
    End Sub

    ''' <summary>
    ''' Same duplicate check for parameters, writing the key to column 5 and the code to both
    ''' parametro (1) and descricao (2), where the dropdown shows it as text.
    ''' </summary>
    Private Sub VerificaParametroLiberado(ByVal _codigo As Integer, ByVal _chave As String)
        Try
            Dim myrow As DataRow = ds.Tables("sist_perfil_parametros").Rows.Find(_chave)
            If myrow Is Nothing Then

                c1TDBGridParametros.Item(c1TDBGridParametros.Row, 5) = _chave

                c1TDBGridParametros.Item(c1TDBGridParametros.Row, 1) = _codigo
                c1TDBGridParametros.Item(c1TDBGridParametros.Row, 2) = _codigo
            Else
                MessageBox.Show("O parâmetro já consta na tabela ")
                c1TDBGridParametros.Delete()
            End If

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' A new program row gets the current time and a placeholder key of the profile plus "00000",
    ''' e.g. "000700000", replaced once a program is chosen.
    ''' </summary>
    Private Sub c1TDBProgramas_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)

        c1TDBProgramas.Columns("data_permissao").Text = DateTime.Now.ToString
        Dim ChavePk As String = Me.PerfilConsultado.ToString.PadLeft(4, "0") & "00000"

        c1TDBProgramas.Item(c1TDBProgramas.Row, 4) = ChavePk
        c1TDBProgramas.UpdateData()
    End Sub

    ''' <summary>
    ''' Makes sure the company chosen on the profile row is also one of that profile's detail
    ''' companies. The key is profile, company (column 5) and branch (column 6) each padded to 4; if
    ''' no detail row has it, one is appended past the last row of the company grid.
    ''' </summary>
    Private Sub LiberaEmpresadoPerfil()

        Dim chaveEmpresaFilial As String = PerfilConsultado.ToString.PadLeft(4, "0") & c1TDBGridPerfil.Item(c1TDBGridPerfil.Row, 5).ToString.PadLeft(4, "0") & c1TDBGridPerfil.Item(c1TDBGridPerfil.Row, 6).ToString.PadLeft(4, "0")

        Dim myrow As DataRow

        myrow = ds.Tables("sist_perfil_empresas").Rows.Find(chaveEmpresaFilial)

        If myrow Is Nothing Then
            c1TDBGridEmpresas.MoveLast()
            c1TDBGridEmpresas.Row = c1TDBGridEmpresas.Row + 1
            c1TDBGridEmpresas.Columns("chavepk").Text = chaveEmpresaFilial
            c1TDBGridEmpresas.Columns("empresa").Text = c1TDBGridPerfil.Item(c1TDBGridPerfil.Row, 5).ToString
            c1TDBGridEmpresas.Columns("filial").Text = c1TDBGridPerfil.Item(c1TDBGridPerfil.Row, 6).ToString
        End If

    End Sub

    ''' <summary>
    ''' The profile row is committed first, so columns 5 and 6 hold the new company before
    ''' LiberaEmpresadoPerfil reads them.
    ''' </summary>
    Private Sub c1TDBDropDownEmpresaPerfil_DropDownClose(ByVal sender As Object, ByVal e As System.EventArgs)
        c1TDBGridPerfil.UpdateData()
        LiberaEmpresadoPerfil()
        c1TDBGridEmpresas.UpdateData()
    End Sub

    ''' <summary>
    ''' Reloads only the user table, keeping the current active filter.
    ''' </summary>
    Private Sub BtRefreshUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRefreshUsuario.Click
        ds.Tables("sist_usuario").Clear()
        PreencheUsuario()
    End Sub

    ''' <summary>
    ''' Saves user changes after confirmation and reloads the user table; errors are shown and
    ''' pending changes remain.
    ''' </summary>
    Private Sub BtGravarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGravarUsuario.Click
        Try
            Dim Msg As DialogResult = DialogResult.No
            Msg = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If Msg = DialogResult.Yes Then

                adapterUsuarios.Update(ds.Tables("sist_usuario"))

                'Limpando alterações e adições pendentes
                ds.Tables("sist_usuario").AcceptChanges()

                'Recarregando tabela principal e reset
                BtRefreshUsuario_Click(Nothing, Nothing)

                MessageBox.Show("Cadastro salvo com sucesso")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the chosen profile's defaults into the user row: code to 4, combined company key to
    ''' 5, permite_chat to 6, inativa_correntista to 7, possui_privilegios to 8, company to 13 and
    ''' branch to 14, read by index from the profile lookup.
    ''' </summary>
    Private Sub c1TDBComboPerfilUsuario_SelChange(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Me.c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 4) = c1TDBComboPerfilUsuario.Columns(0).CellValue(c1TDBComboPerfilUsuario.Row)
        Me.c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 5) = c1TDBComboPerfilUsuario.Columns(5).CellValue(c1TDBComboPerfilUsuario.Row)
        Me.c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 6) = c1TDBComboPerfilUsuario.Columns(7).CellValue(c1TDBComboPerfilUsuario.Row)
        Me.c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 7) = c1TDBComboPerfilUsuario.Columns(6).CellValue(c1TDBComboPerfilUsuario.Row)
        Me.c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 8) = c1TDBComboPerfilUsuario.Columns(2).CellValue(c1TDBComboPerfilUsuario.Row)
        Me.c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 13) = c1TDBComboPerfilUsuario.Columns(3).CellValue(c1TDBComboPerfilUsuario.Row)
        Me.c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 14) = c1TDBComboPerfilUsuario.Columns(4).CellValue(c1TDBComboPerfilUsuario.Row)
    End Sub

    ''' <summary>
    ''' When a program number is typed in column 1, the same key and checks as the program dropdown
    ''' are applied.
    ''' </summary>
    Private Sub c1TDBProgramas_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs)
        If e.ColIndex = 1 AndAlso c1TDBProgramas.Item(c1TDBProgramas.Row, 1).ToString.Length <> 0 Then
            Dim ChavePk As String = Me.PerfilConsultado.ToString.PadLeft(4, "0") & c1TDBProgramas.Item(c1TDBProgramas.Row, 1).ToString.PadLeft(5, "0")
            VerificaProgramaLiberado(Convert.ToInt16(c1TDBProgramas.Item(c1TDBProgramas.Row, 1)), ChavePk)
        End If
    End Sub

    ''' <summary>
    ''' Column 9 drives column 10: "N" stamps the current date and time, any other value clears it.
    ''' </summary>
    Private Sub c1TDBGridUsuario_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs)

        If e.ColIndex = 9 Then
            If c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 9).ToString = "N" Then
                c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 10) = DateTime.Now
            Else
                c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 10) = DBNull.Value
            End If

        End If

    End Sub

    ''' <summary>
    ''' Copies the chosen combined key to column 5 and the company and branch to 13 and 14 of the
    ''' user row.
    ''' </summary>
    Private Sub c1TDBComboEmpresaUsuario_SelChange(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Me.c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 5) = c1TDBComboEmpresaUsuario.Columns(3).CellValue(c1TDBComboEmpresaUsuario.Row)
        Me.c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 13) = c1TDBComboEmpresaUsuario.Columns(0).CellValue(c1TDBComboEmpresaUsuario.Row)
        Me.c1TDBGridUsuario.Item(c1TDBGridUsuario.Row, 14) = c1TDBComboEmpresaUsuario.Columns(1).CellValue(c1TDBComboEmpresaUsuario.Row)
        c1TDBGridUsuario.UpdateData()

    End Sub

    ''' <summary>
    ''' Refuses to commit a parameter row with an empty valor and moves the cursor to that column.
    ''' </summary>
    Private Sub c1TDBGridParametros_BeforeUpdate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If Me.c1TDBGridParametros.Columns("valor").Text.ToString.Length = 0 Then
            MessageBox.Show("Favor informar o valor do parâmetro")
            Me.c1TDBGridParametros.SetActiveCell(c1TDBGridParametros.Row, 3)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Refetches users whenever the inactive checkbox changes.
    ''' </summary>
    Private Sub CheckListaInativos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckListaInativos.CheckedChanged
        PreencheUsuario()
    End Sub

    ''' <summary>
    ''' Hides the detail columns so the printout shows only the main user columns, prints with the
    ''' login company and branch and the program title, then shows the same columns again.
    ''' </summary>
    Private Sub BtImprimirUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtImprimirUsuario.Click
        Cols = c1TDBGridUsuario.Splits(0).DisplayColumns

        Cols("email").Visible = False
        Cols("empresafilial").Visible = False
        Cols("acesso_completo").Visible = False
        Cols("repres").Visible = False
        Cols("inativa_correntista").Visible = False
        Cols("setor").Visible = False
        Cols("permite_chat").Visible = False
        Cols("data_inativo").Visible = False
        Cols("exclui_chat").Visible = False
        Cols("ddd_fone").Visible = False
        Cols("fone").Visible = False
        Cols("permite_cupom").Visible = False
        Cols("tipo_usuario_cupom").Visible = False
        ' True grid não precisa de impressão paginação
        Classe.ImprimeGrade(c1TDBGridUsuario, _empresa, _filial, tituloPrograma, True)

        Cols("email").Visible = True
        Cols("empresafilial").Visible = True
        Cols("acesso_completo").Visible = True
        Cols("repres").Visible = True
        Cols("inativa_correntista").Visible = True
        Cols("setor").Visible = True
        Cols("permite_chat").Visible = True
        Cols("data_inativo").Visible = True
        Cols("exclui_chat").Visible = True
        Cols("ddd_fone").Visible = True
        Cols("fone").Visible = True
        Cols("permite_cupom").Visible = True
        Cols("tipo_usuario_cupom").Visible = True
    End Sub

End Class
