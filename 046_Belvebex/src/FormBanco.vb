' Maintains bank records and eight per-bank detail tables, all held as DataTables in one shared
' DataSet and shown in C1TrueDBGrid grids built at run time. On load, each Oracle adapter comes
' from SFinanceiro with its filter parameter set to DBNull, Preenche fills every table, and the
' grids and navigators are bound and configured. TrocaContaContrato then reloads the detail tables
' for the bank row under the cursor. Moving to another bank row runs VerificaGravacao, which
' offers to save pending changes, before that reload. Gravar writes the bank table first, then
' fills in missing bank keys and sequential codes on detail rows before updating them; closing the
' form reuses VerificaGravacao and stays open when the save does not succeed.
Imports C1.Win.C1TrueDBGrid
Imports System.Globalization
Imports System.Data.OracleClient


Public Class FormBanco

    ''' <summary>
    ''' Instance handed out by the Default property; the FormClosed handler sets it back to Nothing
    ''' so the next request builds a new form.
    ''' </summary>
    Private Shared defaultInstance As FormBanco

    ''' <summary>
    ''' Adapters are created in FormBanco_Load by SFinanceiro factories for the current session.
    ''' Each select command has one bind parameter that TrocaContaContrato overwrites with the
    ''' selected bank code before refilling.
    ''' </summary>
    Dim adapterContBanco As OracleDataAdapter
    Dim adapterContBancoLayoutPadrao As OracleDataAdapter
    Dim adapterContEspecieTitulo As OracleDataAdapter
    Dim adapterContMovtoRemessa As OracleDataAdapter
    Dim adapterCrecTipoMovtoRetorno As OracleDataAdapter
    Dim adapterCrecTipoOcorrenciaRetorno As OracleDataAdapter
    Dim adapterCpagBorderoTipoMovto As OracleDataAdapter
    Dim adapterCpagTipoOcorrenciaRetorno As OracleDataAdapter

    ''' <summary>
    ''' Filtered by its ":cnb" parameter like the other detail adapters; its table also needs a
    ''' rejeicao value on every row before Gravar will save.
    ''' </summary>
    Dim adapterCrecMotivoRejeicao As OracleDataAdapter


    ''' <summary>
    ''' Dropdown for the "ocorrencia" column of the rejection grid. It is built from a bank code, so
    ''' TrocaContaContrato rebuilds it whenever a bank row with a code becomes current.
    ''' </summary>
    Dim ComboCrecMotivoRejeicao As C1TrueDBDropdown
    ''' <summary>
    ''' Scratch reference to the display columns of whichever grid FormBanco_Load is configuring; it
    ''' is reassigned before each grid's block of widths and visibility settings.
    ''' </summary>
    Dim Cols As C1DisplayColumnCollection
    ''' <summary>
    ''' All grids are created at run time by Classe.CriaGrade and added to their panels in
    ''' FormBanco_Load, so they are Nothing until the form has loaded.
    ''' </summary>
    Dim c1TDBGridContBanco As C1TrueDBGrid
    Dim c1TDBGridContBancoLayoutPadrao As C1TrueDBGrid
    Dim c1TDBGridContEspecieTitulo As C1TrueDBGrid
    Dim c1TDBGridContMovtoRemessa As C1TrueDBGrid
    Dim c1TDBGridCrecTipoMovtoRetorno As C1TrueDBGrid
    Dim c1TDBGridCrecTipoOcorrenciaRetorno As C1TrueDBGrid

    Dim c1TDBGridCpagBorderoTipoMovto As C1TrueDBGrid
    Dim c1TDBGridCpagTipoOcorrenciaRetorno As C1TrueDBGrid

    Dim c1TDBGridCrecMotivoRejeicao As C1TrueDBGrid


    ''' <summary>
    ''' Company and branch codes taken from the connection at load and passed to every
    ''' Classe.ImprimeGrade call.
    ''' </summary>
    Dim _empresa As Integer
    Dim _filial As Integer

    ''' <summary>
    ''' Session value passed to every SFinanceiro adapter factory, to Classe and to the dropdown
    ''' builder, so all of them work on the same connection session.
    ''' </summary>
    Dim Sessao As String

    ''' <summary>
    ''' Currency manager of the cont_banco table. EndCurrentEdit on it commits the pending edit of
    ''' the current bank row, including the logo field bound to ImgLogomarca, before changes are
    ''' read or saved.
    ''' </summary>
    Dim cm As CurrencyManager
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Public SFinanceiro As New SFinanceiro.SFinanceiro
    Dim ComboBelvebex As New ComboBelvebex.ComboBelvebex
    ''' <summary>
    ''' Holds all nine tables. Its GetChanges decides whether VerificaGravacao prompts, and
    ''' FormClosing disposes it once closing goes ahead.
    ''' </summary>
    Dim ds As New DataSet

    ''' <summary>
    ''' Used both as the window caption and as the title passed to each grid printout.
    ''' </summary>
    Dim tituloPrograma As String = ""
    Dim MeuEstilo As Decimal = 1
    ''' <summary>
    ''' Reset to False at the start of Gravar and set to True only after every detail update and
    ''' AcceptChanges has run. BtGravar_Click and VerificaGravacao read it to decide between
    ''' reloading and keeping the form open.
    ''' </summary>
    Dim gravacaoOk As Boolean = False
    ' Set by VerificaGravacao when saving on close fails, so FormClosing keeps the form open.
    Dim cancelaFechamento As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Creates the form on first access and then returns that same instance until it is closed.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormBanco
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New FormBanco()
                ' Without this handler the shared field would keep pointing at a closed, disposed
                ' form.
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If
            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub


    ''' <summary>
    ''' Prompts to save only when the DataSet reports pending changes. Choosing No leaves those
    ''' changes in memory. Choosing Yes runs Gravar and sets cancelaFechamento to the opposite of
    ''' gravacaoOk. The flag is not reset here, so FormClosing clears it before each call.
    ''' </summary>
    Private Sub VerificaGravacao()
        Dim resultado As DialogResult = DialogResult.No
        Dim ds1 As DataSet = Nothing
        ' Grid cells still in edit mode are pushed into their rows first; otherwise GetChanges
        ' would miss the text being typed.
        AtualizarGrade()
        cm.EndCurrentEdit()
        Try
            ' GetChanges returns Nothing when no row in any of the nine tables is added, modified
            ' or deleted, and in that case no prompt appears.
            ds1 = ds.GetChanges()
            If ds1 IsNot Nothing Then

                ' Yes is the default button here, unlike BtGravar_Click where No is the default.
                resultado = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If resultado = DialogResult.Yes Then
                    Gravar()
                    cancelaFechamento = Not gravacaoOk
                End If
            End If
        Catch ex As Exception
            ' An exception raised inside this Try keeps the form from closing and shows the full
            ' exception text.
            cancelaFechamento = True
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' The order matters. Adapters must exist before Preenche fills the tables, the tables must be
    ''' filled before the grids are bound so that columns can be addressed by name, and
    ''' TrocaContaContrato runs last to narrow the detail tables to the current bank.
    ''' </summary>
    Private Sub FormBanco_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The session is pushed into Classe here so that its later RetornaNumero and printing
        ' calls run with the form's session.
        Sessao = BelvebexConecta.Default.Sessao
        Classe.Sessao = Sessao
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial

        tituloPrograma = Belvebex.Default.DescricaoPrograma
        Me.Text = tituloPrograma

        adapterContBanco = SFinanceiro.CONT_BANCO(Sessao)
        ' Each filter parameter starts as DBNull for the first fill; TrocaContaContrato later
        ' replaces it with the selected bank's code.
        adapterContBanco.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterContBancoLayoutPadrao = SFinanceiro.CONT_BANCO_LAYOUT_PADRAO(Sessao)
        adapterContBancoLayoutPadrao.SelectCommand.Parameters(":banco").Value = DBNull.Value

        adapterContEspecieTitulo = SFinanceiro.CONT_ESPECIE_TITULO(Sessao)
        adapterContEspecieTitulo.SelectCommand.Parameters(":banco").Value = DBNull.Value

        adapterContMovtoRemessa = SFinanceiro.CONT_MOVTO_REMESSA(Sessao)
        adapterContMovtoRemessa.SelectCommand.Parameters(":banco").Value = DBNull.Value

        adapterCrecTipoMovtoRetorno = SFinanceiro.CREC_TIPO_MOVTO_RETORNO(Sessao)
        adapterCrecTipoMovtoRetorno.SelectCommand.Parameters(":cnb").Value = DBNull.Value

        adapterCrecTipoOcorrenciaRetorno = SFinanceiro.CREC_TIPO_OCORRENCIA_RETORNO(Sessao)
        adapterCrecTipoOcorrenciaRetorno.SelectCommand.Parameters(":cnb").Value = DBNull.Value

        adapterCpagBorderoTipoMovto = SFinanceiro.CPAG_BORDERO_TIPO_MOVTO(Sessao)
        adapterCpagBorderoTipoMovto.SelectCommand.Parameters(":banco").Value = DBNull.Value

        adapterCpagTipoOcorrenciaRetorno = SFinanceiro.CPAG_TIPO_OCORRENCIA_RETORNO(Sessao)
        adapterCpagTipoOcorrenciaRetorno.SelectCommand.Parameters(":cnb").Value = DBNull.Value

        adapterCrecMotivoRejeicao = SFinanceiro.CREC_MOTIVO_REJEICAO(Sessao)
        adapterCrecMotivoRejeicao.SelectCommand.Parameters(":cnb").Value = DBNull.Value

        ' Fills all nine tables, so every ds.Tables lookup by name below finds an existing table.
        Preenche()

        ' Each grid is created with the connection's style, placed in its panel, and bound
        ' together with its navigator to the same DataTable of the shared DataSet.
        c1TDBGridContBanco = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        painelBanco.Controls.Add(c1TDBGridContBanco)
        c1TDBGridContBanco.DataSource = ds.Tables("cont_banco")
        NavContBanco.DataSource = ds.Tables("cont_banco")

        c1TDBGridContBancoLayoutPadrao = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        painelLayoutCobranca.Controls.Add(c1TDBGridContBancoLayoutPadrao)
        c1TDBGridContBancoLayoutPadrao.DataSource = ds.Tables("cont_banco_layout_padrao")
        NavContBancoLayoutPadrao.DataSource = ds.Tables("cont_banco_layout_padrao")

        c1TDBGridContEspecieTitulo = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        painelEspecieTitulo.Controls.Add(c1TDBGridContEspecieTitulo)
        c1TDBGridContEspecieTitulo.DataSource = ds.Tables("cont_especie_titulo")
        NavContEspecieTitulo.DataSource = ds.Tables("cont_especie_titulo")


        c1TDBGridContMovtoRemessa = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        painelMovtoRemessa.Controls.Add(c1TDBGridContMovtoRemessa)
        c1TDBGridContMovtoRemessa.DataSource = ds.Tables("cont_movto_remessa")
        NavConMovtoRemessa.DataSource = ds.Tables("cont_movto_remessa")

        c1TDBGridCrecTipoMovtoRetorno = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        painelMovtoRetorno.Controls.Add(c1TDBGridCrecTipoMovtoRetorno)
        c1TDBGridCrecTipoMovtoRetorno.DataSource = ds.Tables("crec_tipo_movto_retorno")
        NavCrecTipoMovtoRetorno.DataSource = ds.Tables("crec_tipo_movto_retorno")

        c1TDBGridCrecTipoOcorrenciaRetorno = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        painelOcorrenciaRetorno.Controls.Add(c1TDBGridCrecTipoOcorrenciaRetorno)
        c1TDBGridCrecTipoOcorrenciaRetorno.DataSource = ds.Tables("crec_tipo_ocorrencia_retorno")
        NavCrecTipoOcorrenciaRetorno.DataSource = ds.Tables("crec_tipo_ocorrencia_retorno")

        c1TDBGridCpagBorderoTipoMovto = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        painelGradeCpagBorderoTipoMovto.Controls.Add(c1TDBGridCpagBorderoTipoMovto)
        c1TDBGridCpagBorderoTipoMovto.DataSource = ds.Tables("cpag_bordero_tipo_movto")
        NavCpagBorderoTipoMovto.DataSource = ds.Tables("cpag_bordero_tipo_movto")

        c1TDBGridCpagTipoOcorrenciaRetorno = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        painelGradeCpagTipoOcorrenciaRetorno.Controls.Add(c1TDBGridCpagTipoOcorrenciaRetorno)
        c1TDBGridCpagTipoOcorrenciaRetorno.DataSource = ds.Tables("cpag_tipo_ocorrencia_retorno")
        NavCpagTipoOcorrenciaRetorno.DataSource = ds.Tables("cpag_tipo_ocorrencia_retorno")

        c1TDBGridCrecMotivoRejeicao = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        painelMotivoRejeicoes.Controls.Add(c1TDBGridCrecMotivoRejeicao)
        c1TDBGridCrecMotivoRejeicao.DataSource = ds.Tables("crec_motivo_rejeicao")
        NavCrecMotivoRejeicao.DataSource = ds.Tables("crec_motivo_rejeicao")

        ' Column names used from here on must match the columns returned by each adapter's select,
        ' because captions, widths and visibility are looked up by name.
        Cols = c1TDBGridContBanco.Splits(0).DisplayColumns
        c1TDBGridContBanco.ExtendRightColumn = True
        c1TDBGridContBanco.Columns("codigo").Caption = "Código"
        c1TDBGridContBanco.Columns("descricao").Caption = "Descrição"
        c1TDBGridContBanco.Columns("path_bordero").Caption = "Pasta para borderô"
        c1TDBGridContBanco.Columns("ultimo_arquivo").Caption = "Seq. último arquivo enviado"
        c1TDBGridContBanco.Columns("codigo_digito_boleto").Caption = "Código-díg banco para boleto"
        c1TDBGridContBanco.Columns("texto_local_pagto_1").Caption = "Informações para pagamento 1"
        c1TDBGridContBanco.Columns("texto_local_pagto_2").Caption = "Informações para pagamento 2"
        c1TDBGridContBanco.Columns("instrucoes_1").Caption = "Instruções de protesto 1"
        c1TDBGridContBanco.Columns("instrucoes_2").Caption = "Instruções de protesto 2"
        c1TDBGridContBanco.Columns("boleto_uso_banco").Caption = "Campo Uso do banco no boleto"
        c1TDBGridContBanco.Columns("nome_abreviado").Caption = "Nome abreviado do banco"
        c1TDBGridContBanco.Columns("ultimo_arquivo_folha").Caption = "Seq. último arquivo folha"
        c1TDBGridContBanco.Columns("cnab_homologado").Caption = "CNAB homologado"
        c1TDBGridContBanco.Columns("carteiras_homologadas").Caption = "Carteiras homologadas Cobrança"
        ' Tamanho das colunas
        Cols("codigo").Width = 60
        Cols("descricao").Width = 200
        Cols("path_bordero").Width = 200
        Cols("ultimo_arquivo").Width = 150
        Cols("codigo_digito_boleto").Width = 180
        Cols("texto_local_pagto_1").Width = 200
        Cols("texto_local_pagto_2").Width = 200
        Cols("instrucoes_1").Width = 200
        Cols("instrucoes_2").Width = 200
        Cols("boleto_uso_banco").Width = 200
        Cols("nome_abreviado").Width = 140
        Cols("ultimo_arquivo_folha").Width = 200
        Cols("cnab_homologado").Width = 100
        Cols("carteiras_homologadas").Width = 180


        ' The logo picture follows the current cont_banco row through its "logomarca" field.
        ImgLogomarca.DataSource = ds.Tables("cont_banco")
        ImgLogomarca.DataField = "logomarca"

        ' Taken from the form's BindingContext for the cont_banco table, the same table the bank
        ' grid and the logo control are bound to.
        cm = BindingContext(ds.Tables("cont_banco"))

        Cols = c1TDBGridContBancoLayoutPadrao.Splits(0).DisplayColumns
        c1TDBGridContBancoLayoutPadrao.ExtendRightColumn = True
        c1TDBGridContBancoLayoutPadrao.Columns("banco").Caption = "Banco"
        c1TDBGridContBancoLayoutPadrao.Columns("tipo").Caption = "Tipo"
        c1TDBGridContBancoLayoutPadrao.Columns("campo").Caption = "Campo"
        c1TDBGridContBancoLayoutPadrao.Columns("Descricao").Caption = "Descrição"
        c1TDBGridContBancoLayoutPadrao.Columns("tamanho").Caption = "Tamanho"
        c1TDBGridContBancoLayoutPadrao.Columns("tipo_conteudo").Caption = "Tipo conteúdo"
        c1TDBGridContBancoLayoutPadrao.Columns("obs").Caption = "Observações"

        Cols("descricao").Width = 220
        Cols("tamanho").Width = 100
        Cols("campo").Width = 120
        Cols("tipo_conteudo").Width = 100
        Cols("obs").Width = 250

        ' banco and tipo are hidden because code fills them: OnAddNew and the navigator's AddNew
        ' write the current bank code and the fixed type value.
        Cols("banco").Visible = False
        Cols("tipo").Visible = False

        Cols("tamanho").HeadingStyle.ForeColor = Color.Red
        Cols("descricao").HeadingStyle.ForeColor = Color.Red
        Cols("campo").HeadingStyle.ForeColor = Color.Red
        Cols("banco").HeadingStyle.ForeColor = Color.Red
        Cols("tipo_conteudo").HeadingStyle.ForeColor = Color.Red
        Cols("tipo").HeadingStyle.ForeColor = Color.Red

        ' Combo box para campo tipo_conteudo
        Dim combo As ValueItems = c1TDBGridContBancoLayoutPadrao.Columns("tipo_conteudo").ValueItems
        ' With Translate on, cells store "C" or "N" while the grid shows and offers the
        ' descriptive text; only these two values are listed.
        combo.Presentation = PresentationEnum.ComboBox
        combo.Values.Clear()
        combo.Values.Add(New ValueItem("C", "Caracter"))
        combo.Values.Add(New ValueItem("N", "Numérico"))
        combo.Translate = True
        ' Shows the dropdown button on every tipo_conteudo cell, not only on the one being edited.
        c1TDBGridContBancoLayoutPadrao.Splits(0).DisplayColumns("tipo_conteudo").ButtonAlways = True

        Cols = c1TDBGridContEspecieTitulo.Splits(0).DisplayColumns
        c1TDBGridContEspecieTitulo.ExtendRightColumn = True
        c1TDBGridContEspecieTitulo.Columns("banco").Caption = "Banco"
        c1TDBGridContEspecieTitulo.Columns("codigo").Caption = "Código"
        c1TDBGridContEspecieTitulo.Columns("Descricao").Caption = "Descrição"

        Cols("descricao").Width = 220
        Cols("codigo").Width = 100

        ' Hidden because Gravar fills an empty banco with the current bank code before saving.
        Cols("banco").Visible = False


        Cols("descricao").HeadingStyle.ForeColor = Color.Red
        Cols("codigo").HeadingStyle.ForeColor = Color.Red
        Cols("banco").HeadingStyle.ForeColor = Color.Red


        Cols = c1TDBGridContMovtoRemessa.Splits(0).DisplayColumns
        c1TDBGridContMovtoRemessa.ExtendRightColumn = True
        c1TDBGridContMovtoRemessa.Columns("banco").Caption = "Banco"
        c1TDBGridContMovtoRemessa.Columns("codigo").Caption = "Código"
        c1TDBGridContMovtoRemessa.Columns("Descricao").Caption = "Descrição"

        Cols("descricao").Width = 220
        Cols("codigo").Width = 100

        Cols("banco").Visible = False

        Cols("descricao").HeadingStyle.ForeColor = Color.Red
        Cols("codigo").HeadingStyle.ForeColor = Color.Red
        Cols("banco").HeadingStyle.ForeColor = Color.Red

        Cols = c1TDBGridCrecTipoMovtoRetorno.Splits(0).DisplayColumns
        c1TDBGridCrecTipoMovtoRetorno.ExtendRightColumn = True
        c1TDBGridCrecTipoMovtoRetorno.Columns("cnb").Caption = "Banco"
        c1TDBGridCrecTipoMovtoRetorno.Columns("codigo").Caption = "Código"
        c1TDBGridCrecTipoMovtoRetorno.Columns("nome").Caption = "Descrição"

        Cols("nome").Width = 220
        Cols("codigo").Width = 100

        ' The bank key of the return-type tables is the cnb column, also filled by Gravar when
        ' empty.
        Cols("cnb").Visible = False

        Cols("nome").HeadingStyle.ForeColor = Color.Red
        Cols("codigo").HeadingStyle.ForeColor = Color.Red
        Cols("cnb").HeadingStyle.ForeColor = Color.Red

        Cols = c1TDBGridCrecTipoOcorrenciaRetorno.Splits(0).DisplayColumns
        c1TDBGridCrecTipoOcorrenciaRetorno.ExtendRightColumn = True
        c1TDBGridCrecTipoOcorrenciaRetorno.Columns("cnb").Caption = "Banco"
        c1TDBGridCrecTipoOcorrenciaRetorno.Columns("codigo").Caption = "Código"
        c1TDBGridCrecTipoOcorrenciaRetorno.Columns("nome").Caption = "Descrição"

        Cols("nome").Width = 220
        Cols("codigo").Width = 100

        Cols("cnb").Visible = False

        Cols("nome").HeadingStyle.ForeColor = Color.Red
        Cols("codigo").HeadingStyle.ForeColor = Color.Red
        Cols("cnb").HeadingStyle.ForeColor = Color.Red

        Cols = c1TDBGridCpagBorderoTipoMovto.Splits(0).DisplayColumns
        c1TDBGridCpagBorderoTipoMovto.ExtendRightColumn = True
        c1TDBGridCpagBorderoTipoMovto.Columns("banco").Caption = "Banco"
        c1TDBGridCpagBorderoTipoMovto.Columns("codigo").Caption = "Código"
        c1TDBGridCpagBorderoTipoMovto.Columns("Descricao").Caption = "Descrição"

        Cols("descricao").Width = 220
        Cols("codigo").Width = 100

        Cols("banco").Visible = False

        Cols("descricao").HeadingStyle.ForeColor = Color.Red
        Cols("codigo").HeadingStyle.ForeColor = Color.Red
        Cols("banco").HeadingStyle.ForeColor = Color.Red

        Cols = c1TDBGridCpagTipoOcorrenciaRetorno.Splits(0).DisplayColumns
        c1TDBGridCpagTipoOcorrenciaRetorno.ExtendRightColumn = True
        c1TDBGridCpagTipoOcorrenciaRetorno.Columns("cnb").Caption = "Banco"
        c1TDBGridCpagTipoOcorrenciaRetorno.Columns("codigo").Caption = "Código"
        c1TDBGridCpagTipoOcorrenciaRetorno.Columns("nome").Caption = "Descrição"

        Cols("nome").Width = 220
        Cols("codigo").Width = 100

        Cols("cnb").Visible = False

        Cols("nome").HeadingStyle.ForeColor = Color.Red
        Cols("codigo").HeadingStyle.ForeColor = Color.Red
        Cols("cnb").HeadingStyle.ForeColor = Color.Red

        Cols = c1TDBGridCrecMotivoRejeicao.Splits(0).DisplayColumns
        c1TDBGridCrecMotivoRejeicao.ExtendRightColumn = True
        c1TDBGridCrecMotivoRejeicao.Columns("cnb").Caption = "Banco"
        c1TDBGridCrecMotivoRejeicao.Columns("ocorrencia").Caption = "Ocorrência"
        c1TDBGridCrecMotivoRejeicao.Columns("rejeicao").Caption = "Cód.Rejeição"
        c1TDBGridCrecMotivoRejeicao.Columns("descricao").Caption = "Descrição"
        c1TDBGridCrecMotivoRejeicao.Columns("codigo_operacao").Caption = "Cód.Operação"


        Cols("ocorrencia").Width = 250
        Cols("rejeicao").Width = 100
        Cols("descricao").Width = 250
        Cols("codigo_operacao").Width = 100

        Cols("cnb").Visible = False
        ' Left alignment is applied to both the cells and the heading of the ocorrencia column,
        ' which shows dropdown text rather than a number.
        Cols("ocorrencia").Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols("ocorrencia").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        ' chave and chave_ocorrencia stay in the table but are hidden from the grid.
        Cols("chave").Visible = False
        Cols("chave_ocorrencia").Visible = False

        Cols("codigo_operacao").HeadingStyle.ForeColor = Color.Red
        Cols("descricao").HeadingStyle.ForeColor = Color.Red
        Cols("cnb").HeadingStyle.ForeColor = Color.Red
        Cols("rejeicao").HeadingStyle.ForeColor = Color.Red
        Cols("ocorrencia").HeadingStyle.ForeColor = Color.Red

        ' Combo box para campo ocorrencia
        Dim cnb As Integer = Convert.ToInt32(c1TDBGridContBanco(c1TDBGridContBanco.Row, 0))

        ' The dropdown is built for the bank code in column 0 of the bank grid's current row at
        ' load time; TrocaContaContrato rebuilds it for each later bank that has a code.
        ComboCrecMotivoRejeicao = ComboBelvebex.DropDownCrecTipoMovtoRetorno(Sessao, BelvebexConecta.Default.MeuEstilo, cnb, Me)

        ' The rejection grid's ocorrencia column takes its choices from this external dropdown
        ' instead of from fixed value items.
        c1TDBGridCrecMotivoRejeicao.Columns("ocorrencia").DropDown = ComboCrecMotivoRejeicao
        c1TDBGridCrecMotivoRejeicao.Columns("ocorrencia").ValueItems.Translate = True
        c1TDBGridCrecMotivoRejeicao.Splits(0).DisplayColumns("ocorrencia").ButtonAlways = True

        ' Both handlers are attached only after binding and configuration are complete, so row
        ' changes raised during setup do not call VerificaGravacao or TrocaContaContrato.
        AddHandler c1TDBGridContBanco.RowColChange, AddressOf c1TDBGridContBanco_RowColChange
        AddHandler c1TDBGridContBancoLayoutPadrao.OnAddNew, AddressOf c1TDBGridContBancoLayoutPadrao_OnAddNew

        ' Replaces the unfiltered load of the detail tables with the rows of the current bank.
        TrocaContaContrato()

    End Sub

    ''' <summary>
    ''' RowColChange also fires on column moves. Comparing LastRow with the current Row limits the
    ''' work to real row changes. For example, moving from column 1 to column 3 on row 2 gives
    ''' LastRow 2 and Row 2, so nothing happens.
    ''' </summary>
    Private Sub c1TDBGridContBanco_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs)
        If Not e.LastRow = c1TDBGridContBanco.Row() Then
            VerificaGravacao()
            ' VerificaGravacao runs first because the Clear calls in TrocaContaContrato discard
            ' any unsaved detail rows of the bank being left.
            TrocaContaContrato()
        End If
    End Sub

    ''' <summary>
    ''' Refills each of the eight detail tables for the bank in column 0 of the bank grid's current
    ''' row. Each table is cleared, its adapter parameter is set to that code, and the adapter fills
    ''' the table again. A failure shows a message and the next table is still loaded. Finally the
    ''' ocorrencia dropdown is rebuilt for that bank.
    ''' </summary>
    Private Sub TrocaContaContrato()

        ' Primeiro limpa as tabelas
        ' ===================================================================================================
        ds.Tables("cont_banco_layout_padrao").Clear()
        Try
            ' Filtra a tabela com o dado da tabela mestre
            ' ===================================================================================================
            adapterContBancoLayoutPadrao.SelectCommand.Parameters(":banco").Value = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
            ' Fill reuses the parameter value just set; Preenche also reuses it later, so a
            ' refresh keeps the last selected bank's filter.
            adapterContBancoLayoutPadrao.Fill(ds, "cont_banco_layout_padrao")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela cont_banco_layout_padrao. " & ex.ToString())
        End Try

        ' The same clear, set and fill sequence follows for each remaining table, each step
        ' guarded separately.
        ds.Tables("cont_especie_titulo").Clear()
        Try
            adapterContEspecieTitulo.SelectCommand.Parameters(":banco").Value = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
            adapterContEspecieTitulo.Fill(ds, "cont_especie_titulo")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela cont_especie_titulo. " & ex.ToString())
        End Try

        ds.Tables("cont_movto_remessa").Clear()
        Try
            adapterContMovtoRemessa.SelectCommand.Parameters(":banco").Value = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
            adapterContMovtoRemessa.Fill(ds, "cont_movto_remessa")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela cont_movto_remessa. " & ex.ToString())
        End Try

        ds.Tables("crec_tipo_movto_retorno").Clear()
        Try
            adapterCrecTipoMovtoRetorno.SelectCommand.Parameters(":cnb").Value = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
            adapterCrecTipoMovtoRetorno.Fill(ds, "crec_tipo_movto_retorno")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela crec_tipo_movto_retorno. " & ex.ToString())
        End Try

        ds.Tables("crec_tipo_ocorrencia_retorno").Clear()
        Try
            adapterCrecTipoOcorrenciaRetorno.SelectCommand.Parameters(":cnb").Value = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
            adapterCrecTipoOcorrenciaRetorno.Fill(ds, "crec_tipo_ocorrencia_retorno")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela crec_tipo_ocorrencia_retorno. " & ex.ToString())
        End Try

        ds.Tables("cpag_bordero_tipo_movto").Clear()
        Try
            adapterCpagBorderoTipoMovto.SelectCommand.Parameters(":banco").Value = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
            adapterCpagBorderoTipoMovto.Fill(ds, "cpag_bordero_tipo_movto")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela cpag_bordero_tipo_movto. " & ex.ToString())
        End Try

        ds.Tables("cpag_tipo_ocorrencia_retorno").Clear()
        Try
            adapterCpagTipoOcorrenciaRetorno.SelectCommand.Parameters(":cnb").Value = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
            adapterCpagTipoOcorrenciaRetorno.Fill(ds, "cpag_tipo_ocorrencia_retorno")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela cpag_tipo_ocorrencia_retorno. " & ex.ToString())
        End Try

        ds.Tables("crec_motivo_rejeicao").Clear()
        Try
            adapterCrecMotivoRejeicao.SelectCommand.Parameters(":cnb").Value = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
            adapterCrecMotivoRejeicao.Fill(ds, "crec_motivo_rejeicao")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela crec_motivo_rejeicao. " & ex.ToString())
        End Try

        ' A new bank row that has not been saved has an empty code, because DBNull converts to an
        ' empty string. In that case the dropdown is not rebuilt and keeps the previous bank's
        ' list.
        If c1TDBGridContBanco(c1TDBGridContBanco.Row, 0).ToString.Length > 0 Then
            Dim cnb As Integer = Convert.ToInt32(c1TDBGridContBanco(c1TDBGridContBanco.Row, 0))
            ComboCrecMotivoRejeicao = ComboBelvebex.DropDownCrecTipoMovtoRetorno(Sessao, BelvebexConecta.Default.MeuEstilo, cnb, Me)
            c1TDBGridCrecMotivoRejeicao.Columns("ocorrencia").DropDown = ComboCrecMotivoRejeicao
        End If


    End Sub

    ''' <summary>
    ''' Fills every table with whatever parameter values the adapters currently hold. That is DBNull
    ''' at load, and the last bank set by TrocaContaContrato after a refresh, while the cont_banco
    ''' parameter stays DBNull. Each fill has its own Try, so one failing table does not stop the
    ''' rest.
    ''' </summary>
    Private Sub Preenche()
        Try
            ' Fill adds rows to the existing table; BtAtualiza_Click clears every table first so
            ' that a refresh starts from empty tables.
            adapterContBanco.Fill(ds, "cont_banco")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela cont_banco. " & ex.ToString())
        End Try
        Try
            adapterContBancoLayoutPadrao.Fill(ds, "cont_banco_layout_padrao")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela cont_banco_layout_padrao. " & ex.ToString())
        End Try
        Try
            adapterContEspecieTitulo.Fill(ds, "cont_especie_titulo")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela cont_especie_titulo. " & ex.ToString())
        End Try
        Try
            adapterContMovtoRemessa.Fill(ds, "cont_movto_remessa")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela cont_movto_remessa. " & ex.ToString())
        End Try
        Try
            adapterCrecTipoMovtoRetorno.Fill(ds, "crec_tipo_movto_retorno")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela crec_tipo_movto_retorno. " & ex.ToString())
        End Try
        Try
            adapterCrecTipoOcorrenciaRetorno.Fill(ds, "crec_tipo_ocorrencia_retorno")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela crec_tipo_ocorrencia_retorno. " & ex.ToString())
        End Try
        Try
            adapterCpagBorderoTipoMovto.Fill(ds, "cpag_bordero_tipo_movto")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela cpag_bordero_tipo_movto. " & ex.ToString())
        End Try
        Try
            adapterCpagTipoOcorrenciaRetorno.Fill(ds, "cpag_tipo_ocorrencia_retorno")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela cpag_tipo_ocorrencia_retorno. " & ex.ToString())
        End Try
        Try
            adapterCrecMotivoRejeicao.Fill(ds, "crec_motivo_rejeicao")
        Catch ex As Exception
            MessageBox.Show("Houve erro no preenchimento da tabela crec_motivo_rejeicao. " & ex.ToString())
        End Try

    End Sub
    ''' <summary>
    ''' No is the default answer here, so pressing Enter on the prompt does not save.
    ''' </summary>
    Private Sub BtGravar_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim resultado As DialogResult = DialogResult.No

        resultado = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If resultado = DialogResult.Yes Then
            Gravar()
            ' Reloads everything after a successful save so that the generated codes appear in the grids.
            If gravacaoOk Then
                ' Runs only after a successful save; the refresh then reloads the grids from the
                ' database with the codes Gravar assigned.
                BtAtualiza_Click(Nothing, Nothing)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears all nine tables and reloads them with no save prompt, so any edits not yet saved are
    ''' discarded. TrocaContaContrato then filters the detail tables again for the bank row that is
    ''' current after the reload.
    ''' </summary>
    Private Sub BtAtualiza_Click(ByVal sender As Object, ByVal e As EventArgs)

        ds.Tables("crec_motivo_rejeicao").Clear()
        ds.Tables("cont_movto_remessa").Clear()
        ds.Tables("crec_tipo_movto_retorno").Clear()
        ds.Tables("crec_tipo_ocorrencia_retorno").Clear()
        ds.Tables("cpag_bordero_tipo_movto").Clear()
        ds.Tables("cpag_tipo_ocorrencia_retorno").Clear()
        ds.Tables("cont_banco_layout_padrao").Clear()
        ds.Tables("cont_especie_titulo").Clear()
        ds.Tables("cont_banco").Clear()

        Preenche()

        TrocaContaContrato()

    End Sub

    ' Código do banco atual em forma numérica, para uso seguro no texto SQL
    Private Function CodigoBancoSql() As String
        ' Parses the code in column 0 of the current bank row and writes it back with invariant
        ' formatting. For example, "7" becomes "7", while an empty cell or DBNull becomes the
        ' literal NULL. A comparison with NULL matches no row in SQL, so nvl(max(codigo),0)+1 then
        ' yields 1.
        Dim valor As Object = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
        Dim numeroBanco As Decimal
        If Decimal.TryParse(valor.ToString, numeroBanco) Then Return numeroBanco.ToString(CultureInfo.InvariantCulture)
        Return "NULL"
    End Function


    ''' <summary>
    ''' Flushes grid edits and gives a new bank row the next code, max(codigo)+1. It saves
    ''' cont_banco and then copies the current bank code into detail rows whose key is empty. Detail
    ''' rows with an empty codigo are numbered from the database maximum for that bank. Rejection
    ''' rows without a rejeicao abort the save, and the remaining tables are then updated. Only a
    ''' full pass sets gravacaoOk.
    ''' </summary>
    Private Sub Gravar()
        gravacaoOk = False
        AtualizarGrade()
        cm.EndCurrentEdit()
        Dim numero As Decimal = 0
        Try
            ' A new bank row has an empty code cell, and only then is a code generated.
            If c1TDBGridContBanco(c1TDBGridContBanco.Row, 0).ToString.Length < 1 Then
                Classe.Sessao = Sessao
                ' For example, with codes 1 to 4 in cont_banco the query returns 5; on an empty
                ' table nvl turns the NULL maximum into 0, giving 1.
                numero = Classe.RetornaNumero("Select nvl(max(codigo),0)+ 1 from cont_banco ")
                ' Writing through the grid cell puts the new code into the bound cont_banco row
                ' before Update sends it.
                c1TDBGridContBanco(c1TDBGridContBanco.Row, 0) = numero
            End If

            ' The bank row is saved before any detail table, so the detail rows point at a bank
            ' code that is already stored. The following AcceptChanges marks the bank rows
            ' unchanged, so later GetChanges calls no longer report them.
            adapterContBanco.Update(ds.Tables("cont_banco"))
            ds.Tables("cont_banco").AcceptChanges()
            Try
                ' Layout rows only receive the bank code; no codigo is generated for this table.
                ' Errors in this loop are caught with no message and saving continues.
                For n As Integer = 0 To ds.Tables("cont_banco_layout_padrao").Rows.Count - 1
                    If ds.Tables("cont_banco_layout_padrao").Rows(n)("banco").ToString.Length < 1 Then ds.Tables("cont_banco_layout_padrao").Rows(n)("banco") = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
                Next
            Catch
            End Try

            Try
                ' The next code is read once per table for the current bank. For example, with
                ' codes up to 5 stored for that bank and two new rows without a code, the rows get
                ' 6 and 7 in table order.
                numero = Classe.RetornaNumero("Select nvl(max(codigo),0)+ 1 from cont_especie_titulo where banco = " & CodigoBancoSql())
                For n As Integer = 0 To ds.Tables("cont_especie_titulo").Rows.Count - 1
                    If ds.Tables("cont_especie_titulo").Rows(n)("banco").ToString.Length < 1 Then ds.Tables("cont_especie_titulo").Rows(n)("banco") = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
                    If ds.Tables("cont_especie_titulo").Rows(n)("codigo").ToString.Length < 1 Then
                        ds.Tables("cont_especie_titulo").Rows(n)("codigo") = numero
                        ' The counter advances only when a code was assigned, so rows that already
                        ' have codes do not leave gaps.
                        numero = numero + 1
                    End If
                Next
            Catch
            End Try

            Try
                numero = Classe.RetornaNumero("Select nvl(max(codigo),0)+ 1 from cont_movto_remessa where banco = " & CodigoBancoSql())
                For n As Integer = 0 To ds.Tables("cont_movto_remessa").Rows.Count - 1
                    If ds.Tables("cont_movto_remessa").Rows(n)("banco").ToString.Length < 1 Then ds.Tables("cont_movto_remessa").Rows(n)("banco") = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
                    If ds.Tables("cont_movto_remessa").Rows(n)("codigo").ToString.Length < 1 Then
                        ds.Tables("cont_movto_remessa").Rows(n)("codigo") = numero
                        numero = numero + 1
                    End If
                Next
            Catch
            End Try

            Try
                ' Return-movement and occurrence tables key the bank by cnb instead of banco but
                ' follow the same numbering.
                numero = Classe.RetornaNumero("Select nvl(max(codigo),0)+ 1 from crec_tipo_movto_retorno where cnb = " & CodigoBancoSql())
                For n As Integer = 0 To ds.Tables("crec_tipo_movto_retorno").Rows.Count - 1
                    If ds.Tables("crec_tipo_movto_retorno").Rows(n)("cnb").ToString.Length < 1 Then ds.Tables("crec_tipo_movto_retorno").Rows(n)("cnb") = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
                    If ds.Tables("crec_tipo_movto_retorno").Rows(n)("codigo").ToString.Length < 1 Then
                        ds.Tables("crec_tipo_movto_retorno").Rows(n)("codigo") = numero
                        numero = numero + 1
                    End If
                Next
            Catch
            End Try

            Try
                numero = Classe.RetornaNumero("Select nvl(max(codigo),0)+ 1 from crec_tipo_ocorrencia_retorno where cnb = " & CodigoBancoSql())
                For n As Integer = 0 To ds.Tables("crec_tipo_ocorrencia_retorno").Rows.Count - 1
                    If ds.Tables("crec_tipo_ocorrencia_retorno").Rows(n)("cnb").ToString.Length < 1 Then ds.Tables("crec_tipo_ocorrencia_retorno").Rows(n)("cnb") = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
                    If ds.Tables("crec_tipo_ocorrencia_retorno").Rows(n)("codigo").ToString.Length < 1 Then
                        ds.Tables("crec_tipo_ocorrencia_retorno").Rows(n)("codigo") = numero
                        numero = numero + 1
                    End If
                Next
            Catch
            End Try

            Try
                numero = Classe.RetornaNumero("Select nvl(max(codigo),0)+ 1 from cpag_bordero_tipo_movto where banco = " & CodigoBancoSql())
                For n As Integer = 0 To ds.Tables("cpag_bordero_tipo_movto").Rows.Count - 1
                    If ds.Tables("cpag_bordero_tipo_movto").Rows(n)("banco").ToString.Length < 1 Then ds.Tables("cpag_bordero_tipo_movto").Rows(n)("banco") = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
                    If ds.Tables("cpag_bordero_tipo_movto").Rows(n)("codigo").ToString.Length < 1 Then
                        ds.Tables("cpag_bordero_tipo_movto").Rows(n)("codigo") = numero
                        numero = numero + 1
                    End If
                Next
            Catch
            End Try

            Try
                numero = Classe.RetornaNumero("Select nvl(max(codigo),0)+ 1 from cpag_tipo_ocorrencia_retorno where cnb = " & CodigoBancoSql())
                For n As Integer = 0 To ds.Tables("cpag_tipo_ocorrencia_retorno").Rows.Count - 1
                    If ds.Tables("cpag_tipo_ocorrencia_retorno").Rows(n)("cnb").ToString.Length < 1 Then ds.Tables("cpag_tipo_ocorrencia_retorno").Rows(n)("cnb") = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
                    If ds.Tables("cpag_tipo_ocorrencia_retorno").Rows(n)("codigo").ToString.Length < 1 Then
                        ds.Tables("cpag_tipo_ocorrencia_retorno").Rows(n)("codigo") = numero
                        numero = numero + 1
                    End If
                Next
            Catch
            End Try

            Try
                ' Rejection rows get the bank code but no generated code; rejeicao must be typed
                ' by the user.
                For n As Integer = 0 To ds.Tables("crec_motivo_rejeicao").Rows.Count - 1
                    If ds.Tables("crec_motivo_rejeicao").Rows(n)("cnb").ToString.Length < 1 Then ds.Tables("crec_motivo_rejeicao").Rows(n)("cnb") = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
                    If ds.Tables("crec_motivo_rejeicao").Rows(n)("rejeicao").ToString.Length < 1 Then
                        MessageBox.Show("Você precisa informar o código da rejeição. O cadastro não foi salvo.")
                        ' Leaving here keeps gravacaoOk False and sends none of the detail tables.
                        ' cont_banco was already updated, and the codes assigned above stay on the
                        ' in-memory rows.
                        Exit Sub
                    End If
                Next
            Catch
            End Try


            ' Detail tables are written in this fixed order. An exception from any Update jumps to
            ' the outer Catch with gravacaoOk still False, and the tables after it are not
            ' attempted.
            adapterContBancoLayoutPadrao.Update(ds.Tables("cont_banco_layout_padrao"))
            adapterContEspecieTitulo.Update(ds.Tables("cont_especie_titulo"))
            adapterContMovtoRemessa.Update(ds.Tables("cont_movto_remessa"))
            adapterCrecTipoMovtoRetorno.Update(ds.Tables("crec_tipo_movto_retorno"))
            adapterCrecTipoOcorrenciaRetorno.Update(ds.Tables("crec_tipo_ocorrencia_retorno"))
            adapterCpagBorderoTipoMovto.Update(ds.Tables("cpag_bordero_tipo_movto"))
            adapterCpagTipoOcorrenciaRetorno.Update(ds.Tables("cpag_tipo_ocorrencia_retorno"))
            adapterCrecMotivoRejeicao.Update(ds.Tables("crec_motivo_rejeicao"))

            ' After this, GetChanges in VerificaGravacao no longer reports the saved detail rows,
            ' so closing the form does not prompt again.
            ds.Tables("cont_banco_layout_padrao").AcceptChanges()
            ds.Tables("cont_especie_titulo").AcceptChanges()
            ds.Tables("cont_movto_remessa").AcceptChanges()
            ds.Tables("crec_tipo_movto_retorno").AcceptChanges()
            ds.Tables("crec_tipo_ocorrencia_retorno").AcceptChanges()
            ds.Tables("cpag_bordero_tipo_movto").AcceptChanges()
            ds.Tables("cpag_tipo_ocorrencia_retorno").AcceptChanges()
            ds.Tables("crec_motivo_rejeicao").AcceptChanges()
            gravacaoOk = True
            MessageBox.Show("Cadastro salvo com sucesso")
        Catch ex As Exception
            MessageBox.Show("Houve erro: " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' UpdateData commits the cell being edited in each grid to its bound row. Gravar and
    ''' VerificaGravacao call this before EndCurrentEdit and GetChanges so that typed values are
    ''' included.
    ''' </summary>
    Private Sub AtualizarGrade()
        c1TDBGridContBanco.UpdateData()
        c1TDBGridContBancoLayoutPadrao.UpdateData()
        c1TDBGridContEspecieTitulo.UpdateData()
        c1TDBGridContMovtoRemessa.UpdateData()
        c1TDBGridCrecTipoMovtoRetorno.UpdateData()
        c1TDBGridCrecTipoOcorrenciaRetorno.UpdateData()
        c1TDBGridCpagBorderoTipoMovto.UpdateData()
        c1TDBGridCpagTipoOcorrenciaRetorno.UpdateData()
        c1TDBGridCrecMotivoRejeicao.UpdateData()
    End Sub


    Private Sub ImgLogomarca_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Clearing FileName first means a cancelled dialog leaves it empty, so the logo is left
        ' unchanged.
        DialogoBox.FileName = ""
        DialogoBox.Filter = "Arquivos de Imagem |*.png;*.bmp;*.gif;*.jpg;*.jpeg;|Arquivos .png|*.png|Arquivos .bmp|*.bmp|Arquivos .gif|*.gif|Arquivos jpg|*.jpg"
        DialogoBox.ShowDialog()
        If DialogoBox.FileName.ToString.Length > 0 Then
            Dim imagemAnterior As Image = ImgLogomarca.Image
            ' The file is read fully into memory and decoded from a MemoryStream, so the image
            ' does not depend on the file remaining open.
            ImgLogomarca.Image = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(DialogoBox.FileName.ToString)))
            ' The replaced image is disposed only after the new one is assigned to the control.
            If imagemAnterior IsNot Nothing Then imagemAnterior.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' When the layout grid adds a row, its first column gets the current bank code and its second
    ''' column gets 240. UpdateData then commits both values to the new row.
    ''' </summary>
    Private Sub c1TDBGridContBancoLayoutPadrao_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)
        c1TDBGridContBancoLayoutPadrao(c1TDBGridContBancoLayoutPadrao.Row, 0) = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
        c1TDBGridContBancoLayoutPadrao(c1TDBGridContBancoLayoutPadrao.Row, 1) = 240
        c1TDBGridContBancoLayoutPadrao.UpdateData()
    End Sub

    Private Sub NavContBancoLayoutPadrao_ButtonClick(ByVal sender As Object, ByVal e As C1.Win.C1InputPanel.InputNavigatorClickEventArgs)

        If e.Button = C1.Win.C1InputPanel.InputNavigatorButton.AddNew Then
            ' The navigator's AddNew moves to the last grid row and writes the same two values as
            ' OnAddNew; they are committed later by AtualizarGrade during a save.
            c1TDBGridContBancoLayoutPadrao.Row = c1TDBGridContBancoLayoutPadrao.RowCount - 1
            c1TDBGridContBancoLayoutPadrao(c1TDBGridContBancoLayoutPadrao.Row, 0) = c1TDBGridContBanco(c1TDBGridContBanco.Row, 0)
            c1TDBGridContBancoLayoutPadrao(c1TDBGridContBancoLayoutPadrao.Row, 1) = 240
        End If
    End Sub

    ''' <summary>
    ''' Asks to save, then disposes the DataSet. Closing is cancelled only when the save fails.
    ''' </summary>
    Private Sub FormBanco_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Reset before each close attempt because VerificaGravacao changes the flag only when the
        ' user chooses to save or an exception occurs.
        cancelaFechamento = False
        VerificaGravacao()
        If cancelaFechamento Then
            ' Keeps the form open with its data so the user can correct the problem and try again.
            e.Cancel = True
            Exit Sub
        End If
        ' The DataSet is disposed only once closing actually goes ahead.
        ds.Dispose()
    End Sub

    Private Sub FormBanco_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        ' Disposes the form once it has closed; the Default property's own FormClosed handler
        ' clears the shared instance.
        MyBase.Dispose()
    End Sub

#Region "Relatórios"
    ''' <summary>
    ''' Each print button passes one grid, the company and branch codes and the program title to
    ''' Classe.ImprimeGrade, so what is printed is what that grid currently holds.
    ''' </summary>
    Private Sub BtImprimirLayoutCobranca_Click(ByVal sender As Object, ByVal e As EventArgs)
        Classe.ImprimeGrade(c1TDBGridContBancoLayoutPadrao, _empresa, _filial, tituloPrograma, True)
    End Sub

    Private Sub BtImprimirEspecieTitulos_Click(ByVal sender As Object, ByVal e As EventArgs)
        Classe.ImprimeGrade(c1TDBGridContEspecieTitulo, _empresa, _filial, tituloPrograma, True)
    End Sub

    Private Sub BtImprimirMovtoRemessa_Click(ByVal sender As Object, ByVal e As EventArgs)
        Classe.ImprimeGrade(c1TDBGridContMovtoRemessa, _empresa, _filial, tituloPrograma, True)
    End Sub

    Private Sub BtImprimirMovtoRetornoReceber_Click(ByVal sender As Object, ByVal e As EventArgs)
        Classe.ImprimeGrade(c1TDBGridCrecTipoMovtoRetorno, _empresa, _filial, tituloPrograma, True)
    End Sub

    Private Sub BtImprimirOcorrenciaRetornoReceber_Click(ByVal sender As Object, ByVal e As EventArgs)
        Classe.ImprimeGrade(c1TDBGridCrecTipoOcorrenciaRetorno, _empresa, _filial, tituloPrograma, True)
    End Sub

    Private Sub BtImprimirMotivoRejeicao_Click(ByVal sender As Object, ByVal e As EventArgs)
        Classe.ImprimeGrade(c1TDBGridCrecMotivoRejeicao, _empresa, _filial, tituloPrograma, True)
    End Sub

    ''' <summary>
    ''' This button prints the cpag_bordero_tipo_movto grid.
    ''' </summary>
    Private Sub BtImprimirMvtoRetornoPagar_Click(ByVal sender As Object, ByVal e As EventArgs)
        Classe.ImprimeGrade(c1TDBGridCpagBorderoTipoMovto, _empresa, _filial, tituloPrograma, True)
    End Sub

    Private Sub BtImprimirOcorrenciaRetornoPagar_Click(ByVal sender As Object, ByVal e As EventArgs)
        Classe.ImprimeGrade(c1TDBGridCpagTipoOcorrenciaRetorno, _empresa, _filial, tituloPrograma, True)
    End Sub

#End Region

End Class
