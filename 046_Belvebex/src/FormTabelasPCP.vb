' Provides one maintenance screen for fifteen lookup tables. Each table has an Oracle data
' adapter, a table in the shared DataSet ds, a grid and a navigator. On load, the adapters are
' built and their select parameters set, Preenche fills every table, and only if all fills worked
' are the grids created, bound and laid out. Edits stay in ds until Gravar pushes each table
' through its adapter and reloads everything. The flag sair carries a load failure from Preenche
' to the load routine and to the close-time save check. On close, VerificaGravacao can ask to save
' pending changes and can keep the form open.
Imports System.Data.OracleClient
Imports ClasseBelvebex

Public Class FormTabelasPCP

    ''' <summary>
    ''' Holds the single instance handed out by Default; it is cleared on FormClosed, so the next
    ''' access builds a fresh form.
    ''' </summary>
    Private Shared defaultInstance As FormTabelasPCP

    ''' <summary>
    ''' Helper object that receives the session and supplies grids, panel styles and field hiding;
    ''' it is public, so other code can reach it through the form.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    ''' <summary>
    ''' Factory for the adapters: each call below returns an OracleDataAdapter whose SelectCommand
    ''' carries the named parameters set in the load routine.
    ''' </summary>
    Private SEngenharia As New SEngenharia.SEngenharia

    ''' <summary>
    ''' One adapter per table; the same adapter fills its table in Preenche and writes it back in
    ''' Gravar, so both must use the table name it was paired with.
    ''' </summary>
    Dim adapterEngeAplicacao As OracleDataAdapter
    Dim adapterEngeTipoProtecao As OracleDataAdapter
    Dim adapterEngeLaudoInspecao As OracleDataAdapter
    Dim adapterEngeMedidas As OracleDataAdapter
    Dim adapterEngeNaoConformidade As OracleDataAdapter
    Dim adapterEngeOpSituacao As OracleDataAdapter
    Dim adapterEngeParaMotivo As OracleDataAdapter
    Dim adapterEngeDefeito As OracleDataAdapter
    Dim adapterEngeSolucao As OracleDataAdapter
    Dim adapterEngeAcaoPreventiva As OracleDataAdapter
    Dim adapterEngeDesenhista As OracleDataAdapter
    Dim adapterEngeDisposicao As OracleDataAdapter
    Dim adapterEngeMaterialTipo As OracleDataAdapter
    Dim adapterEngeGrauDificuldade As OracleDataAdapter
    Dim adapterComlAmbientes As OracleDataAdapter

    ''' <summary>
    ''' One grid per table, created at run time in the load routine; they stay Nothing when loading
    ''' fails, which is why VerificaGravacao checks sair before touching them.
    ''' </summary>
    Dim C1TDBGridEngeAplicacao As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim C1TDBGridEngeTipoProtecao As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim C1TDBGridEngeLaudoInspecao As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim C1TDBGridEngeMedidas As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim C1TDBGridEngeNaoConformidade As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim C1TDBGridEngeOpSituacao As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim C1TDBGridEngeParaMotivo As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim C1TDBGridEngeDefeito As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim C1TDBGridEngeSolucao As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim C1TDBGridEngeAcaoPreventiva As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim C1TDBGridEngeDesenhista As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim C1TDBGridEngeDisposicao As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim C1TDBGridEngeMaterialTipo As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim C1TDBGridEngeGrauDificuldade As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim C1TDBGridComlAmbientes As C1.Win.C1TrueDBGrid.C1TrueDBGrid

    ''' <summary>
    ''' Scratch reference to the display columns of whichever grid is being laid out; it is
    ''' reassigned before each grid's widths are set.
    ''' </summary>
    Dim Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection

    ''' <summary>
    ''' Shared by every adapter, grid and navigator; each table is looked up here by its string
    ''' name, so a name must be spelled the same in Fill, SetDataBinding, Clear and Update.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Style code read from the connection settings when the form is constructed and passed to
    ''' every grid and panel creation call.
    ''' </summary>
    Public MeuEstilo As Decimal = BelvebexConecta.Default.MeuEstilo
    ''' <summary>
    ''' Becomes True when any table fails to fill; while True, the load routine stops before
    ''' building grids and the save prompt on close is skipped.
    ''' </summary>
    Dim sair As Boolean
    ''' <summary>
    ''' Set by VerificaGravacao when saving on close fails, so FormClosing keeps the form open.
    ''' </summary>
    Dim cancelaFechamento As Boolean

    ''' <summary>
    ''' Lazily creates the shared form on first access and hooks its FormClosed so that a closed,
    ''' disposed form is never handed out again.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormTabelasPCP
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New FormTabelasPCP()
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If
            Return defaultInstance
        End Get
    End Property

    ''' <summary>
    ''' Runs when the shared instance closes; clearing the field makes the next call to Default
    ''' create a new form instead of returning the disposed one.
    ''' </summary>
    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

    ''' <summary>
    ''' Close-time check: pushes pending grid edits into ds, then offers to save only if ds holds
    ''' changes. When sair is True the grids may never have been built, so the whole check is
    ''' skipped.
    ''' </summary>
    Private Sub VerificaGravacao()
        If sair = False Then
            Dim r As DialogResult = DialogResult.No
            Dim ds_alterado As DataSet = Nothing

            ' UpdateData commits the cell still being edited in each grid to its row; without it,
            ' an edit in progress would not appear in GetChanges and no prompt would be shown.
            AtualizarGrade()
            Try
                ' GetChanges returns Nothing when no row in any table was added, modified or
                ' deleted, so an untouched form closes without asking.
                ds_alterado = ds.GetChanges
                If Not ds_alterado Is Nothing Then
                    ' Yes is the default button here, unlike the save button's prompt, so pressing
                    ' Enter on close saves.
                    r = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If r = DialogResult.Yes Then
                        Gravar()
                    End If
                End If
            Catch err As Exception
                ' A failure while saving is shown and the form stays open, so unsaved rows are
                ' kept.
                cancelaFechamento = True
                MessageBox.Show(err.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Load-time setup, in this order: session and field hiding, adapter creation with parameters,
    ''' filling, then grid construction and binding. Binding needs the tables that Fill creates, so
    ''' Preenche must run before any SetDataBinding.
    ''' </summary>
    Private Sub FormTabelasPCP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The session must be assigned before the adapter calls below, since each of them receives
        ' Classe.Sessao.
        Classe.Sessao = BelvebexConecta.Default.Sessao
        Classe.EsconderCampos(1559, Me)

        adapterEngeAplicacao = SEngenharia.ENGE_APLICACAO(Classe.Sessao)
        ' Each adapter's :codigo parameter (:ambiente for the last one) is given a database null
        ' before the fill; no specific key is supplied at any point in this form.
        adapterEngeAplicacao.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterEngeTipoProtecao = SEngenharia.ENGE_TIPO_PROTECAO(Classe.Sessao)
        adapterEngeTipoProtecao.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterEngeLaudoInspecao = SEngenharia.ENGE_LAUDO_INSPECAO(Classe.Sessao)
        ' Only the adapters whose query takes :empresa get the current company code; the same code
        ' is written into new rows by the OnAddNew handlers, so loaded and added rows belong to
        ' one company.
        adapterEngeLaudoInspecao.SelectCommand.Parameters(":empresa").Value = BelvebexConecta.Default.CodigoEmpresa
        adapterEngeLaudoInspecao.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterEngeMedidas = SEngenharia.ENGE_MEDIDAS(Classe.Sessao)
        adapterEngeMedidas.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterEngeNaoConformidade = SEngenharia.ENGE_NAO_CONFORMIDADE(Classe.Sessao)
        adapterEngeNaoConformidade.SelectCommand.Parameters(":empresa").Value = BelvebexConecta.Default.CodigoEmpresa
        adapterEngeNaoConformidade.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterEngeOpSituacao = SEngenharia.ENGE_OP_SITUACAO(Classe.Sessao)
        adapterEngeOpSituacao.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterEngeParaMotivo = SEngenharia.ENGE_PARADA_MOTIVO(Classe.Sessao)
        adapterEngeParaMotivo.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterEngeDefeito = SEngenharia.ENGE_DEFEITO(Classe.Sessao)
        adapterEngeDefeito.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterEngeDesenhista = SEngenharia.ENGE_DESENHISTA(Classe.Sessao)
        adapterEngeDesenhista.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterEngeSolucao = SEngenharia.ENGE_SOLUCAO(Classe.Sessao)
        adapterEngeSolucao.SelectCommand.Parameters(":empresa").Value = BelvebexConecta.Default.CodigoEmpresa
        adapterEngeSolucao.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterEngeAcaoPreventiva = SEngenharia.ENGE_ACAO_PREVENTIVA(Classe.Sessao)
        adapterEngeAcaoPreventiva.SelectCommand.Parameters(":empresa").Value = BelvebexConecta.Default.CodigoEmpresa
        adapterEngeAcaoPreventiva.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterEngeDisposicao = SEngenharia.ENGE_DISPOSICAO(Classe.Sessao)
        adapterEngeDisposicao.SelectCommand.Parameters(":empresa").Value = BelvebexConecta.Default.CodigoEmpresa
        adapterEngeDisposicao.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterEngeMaterialTipo = SEngenharia.ENGE_MATERIAL_TIPO(Classe.Sessao)
        adapterEngeMaterialTipo.SelectCommand.Parameters(":empresa").Value = BelvebexConecta.Default.CodigoEmpresa
        adapterEngeMaterialTipo.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterEngeGrauDificuldade = SEngenharia.ENGE_GRAU_DIFICULDADE(Classe.Sessao)
        adapterEngeGrauDificuldade.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterComlAmbientes = SEngenharia.COML_AMBIENTES(Classe.Sessao)
        adapterComlAmbientes.SelectCommand.Parameters(":empresa").Value = BelvebexConecta.Default.CodigoEmpresa
        adapterComlAmbientes.SelectCommand.Parameters(":ambiente").Value = DBNull.Value


        ' Fills every table; any failure sets sair, which the check just below acts on.
        Preenche()

        ' Leaves before the grids are built. Exit Sub keeps the grid setup below from running on a
        ' closing form.
        If sair = True Then
            ' Closed once Load has returned: a form disposed inside Load cannot finish showing.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If

        ' Each grid comes from the helper in the chosen style and is placed in its own panel; the
        ' panel names do not always match the grid names (situacao/op, motivo/parada,
        ' material/tipo).
        C1TDBGridEngeAplicacao = Classe.CriaGrade(MeuEstilo)
        c1PainelGradeAplicacao.Controls.Add(C1TDBGridEngeAplicacao)

        C1TDBGridEngeTipoProtecao = Classe.CriaGrade(MeuEstilo)
        c1PainelGradeTipoProtecao.Controls.Add(C1TDBGridEngeTipoProtecao)

        C1TDBGridEngeLaudoInspecao = Classe.CriaGrade(MeuEstilo)
        c1PainelGradeLaudoInspecao.Controls.Add(C1TDBGridEngeLaudoInspecao)

        C1TDBGridEngeMedidas = Classe.CriaGrade(MeuEstilo)
        c1PainelGradeMedidas.Controls.Add(C1TDBGridEngeMedidas)

        C1TDBGridEngeNaoConformidade = Classe.CriaGrade(MeuEstilo)
        c1PainelGradeNaoConformidade.Controls.Add(C1TDBGridEngeNaoConformidade)

        C1TDBGridEngeOpSituacao = Classe.CriaGrade(MeuEstilo)
        c1PainelGradeSituacaoOp.Controls.Add(C1TDBGridEngeOpSituacao)

        C1TDBGridEngeParaMotivo = Classe.CriaGrade(MeuEstilo)
        c1PainelGradeMotivoParada.Controls.Add(C1TDBGridEngeParaMotivo)

        C1TDBGridEngeDefeito = Classe.CriaGrade(MeuEstilo)
        c1PainelGradeDefeito.Controls.Add(C1TDBGridEngeDefeito)

        C1TDBGridEngeSolucao = Classe.CriaGrade(MeuEstilo)
        c1PainelGradeSolucao.Controls.Add(C1TDBGridEngeSolucao)

        C1TDBGridEngeAcaoPreventiva = Classe.CriaGrade(MeuEstilo)
        c1PainelGradeAcaoPreventiva.Controls.Add(C1TDBGridEngeAcaoPreventiva)

        C1TDBGridEngeDesenhista = Classe.CriaGrade(MeuEstilo)
        c1PainelGradeDesenhista.Controls.Add(C1TDBGridEngeDesenhista)

        C1TDBGridEngeDisposicao = Classe.CriaGrade(MeuEstilo)
        c1PainelGradeDisposicao.Controls.Add(C1TDBGridEngeDisposicao)

        C1TDBGridEngeMaterialTipo = Classe.CriaGrade(MeuEstilo)
        c1PainelGradeMaterial.Controls.Add(C1TDBGridEngeMaterialTipo)

        ' Only these four panels get the helper's visual style; the other panels keep whatever
        ' style they already have.
        c1PainelAplicacao.VisualStyle = Classe.EstiloPainel(MeuEstilo)
        c1PainelProtecaoProduto.VisualStyle = Classe.EstiloPainel(MeuEstilo)

        c1painelGrauDificuldade.VisualStyle = Classe.EstiloPainel(MeuEstilo)
        C1TDBGridEngeGrauDificuldade = Classe.CriaGrade(MeuEstilo)
        c1painelGradeGrauDificuldade.Controls.Add(C1TDBGridEngeGrauDificuldade)

        painelComlAmbientes.VisualStyle = Classe.EstiloPainel(MeuEstilo)
        C1TDBGridComlAmbientes = Classe.CriaGrade(MeuEstilo)
        painelGradeComlAmbientes.Controls.Add(C1TDBGridComlAmbientes)

        ' OnAddNew fires when the user starts a new row in a grid; these handlers prefill columns
        ' the user cannot see or should not have to type. Material type also gets AfterColUpdate
        ' to keep its inactive date in step with the active flag.
        AddHandler C1TDBGridEngeLaudoInspecao.OnAddNew, AddressOf c1TDBGridEngeLaudoInspecao_OnAddNew
        AddHandler C1TDBGridEngeNaoConformidade.OnAddNew, AddressOf c1TDBGridEngeNaoConformidade_OnAddNew
        AddHandler C1TDBGridEngeSolucao.OnAddNew, AddressOf c1TDBGridEngeSolucao_OnAddNew
        AddHandler C1TDBGridEngeAcaoPreventiva.OnAddNew, AddressOf c1TDBGridEngeAcaoPreventiva_OnAddNew
        AddHandler C1TDBGridEngeDisposicao.OnAddNew, AddressOf c1TDBGridEngeDisposicao_OnAddNew
        AddHandler C1TDBGridEngeAplicacao.OnAddNew, AddressOf c1TDBGridEngeAplicacao_OnAddNew
        AddHandler C1TDBGridEngeDesenhista.OnAddNew, AddressOf c1TDBGridEngeDesenhista_OnAddNew
        AddHandler C1TDBGridEngeMaterialTipo.OnAddNew, AddressOf c1TDBGridEngeMaterialTipo_OnAddNew
        AddHandler C1TDBGridEngeMaterialTipo.AfterColUpdate, AddressOf c1TDBGridEngeMaterialTipo_AfterColUpdate
        AddHandler C1TDBGridComlAmbientes.OnAddNew, AddressOf c1TDBGridComlAmbientes_OnAddNew

        '**************************************************************************************************************************
        '*************************************** Aqui começam as definições das grades ********************************************
        '**************************************************************************************************************************

        '----------------------------------------Aplicação-------------------------------------------
        C1TDBGridEngeAplicacao.SetDataBinding(ds, "enge_aplicacao")
        ' The navigator is bound to the same dataset and table as its grid, so both follow the
        ' same current row for that table.
        NavEnge_aplicacao.SetDataBinding(ds, "enge_aplicacao")
        ' Captions replace the database column names in the header; the column keys must match the
        ' names returned by the adapter's query, or the lookup fails at run time.
        C1TDBGridEngeAplicacao.Columns("codigo").Caption = "Código"
        C1TDBGridEngeAplicacao.Columns("descricao").Caption = "Descrição"
        C1TDBGridEngeAplicacao.Columns("ativo").Caption = "Ativo"
        ' Display widths live on the split's display columns, not on the data columns, hence the
        ' switch to Splits(0).
        Cols = C1TDBGridEngeAplicacao.Splits(0).DisplayColumns
        ' Stretches the last visible column to fill the grid's remaining width.
        C1TDBGridEngeAplicacao.ExtendRightColumn = True
        Cols("codigo").Width = 80
        Cols("descricao").Width = 250
        Cols("ativo").Width = 80
        ' A locked key column cannot be typed into from the grid.
        Cols("codigo").Locked = True
        ' Shows Sim and Não in a combo box while the row still stores S and N; Translate does the
        ' mapping both ways, and Clear drops any items left from an earlier layout.
        With C1TDBGridEngeAplicacao.Columns("ativo").ValueItems
            .Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
            .Values.Clear()
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
            .Translate = True
        End With
        ' Keeps the combo's drop-down button visible on every row, not only on the cell being
        ' edited.
        C1TDBGridEngeAplicacao.Splits(0).DisplayColumns("ativo").ButtonAlways = True

        '-------------------------------------Proteção do produto------------------------------------
        C1TDBGridEngeTipoProtecao.SetDataBinding(ds, "enge_tipo_protecao")
        NavEnge_tipo_protecao.SetDataBinding(ds, "enge_tipo_protecao")
        C1TDBGridEngeTipoProtecao.Columns("codigo").Caption = "Código"
        C1TDBGridEngeTipoProtecao.Columns("descricao").Caption = "Descrição"
        Cols = C1TDBGridEngeTipoProtecao.Splits(0).DisplayColumns
        C1TDBGridEngeTipoProtecao.ExtendRightColumn = True
        Cols("codigo").Width = 80
        Cols("descricao").Width = 250
        Cols("codigo").Locked = True

        '-------------------------------------Laudo inspeção-------------------------------------------
        C1TDBGridEngeLaudoInspecao.SetDataBinding(ds, "enge_laudo_inspecao")
        NavEnge_laudo_inspecao.SetDataBinding(ds, "enge_laudo_inspecao")
        C1TDBGridEngeLaudoInspecao.Columns("codigo").Caption = "Código"
        C1TDBGridEngeLaudoInspecao.Columns("descricao").Caption = "Descrição"
        Cols = C1TDBGridEngeLaudoInspecao.Splits(0).DisplayColumns
        C1TDBGridEngeLaudoInspecao.ExtendRightColumn = True
        Cols("codigo").Width = 80
        Cols("descricao").Width = 250
        ' The company column is hidden because the OnAddNew handler fills it; the grids for
        ' nonconformity, solution, preventive action, disposition, material type and environments
        ' do the same.
        Cols("empresa").Visible = False
        Cols("codigo").Locked = True

        '--------------------------------------------Medidas--------------------------------------------
        C1TDBGridEngeMedidas.SetDataBinding(ds, "enge_medidas")
        NavEnge_medidas.SetDataBinding(ds, "enge_medidas")
        C1TDBGridEngeMedidas.Columns("codigo").Caption = "Código"
        C1TDBGridEngeMedidas.Columns("descricao").Caption = "Descrição"
        Cols = C1TDBGridEngeMedidas.Splits(0).DisplayColumns
        C1TDBGridEngeMedidas.ExtendRightColumn = True
        Cols("codigo").Width = 80
        Cols("descricao").Width = 250
        Cols("codigo").Locked = True


        '-------------------------------------Não conformidade----------------------------------------
        C1TDBGridEngeNaoConformidade.SetDataBinding(ds, "enge_nao_conformidade")
        NavEnge_nao_conformidade.SetDataBinding(ds, "enge_nao_conformidade")
        C1TDBGridEngeNaoConformidade.Columns("codigo").Caption = "Código"
        C1TDBGridEngeNaoConformidade.Columns("descricao").Caption = "Descrição"
        Cols = C1TDBGridEngeNaoConformidade.Splits(0).DisplayColumns
        C1TDBGridEngeNaoConformidade.ExtendRightColumn = True
        Cols("codigo").Width = 80
        Cols("descricao").Width = 250
        Cols("codigo").Locked = True
        Cols("empresa").Visible = False


        '--------------------------------------Situação OP-------------------------------------------
        C1TDBGridEngeOpSituacao.SetDataBinding(ds, "enge_op_situacao")
        NavEnge_op_situacao.SetDataBinding(ds, "enge_op_situacao")
        C1TDBGridEngeOpSituacao.Columns("codigo").Caption = "Código"
        C1TDBGridEngeOpSituacao.Columns("descricao").Caption = "Descrição"
        Cols = C1TDBGridEngeOpSituacao.Splits(0).DisplayColumns
        C1TDBGridEngeOpSituacao.ExtendRightColumn = True
        Cols("codigo").Width = 80
        Cols("descricao").Width = 250
        Cols("codigo").Locked = True

        '--------------------------------------Motivo de parada-------------------------------------------
        C1TDBGridEngeParaMotivo.SetDataBinding(ds, "enge_parada_motivo")
        NavEnge_parada_motivo.SetDataBinding(ds, "enge_parada_motivo")
        C1TDBGridEngeParaMotivo.Columns("codigo").Caption = "Código"
        C1TDBGridEngeParaMotivo.Columns("descricao").Caption = "Descrição"
        Cols = C1TDBGridEngeParaMotivo.Splits(0).DisplayColumns
        C1TDBGridEngeParaMotivo.ExtendRightColumn = True
        Cols("codigo").Width = 80
        Cols("descricao").Width = 250
        Cols("codigo").Locked = True

        '--------------------------------------------Defeito-------------------------------------------
        C1TDBGridEngeDefeito.SetDataBinding(ds, "enge_defeito")
        Nav_enge_defeito.SetDataBinding(ds, "enge_defeito")
        C1TDBGridEngeDefeito.Columns("codigo").Caption = "Código"
        C1TDBGridEngeDefeito.Columns("descricao").Caption = "Descrição"
        Cols = C1TDBGridEngeDefeito.Splits(0).DisplayColumns
        C1TDBGridEngeDefeito.ExtendRightColumn = True
        Cols("codigo").Width = 80
        Cols("descricao").Width = 250
        Cols("codigo").Locked = True
        '--------------------------------------------Desenhista-------------------------------------------
        C1TDBGridEngeDesenhista.SetDataBinding(ds, "enge_desenhista")
        Nav_enge_desenhista.SetDataBinding(ds, "enge_desenhista")
        C1TDBGridEngeDesenhista.Columns("codigo").Caption = "Código"
        C1TDBGridEngeDesenhista.Columns("nome").Caption = "Nome"
        C1TDBGridEngeDesenhista.Columns("ativo").Caption = "Ativo"
        Cols = C1TDBGridEngeDesenhista.Splits(0).DisplayColumns
        C1TDBGridEngeDesenhista.ExtendRightColumn = True
        Cols("codigo").Width = 80
        Cols("nome").Width = 250
        Cols("ativo").Width = 80
        With C1TDBGridEngeDesenhista.Columns("ativo").ValueItems
            .Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
            .Values.Clear()
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
            .Translate = True
        End With
        C1TDBGridEngeDesenhista.Splits(0).DisplayColumns("ativo").ButtonAlways = True

        '--------------------------------------------Solução----------------------------------------------
        C1TDBGridEngeSolucao.SetDataBinding(ds, "enge_solucao")
        Nav_enge_solucao.SetDataBinding(ds, "enge_solucao")
        C1TDBGridEngeSolucao.Columns("codigo").Caption = "Código"
        C1TDBGridEngeSolucao.Columns("descricao").Caption = "Descrição"
        Cols = C1TDBGridEngeSolucao.Splits(0).DisplayColumns
        C1TDBGridEngeSolucao.ExtendRightColumn = True
        Cols("codigo").Width = 80
        Cols("descricao").Width = 250
        Cols("codigo").Locked = True
        Cols("empresa").Visible = False

        '--------------------------------------------Ação Preventiva -------------------------------------------
        C1TDBGridEngeAcaoPreventiva.SetDataBinding(ds, "enge_acao_preventiva")
        Nav_enge_acao_preventiva.SetDataBinding(ds, "enge_acao_preventiva")
        C1TDBGridEngeAcaoPreventiva.Columns("codigo").Caption = "Código"
        C1TDBGridEngeAcaoPreventiva.Columns("descricao").Caption = "Descrição"
        Cols = C1TDBGridEngeAcaoPreventiva.Splits(0).DisplayColumns
        C1TDBGridEngeAcaoPreventiva.ExtendRightColumn = True
        Cols("codigo").Width = 80
        Cols("descricao").Width = 250
        Cols("codigo").Locked = True
        Cols("empresa").Visible = False

        '--------------------------------------------Disposição----------------------------------------------
        C1TDBGridEngeDisposicao.SetDataBinding(ds, "enge_disposicao")
        NavEnge_disposicao.SetDataBinding(ds, "enge_disposicao")
        C1TDBGridEngeDisposicao.Columns("codigo").Caption = "Código"
        C1TDBGridEngeDisposicao.Columns("descricao").Caption = "Descrição"
        ' The controle column gets a wider width, centered cells and header, and a three-item
        ' combo whose stored codes are 1, 2 and 3.
        C1TDBGridEngeDisposicao.Columns("controle").Caption = "Controle"
        Cols = C1TDBGridEngeDisposicao.Splits(0).DisplayColumns
        C1TDBGridEngeDisposicao.ExtendRightColumn = True
        Cols("codigo").Width = 80
        Cols("descricao").Width = 250
        Cols("controle").Width = 100
        Cols("codigo").Locked = True
        Cols("empresa").Visible = False
        Cols("controle").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center
        Cols("controle").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center
        With C1TDBGridEngeDisposicao.Columns("controle").ValueItems
            .Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
            .Values.Clear()
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("1", "Retrabalho"))
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("2", "Sucatear"))
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("3", "Aceitar"))
            .Translate = True
        End With
        C1TDBGridEngeDisposicao.Splits(0).DisplayColumns("controle").ButtonAlways = True

        '----------------------------------------Material------------------------------------------
        C1TDBGridEngeMaterialTipo.SetDataBinding(ds, "enge_material_tipo")
        Nav_enge_material_tipo.SetDataBinding(ds, "enge_material_tipo")
        ' Material type carries about forty columns, all given captions here; the aq_mo pair gets
        ' a caption but no width below, so it keeps the grid's default width.
        C1TDBGridEngeMaterialTipo.Columns("codigo").Caption = "Código"
        C1TDBGridEngeMaterialTipo.Columns("descricao").Caption = "Descrição"
        C1TDBGridEngeMaterialTipo.Columns("sequencia").Caption = "Sequência"
        C1TDBGridEngeMaterialTipo.Columns("codigo_internacional").Caption = "Código Internacional"
        C1TDBGridEngeMaterialTipo.Columns("data_inativo").Caption = "Data Inativo"
        C1TDBGridEngeMaterialTipo.Columns("ativo").Caption = "Ativo"
        C1TDBGridEngeMaterialTipo.Columns("dureza").Caption = "Dureza"
        C1TDBGridEngeMaterialTipo.Columns("aq_c_minima").Caption = "An.Quim.C Min"
        C1TDBGridEngeMaterialTipo.Columns("aq_c_maxima").Caption = "An.Quim.C Max"
        C1TDBGridEngeMaterialTipo.Columns("aq_mn_minima").Caption = "An.Quim.Mn Min"
        C1TDBGridEngeMaterialTipo.Columns("aq_mn_maxima").Caption = "An.Quim.Mn Max"
        C1TDBGridEngeMaterialTipo.Columns("aq_si_minima").Caption = "An.Quim.Si Min"
        C1TDBGridEngeMaterialTipo.Columns("aq_si_maxima").Caption = "An.Quim.Si Max"
        C1TDBGridEngeMaterialTipo.Columns("aq_p_minima").Caption = "An.Quim.P Min"
        C1TDBGridEngeMaterialTipo.Columns("aq_p_maxima").Caption = "An.Quim.P Max"
        C1TDBGridEngeMaterialTipo.Columns("aq_s_minima").Caption = "An.Quim.S Min"
        C1TDBGridEngeMaterialTipo.Columns("aq_s_maxima").Caption = "An.Quim.S Max"
        C1TDBGridEngeMaterialTipo.Columns("aq_cr_minima").Caption = "An.Quim.Cr Min"
        C1TDBGridEngeMaterialTipo.Columns("aq_cr_maxima").Caption = "An.Quim.Cr Max"
        C1TDBGridEngeMaterialTipo.Columns("aq_ni_minima").Caption = "An.Quim.Ni Min"
        C1TDBGridEngeMaterialTipo.Columns("aq_ni_maxima").Caption = "An.Quim.Ni Max"
        C1TDBGridEngeMaterialTipo.Columns("aq_mo_minima").Caption = "An.Quim.Mo Min"
        C1TDBGridEngeMaterialTipo.Columns("aq_mo_maxima").Caption = "An.Quim.Mo Max"
        C1TDBGridEngeMaterialTipo.Columns("aq_v_minima").Caption = "An.Quim.V Min"
        C1TDBGridEngeMaterialTipo.Columns("aq_v_maxima").Caption = "An.Quim.V Max"
        C1TDBGridEngeMaterialTipo.Columns("dureza_01_minima").Caption = "Dureza 01 Min"
        C1TDBGridEngeMaterialTipo.Columns("dureza_01_maxima").Caption = "Dureza 01 Max"
        C1TDBGridEngeMaterialTipo.Columns("dureza_02_minima").Caption = "Dureza 02 Min"
        C1TDBGridEngeMaterialTipo.Columns("dureza_02_maxima").Caption = "Dureza 02 Max"
        C1TDBGridEngeMaterialTipo.Columns("dureza_03_minima").Caption = "Dureza 03 Min"
        C1TDBGridEngeMaterialTipo.Columns("dureza_03_maxima").Caption = "Dureza 03 Max"
        C1TDBGridEngeMaterialTipo.Columns("dureza_04_minima").Caption = "Dureza 04 Min"
        C1TDBGridEngeMaterialTipo.Columns("dureza_04_maxima").Caption = "Dureza 04 Max"
        C1TDBGridEngeMaterialTipo.Columns("dureza_05_minima").Caption = "Dureza 05 Min"
        C1TDBGridEngeMaterialTipo.Columns("dureza_05_maxima").Caption = "Dureza 05 Max"
        C1TDBGridEngeMaterialTipo.Columns("dureza_06_minima").Caption = "Dureza 06 Min"
        C1TDBGridEngeMaterialTipo.Columns("dureza_06_maxima").Caption = "Dureza 06 Max"
        C1TDBGridEngeMaterialTipo.Columns("dureza_07_minima").Caption = "Dureza 07 Min"
        C1TDBGridEngeMaterialTipo.Columns("dureza_07_maxima").Caption = "Dureza 07 Max"
        C1TDBGridEngeMaterialTipo.Columns("dureza_08_minima").Caption = "Dureza 08 Min"
        C1TDBGridEngeMaterialTipo.Columns("dureza_08_maxima").Caption = "Dureza 08 Max"
        C1TDBGridEngeMaterialTipo.Columns("dureza_09_minima").Caption = "Dureza 09 Min"
        C1TDBGridEngeMaterialTipo.Columns("dureza_09_maxima").Caption = "Dureza 09 Max"
        C1TDBGridEngeMaterialTipo.Columns("dureza_10_minima").Caption = "Dureza 10 Min"
        C1TDBGridEngeMaterialTipo.Columns("dureza_10_maxima").Caption = "Dureza 10 Max"
        ' This grid sets no ExtendRightColumn and does not lock codigo, so it scrolls horizontally
        ' and its code stays editable.
        Cols = C1TDBGridEngeMaterialTipo.Splits(0).DisplayColumns
        Cols("codigo").Width = 80
        Cols("descricao").Width = 250
        Cols("ativo").Width = 80
        Cols("sequencia").Width = 80
        Cols("codigo_internacional").Width = 150
        Cols("data_inativo").Width = 90
        Cols("dureza").Width = 100
        Cols("aq_c_minima").Width = 110
        Cols("aq_c_maxima").Width = 110
        Cols("aq_mn_minima").Width = 110
        Cols("aq_mn_maxima").Width = 110
        Cols("aq_si_minima").Width = 110
        Cols("aq_si_maxima").Width = 110
        Cols("aq_p_minima").Width = 110
        Cols("aq_p_maxima").Width = 110
        Cols("aq_s_minima").Width = 110
        Cols("aq_s_maxima").Width = 110
        Cols("aq_cr_minima").Width = 110
        Cols("aq_cr_maxima").Width = 110
        Cols("aq_ni_minima").Width = 110
        Cols("aq_ni_maxima").Width = 110
        Cols("aq_v_minima").Width = 110
        Cols("aq_v_maxima").Width = 110
        Cols("dureza_01_minima").Width = 110
        Cols("dureza_01_maxima").Width = 110
        Cols("dureza_02_minima").Width = 110
        Cols("dureza_02_maxima").Width = 110
        Cols("dureza_03_minima").Width = 110
        Cols("dureza_03_maxima").Width = 110
        Cols("dureza_04_minima").Width = 110
        Cols("dureza_04_maxima").Width = 110
        Cols("dureza_05_minima").Width = 110
        Cols("dureza_05_maxima").Width = 110
        Cols("dureza_06_minima").Width = 110
        Cols("dureza_06_maxima").Width = 110
        Cols("dureza_07_minima").Width = 110
        Cols("dureza_07_maxima").Width = 110
        Cols("dureza_08_minima").Width = 110
        Cols("dureza_08_maxima").Width = 110
        Cols("dureza_09_minima").Width = 110
        Cols("dureza_09_maxima").Width = 110
        Cols("dureza_10_minima").Width = 110
        Cols("dureza_10_maxima").Width = 110
        ' Company is hidden and set by the OnAddNew handler; S and N in ativo are shown as Sim and
        ' Não.
        Cols("empresa").Visible = False
        With C1TDBGridEngeMaterialTipo.Columns("ativo").ValueItems
            .Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
            .Values.Clear()
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
            .Translate = True
        End With
        C1TDBGridEngeMaterialTipo.Splits(0).DisplayColumns("ativo").ButtonAlways = True

        '----------------Grau Dificuldade----------------
        C1TDBGridEngeGrauDificuldade.SetDataBinding(ds, "enge_grau_dificuldade")
        Nav_enge_grau_dificuldade.SetDataBinding(ds, "enge_grau_dificuldade")
        C1TDBGridEngeGrauDificuldade.Columns("codigo").Caption = "Código"
        C1TDBGridEngeGrauDificuldade.Columns("descricao").Caption = "Descrição"
        Cols = C1TDBGridEngeGrauDificuldade.Splits(0).DisplayColumns
        C1TDBGridEngeGrauDificuldade.ExtendRightColumn = True
        Cols("codigo").Width = 80
        Cols("descricao").Width = 250
        Cols("codigo").Locked = True

        '----------------Ambientes-----------------
        C1TDBGridComlAmbientes.SetDataBinding(ds, "coml_ambientes")
        Nav_coml_ambientes.SetDataBinding(ds, "coml_ambientes")
        C1TDBGridComlAmbientes.Columns("ambiente").Caption = "Código"
        C1TDBGridComlAmbientes.Columns("descricao").Caption = "Descrição"
        Cols = C1TDBGridComlAmbientes.Splits(0).DisplayColumns
        C1TDBGridComlAmbientes.ExtendRightColumn = True
        Cols("ambiente").Width = 80
        Cols("descricao").Width = 250
        Cols("ambiente").Locked = True
        Cols("empresa").Visible = False

        '**************************************************************************************************************************
        '*************************************** Aqui terminam as definições das grades *******************************************
        '**************************************************************************************************************************

    End Sub

    ''' <summary>
    ''' Reloads every table from the database. Clear removes all rows, pending edits included, so
    ''' unsaved changes are dropped without a prompt; Gravar relies on this to show the rows as
    ''' stored after saving.
    ''' </summary>
    Private Sub BtRefresh_Click(ByVal sender As System.Object, ByVal e As EventArgs)
        ' Clearing first means the refill starts from empty tables rather than merging with the
        ' rows already held.
        ds.Tables("enge_aplicacao").Clear()
        ds.Tables("enge_tipo_protecao").Clear()
        ds.Tables("enge_laudo_inspecao").Clear()
        ds.Tables("enge_medidas").Clear()
        ds.Tables("enge_nao_conformidade").Clear()
        ds.Tables("enge_op_situacao").Clear()
        ds.Tables("enge_parada_motivo").Clear()
        ds.Tables("enge_defeito").Clear()
        ds.Tables("enge_solucao").Clear()
        ds.Tables("enge_acao_preventiva").Clear()
        ds.Tables("enge_desenhista").Clear()
        ds.Tables("enge_disposicao").Clear()
        ds.Tables("enge_material_tipo").Clear()
        ds.Tables("enge_grau_dificuldade").Clear()
        ds.Tables("coml_ambientes").Clear()
        ' Resetting sair lets a successful reload re-enable the close-time save prompt; a failed
        ' reload sets it again, and the form stays open with its grids.
        sair = False
        Preenche()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then saves; any exception from Gravar is shown here and the form
    ''' stays open with its unsaved rows.
    ''' </summary>
    Private Sub BtGravar_Click(ByVal sender As System.Object, ByVal e As EventArgs)
        Try
            Dim r As DialogResult = DialogResult.No

            ' No is the default button, so pressing Enter on this prompt does not save.
            r = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If r = DialogResult.Yes Then
                Gravar()
            End If
        Catch err As Exception
            MessageBox.Show(err.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Commits any cell still being edited in every grid to ds; it needs all fifteen grids to
    ''' exist.
    ''' </summary>
    Private Sub AtualizarGrade()
        C1TDBGridEngeAplicacao.UpdateData()
        C1TDBGridEngeTipoProtecao.UpdateData()
        C1TDBGridEngeLaudoInspecao.UpdateData()
        C1TDBGridEngeMedidas.UpdateData()
        C1TDBGridEngeNaoConformidade.UpdateData()
        C1TDBGridEngeOpSituacao.UpdateData()
        C1TDBGridEngeParaMotivo.UpdateData()
        C1TDBGridEngeDefeito.UpdateData()
        C1TDBGridEngeSolucao.UpdateData()
        C1TDBGridEngeAcaoPreventiva.UpdateData()
        C1TDBGridEngeDesenhista.UpdateData()
        C1TDBGridEngeDisposicao.UpdateData()
        C1TDBGridEngeMaterialTipo.UpdateData()
        C1TDBGridEngeGrauDificuldade.UpdateData()
        C1TDBGridComlAmbientes.UpdateData()
    End Sub

    ''' <summary>
    ''' Writes each table back through its own adapter, one table after another. If an Update
    ''' throws, the tables before it are already written and the rest keep their pending changes;
    ''' the exception goes to the caller, and neither the reload nor the success message runs.
    ''' </summary>
    Private Sub Gravar()
        ' Update sends the row inserts, updates and deletes held in the table, using the adapter's
        ' commands.
        adapterEngeAplicacao.Update(ds.Tables("enge_aplicacao"))
        ' Marks the table's rows as unchanged, so the same changes are not sent again on a later
        ' save.
        ds.Tables("enge_aplicacao").AcceptChanges()

        adapterEngeTipoProtecao.Update(ds.Tables("enge_tipo_protecao"))
        ds.Tables("enge_tipo_protecao").AcceptChanges()

        adapterEngeLaudoInspecao.Update(ds.Tables("enge_laudo_inspecao"))
        ds.Tables("enge_laudo_inspecao").AcceptChanges()

        adapterEngeMedidas.Update(ds.Tables("enge_medidas"))
        ds.Tables("enge_medidas").AcceptChanges()

        adapterEngeNaoConformidade.Update(ds.Tables("enge_nao_conformidade"))
        ds.Tables("enge_nao_conformidade").AcceptChanges()

        adapterEngeOpSituacao.Update(ds.Tables("enge_op_situacao"))
        ds.Tables("enge_op_situacao").AcceptChanges()

        adapterEngeParaMotivo.Update(ds.Tables("enge_parada_motivo"))
        ds.Tables("enge_parada_motivo").AcceptChanges()

        adapterEngeDefeito.Update(ds.Tables("enge_defeito"))
        ds.Tables("enge_defeito").AcceptChanges()

        adapterEngeSolucao.Update(ds.Tables("enge_solucao"))
        ds.Tables("enge_solucao").AcceptChanges()

        adapterEngeAcaoPreventiva.Update(ds.Tables("enge_acao_preventiva"))
        ds.Tables("enge_acao_preventiva").AcceptChanges()

        adapterEngeDesenhista.Update(ds.Tables("enge_desenhista"))
        ds.Tables("enge_desenhista").AcceptChanges()

        adapterEngeDisposicao.Update(ds.Tables("enge_disposicao"))
        ds.Tables("enge_disposicao").AcceptChanges()

        adapterEngeMaterialTipo.Update(ds.Tables("enge_material_tipo"))
        ds.Tables("enge_material_tipo").AcceptChanges()

        adapterEngeGrauDificuldade.Update(ds.Tables("enge_grau_dificuldade"))
        ds.Tables("enge_grau_dificuldade").AcceptChanges()

        adapterComlAmbientes.Update(ds.Tables("coml_ambientes"))
        ds.Tables("coml_ambientes").AcceptChanges()
        ' Reloads every table after a full save, so the grids show the rows as the database now
        ' holds them.
        BtRefresh_Click(Nothing, Nothing)
        ' Reached only when every Update above succeeded.
        MessageBox.Show("Cadastro salvo com sucesso")
    End Sub

    ''' <summary>
    ''' Fills each table in its own Try, so one failing table does not stop the others from loading.
    ''' Fill creates a table in ds under the given name on first use, which is what the later
    ''' bindings and Tables lookups depend on. Each failure shows its own message, so two bad tables
    ''' give two messages.
    ''' </summary>
    Private Sub Preenche()
        Try
            ' Rows are added to ds.Tables("enge_aplicacao"); the name passed here must match the
            ' one used in binding, refresh and save.
            adapterEngeAplicacao.Fill(ds, "enge_aplicacao")
        Catch err As Exception
            MessageBox.Show("Problemas com a tabela enge_aplicacao. Por favor contacte o suporte. Erro retornado: " & err.ToString())
            ' Records the failure for the load routine and VerificaGravacao; the flag is only set
            ' here, never cleared, so one failed table is enough.
            sair = True
        End Try

        Try
            adapterEngeTipoProtecao.Fill(ds, "enge_tipo_protecao")
        Catch err As Exception
            MessageBox.Show("Problemas com a tabela enge_tipo_protecao. Por favor contacte o suporte. Erro retornado: " & err.ToString())
            sair = True
        End Try

        Try
            adapterEngeLaudoInspecao.Fill(ds, "enge_laudo_inspecao")
        Catch err As Exception
            MessageBox.Show("Problemas com a tabela enge_laudo_inspecao. Por favor contacte o suporte. Erro retornado: " & err.ToString())
            sair = True
        End Try

        Try
            adapterEngeMedidas.Fill(ds, "enge_medidas")
        Catch err As Exception
            MessageBox.Show("Problemas com a tabela enge_medidas. Por favor contacte o suporte. Erro retornado: " & err.ToString())
            sair = True
        End Try

        Try
            adapterEngeNaoConformidade.Fill(ds, "enge_nao_conformidade")
        Catch err As Exception
            MessageBox.Show("Problemas com a tabela enge_nao_conformidade. Por favor contacte o suporte. Erro retornado: " & err.ToString())
            sair = True
        End Try

        Try
            adapterEngeOpSituacao.Fill(ds, "enge_op_situacao")
        Catch err As Exception
            MessageBox.Show("Problemas com a tabela enge_op_situacao. Por favor contacte o suporte. Erro retornado: " & err.ToString())
            sair = True
        End Try

        Try
            adapterEngeParaMotivo.Fill(ds, "enge_parada_motivo")
        Catch err As Exception
            MessageBox.Show("Problemas com a tabela enge_parada_motivo. Por favor contacte o suporte. Erro retornado: " & err.ToString())
            sair = True
        End Try

        Try
            adapterEngeDefeito.Fill(ds, "enge_defeito")
        Catch err As Exception
            MessageBox.Show("Problemas com a tabela enge_defeito. Por favor contacte o suporte. Erro retornado: " & err.ToString())
            sair = True
        End Try

        Try
            adapterEngeSolucao.Fill(ds, "enge_solucao")
        Catch err As Exception
            MessageBox.Show("Problemas com a tabela enge_solucao. Por favor contacte o suporte. Erro retornado: " & err.ToString())
            sair = True
        End Try

        Try
            adapterEngeAcaoPreventiva.Fill(ds, "enge_acao_preventiva")
        Catch err As Exception
            MessageBox.Show("Problemas com a tabela enge_acao_preventiva. Por favor contacte o suporte. Erro retornado: " & err.ToString())
            sair = True
        End Try

        Try
            adapterEngeDesenhista.Fill(ds, "enge_desenhista")
        Catch err As Exception
            MessageBox.Show("Problemas com a tabela enge_desenhista. Por favor contacte o suporte. Erro retornado: " & err.ToString())
            sair = True
        End Try

        Try
            adapterEngeDisposicao.Fill(ds, "enge_disposicao")
        Catch err As Exception
            MessageBox.Show("Problemas com a tabela enge_disposicao. Por favor contacte o suporte. Erro retornado: " & err.ToString())
            sair = True
        End Try

        Try
            adapterEngeMaterialTipo.Fill(ds, "enge_material_tipo")
        Catch err As Exception
            MessageBox.Show("Problemas com a tabela enge_material_tipo. Por favor contacte o suporte. Erro retornado: " & err.ToString())
            sair = True
        End Try

        Try
            adapterEngeGrauDificuldade.Fill(ds, "enge_grau_dificuldade")
        Catch err As Exception
            MessageBox.Show("Problemas com a tabela enge_grau_dificuldade. Por favor contacte o suporte. Erro retornado: " & err.ToString())
            sair = True
        End Try

        Try
            adapterComlAmbientes.Fill(ds, "coml_ambientes")
        Catch err As Exception
            MessageBox.Show("Problemas com a tabela coml_ambientes. Por favor contacte o suporte. Erro retornado: " & err.ToString())
            sair = True
        End Try
    End Sub

    ''' <summary>
    ''' Before closing, runs the save check; a failed save sets cancelaFechamento and the close is
    ''' cancelled, otherwise the dataset is released.
    ''' </summary>
    Private Sub FormTabelasPCP_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Reset on each attempt, so an earlier failed save does not block a later close.
        cancelaFechamento = False
        VerificaGravacao()
        If cancelaFechamento Then
            e.Cancel = True
            Exit Sub
        End If
        ' Disposes the dataset only once the close is certain, since a cancelled close keeps using
        ' it.
        ds.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the current company code into the new row's column 0 (the hidden company column) and
    ''' commits it at once, so the row is stored with its company even if the user types nothing
    ''' else.
    ''' </summary>
    Private Sub c1TDBGridEngeLaudoInspecao_OnAddNew(ByVal sender As Object, ByVal e As EventArgs)
        ' The column is addressed by position; if the query's column order changed, this value
        ' would land in another column.
        C1TDBGridEngeLaudoInspecao(C1TDBGridEngeLaudoInspecao.Row, 0) = BelvebexConecta.Default.CodigoEmpresa
        ' Commits the prefilled value from the grid into the DataSet row.
        C1TDBGridEngeLaudoInspecao.UpdateData()
    End Sub

    Private Sub c1TDBGridEngeNaoConformidade_OnAddNew(ByVal sender As Object, ByVal e As EventArgs)
        C1TDBGridEngeNaoConformidade(C1TDBGridEngeNaoConformidade.Row, 0) = BelvebexConecta.Default.CodigoEmpresa
        C1TDBGridEngeNaoConformidade.UpdateData()
    End Sub

    Private Sub c1TDBGridEngeAcaoPreventiva_OnAddNew(ByVal sender As Object, ByVal e As EventArgs)
        C1TDBGridEngeAcaoPreventiva(C1TDBGridEngeAcaoPreventiva.Row, 0) = BelvebexConecta.Default.CodigoEmpresa
        C1TDBGridEngeAcaoPreventiva.UpdateData()
    End Sub

    Private Sub c1TDBGridEngeSolucao_OnAddNew(ByVal sender As Object, ByVal e As EventArgs)
        C1TDBGridEngeSolucao(C1TDBGridEngeSolucao.Row, 0) = BelvebexConecta.Default.CodigoEmpresa
        C1TDBGridEngeSolucao.UpdateData()
    End Sub

    ''' <summary>
    ''' Besides the company in column 0, a new disposition row gets 1 in column 2, the same code as
    ''' the first item offered in the controle combo.
    ''' </summary>
    Private Sub c1TDBGridEngeDisposicao_OnAddNew(ByVal sender As Object, ByVal e As EventArgs)
        C1TDBGridEngeDisposicao(C1TDBGridEngeDisposicao.Row, 0) = BelvebexConecta.Default.CodigoEmpresa
        C1TDBGridEngeDisposicao(C1TDBGridEngeDisposicao.Row, 2) = 1
        C1TDBGridEngeDisposicao.UpdateData()
    End Sub

    ''' <summary>
    ''' A new row is given S in column 1, the value the ativo combo shows as Sim, so it starts
    ''' active; no company is set because this grid has no company column to hide.
    ''' </summary>
    Private Sub c1TDBGridEngeAplicacao_OnAddNew(ByVal sender As Object, ByVal e As EventArgs)
        C1TDBGridEngeAplicacao(C1TDBGridEngeAplicacao.Row, 1) = "S"
        C1TDBGridEngeAplicacao.UpdateData()
    End Sub

    Private Sub c1TDBGridEngeDesenhista_OnAddNew(ByVal sender As Object, ByVal e As EventArgs)
        C1TDBGridEngeDesenhista(C1TDBGridEngeDesenhista.Row, 1) = "S"
        C1TDBGridEngeDesenhista.UpdateData()
    End Sub

    ''' <summary>
    ''' Sets the company in column 0 and S in column 44, so a new material type starts active; the
    ''' index is positional and must follow the query's column order.
    ''' </summary>
    Private Sub c1TDBGridEngeMaterialTipo_OnAddNew(ByVal sender As Object, ByVal e As EventArgs)
        C1TDBGridEngeMaterialTipo(C1TDBGridEngeMaterialTipo.Row, 0) = BelvebexConecta.Default.CodigoEmpresa
        C1TDBGridEngeMaterialTipo(C1TDBGridEngeMaterialTipo.Row, 44) = "S"
        C1TDBGridEngeMaterialTipo.UpdateData()
    End Sub

    ''' <summary>
    ''' Keeps column 45 in step with column 44: when the user changes column 44, N stamps the
    ''' current date and time into column 45, and any other value clears it to a database null.
    ''' </summary>
    Private Sub c1TDBGridEngeMaterialTipo_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs)
        If e.ColIndex = 44 Then
            ' ToString turns a database null into an empty string, so an empty cell goes to the
            ' Else branch just like S.
            If C1TDBGridEngeMaterialTipo(C1TDBGridEngeMaterialTipo.Row, 44).ToString = "N" Then
                ' For example, switching S to N on a row stamps the current date and time;
                ' switching back to S clears it again.
                C1TDBGridEngeMaterialTipo(C1TDBGridEngeMaterialTipo.Row, 45) = Date.Now
            Else
                C1TDBGridEngeMaterialTipo(C1TDBGridEngeMaterialTipo.Row, 45) = DBNull.Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gives a new environment row the current company in column 0, the column hidden in the load
    ''' routine.
    ''' </summary>
    Private Sub c1TDBGridComlAmbientes_OnAddNew(ByVal sender As Object, ByVal e As EventArgs)
        C1TDBGridComlAmbientes(C1TDBGridComlAmbientes.Row, 0) = BelvebexConecta.Default.CodigoEmpresa
        C1TDBGridComlAmbientes.UpdateData()
    End Sub

    ''' <summary>
    ''' Disposes the form once it has closed; Default's own FormClosed handler also drops the shared
    ''' instance.
    ''' </summary>
    Private Sub FormTabelasPCP_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        Me.Dispose()
    End Sub
End Class
