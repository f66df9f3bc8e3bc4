' Maintains the bank accounts of the logged company and branch, together with each account's
' contracts and collection layout values. Three adapters fill one DataSet. The cont_conta_banco
' table is shown in three grids, one per tab, and each grid exposes a different set of its
' columns. The cont_conta_banco_contrato and cont_banco_layout tables hold only the rows of the
' account on the main grid's current row, and TrocaContaContrato reloads them after a row change,
' a filter or a new account. Gravar assigns missing codes, sends every layout row to a stored
' procedure and updates the other two tables through their adapters; VerificaGravacao offers that
' save before a row is left or the form closes, and erroGravacao tells the callers whether it
' failed.
Imports System.Data.OracleClient
Public Class FormContaBanco

    ''' <summary>
    ''' Backs the Default property. The handler registered there resets it to Nothing on FormClosed,
    ''' so the next access builds a new form instead of returning a disposed one.
    ''' </summary>
    Private Shared defaultInstance As FormContaBanco
    ''' <summary>
    ''' Supplies the grids through CriaGrade, the connection and command objects for the layout
    ''' procedure, and the single-number query behind new account codes. Its Sessao is set on Load
    ''' and set again just before that query runs.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Public SFinanceiro As New SFinanceiro.SFinanceiro
    Dim ComboBelvebex As New ComboBelvebex.ComboBelvebex
    ''' <summary>
    ''' Turns free SQL text into an adapter. It builds the layout query's adapter on Load, and it
    ''' builds a fresh one on every TrocaContaContrato.
    ''' </summary>
    Private SControle As New SControle.SControle
    ''' <summary>
    ''' Reads and writes the account table. Load fixes its :empresa and :filial to the session's
    ''' company and branch, and sets :codigo to a null value that nothing else in the form changes.
    ''' </summary>
    Private adapterContContaBanco As System.Data.OracleClient.OracleDataAdapter
    ''' <summary>
    ''' Reused for the contracts of whichever account is selected. Only its :conta parameter changes
    ''' between fills.
    ''' </summary>
    Private adapterContContaBancoContratos As System.Data.OracleClient.OracleDataAdapter
    ''' <summary>
    ''' TrocaContaContrato replaces this adapter on every call, so the field holds the adapter for
    ''' the last selected account. It is only filled; layout values are written through
    ''' p_cont_grava_banco_Layout in Gravar.
    ''' </summary>
    Private adapterContBancoLayout As System.Data.OracleClient.OracleDataAdapter
    ''' <summary>
    ''' Scratch reference that Load points at each grid's display columns in turn while it
    ''' configures them.
    ''' </summary>
    Dim Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection
    Dim Sessao As String
    ''' <summary>
    ''' _empresa and _filial are copied once on Load and concatenated into the layout SQL and passed
    ''' to the stored procedure. Other code reads the same values straight from
    ''' BelvebexConecta.Default.
    ''' </summary>
    Dim _empresa As Integer
    Dim _filial As Integer
    ''' <summary>
    ''' Dropdowns built on Load and attached to code columns. Each column sets ValueItems.Translate,
    ''' so the cell shows the dropdown's text while the stored value stays the code. Every column
    ''' gets its own dropdown instance, even when two columns share a source, such as the two user
    ''' columns.
    ''' </summary>
    Dim ComboCidade As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Dim ComboBanco As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Dim ComboUsuarioInativacao As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Dim ComboUsuarioCadastro As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Dim ComboContaContabil As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Dim ComboContaContabilDesconto As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Dim ComboContaContabilDescontoPagto As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Dim ComboContaContabilAbatDesconto As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Dim ComboHistoricoContabil As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Dim ComboHistoricoDesconto As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Dim ComboHistoricoDescontoPagto As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Dim ComboHistoricoAbatDesconto As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    ''' <summary>
    ''' CriaGrade creates these grids at runtime and the fields are not WithEvents, so their events
    ''' are wired with AddHandler at the end of Load instead of with Handles clauses.
    ''' </summary>
    Dim c1TDBGridContContaBanco As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim c1TDBGridContabilidade As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim c1TDBGridEscritural As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim c1TDBGridContratos As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim c1TDBGridLayoutCobranca As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    ''' <summary>
    ''' Holds the account, contract and layout tables. The main, accounting and escritural grids all
    ''' bind to cont_conta_banco, so an edit in any of those tabs changes the same DataRow.
    ''' </summary>
    Dim ds As New DataSet
    Dim tituloPrograma As String = ""
    Dim MeuEstilo As Decimal = 1
    ''' <summary>
    ''' Row index of the account to save when the prompt comes from leaving a row. At -1, Gravar
    ''' uses the grid's current row instead.
    ''' </summary>
    Dim linhaGravacao As Integer = -1
    ''' <summary>
    ''' Gravar sets this to False at its start and to True only when its outer Try catches an
    ''' exception. BtGravar_Click and FormClosing read it after calling Gravar or VerificaGravacao.
    ''' </summary>
    Dim erroGravacao As Boolean = False

    ''' <summary>
    ''' Creates the shared form on first use and hooks its FormClosed event. Callers get the same
    ''' open form until it is closed.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormContaBanco
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New FormContaBanco
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If
            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub


#Region "---------------------------------------------------Rotinas da base-------------------------------------------------"
    ''' <summary>
    ''' Asks whether to save when the DataSet holds unsaved changes. It runs on closing and on every
    ''' row change of the main grid; only a failed save on closing keeps the form open. Answering No
    ''' leaves the changes unsaved; on closing they are then discarded with the DataSet.
    ''' </summary>
    Private Sub VerificaGravacao()

        Dim fResp As DialogResult = Windows.Forms.DialogResult.No
        Dim gravou As Data.DataSet = Nothing

        ' Commits cell edits still open in any of the five grids before asking. Without this step,
        ' a value typed but not yet committed would not show in GetChanges, and no prompt would
        ' appear.
        AtualizarGrade()

        'VERFICA SE HÁ DADOS PARA SALVAR
        Try
            ' GetChanges returns Nothing when no table has added, modified or deleted rows, so the
            ' question is asked only when something is pending.
            gravou = ds.GetChanges()
            If Not gravou Is Nothing Then
                fResp = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If fResp = DialogResult.Yes Then
                    ' Gravar reports failure through erroGravacao. This method does not read it;
                    ' FormClosing cancels on it, while RowColChange goes on regardless.
                    Gravar()

                End If
            End If
        Catch ex As Exception
            ' Only an exception from GetChanges or the message box itself reaches here, because
            ' Gravar wraps all of its own work in a Try.
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' The order of steps matters. Session values come first, then the adapters, then Preenche, so
    ''' that the tables exist before the grids bind to them and before any column is looked up by
    ''' name. Handlers are attached last, so events raised while the grids are being configured
    ''' reach no handler.
    ''' </summary>
    Private Sub FormContaBanco_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Sessao = BelvebexConecta.Default.Sessao
        Classe.Sessao = Sessao
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial
        tituloPrograma = Belvebex.Default.DescricaoPrograma
        Me.Text = tituloPrograma

        ' The account query is scoped to the session's company and branch. Its :codigo stays at a
        ' null value for the whole life of the form.
        adapterContContaBanco = SFinanceiro.CONT_CONTA_BANCO(Sessao)
        adapterContContaBanco.SelectCommand.Parameters(":empresa").Value = BelvebexConecta.Default.CodigoEmpresa
        adapterContContaBanco.SelectCommand.Parameters(":filial").Value = BelvebexConecta.Default.CodigoFilial
        adapterContContaBanco.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        ' Preenche first fills the contract table with :conta = -1. TrocaContaContrato at the end
        ' of Load then clears the table and refills it for the current account row.
        adapterContContaBancoContratos = SFinanceiro.CONT_CONTA_BANCO_CONTRATO(Sessao)
        adapterContContaBancoContratos.SelectCommand.Parameters(":empresa").Value = BelvebexConecta.Default.CodigoEmpresa
        adapterContContaBancoContratos.SelectCommand.Parameters(":filial").Value = BelvebexConecta.Default.CodigoFilial
        adapterContContaBancoContratos.SelectCommand.Parameters(":conta").Value = -1

        ' Joins each account to the default layout fields of its bank (cnb = banco) and reads each
        ' field's stored value through f_cont_valor_campo_layout. tipo_conteudo comes back as
        ' 'Numérico' for 'N' and 'Caracter' for anything else, which Gravar relies on. This copy
        ' filters on a null codigo; TrocaContaContrato builds the same query with a :conta bind
        ' and replaces this adapter.
        Dim sSql As String = "select a.empresa, a.filial, a.codigo conta, b.campo, b.descricao, b.tamanho, " & _
           " decode(b.tipo_conteudo,'N', 'Numérico', 'Caracter') tipo_conteudo, b.obs, " & _
           " f_cont_valor_campo_layout(a.empresa, a.filial, a.codigo, b.campo) valor " & _
           " from cont_conta_banco a, cont_banco_layout_padrao b " & _
           " where a.empresa = " & _empresa & _
           " and a.filial = " & _filial & _
           " and a.codigo is null " & _
           " and a.cnb = b.banco " & _
           " order by a.codigo, b.campo "
        adapterContBancoLayout = SControle.SQL_CONSULTA(Sessao, sSql)

        ' Fill creates each table with its query's columns, and the column names used below, both
        ' for binding and for Cols lookups, depend on that.
        Preenche()


        c1TDBGridContContaBanco = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        c1TDBGridContabilidade = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        c1TDBGridEscritural = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        c1TDBGridContratos = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        c1TDBGridLayoutCobranca = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)

        Me.painelGradePrincipal.Controls.Add(c1TDBGridContContaBanco)
        Me.painelContabilidade.Controls.Add(c1TDBGridContabilidade)
        Me.painelEscritural.Controls.Add(c1TDBGridEscritural)
        Me.painelContrato.Controls.Add(c1TDBGridContratos)
        Me.painelLayoutCobranca.Controls.Add(c1TDBGridLayoutCobranca)

        ' The navigators are bound to the same tables as their grids, so the main, contract and
        ' layout grids each get their own move and add buttons.
        c1TDBGridContContaBanco.DataSource = ds.Tables("cont_conta_banco")
        Me.NavContContaBanco.DataSource = ds.Tables("cont_conta_banco")

        c1TDBGridContabilidade.DataSource = ds.Tables("cont_conta_banco")

        c1TDBGridEscritural.DataSource = ds.Tables("cont_conta_banco")

        c1TDBGridContratos.DataSource = ds.Tables("cont_conta_banco_contrato")
        Me.NavContContaBancoContratos.DataSource = ds.Tables("cont_conta_banco_contrato")

        c1TDBGridLayoutCobranca.DataSource = ds.Tables("cont_banco_layout")
        Me.NavContBancoLayout.DataSource = ds.Tables("cont_banco_layout")


        ' Only the main grid has a filter bar. Filtering it raises AfterFilter, whose handler
        ' reloads the child tables for the row that ends up current.
        c1TDBGridContContaBanco.AllowFilter = True
        c1TDBGridContContaBanco.FilterBar = True
        c1TDBGridContabilidade.AllowFilter = False
        c1TDBGridContabilidade.FilterBar = False
        c1TDBGridEscritural.AllowFilter = False
        c1TDBGridEscritural.FilterBar = False
        c1TDBGridContratos.AllowFilter = False
        c1TDBGridContratos.FilterBar = False
        c1TDBGridLayoutCobranca.AllowFilter = False
        c1TDBGridLayoutCobranca.FilterBar = False
        c1TDBGridEscritural.EvenRowStyle.BackColor = Color.Bisque
        c1TDBGridContabilidade.EvenRowStyle.BackColor = Color.FromArgb(192, 192, 255)
        c1TDBGridContratos.EvenRowStyle.BackColor = Color.RosyBrown
        '--------------------------------------------------------------
        '      COLUNAS DA TABELA CONT_CONTA_BANCO
        '--------------------------------------------------------------
        Cols = c1TDBGridContContaBanco.Splits(0).DisplayColumns
        c1TDBGridContContaBanco.ExtendRightColumn = True
        c1TDBGridContabilidade.ExtendRightColumn = True
        ' The main grid hides the columns that the accounting and escritural tabs edit, plus a few
        ' internal columns that no tab shows.
        Cols("empresa").Visible = False
        Cols("filial").Visible = False
        Cols("ultimo_bordero").Visible = False
        Cols("ultimo_arquivo").Visible = False
        Cols("ultimo_bordero_cpag").Visible = False
        Cols("ultimo_arquivo_cpag").Visible = False
        Cols("sequencia_cheque").Visible = False
        Cols("path_bordero_remessa").Visible = False
        Cols("path_bordero_retorno").Visible = False
        Cols("especie_bordero").Visible = False
        Cols("dias_credito").Visible = False
        Cols("protegida").Visible = False
        Cols("codigo_cedente").Visible = False
        Cols("operacao_cedente").Visible = False
        Cols("codigo_cedente_reduzido").Visible = False
        Cols("convenio").Visible = False
        Cols("carteira").Visible = False
        Cols("tipo_cobranca").Visible = False
        Cols("taxa_boleto_bancario").Visible = False
        Cols("protestar").Visible = False
        Cols("conta_contabil_desconto").Visible = False
        Cols("conta_contabil_abat_dp_desc").Visible = False

        Cols("historico_cont_contabil").Visible = False
        Cols("historico_cont_desconto").Visible = False
        Cols("historico_cont_abat").Visible = False


        Cols("desc_hist_contabil").Visible = False
        Cols("desc_hist_desconto").Visible = False
        Cols("desc_hist_abat").Visible = False

        Cols("conta_contab_desconto_pagto").Visible = False
        Cols("hist_contabil_desconto_pagto").Visible = False
        Cols("desc_hist_desconto_pagto").Visible = False

        Cols("carteira_impressa_boleto").Visible = False
        Cols("seq_bordero_folha").Visible = False
        Cols("path_bordero_folha").Visible = False
        Cols("modalidade_cobranca").Visible = False

        Cols("conta_contabil").Visible = False
        Cols("nao_me_tire_daqui").Visible = False
        Cols("tipo_layout").Visible = False
        Cols("carteira_sem_registro").Visible = False

        ' These columns are locked, so they change only through code and never by typing. The
        ' inactivation pair is written by the AfterColUpdate handler.
        Cols("data_cadastro").Locked = True
        Cols("data_inativo").Locked = True
        Cols("usuario_inativacao").Locked = True
        Cols("login_cadastro").Locked = True

        c1TDBGridContContaBanco.Columns("codigo").Caption = "Código"
        c1TDBGridContContaBanco.Columns("nome").Caption = "Descrição"
        c1TDBGridContContaBanco.Columns("endereco").Caption = "Endereço"
        c1TDBGridContContaBanco.Columns("bairro").Caption = "Bairro"
        c1TDBGridContContaBanco.Columns("cidade").Caption = "Cidade"
        c1TDBGridContContaBanco.Columns("cep").Caption = "CEP"
        c1TDBGridContContaBanco.Columns("contato").Caption = "Contato"
        c1TDBGridContContaBanco.Columns("fone").Caption = "Telefone"
        c1TDBGridContContaBanco.Columns("fax").Caption = "Fax"
        c1TDBGridContContaBanco.Columns("cnb").Caption = "Banco"
        c1TDBGridContContaBanco.Columns("agencia").Caption = "Agência"
        c1TDBGridContContaBanco.Columns("digito_agencia").Caption = "Dig.Agência"
        c1TDBGridContContaBanco.Columns("conta_corrente").Caption = "Conta corrente"
        c1TDBGridContContaBanco.Columns("digito_conta").Caption = "Dig.Conta"
        c1TDBGridContContaBanco.Columns("data_cadastro").Caption = "Data sistema"
        c1TDBGridContContaBanco.Columns("login_cadastro").Caption = "Quem cadastrou"
        c1TDBGridContContaBanco.Columns("usuario_inativacao").Caption = "Quem inativou"
        c1TDBGridContContaBanco.Columns("ativo").Caption = "Ativo"
        c1TDBGridContContaBanco.Columns("data_inativo").Caption = "Data inativo"
        c1TDBGridContContaBanco.Columns("data_abertura_conta").Caption = "Data abertura"
        c1TDBGridContContaBanco.Columns("data_vencto_cadastro").Caption = "Vencto cadastro"
        c1TDBGridContContaBanco.Columns("conta_contabil").Caption = "Conta contábil"
        c1TDBGridContContaBanco.Columns("limite_especial").Caption = "Limite especial"
        c1TDBGridContContaBanco.Columns("contrato").Caption = "Contrato"
        c1TDBGridContContaBanco.Columns("sequencia_bloqueto").Caption = "Seq.bloqueto"
        c1TDBGridContContaBanco.Columns("praca_cobranca").Caption = "Praça cobrança"

        Cols("codigo").Width = 40
        Cols("nome").Width = 180
        Cols("endereco").Width = 180
        Cols("bairro").Width = 100
        Cols("Cidade").Width = 220
        Cols("CEP").Width = 60
        Cols("Contato").Width = 160
        Cols("fone").Width = 80
        Cols("Fax").Width = 80
        Cols("cnb").Width = 180
        Cols("Agencia").Width = 70
        Cols("Digito_agencia").Width = 70
        Cols("conta_corrente").Width = 90
        Cols("digito_conta").Width = 90
        Cols("data_cadastro").Width = 90
        Cols("login_cadastro").Width = 120
        Cols("usuario_inativacao").Width = 120
        Cols("ativo").Width = 70
        Cols("data_inativo").Width = 90
        Cols("conta_contabil").Width = 200
        Cols("limite_especial").Width = 90
        Cols("sequencia_bloqueto").Width = 90
        Cols("contrato").Width = 120
        Cols("praca_cobranca").Width = 90

        ' With this format and comma grouping, 1234567.5 displays as 1,234,567.50 and 0 as 0.00.
        ' Other cultures use their own separators.
        c1TDBGridContContaBanco.Columns("limite_especial").NumberFormat = "###,###,##0.00"

        'DISPLAY COLUMNS TEM A LISTAGEM DE TODOS OS CAMPOS. PODE USAR O SEU INDEX OU O NOME PARA RECEBER A FORMATAÇÃO.
        Cols("cidade").Style.HorizontalAlignment = 1
        Cols("cidade").HeadingStyle.HorizontalAlignment = 1
        Cols("cnb").Style.HorizontalAlignment = 1
        Cols("cnb").HeadingStyle.HorizontalAlignment = 1
        Cols("conta_contabil").Style.HorizontalAlignment = 1
        Cols("conta_contabil").HeadingStyle.HorizontalAlignment = 1
        Cols("login_cadastro").Style.HorizontalAlignment = 1
        Cols("login_cadastro").HeadingStyle.HorizontalAlignment = 1
        Cols("usuario_inativacao").Style.HorizontalAlignment = 1
        Cols("usuario_inativacao").HeadingStyle.HorizontalAlignment = 1

        '--------------------------------------------------------------
        'fim      COLUNAS DA TABELA CONT_CONTA_BANCO
        '--------------------------------------------------------------
        'CIDADE
        ComboCidade = ComboBelvebex.DropDownCidade(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        ' Cities are picked from a dropdown scoped to the company. The cell shows the dropdown's
        ' description while the row keeps the city code.
        c1TDBGridContContaBanco.Columns("cidade").DropDown = ComboCidade
        c1TDBGridContContaBanco.Columns("cidade").ValueItems.Translate = True
        c1TDBGridContContaBanco.Splits(0).DisplayColumns("cidade").ButtonAlways = True
        c1TDBGridContContaBanco.Splits(0).DisplayColumns("cidade").AutoComplete = True
        c1TDBGridContContaBanco.Splits(0).DisplayColumns("cidade").AutoDropDown = True

        'ATIVO
        With c1TDBGridContContaBanco.Columns("ativo").ValueItems
            ' The column stores 'N' or 'S' and shows 'Não' or 'Sim'. No other value is offered in
            ' the list.
            .Presentation = 2
            .Values.Clear()
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
            .Translate = True
        End With
        c1TDBGridContContaBanco.Splits(0).DisplayColumns("ativo").ButtonAlways = True

        'PRACA_COBRANCA
        With c1TDBGridContContaBanco.Columns("praca_cobranca").ValueItems
            .Presentation = 2
            .Values.Clear()
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
            .Translate = True
        End With
        c1TDBGridContContaBanco.Splits(0).DisplayColumns("praca_cobranca").ButtonAlways = True

        'cnb BANCO
        ComboBanco = ComboBelvebex.DropDownBanco(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        c1TDBGridContContaBanco.Columns("cnb").DropDown = ComboBanco
        c1TDBGridContContaBanco.Columns("cnb").ValueItems.Translate = True
        c1TDBGridContContaBanco.Splits(0).DisplayColumns("cnb").ButtonAlways = True
        c1TDBGridContContaBanco.Splits(0).DisplayColumns("cnb").AutoComplete = True
        c1TDBGridContContaBanco.Splits(0).DisplayColumns("cnb").AutoDropDown = True

        'login_cadastro 
        ComboUsuarioCadastro = ComboBelvebex.DropDownUsuario(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        c1TDBGridContContaBanco.Columns("login_cadastro").DropDown = ComboUsuarioCadastro
        c1TDBGridContContaBanco.Columns("login_cadastro").ValueItems.Translate = True

        'usuario_inativacao
        ComboUsuarioInativacao = ComboBelvebex.DropDownUsuario(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        c1TDBGridContContaBanco.Columns("usuario_inativacao").DropDown = ComboUsuarioInativacao
        c1TDBGridContContaBanco.Columns("usuario_inativacao").ValueItems.Translate = True


        '--------------------------------------------------
        ' fim      COLUNAS DA TABELA CONT_CONTA_BANCO
        '--------------------------------------------------


        '--------------------------------------------------------------
        '      COLUNAS DA ABA DE CONTABILIDADE
        '--------------------------------------------------------------

        Cols = c1TDBGridContabilidade.Splits(0).DisplayColumns
        'CONT_CONTA_BANCO
        Cols("empresa").Visible = False
        ' The accounting tab hides every account column except the accounting accounts, the
        ' histories and the complementary history texts. The same row is therefore edited under a
        ' narrower view.
        Cols("filial").Visible = False
        Cols("codigo").Visible = False
        Cols("nome").Visible = False
        Cols("endereco").Visible = False
        Cols("bairro").Visible = False
        Cols("Cidade").Visible = False
        Cols("CEP").Visible = False
        Cols("Contato").Visible = False
        Cols("fone").Visible = False
        Cols("Fax").Visible = False
        Cols("cnb").Visible = False
        Cols("Agencia").Visible = False
        Cols("Digito_agencia").Visible = False
        Cols("conta_corrente").Visible = False
        Cols("digito_conta").Visible = False
        Cols("data_cadastro").Visible = False
        Cols("login_cadastro").Visible = False
        Cols("usuario_inativacao").Visible = False
        Cols("ativo").Visible = False
        Cols("data_inativo").Visible = False
        Cols("limite_especial").Visible = False
        Cols("contrato").Visible = False
        Cols("data_abertura_conta").Visible = False
        Cols("data_vencto_cadastro").Visible = False
        Cols("ultimo_bordero").Visible = False
        Cols("ultimo_arquivo").Visible = False
        Cols("ultimo_bordero_cpag").Visible = False
        Cols("ultimo_arquivo_cpag").Visible = False
        Cols("sequencia_cheque").Visible = False
        Cols("path_bordero_remessa").Visible = False
        Cols("path_bordero_retorno").Visible = False
        Cols("especie_bordero").Visible = False
        Cols("dias_credito").Visible = False
        Cols("protegida").Visible = False
        Cols("sequencia_bloqueto").Visible = False
        Cols("codigo_cedente").Visible = False
        Cols("operacao_cedente").Visible = False
        Cols("codigo_cedente_reduzido").Visible = False
        Cols("convenio").Visible = False
        Cols("carteira").Visible = False
        Cols("tipo_cobranca").Visible = False
        Cols("taxa_boleto_bancario").Visible = False
        Cols("protestar").Visible = False
        Cols("carteira_impressa_boleto").Visible = False
        Cols("seq_bordero_folha").Visible = False
        Cols("path_bordero_folha").Visible = False
        Cols("modalidade_cobranca").Visible = False
        Cols("praca_cobranca").Visible = False
        Cols("nao_me_tire_daqui").Visible = False
        Cols("carteira_sem_registro").Visible = False
        Cols("tipo_layout").Visible = False

        c1TDBGridContabilidade.Columns("conta_contabil").Caption = "Conta Contábil"
        c1TDBGridContabilidade.Columns("conta_contabil_desconto").Caption = "Conta duplicata descontada"
        c1TDBGridContabilidade.Columns("historico_cont_contabil").Caption = "Hist. contabilização"
        c1TDBGridContabilidade.Columns("historico_cont_desconto").Caption = "Hist. desconto título"
        c1TDBGridContabilidade.Columns("historico_cont_abat").Caption = "Hist. abatimento"
        c1TDBGridContabilidade.Columns("desc_hist_contabil").Caption = "Hist. complementar"
        c1TDBGridContabilidade.Columns("desc_hist_desconto").Caption = "Hist. compl. desconto"
        c1TDBGridContabilidade.Columns("desc_hist_abat").Caption = "Hist. compl. abatimento"
        c1TDBGridContabilidade.Columns("conta_contab_desconto_pagto").Caption = "Conta recebimento DP descontada"
        c1TDBGridContabilidade.Columns("hist_contabil_desconto_pagto").Caption = "Hist. contab. no receb. desconto"
        c1TDBGridContabilidade.Columns("desc_hist_desconto_pagto").Caption = "Hist. compl. no pagto do desconto"
        c1TDBGridContabilidade.Columns("conta_contabil_abat_dp_desc").Caption = "Conta abatimento DP descontada"

        Cols("conta_contabil").Width = 210
        Cols("conta_contabil_desconto").Width = 210
        Cols("historico_cont_contabil").Width = 210
        Cols("historico_cont_desconto").Width = 210
        Cols("historico_cont_abat").Width = 210
        Cols("desc_hist_contabil").Width = 210
        Cols("desc_hist_desconto").Width = 210
        Cols("desc_hist_abat").Width = 210
        Cols("conta_contab_desconto_pagto").Width = 210
        Cols("hist_contabil_desconto_pagto").Width = 210
        Cols("desc_hist_desconto_pagto").Width = 210
        Cols("conta_contabil_abat_dp_desc").Width = 210

        'CONTA CONTÁBIL
        ComboContaContabil = ComboBelvebex.DropDownContaContabil(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        ' Each of the four accounting-account columns gets its own dropdown with AutoComplete and
        ' AutoDropDown. The four history columns get only the always-visible button.
        c1TDBGridContabilidade.Columns("conta_contabil").DropDown = ComboContaContabil
        c1TDBGridContabilidade.Columns("conta_contabil").ValueItems.Translate = True
        c1TDBGridContabilidade.Splits(0).DisplayColumns("conta_contabil").ButtonAlways = True
        c1TDBGridContabilidade.Splits(0).DisplayColumns("conta_contabil").AutoComplete = True
        c1TDBGridContabilidade.Splits(0).DisplayColumns("conta_contabil").AutoDropDown = True

        'HISTORICO Conta Contábil
        ComboHistoricoContabil = ComboBelvebex.DropDownHistoricoContabil(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        c1TDBGridContabilidade.Columns("historico_cont_contabil").DropDown = ComboHistoricoContabil
        c1TDBGridContabilidade.Columns("historico_cont_contabil").ValueItems.Translate = True
        c1TDBGridContabilidade.Splits(0).DisplayColumns("historico_cont_contabil").ButtonAlways = True

        'conta contábil desconto
        ComboContaContabilDesconto = ComboBelvebex.DropDownContaContabil(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        c1TDBGridContabilidade.Columns("conta_contabil_desconto").DropDown = ComboContaContabilDesconto
        c1TDBGridContabilidade.Columns("conta_contabil_desconto").ValueItems.Translate = True
        c1TDBGridContabilidade.Splits(0).DisplayColumns("conta_contabil_desconto").ButtonAlways = True
        c1TDBGridContabilidade.Splits(0).DisplayColumns("conta_contabil_desconto").AutoComplete = True
        c1TDBGridContabilidade.Splits(0).DisplayColumns("conta_contabil_desconto").AutoDropDown = True

        'HISTORICO DESCONTO
        ComboHistoricoDesconto = ComboBelvebex.DropDownHistoricoContabil(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        c1TDBGridContabilidade.Columns("historico_cont_desconto").DropDown = ComboHistoricoDesconto
        c1TDBGridContabilidade.Columns("historico_cont_desconto").ValueItems.Translate = True
        c1TDBGridContabilidade.Splits(0).DisplayColumns("historico_cont_desconto").ButtonAlways = True

        ComboContaContabilDescontoPagto = ComboBelvebex.DropDownContaContabil(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        c1TDBGridContabilidade.Columns("conta_contab_desconto_pagto").DropDown = ComboContaContabilDescontoPagto
        c1TDBGridContabilidade.Columns("conta_contab_desconto_pagto").ValueItems.Translate = True
        c1TDBGridContabilidade.Splits(0).DisplayColumns("conta_contab_desconto_pagto").ButtonAlways = True
        c1TDBGridContabilidade.Splits(0).DisplayColumns("conta_contab_desconto_pagto").AutoComplete = True
        c1TDBGridContabilidade.Splits(0).DisplayColumns("conta_contab_desconto_pagto").AutoDropDown = True

        ComboHistoricoDescontoPagto = ComboBelvebex.DropDownHistoricoContabil(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        c1TDBGridContabilidade.Columns("hist_contabil_desconto_pagto").DropDown = ComboHistoricoDescontoPagto
        c1TDBGridContabilidade.Columns("hist_contabil_desconto_pagto").ValueItems.Translate = True
        c1TDBGridContabilidade.Splits(0).DisplayColumns("hist_contabil_desconto_pagto").ButtonAlways = True

        ComboContaContabilAbatDesconto = ComboBelvebex.DropDownContaContabil(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        c1TDBGridContabilidade.Columns("conta_contabil_abat_dp_desc").DropDown = ComboContaContabilAbatDesconto
        c1TDBGridContabilidade.Columns("conta_contabil_abat_dp_desc").ValueItems.Translate = True
        c1TDBGridContabilidade.Splits(0).DisplayColumns("conta_contabil_abat_dp_desc").ButtonAlways = True
        c1TDBGridContabilidade.Splits(0).DisplayColumns("conta_contabil_abat_dp_desc").AutoComplete = True
        c1TDBGridContabilidade.Splits(0).DisplayColumns("conta_contabil_abat_dp_desc").AutoDropDown = True

        'HISTORICO abatimento
        ComboHistoricoAbatDesconto = ComboBelvebex.DropDownHistoricoContabil(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me)
        c1TDBGridContabilidade.Columns("historico_cont_abat").DropDown = ComboHistoricoAbatDesconto
        c1TDBGridContabilidade.Columns("historico_cont_abat").ValueItems.Translate = True
        c1TDBGridContabilidade.Splits(0).DisplayColumns("historico_cont_abat").ButtonAlways = True

        ' New rows cannot start from the accounting tab. Accounts are added only in the main grid
        ' or its navigator, where the add handlers fill the defaults.
        c1TDBGridContabilidade.AllowAddNew = False

        Cols("conta_contabil").Style.HorizontalAlignment = 1
        Cols("conta_contabil").HeadingStyle.HorizontalAlignment = 1

        Cols("conta_contabil_desconto").Style.HorizontalAlignment = 1
        Cols("conta_contabil_desconto").HeadingStyle.HorizontalAlignment = 1

        Cols("conta_contab_desconto_pagto").Style.HorizontalAlignment = 1
        Cols("conta_contab_desconto_pagto").HeadingStyle.HorizontalAlignment = 1

        Cols("conta_contabil_abat_dp_desc").Style.HorizontalAlignment = 1
        Cols("conta_contabil_abat_dp_desc").HeadingStyle.HorizontalAlignment = 1

        Cols("historico_cont_contabil").Style.HorizontalAlignment = 1
        Cols("historico_cont_contabil").HeadingStyle.HorizontalAlignment = 1

        Cols("historico_cont_desconto").Style.HorizontalAlignment = 1
        Cols("historico_cont_desconto").HeadingStyle.HorizontalAlignment = 1

        Cols("hist_contabil_desconto_pagto").Style.HorizontalAlignment = 1
        Cols("hist_contabil_desconto_pagto").HeadingStyle.HorizontalAlignment = 1

        Cols("historico_cont_abat").Style.HorizontalAlignment = 1
        Cols("historico_cont_abat").HeadingStyle.HorizontalAlignment = 1

        '--------------------------------------------------------------
        '      FIM do  COLUNAS DA ABA DE CONTABILIDADE
        '--------------------------------------------------------------

        '--------------------------------------------------------------
        '      COLUNAS DA ABA DE COBRANCA/PAGAMENTO ESCRITURAL
        '--------------------------------------------------------------
        Cols = c1TDBGridEscritural.Splits(0).DisplayColumns
        ' The escritural tab hides the identification, accounting and control columns. Only the
        ' file paths, cedente data, wallets, fees, protest, modality and layout type remain
        ' visible.
        Cols("empresa").Visible = False
        Cols("filial").Visible = False
        Cols("codigo").Visible = False
        Cols("nome").Visible = False
        Cols("endereco").Visible = False
        Cols("bairro").Visible = False
        Cols("Cidade").Visible = False
        Cols("CEP").Visible = False
        Cols("Contato").Visible = False
        Cols("fone").Visible = False
        Cols("Fax").Visible = False
        Cols("cnb").Visible = False
        Cols("Agencia").Visible = False
        Cols("Digito_agencia").Visible = False
        Cols("conta_corrente").Visible = False
        Cols("digito_conta").Visible = False
        Cols("data_cadastro").Visible = False
        Cols("login_cadastro").Visible = False
        Cols("usuario_inativacao").Visible = False
        Cols("ativo").Visible = False
        Cols("data_inativo").Visible = False
        Cols("limite_especial").Visible = False
        Cols("contrato").Visible = False
        Cols("data_abertura_conta").Visible = False
        Cols("data_vencto_cadastro").Visible = False

        Cols("conta_contabil").Visible = False
        Cols("conta_contabil_desconto").Visible = False
        Cols("historico_cont_contabil").Visible = False
        Cols("historico_cont_desconto").Visible = False
        Cols("historico_cont_abat").Visible = False

        Cols("desc_hist_contabil").Visible = False
        Cols("desc_hist_desconto").Visible = False
        Cols("desc_hist_abat").Visible = False
        Cols("conta_contab_desconto_pagto").Visible = False
        Cols("hist_contabil_desconto_pagto").Visible = False
        Cols("desc_hist_desconto_pagto").Visible = False
        Cols("conta_contabil_abat_dp_desc").Visible = False

        Cols("protegida").Visible = False
        Cols("ultimo_bordero").Visible = False
        Cols("ultimo_arquivo").Visible = False
        Cols("ultimo_bordero_cpag").Visible = False
        Cols("ultimo_arquivo_cpag").Visible = False
        Cols("especie_bordero").Visible = False

        Cols("tipo_cobranca").Visible = False
        Cols("seq_bordero_folha").Visible = False
        Cols("nao_me_tire_daqui").Visible = False
        Cols("praca_cobranca").Visible = False

        'ESTOU AJUSTANDO OS NOMES CORRETOS DE CADA COLUNA
        c1TDBGridEscritural.Columns("sequencia_cheque").Caption = "últ.cheque emitido"
        c1TDBGridEscritural.Columns("path_bordero_remessa").Caption = "Local arquivo remessa"
        c1TDBGridEscritural.Columns("path_bordero_retorno").Caption = "Local arquivo retorno"
        c1TDBGridEscritural.Columns("dias_credito").Caption = "Qtde dias p/crédito"
        c1TDBGridEscritural.Columns("sequencia_bloqueto").Caption = "Seq. bloqueto"
        c1TDBGridEscritural.Columns("codigo_cedente").Caption = "Código cedente completo"
        c1TDBGridEscritural.Columns("operacao_cedente").Caption = "Operação cedente"
        c1TDBGridEscritural.Columns("codigo_cedente_reduzido").Caption = "Código cedente reduzido"
        c1TDBGridEscritural.Columns("convenio").Caption = "Convênio"
        c1TDBGridEscritural.Columns("carteira").Caption = "Carteira com registro"
        c1TDBGridEscritural.Columns("carteira_sem_registro").Caption = "Carteira sem registro"
        c1TDBGridEscritural.Columns("taxa_boleto_bancario").Caption = "Taxa boleto"
        c1TDBGridEscritural.Columns("protestar").Caption = "Cód. protesto"
        c1TDBGridEscritural.Columns("carteira_impressa_boleto").Caption = "Descrição da carteira no boleto"
        c1TDBGridEscritural.Columns("path_bordero_folha").Caption = "Local arquivo folha"
        c1TDBGridEscritural.Columns("modalidade_cobranca").Caption = "Modalidade da cobrança"
        c1TDBGridEscritural.Columns("tipo_layout").Caption = "Tipo layout"

        Cols("sequencia_cheque").Width = 120
        Cols("path_bordero_remessa").Width = 190
        Cols("path_bordero_retorno").Width = 190
        Cols("dias_credito").Width = 100
        Cols("sequencia_bloqueto").Width = 90
        Cols("codigo_cedente").Width = 150
        Cols("operacao_cedente").Width = 100
        Cols("codigo_cedente_reduzido").Width = 150
        Cols("convenio").Width = 90
        Cols("carteira").Width = 120
        Cols("carteira_sem_registro").Width = 120
        Cols("taxa_boleto_bancario").Width = 80
        Cols("protestar").Width = 160
        Cols("carteira_impressa_boleto").Width = 160
        Cols("path_bordero_folha").Width = 190
        Cols("modalidade_cobranca").Width = 140
        Cols("tipo_layout").Width = 150

        Cols("tipo_layout").Style.HorizontalAlignment = 1
        Cols("tipo_layout").HeadingStyle.HorizontalAlignment = 1
        ' tipo_layout stores '1' to '4'. The DefaultValue set at the end of Load is '1', the first
        ' entry here.
        With c1TDBGridEscritural.Columns("tipo_layout").ValueItems
            .Presentation = 2
            .Values.Clear()
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("1", "1-Padrão"))
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("2", "2-CNAB 240 Cobcaixa"))
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("3", "3-CNAB 240 SIGCB"))
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("4", "4-Safra/Bradesco"))
            .Translate = True
        End With
        c1TDBGridEscritural.Splits(0).DisplayColumns("tipo_layout").ButtonAlways = True

        ' protestar stores '1', '2' or '3', and each is shown with its description.
        With c1TDBGridEscritural.Columns("protestar").ValueItems
            .Presentation = 2
            .Values.Clear()
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("1", "1 - Protestar dias corridos"))
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("2", "2 - Protestar dias úteis"))
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("3", "3 - Não protestar"))
            .Translate = True
        End With
        c1TDBGridEscritural.Splits(0).DisplayColumns("protestar").ButtonAlways = True

        ' modalidade_cobranca stores '0', '1' or '2'. Like the other value lists, it offers no
        ' further choice.
        With c1TDBGridEscritural.Columns("modalidade_cobranca").ValueItems
            .Presentation = 2
            .Values.Clear()
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("0", "0 - Conta sem cobrança"))
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("1", "1 - Cobrança registrada"))
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("2", "2 - Cobrança sem registro"))
            .Translate = True
        End With
        c1TDBGridEscritural.Splits(0).DisplayColumns("modalidade_cobranca").ButtonAlways = True

        Cols("protestar").Style.HorizontalAlignment = 1
        Cols("protestar").HeadingStyle.HorizontalAlignment = 1

        Cols("modalidade_cobranca").Style.HorizontalAlignment = 1
        Cols("modalidade_cobranca").HeadingStyle.HorizontalAlignment = 1

        ' As on the accounting tab, rows are added only from the main grid.
        c1TDBGridEscritural.AllowAddNew = False
        '--------------------------------------------------------------
        '      FIM do  COLUNAS DA ABA DE COBRANCA/PAGAMENTO ESCRITURAL
        '--------------------------------------------------------------

        '--------------------------------------------------------------
        '      COLUNAS DA ABA DE CONTRATOS
        '--------------------------------------------------------------
        Cols = c1TDBGridContratos.Splits(0).DisplayColumns
        ' empresa, filial and conta are hidden because the add handlers fill them from the session
        ' and from the selected account's code. The contract codigo is locked against typing.
        Cols("empresa").Visible = False
        Cols("filial").Visible = False
        Cols("conta").Visible = False

        Cols("codigo").Locked = True

        c1TDBGridContratos.Columns("produto").Caption = "Descrição"
        c1TDBGridContratos.Columns("codigo").Caption = "Código"
        c1TDBGridContratos.Columns("valor_contratado").Caption = "Valor contratado"
        c1TDBGridContratos.Columns("valor_parcela").Caption = "Valor parcela"
        c1TDBGridContratos.Columns("parcelas").Caption = "Nº parcelas"
        c1TDBGridContratos.Columns("data_inicio").Caption = "Vencto inicial"
        c1TDBGridContratos.Columns("data_final").Caption = "Vencto final"
        c1TDBGridContratos.Columns("taxa_contrato").Caption = "Taxa contrato"
        c1TDBGridContratos.Columns("taxa_real").Caption = "Taxa real"

        Cols("produto").Width = 210
        Cols("codigo").Width = 70
        Cols("valor_contratado").Width = 90
        Cols("valor_parcela").Width = 90
        Cols("parcelas").Width = 90
        Cols("data_inicio").Width = 90
        Cols("data_final").Width = 90
        Cols("taxa_contrato").Width = 90
        Cols("taxa_real").Width = 90

        ' Values show with two decimals, so 2500000 appears as 2,500,000.00. The rates use four
        ' decimals, so 1.5 appears as 1.5000 under comma grouping.
        c1TDBGridContratos.Columns("valor_contratado").NumberFormat = "##,###,###,##0.00"
        c1TDBGridContratos.Columns("valor_parcela").NumberFormat = "##,###,###,##0.00"
        c1TDBGridContratos.Columns("taxa_contrato").NumberFormat = "###,###,##0.0000"
        c1TDBGridContratos.Columns("taxa_real").NumberFormat = "###,###,##0.0000"

        '--------------------------------------------------------------
        '      FIM do  COLUNAS DA ABA DE CONTRATOS
        '--------------------------------------------------------------

        '--------------------------------------------------------------
        '      COLUNAS DA ABA DE LAYOUT COBRANÇA
        '--------------------------------------------------------------
        Cols = c1TDBGridLayoutCobranca.Splits(0).DisplayColumns
        ' Only valor is editable among the visible layout columns; the others are locked. empresa,
        ' filial and conta are hidden and come from the query.
        Cols("empresa").Visible = False
        Cols("filial").Visible = False
        Cols("conta").Visible = False

        c1TDBGridLayoutCobranca.Columns("campo").Caption = "Campo"
        c1TDBGridLayoutCobranca.Columns("descricao").Caption = "Descrição"
        c1TDBGridLayoutCobranca.Columns("tamanho").Caption = "Tamanho"
        c1TDBGridLayoutCobranca.Columns("tipo_conteudo").Caption = "Tipo"
        c1TDBGridLayoutCobranca.Columns("Valor").Caption = "Valor"
        c1TDBGridLayoutCobranca.Columns("obs").Caption = "Observações"

        Cols("campo").Width = 100
        Cols("descricao").Width = 260
        Cols("tamanho").Width = 90
        Cols("tipo_conteudo").Width = 90
        Cols("valor").Width = 180

        Cols("campo").Locked = True
        Cols("tamanho").Locked = True
        Cols("tipo_conteudo").Locked = True
        Cols("descricao").Locked = True
        Cols("obs").Locked = True

        ' NÃO DEIXA SAIR PARA O LADO
        c1TDBGridLayoutCobranca.ExtendRightColumn = True
        ' Layout rows come only from the query that joins the account to its bank's default
        ' fields. The user cannot add rows here.
        c1TDBGridLayoutCobranca.AllowAddNew = False

        ' The main grid gets handlers for inactivation stamping, new-row defaults, row change and
        ' filter. The escritural grid gets the folder picker, and the contract grid gets its
        ' new-row defaults.
        AddHandler c1TDBGridContContaBanco.AfterColUpdate, AddressOf Me.c1TDBGridContContaBanco_AfterColUpdate
        AddHandler c1TDBGridContContaBanco.OnAddNew, AddressOf Me.c1TDBGridContContaBanco_OnAddNew
        AddHandler c1TDBGridEscritural.BeforeColEdit, AddressOf Me.c1TDBGridEscritural_BeforeColEdit
        AddHandler c1TDBGridContratos.OnAddNew, AddressOf Me.c1TDBGridContratos_OnAddNew
        AddHandler c1TDBGridContContaBanco.RowColChange, AddressOf Me.c1TDBGridContContaBanco_RowColChange
        AddHandler c1TDBGridContContaBanco.AfterFilter, AddressOf Me.c1TDBGridContContaBanco_Filter

        ' The tooltip tells the user how to open the folder picker for the escritural grid's path
        ' cells.
        c1TDBGridEscritural.CellTips = 2
        c1SuperTooltip1.SetToolTip(c1TDBGridEscritural, "Dica: Nos campos de local de arquivo, <br>" & _
                                   "você pode dar dois cliques no campo que o sistema " & "<br>" & _
                                   "abrirá o explorador de pastas para facilitar a localização.")

        ' New account rows start with tipo_layout '1'. Because this is set after the fill, it
        ' affects only rows added from now on.
        ds.Tables("cont_conta_banco").Columns("tipo_layout").DefaultValue = "1"
        ' Narrows the contract and layout tables to the account on the current row, replacing what
        ' Preenche loaded.
        TrocaContaContrato()

    End Sub
    ''' <summary>
    ''' Fills each table in its own Try, so a failure in one is shown and the other tables still
    ''' load. Fill adds to the rows already present, so callers that reload, such as
    ''' BtAtualiza_Click, clear the tables first.
    ''' </summary>
    Private Sub Preenche()
        Try
            adapterContContaBanco.Fill(ds, "cont_conta_banco")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela cont_conta_banco. " & ex.ToString)
        End Try
        Try
            adapterContContaBancoContratos.Fill(ds, "cont_conta_banco_contrato")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela cont_conta_banco_contrato. " & ex.ToString)
        End Try
        Try
            adapterContBancoLayout.Fill(ds, "cont_banco_layout")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela cont_banco_layout. " & ex.ToString)
        End Try

    End Sub
    Private Sub BtGravar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtGravar.Click
        Dim fResp As DialogResult = Windows.Forms.DialogResult.No
        ' Button2 makes No the default answer. After a successful save, everything is reloaded from the
        ' database so the grids show the stored codes.
        fResp = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If fResp = DialogResult.Yes Then
            Call Gravar()
            ' erroGravacao is True only when Gravar's outer Try caught an exception. In that case
            ' the grids keep the unsaved edits for another attempt instead of being reloaded.
            If Not erroGravacao Then Call BtAtualiza_Click(Nothing, Nothing) 'ATUALIZA OS DADOS E RETORNA À CARGA ORIGINAL
        End If
    End Sub
    ''' <summary>
    ''' Discards every unsaved edit. Preenche refills the contract and layout tables with the
    ''' parameters left by the last TrocaContaContrato, and TrocaContaContrato then reloads them for
    ''' whatever row is current after the refill.
    ''' </summary>
    Private Sub BtAtualiza_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtAtualiza.Click
        ds.Tables("cont_conta_banco_contrato").Clear()
        ds.Tables("cont_banco_layout").Clear()
        ds.Tables("cont_conta_banco").Clear()
        Preenche()
        TrocaContaContrato()
    End Sub
    ''' <summary>
    ''' Saves all three tables in this order: give the account row being saved a code if it has none, stamp that
    ''' code on contract and layout rows that lack one, send every layout row to the stored
    ''' procedure, then update accounts and contracts through their adapters and accept all changes.
    ''' Any exception outside the per-row procedure call stops everything after it and shows the
    ''' error.
    ''' </summary>
    Private Sub Gravar()

        Dim codigoCampo As Decimal = 0
        Dim nNada As Integer
        Dim flagErro As Boolean = False
        ' RowColChange stores the row being left in linhaGravacao, because by the time Gravar runs
        ' the grid's Row already points at the new row. From a button or on closing, the field is
        ' -1 and the current row is used.
        Dim linhaConta As Integer = c1TDBGridContContaBanco.Row
        If linhaGravacao >= 0 Then linhaConta = linhaGravacao
        ' Reset here so that a failure from an earlier call does not reach the caller's check.
        erroGravacao = False

        Try
            ' Column 0 is codigo, and only the row being saved is checked. The next code is the
            ' highest for this company and branch plus one. With codes 1 to 7 the new row gets 8;
            ' with no rows, nvl turns the empty max into 0, so the first account gets 1.
            If c1TDBGridContContaBanco(linhaConta, 0).ToString.Length < 1 Then
                Classe.Sessao = Sessao
                codigoCampo = Classe.RetornaNumero("Select nvl(max(codigo),0)+ 1 from cont_conta_banco " & _
                                                   " where empresa = " & BelvebexConecta.Default.CodigoEmpresa & _
                                                   " and filial = " & BelvebexConecta.Default.CodigoFilial)
                c1TDBGridContContaBanco(linhaConta, 0) = codigoCampo
            End If

            'GARANTIR QUE O CÓDIGO DA CONTA DO BANCO ESTÁ NO PRÓPRIO CONTRATO
            For nNada = 0 To (ds.Tables("cont_conta_banco_contrato").Rows.Count - 1)
                ' The contract and layout tables hold only the rows of the account being saved.
                ' Stamping its code on every row with an empty conta links new child rows to it.
                ' Example: a new account coded 8 with two new contracts gets conta = 8 on both.
                If ds.Tables("cont_conta_banco_contrato").Rows(nNada).Item("conta").ToString.Length < 1 Then
                    ds.Tables("cont_conta_banco_contrato").Rows(nNada).Item("conta") = c1TDBGridContContaBanco(linhaConta, 0)
                End If
            Next

            ' Every layout row goes to the procedure, changed or not. Each row uses its own
            ' connection and command, opened and closed within that iteration.
            For nNada = 0 To (ds.Tables("cont_banco_layout").Rows.Count - 1)
                If ds.Tables("cont_banco_layout").Rows(nNada).Item("conta").ToString.Length < 1 Then
                    ds.Tables("cont_banco_layout").Rows(nNada).Item("conta") = c1TDBGridContContaBanco(linhaConta, 0)
                End If
                ' =====FAÇO A CHAMADA PRO BANCO NA PROCEDURE ====== '
                Dim oConexao As OracleConnection
                Dim ocommand As OracleCommand
                Dim reg As String
                Dim tipo_conteudo As String

                oConexao = Classe.ConexaoBanco()
                ocommand = Classe.ConexaoComando("p_cont_grava_banco_Layout")
                reg = ""
                ' The query decodes tipo_conteudo to 'Numérico' or 'Caracter', so the procedure
                ' receives 'N' or 'C'. For example, 'Numérico' is sent as 'N'.
                tipo_conteudo = ds.Tables("cont_banco_layout").Rows(nNada).Item("tipo_conteudo").ToString.Substring(0, 1)
                Try
                    ocommand.Connection = oConexao
                    ocommand.CommandType = CommandType.StoredProcedure

                    ' Company and branch come from the values copied on Load. conta, campo, valor,
                    ' tamanho and descricao are read from the row as text, so an empty valor goes
                    ' out as an empty string.
                    ocommand.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa
                    ocommand.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial
                    ocommand.Parameters.Add("p_conta", OracleType.Number, 10).Value = ds.Tables("cont_banco_layout").Rows(nNada).Item("conta").ToString
                    ocommand.Parameters.Add("p_campo", OracleType.VarChar, 10).Value = ds.Tables("cont_banco_layout").Rows(nNada).Item("campo").ToString
                    ocommand.Parameters.Add("p_valor", OracleType.VarChar, 200).Value = ds.Tables("cont_banco_layout").Rows(nNada).Item("valor").ToString
                    ocommand.Parameters.Add("p_tamanho", OracleType.Number, 20).Value = ds.Tables("cont_banco_layout").Rows(nNada).Item("tamanho").ToString
                    ocommand.Parameters.Add("p_tipo_conteudo", OracleType.VarChar, 20).Value = tipo_conteudo
                    ocommand.Parameters.Add("p_descricao", OracleType.VarChar, 200).Value = ds.Tables("cont_banco_layout").Rows(nNada).Item("descricao").ToString
                    ' A non-empty p_mensagem_erro means the procedure rejected this row. The
                    ' message is shown and flagErro is set, but the loop continues with the next
                    ' row.
                    ocommand.Parameters.Add("p_mensagem_erro", OracleType.VarChar, 200).Direction = ParameterDirection.Output

                    oConexao.Open()
                    ocommand.ExecuteNonQuery()
                    oConexao.Close()
                    reg = ocommand.Parameters("p_mensagem_erro").Value.ToString

                    If reg.Length > 0 Then
                        MessageBox.Show(reg)
                        flagErro = True
                    End If

                Catch ex As Exception
                    ' An exception from this row's procedure call is shown and the loop continues.
                    ' It sets neither flagErro nor erroGravacao, so the success message can still
                    ' appear.
                    MessageBox.Show("Erro: " & ex.ToString)
                    ocommand.Dispose()
                    oConexao.Dispose()
                    oConexao.Close()
                End Try

                ocommand.Dispose()
                oConexao.Dispose()
                oConexao.Close()
            Next

            ' Account changes are written before contract changes, and the contracts already carry
            ' the code assigned above. The layout table is never passed to an adapter.
            adapterContContaBanco.Update(ds.Tables("cont_conta_banco"))
            adapterContContaBancoContratos.Update(ds.Tables("cont_conta_banco_contrato"))
            ' Marks all three tables as unchanged, so GetChanges in VerificaGravacao returns
            ' Nothing afterwards. For the layout table this is the only step that clears row
            ' states, because the procedure calls leave them untouched.
            ds.Tables("cont_conta_banco").AcceptChanges()
            ds.Tables("cont_conta_banco_contrato").AcceptChanges()
            ds.Tables("cont_banco_layout").AcceptChanges()

            ' A procedure rejection suppresses the success message but leaves erroGravacao False,
            ' so BtGravar_Click still reloads and closing still proceeds.
            If Not flagErro Then
                MessageBox.Show("Cadastro salvo com sucesso")
            End If

        Catch ex As Exception
            ' An exception from code generation, child stamping, a layout parameter read or either
            ' Update ends the save here. The later steps, AcceptChanges included, do not run, so
            ' the edits stay pending and erroGravacao tells the caller.
            MessageBox.Show("Houve erro: " & ex.ToString)
            erroGravacao = True
        End Try

    End Sub
    Private Sub c1TDBGridContContaBanco_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs)
        ' O usuário só deve informar a data de inativação e quem inativou quando ele informar que NÃO está ativo
        ' garanto o funcionamento correto neste evento
        If e.ColIndex = 20 Then
            If c1TDBGridContContaBanco(c1TDBGridContContaBanco.Row, 20).ToString = "N" Then
                c1TDBGridContContaBanco(c1TDBGridContContaBanco.Row, 21) = Date.Now
                c1TDBGridContContaBanco(c1TDBGridContContaBanco.Row, 22) = BelvebexConecta.Default.CodigoUsuario.ToString
            Else
                c1TDBGridContContaBanco(c1TDBGridContContaBanco.Row, 21) = DBNull.Value
                c1TDBGridContContaBanco(c1TDBGridContContaBanco.Row, 22) = DBNull.Value
            End If
        End If
    End Sub
    Private Sub c1TDBGridContContaBanco_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Writes the new row's defaults: 'S' at index 20, the user code at 19, and company and
        ' branch at 58 and 59. UpdateData commits them at once. TrocaContaContrato then loads the
        ' child tables with -1, because the new row has no code until Gravar gives it one.
        Me.c1TDBGridContContaBanco(c1TDBGridContContaBanco.Row, 20) = "S"
        Me.c1TDBGridContContaBanco(c1TDBGridContContaBanco.Row, 19) = BelvebexConecta.Default.CodigoUsuario
        Me.c1TDBGridContContaBanco(c1TDBGridContContaBanco.Row, 58) = BelvebexConecta.Default.CodigoEmpresa
        Me.c1TDBGridContContaBanco(c1TDBGridContContaBanco.Row, 59) = BelvebexConecta.Default.CodigoFilial
        Me.c1TDBGridContContaBanco.UpdateData()
        TrocaContaContrato()
    End Sub
    Private Sub NavContContaBanco_ButtonClick(ByVal sender As System.Object, ByVal e As C1.Win.C1InputPanel.InputNavigatorClickEventArgs) Handles NavContContaBanco.ButtonClick
        'NÃO disparo o evento ADDNEW do GRID, todos os códigos do grid foram colocados no botão NEW da navegação
        If e.Button = 4 Then
            ' Button 4 does the same as the grid's OnAddNew handler. Row is set beyond the last
            ' existing row, and the same defaults are written there, but without UpdateData they
            ' stay pending in the grid.
            Me.c1TDBGridContContaBanco.Row = Me.c1TDBGridContContaBanco.RowCount + 1
            Me.c1TDBGridContContaBanco(c1TDBGridContContaBanco.Row, 20) = "S"
            Me.c1TDBGridContContaBanco(c1TDBGridContContaBanco.Row, 19) = BelvebexConecta.Default.CodigoUsuario
            Me.c1TDBGridContContaBanco(c1TDBGridContContaBanco.Row, 58) = BelvebexConecta.Default.CodigoEmpresa
            Me.c1TDBGridContContaBanco(c1TDBGridContContaBanco.Row, 59) = BelvebexConecta.Default.CodigoFilial
            TrocaContaContrato()
        End If
    End Sub
    ''' <summary>
    ''' A failed save on the prompt cancels closing. Otherwise the DataSet is disposed, FormClosed
    ''' then disposes the form, and the shared-instance handler clears Default.
    ''' </summary>
    Private Sub FormContaBanco_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cleared first, so that a failure from an earlier save, such as one made through
        ' BtGravar_Click, does not block this close. Only a failure of the save offered by this
        ' prompt cancels it.
        erroGravacao = False
        VerificaGravacao()
        If erroGravacao Then
            e.Cancel = True
            Exit Sub
        End If
        ds.Dispose()
    End Sub
    Private Sub FormContaBanco_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    '--------------------------------------------------------
    'Escolha do diretório de trabalho dos arquivos EDI
    Private Sub c1TDBGridEscritural_BeforeColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColEditEventArgs)

        ' Each edit start resets these three captions to the texts Load gave them.
        Me.c1TDBGridEscritural.Columns("path_bordero_remessa").Caption = "Local arquivo remessa"
        Me.c1TDBGridEscritural.Columns("path_bordero_retorno").Caption = "Local arquivo retorno"
        Me.c1TDBGridEscritural.Columns("path_bordero_folha").Caption = "Local arquivo folha"

        ' BeforeColEdit fires when editing of a cell begins. For the three path columns it opens
        ' the folder picker, while other columns edit normally.
        If e.Column.DataColumn.DataField.ToString = "PATH_BORDERO_REMESSA" Or _
           e.Column.DataColumn.DataField.ToString = "PATH_BORDERO_RETORNO" Or _
           e.Column.DataColumn.DataField.ToString = "PATH_BORDERO_FOLHA" Then

            ' An existing path becomes the dialog's starting folder. With an empty cell, the
            ' dialog keeps the folder it last held.
            If e.Column.DataColumn.Value.ToString.Length > 0 Then
                FolderDialogo.SelectedPath = e.Column.DataColumn.Value.ToString
            End If

            If FolderDialogo.ShowDialog() = DialogResult.OK AndAlso FolderDialogo.SelectedPath.ToString.Length > 0 Then
                ' The chosen path is trimmed and ends with a backslash, so choosing D:\EDI stores
                ' 'D:\EDI\'. Cancel, or an empty selection, leaves the cell unchanged.
                e.Column.DataColumn.Value = FolderDialogo.SelectedPath.ToString.Trim & "\"
            End If
        End If
    End Sub
    '------------------------------------------------------------------------
    Private Sub NavContContaBancoContratos_ButtonClick(ByVal sender As System.Object, ByVal e As C1.Win.C1InputPanel.InputNavigatorClickEventArgs) Handles NavContContaBancoContratos.ButtonClick
        'NÃO disparo o evento ADDNEW do GRID, todos os códigos do grid foram colocados no botão NEW da navegação
        If e.Button = 4 Then
            ' Button 4 does what c1TDBGridContratos_OnAddNew does, without UpdateData. Index 3
            ' gets the selected account's code and indices 0 and 1 get company and branch. For an
            ' account not yet saved the code is empty, and Gravar fills it in.
            Me.c1TDBGridContratos.Row = Me.c1TDBGridContratos.RowCount + 1
            Me.c1TDBGridContratos(c1TDBGridContratos.Row, 3) = c1TDBGridContContaBanco(c1TDBGridContContaBanco.Row, 0)
            Me.c1TDBGridContratos(c1TDBGridContratos.Row, 0) = BelvebexConecta.Default.CodigoEmpresa
            Me.c1TDBGridContratos(c1TDBGridContratos.Row, 1) = BelvebexConecta.Default.CodigoFilial
        End If
    End Sub
    ''' <summary>
    ''' The account code is copied from the main grid's current row. If that account is still
    ''' unsaved the code is empty, and Gravar later stamps the generated code on this contract.
    ''' </summary>
    Private Sub c1TDBGridContratos_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.c1TDBGridContratos(c1TDBGridContratos.Row, 3) = c1TDBGridContContaBanco(c1TDBGridContContaBanco.Row, 0)
        Me.c1TDBGridContratos(c1TDBGridContratos.Row, 0) = BelvebexConecta.Default.CodigoEmpresa
        Me.c1TDBGridContratos(c1TDBGridContratos.Row, 1) = BelvebexConecta.Default.CodigoFilial
        Me.c1TDBGridContratos.UpdateData()

    End Sub
    ''' <summary>
    ''' Commits the pending cell edits of all five grids to their DataTables, so GetChanges sees
    ''' them.
    ''' </summary>
    Private Sub AtualizarGrade()
        Me.c1TDBGridContContaBanco.UpdateData()
        Me.c1TDBGridContabilidade.UpdateData()
        Me.c1TDBGridEscritural.UpdateData()
        Me.c1TDBGridContratos.UpdateData()
        Me.c1TDBGridLayoutCobranca.UpdateData()
    End Sub

    ''' <summary>
    ''' Moves between columns within a row are ignored. On a row change, the row just left reaches
    ''' Gravar through linhaGravacao, the prompt runs, the field is reset to -1, and the child
    ''' tables are reloaded for the new row whatever the answer.
    ''' </summary>
    Private Sub c1TDBGridContContaBanco_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs)
        If e.LastRow <> c1TDBGridContContaBanco.Row Then
            linhaGravacao = e.LastRow
            VerificaGravacao()
            linhaGravacao = -1
            TrocaContaContrato()
        End If
    End Sub
    ''' <summary>
    ''' Reloads the contract and layout tables for the current account row. A row without a code
    ''' yet, such as a new unsaved account, uses "-1" as the account value. Both tables are cleared
    ''' first, so unsaved contract or layout edits are dropped. A failed fill is shown and
    ''' leaves that table empty.
    ''' </summary>
    Private Sub TrocaContaContrato()
        Dim sConta As String
        Dim sSql As String

        ' A current row with codigo 12 gives '12'; a row whose code is still empty gives '-1'.
        sConta = "-1"
        If c1TDBGridContContaBanco(c1TDBGridContContaBanco.Row, 0).ToString.Length > 0 Then
            sConta = c1TDBGridContContaBanco(c1TDBGridContContaBanco.Row, 0).ToString
        End If
        '-------------------------carrega o grid de contratos da conta do banco--------------------------
        ds.Tables("cont_conta_banco_contrato").Clear()
        Try
            ' The contract adapter is reused, so only its :conta value changes before the fill.
            adapterContContaBancoContratos.SelectCommand.Parameters(":conta").Value = sConta
            adapterContContaBancoContratos.Fill(ds, "cont_conta_banco_contrato")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela cont_conta_banco_contrato. " & ex.ToString)
        End Try
        '-------------------------carrega o grid de contratos da conta do banco--------------------------

        '-------------------------carrega o grid de layout da conta do banco--------------------------
        sSql = "select a.empresa, a.filial, a.codigo conta, b.campo, b.descricao, b.tamanho, " & _
       " decode(b.tipo_conteudo,'N', 'Numérico', 'Caracter') tipo_conteudo, b.obs, " & _
       " f_cont_valor_campo_layout(a.empresa, a.filial, a.codigo, b.campo) valor " & _
       " from cont_conta_banco a, cont_banco_layout_padrao b " & _
       " where a.empresa = " & _empresa & _
       " and a.filial = " & _filial & _
       " and a.codigo = :conta " & _
       " and a.cnb = b.banco " & _
       " order by a.codigo, b.campo "

        ' A fresh adapter is built on each call, so its parameter collection starts empty and
        ' :conta is added exactly once. The field now points at this adapter, which later Preenche
        ' calls will use.
        ds.Tables("cont_banco_layout").Clear()
        Try
            adapterContBancoLayout = SControle.SQL_CONSULTA(Sessao, sSql)
            adapterContBancoLayout.SelectCommand.Parameters.AddWithValue(":conta", sConta)
            adapterContBancoLayout.Fill(ds, "cont_banco_layout")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela cont_banco_layout. " & ex.ToString)
        End Try
        '-------------------------carrega o grid de layout da conta do banco--------------------------
    End Sub
    ''' <summary>
    ''' After filtering, the current row may belong to another account, so the child tables are
    ''' reloaded. Any exception escaping TrocaContaContrato is discarded here without a message.
    ''' </summary>
    Private Sub c1TDBGridContContaBanco_Filter(ByVal sender As Object, ByVal e As System.EventArgs)
        'apenas para certificar que depois de filtrar as contas, 
        'serão exibidos apenas os contratos da conta selecionada
        Try
            TrocaContaContrato()
        Catch
        End Try

    End Sub
#End Region

End Class
