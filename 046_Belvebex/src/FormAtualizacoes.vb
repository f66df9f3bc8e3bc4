' Displays three read-only grids that share one DataSet: client licences, the machines under the
' selected licence, and an update log limited by the number of days typed in TxtDias. Load builds
' the grids on their panels, sets the query parameters, calls Preenche to fill the tables, then
' adds the licence-to-machine relation and binds grids and navigators to it. Preenche must run
' before the relation is added, because Fill is what creates the tables in ds. The refresh button
' clears all three tables and calls Preenche again. Default hands out one shared instance until
' that form closes.
Imports System.Data.OracleClient
Imports System.Windows.Forms
Imports C1.Win.C1TrueDBGrid
Imports ClasseBelvebex
Imports ComboBelvebex
Imports SControle

Partial Public Class FormAtualizacoes

    ''' <summary>
    ''' Form returned by Default; it is cleared when that form closes, so the next access builds a
    ''' fresh one instead of returning a disposed form.
    ''' </summary>
    Private Shared defaultInstance As FormAtualizacoes

    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Private SControle As New SControle.SControle
    Private ComboBelvebex As New ComboBelvebex.ComboBelvebex
    Private ds As New DataSet
    Public MeuEstilo As Decimal = 1
    ''' <summary>
    ''' The licence and log adapters are built once in Load and reused by every Preenche call;
    ''' adapterMaquinas is rebuilt on each call.
    ''' </summary>
    Private adapterSistLicencaClientes As OracleDataAdapter
    Private adapterLogAtualizacoesClientes As OracleDataAdapter
    Private adapterMaquinas As OracleDataAdapter

    Private c1TDBGridSistLicencaClientes As C1TrueDBGrid
    Private c1TDBGridMaquinas As C1TrueDBGrid
    Private c1TDBGridLogAtualizacoesClientes As C1TrueDBGrid

    Private ComboCodigoErro As C1TrueDBDropdown
    Private ComboTipoNegocio As C1TrueDBDropdown

    ''' <summary>
    ''' Reassigned to each grid's display columns in turn, so each block of widths and alignments
    ''' applies only to the grid loaded just before it.
    ''' </summary>
    Private Cols As C1DisplayColumnCollection 'Declaração de um conjunto de colunas

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Shared ReadOnly Property [Default]() As FormAtualizacoes
        Get

            If defaultInstance Is Nothing Then
                defaultInstance = New FormAtualizacoes()
                ' The handler is attached only when a new instance is made, so each instance is
                ' subscribed exactly once.
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If

            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed(sender As Object, e As FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

    'Função que executa no Load do formulário
    ' Carrega as tabelas de licenças, máquinas e log de atualizações
    '
    Private Sub FormAtualizacoes_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The session must be set first, because the adapters and dropdowns below all receive
        ' Classe.Sessao.
        Classe.Sessao = BelvebexConecta.Default.Sessao
        ' Default window of 10 days for the log; the text is copied into :dias here and again on
        ' each refresh.
        TxtDias.Text = "10"
        ' Criação do grid de licenças dos clientes
        c1TDBGridSistLicencaClientes = Classe.CriaGrade(MeuEstilo)
        Me.painelContratoDados.Controls.Add(c1TDBGridSistLicencaClientes)

        ' Criação do grid de máquinas
        c1TDBGridMaquinas = Classe.CriaGrade(MeuEstilo)
        Me.painelPermissoes.Controls.Add(c1TDBGridMaquinas)

        ' Criação do grid do log de atualizações
        c1TDBGridLogAtualizacoesClientes = Classe.CriaGrade(MeuEstilo)
        Me.painelAtualizacoes.Controls.Add(c1TDBGridLogAtualizacoesClientes)

        ' Criação do adaptador que retorna o log das atualizações
        adapterLogAtualizacoesClientes = SControle.LOG_ATUALIZACOES_CLIENTES(Classe.Sessao)
        ' Atribui valores a :dias e :chave
        adapterLogAtualizacoesClientes.SelectCommand.Parameters(":chave").Value = DBNull.Value
        ' The text box string is passed without conversion, so non-numeric input only surfaces as
        ' a Fill error, which Preenche catches and shows in a message box.
        adapterLogAtualizacoesClientes.SelectCommand.Parameters(":dias").Value = TxtDias.Text

        ' Adaptador das licenças dos clientes
        adapterSistLicencaClientes = SControle.SIST_LICENCA_CLIENTES(Classe.Sessao)
        ' The licence query receives DBNull for :codigo; the rows this returns depend on how the
        ' SQL treats a null code.
        adapterSistLicencaClientes.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        'Preenche os DATASETS
        Preenche()

        ' The relation needs both tables to exist, so it depends on both Fills in Preenche having
        ' succeeded. It also creates constraints by default, so it throws if a machine row has a
        ' codigo_licenca missing from the licence table.
        ds.Relations.Add("ClientesXMaquinas", ds.Tables("sist_licenca_clientes").Columns("codigo"), ds.Tables("Maquinas").Columns("codigo_licenca"))

        ' Criar a relação do master detail para o gride
        c1TDBGridSistLicencaClientes.SetDataBinding(ds, "sist_licenca_clientes")
        'Vincula a navegação com os dados
        NavComlContrato.SetDataBinding(ds, "sist_licenca_clientes")

        'DEFINE AS LARGURAS DAS COLUNAS

        Cols = c1TDBGridSistLicencaClientes.Splits(0).DisplayColumns
        ' The last visible column stretches to fill the remaining grid width.
        c1TDBGridSistLicencaClientes.ExtendRightColumn = True
        ' Tamanhos das colunas
        Cols("codigo").Width = 105
        Cols("chave").Width = 170
        Cols("descricao").Width = 200
        Cols("data_limite_uso").Width = 80
        Cols("data_instalacao").Width = 110
        Cols("numero_licenca").Width = 70
        Cols("atualizacao_ate_dia").Width = 150
        Cols("tipo_negocio").Width = 150
        Cols("versao_atual").Width = 250
        Cols("atualizacao_apartir_de").Width = 150
        ' Oculta o codigo da grade
        Cols("codigo").Visible = False
        ' Oculta a versão atual
        Cols("versao_atual").Visible = False
        ' Oculta o nome do cliente
        Cols("nome_cliente").Visible = False

        'DEFINE CABEÇALHO
        c1TDBGridSistLicencaClientes.Columns("codigo").Caption = "Código Licença"
        c1TDBGridSistLicencaClientes.Columns("chave").Caption = "Chave"
        c1TDBGridSistLicencaClientes.Columns("descricao").Caption = "Cliente/Servidor"
        c1TDBGridSistLicencaClientes.Columns("data_limite_uso").Caption = "Limite de uso"
        c1TDBGridSistLicencaClientes.Columns("data_instalacao").Caption = "Data instalação"
        c1TDBGridSistLicencaClientes.Columns("numero_licenca").Caption = "Nº Licenças"
        c1TDBGridSistLicencaClientes.Columns("tipo_negocio").Caption = "Tipo negócio"
        c1TDBGridSistLicencaClientes.Columns("atualizacao_ate_dia").Caption = "Atualiza até o dia"
        c1TDBGridSistLicencaClientes.Columns("versao_atual").Caption = "Versão atual"
        c1TDBGridSistLicencaClientes.Columns("atualizacao_apartir_de").Caption = "Atualiza a partir do dia"

        ' The licence grid is view-only; it cannot add, edit or delete rows.
        c1TDBGridSistLicencaClientes.AllowAddNew = False
        c1TDBGridSistLicencaClientes.AllowDelete = False
        c1TDBGridSistLicencaClientes.AllowUpdate = False


        ' Translate makes the cell show the dropdown's display text for the stored code.
        ' ButtonAlways draws the dropdown button in every cell, not only in the current one.
        ComboTipoNegocio = ComboBelvebex.DropDownSistTipoNegocio(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        c1TDBGridSistLicencaClientes.Columns("tipo_negocio").DropDown = ComboTipoNegocio
        c1TDBGridSistLicencaClientes.Columns("tipo_negocio").ValueItems.Translate = True
        c1TDBGridSistLicencaClientes.Splits(0).DisplayColumns("tipo_negocio").ButtonAlways = True
        c1TDBGridSistLicencaClientes.Splits(0).DisplayColumns("tipo_negocio").AutoComplete = True

        Cols("tipo_negocio").Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols("tipo_negocio").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near


        ' A DataMember of the form "table.relation" binds this grid to the child rows of the
        ' current licence row, so moving through licences in the top grid or navigator changes
        ' which machines appear here.
        c1TDBGridMaquinas.SetDataBinding(ds, "sist_licenca_clientes.ClientesXMaquinas")
        'Vincula a navegação com os dados
        NavMaquinas.SetDataBinding(ds, "sist_licenca_clientes.ClientesXMaquinas")

        'DEFINE AS LARGURAS DAS COLUNAS

        Cols = c1TDBGridMaquinas.Splits(0).DisplayColumns
        ' The machine grid is view-only, like the licence grid.
        c1TDBGridMaquinas.ExtendRightColumn = True
        c1TDBGridMaquinas.AllowAddNew = False
        c1TDBGridMaquinas.AllowUpdate = False
        c1TDBGridMaquinas.AllowDelete = False

        'Define as larguras
        Cols("codigo_licenca").Width = 80
        Cols("MAQUINA").Width = 110
        Cols("USUARIO").Width = 110
        Cols("VERSAO_BELVEBEX").Width = 110
        Cols("VERSAO_ROBOZENTHI").Width = 110
        Cols("VERSAO_NFE").Width = 110
        Cols("ULTIMA_ATUALIZACAO").Width = 150
        ' Oculta
        Cols("codigo_licenca").Visible = False

        'DEFINIR OS HEADERS
        c1TDBGridMaquinas.Columns("codigo_licenca").Caption = "Código"
        c1TDBGridMaquinas.Columns("MAQUINA").Caption = "Máquina"
        c1TDBGridMaquinas.Columns("USUARIO").Caption = "Usuário"
        c1TDBGridMaquinas.Columns("VERSAO_BELVEBEX").Caption = "Versão Belvebex"
        c1TDBGridMaquinas.Columns("VERSAO_ROBOZENTHI").Caption = "Versão Robozenthi"
        c1TDBGridMaquinas.Columns("VERSAO_NFE").Caption = "Versão NFe"
        c1TDBGridMaquinas.Columns("ULTIMA_ATUALIZACAO").Caption = "Última atualização nesta máquina"


        ' ======================================
        ' GRID DO LOG DE ATUALIZAÇÕES
        ' =======================================

        c1TDBGridLogAtualizacoesClientes.SetDataBinding(ds, "log_atualizacoes_clientes")
        'Vincula a navegação com os dados
        NavLogAtualizacoesClientes.SetDataBinding(ds, "log_atualizacoes_clientes")

        'DEFINE AS LARGURAS DAS COLUNAS

        Cols = c1TDBGridLogAtualizacoesClientes.Splits(0).DisplayColumns
        ' The log grid is view-only; the dropdowns below only change how its values are displayed.
        c1TDBGridLogAtualizacoesClientes.ExtendRightColumn = True
        c1TDBGridLogAtualizacoesClientes.AllowAddNew = False
        c1TDBGridLogAtualizacoesClientes.AllowDelete = False
        c1TDBGridLogAtualizacoesClientes.AllowUpdate = False

        'Define as larguras
        Cols("usuario_atualizado").Width = 80
        Cols("sac").Width = 70
        Cols("arquivo").Width = 140
        Cols("data").Width = 100
        Cols("tipo_atualizacao").Width = 100
        Cols("ip").Width = 120
        Cols("maquina").Width = 120
        Cols("data_atualizado").Width = 120
        Cols("local_arquivo").Width = 120
        Cols("codigo_erro").Width = 260
        Cols("sessao_atualizada").Width = 120
        Cols("codigo").Width = 80
        Cols("nome_cliente").Width = 150
        ' cnpj stays in the table but is hidden from view.
        Cols("cnpj").Visible = False
        'DEFINIR OS HEADERS
        c1TDBGridLogAtualizacoesClientes.Columns("codigo").Caption = "Código arquivo"
        c1TDBGridLogAtualizacoesClientes.Columns("usuario_atualizado").Caption = "Usuário"
        c1TDBGridLogAtualizacoesClientes.Columns("sac").Caption = "SAC"
        c1TDBGridLogAtualizacoesClientes.Columns("arquivo").Caption = "Arquivo"
        c1TDBGridLogAtualizacoesClientes.Columns("data").Caption = "Data arquivo"
        c1TDBGridLogAtualizacoesClientes.Columns("ip").Caption = "IP"
        c1TDBGridLogAtualizacoesClientes.Columns("maquina").Caption = "Máquina"
        c1TDBGridLogAtualizacoesClientes.Columns("data_atualizado").Caption = "Data atualização"
        c1TDBGridLogAtualizacoesClientes.Columns("tipo_atualizacao").Caption = "Tipo atualização"
        c1TDBGridLogAtualizacoesClientes.Columns("local_arquivo").Caption = "Path do Belvebex"
        c1TDBGridLogAtualizacoesClientes.Columns("codigo_erro").Caption = "Código do erro"
        c1TDBGridLogAtualizacoesClientes.Columns("sessao_atualizada").Caption = "Sessão atualizada"
        c1TDBGridLogAtualizacoesClientes.Columns("nome_cliente").Caption = "Cliente"


        Dim tipo_atualizacao As ValueItems
        ' Fixed code-to-label mapping for the update type: a cell holding "4" shows
        ' "Forms/Reports". Any value not listed, such as "2", has no match and is shown as stored.
        tipo_atualizacao = c1TDBGridLogAtualizacoesClientes.Columns("tipo_atualizacao").ValueItems
        tipo_atualizacao.Presentation = PresentationEnum.ComboBox
        ' Any existing items are removed first, so the list holds only the three entries added
        ' here.
        tipo_atualizacao.Values.Clear()
        tipo_atualizacao.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("1", "Banco de dados"))
        tipo_atualizacao.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("4", "Forms/Reports"))
        tipo_atualizacao.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("3", "Dotnet"))
        tipo_atualizacao.Translate = True
        c1TDBGridLogAtualizacoesClientes.Splits(0).DisplayColumns("tipo_atualizacao").ButtonAlways = True

        ' Error codes are translated through a dropdown loaded from the database, in the same way
        ' as the business-type column.
        ComboCodigoErro = ComboBelvebex.DropDownTabelaErrosRobozenthi(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        c1TDBGridLogAtualizacoesClientes.Columns("codigo_erro").DropDown = ComboCodigoErro
        c1TDBGridLogAtualizacoesClientes.Columns("codigo_erro").ValueItems.Translate = True
        c1TDBGridLogAtualizacoesClientes.Splits(0).DisplayColumns("codigo_erro").ButtonAlways = True
        c1TDBGridLogAtualizacoesClientes.Splits(0).DisplayColumns("codigo_erro").AutoComplete = True


        ' Left-aligns both the cells and the headers of the translated columns.
        Cols("tipo_atualizacao").Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols("tipo_atualizacao").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near

        Cols("codigo_erro").Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols("codigo_erro").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near

    End Sub


    ''' <summary>
    ''' Reloads everything with the current day count; nothing in the grids changes until this
    ''' button is pressed.
    ''' </summary>
    Private Sub BtRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Limpa as tabelas
        ds.Tables("log_atualizacoes_clientes").Clear()
        ' Machines are cleared before licences because the relation constraint does not allow
        ' parent rows to be removed while child rows still refer to them.
        ds.Tables("Maquinas").Clear()
        ds.Tables("sist_licenca_clientes").Clear()
        ' Only :dias is refreshed; :chave and :codigo keep the DBNull values set in Load.
        adapterLogAtualizacoesClientes.SelectCommand.Parameters(":dias").Value = TxtDias.Text
        ' Refaz o Fill de todas as tabelas
        Preenche()

    End Sub

    ''' <summary>
    ''' UpdateData commits any pending cell edit in each grid to the bound DataSet.
    ''' </summary>
    Private Sub AtualizarGrade()
        'Calcula os dados novamente
        c1TDBGridSistLicencaClientes.UpdateData()
        c1TDBGridMaquinas.UpdateData()
        c1TDBGridLogAtualizacoesClientes.UpdateData()

    End Sub
    '
    'Esta função realiza o Fill de todas as tabelas do formulário
    '
    Private Sub Preenche()

        ' Sistema de licença clientes
        Try
            ' A failure is reported in a message box and then swallowed, so execution continues
            ' with the next table.
            adapterSistLicencaClientes.Fill(ds, "sist_licenca_clientes")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela de sist_licenca_clientes. " & ex.ToString)
        End Try

        'Preenche o log de atualizações
        Try
            adapterLogAtualizacoesClientes.Fill(ds, "log_atualizacoes_clientes")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela de log_atualizacoes_clientes. " & ex.ToString)
        End Try

        Dim sql As String
        ' Lists machines only for licences whose CNPJ/CPF matches a client with a contract that
        ' has no closing date, ordered by licence and then machine. A licence whose client has two
        ' open contracts returns each of its machines twice.
        sql = "select a.codigo_licenca, a.maquina, a.usuario, a.versao_belvebex, a.versao_robozenthi, a.versao_nfe, a.ultima_atualizacao " & _
        " from atualizacao.clientes_maquina a, sist_licenca_clientes b, v_coml_cliente c, coml_contrato d " & _
        "where a.codigo_licenca = b.codigo " & _
        " and b.cnpj_contrato = c.cpf_cnpj " & _
        " and c.codigo = d.cliente " & _
        " and d.data_encerramento is null " & _
        " order by a.codigo_licenca, a.maquina "

        ' Adaptador de máquinas
        adapterMaquinas = SControle.SQL_CONSULTA(Classe.Sessao, sql)
        'Preenche a tabela de máquinas
        adapterMaquinas.Fill(ds, "Maquinas")

    End Sub

    ''' <summary>
    ''' The DataSet is disposed as the form closes; it is not used again, because the closed form is
    ''' discarded by Default.
    ''' </summary>
    Private Sub FormAtualizacoes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        'Fecha o DataSet
        ds.Dispose()
    End Sub

End Class
