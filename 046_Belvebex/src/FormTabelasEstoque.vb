' Lets the user view and edit four stock lookup tables (locations, stock operations, shelves and
' stock types) in grids that are all bound to one shared DataSet. On load it takes the session,
' company and branch from BelvebexConecta.Default and builds four grids through Classe.CriaGrade.
' It then gets one OracleDataAdapter per table from SEstoque, fills the DataSet through Preenche,
' and binds each grid and navigator with captions, widths and combo value lists. Edits stay in the
' DataSet until Gravar sends each table back through its own adapter, and the save paths call
' AtualizarGrade first so cell edits still open in a grid are included. The OnAddNew handlers
' write default values into new rows, and btGerarLocais_Click appends a numbered range of location
' rows to the location grid.
Option Strict On
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1InputPanel
Imports C1.Win
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Color
Imports System.Data.OracleClient
Imports System

Public Class FormTabelasEstoque

    ''' <summary>
    ''' Backing field for Default; it is cleared when the form closes, so a later access builds a
    ''' new form instead of returning the closed one.
    ''' </summary>
    Private Shared defaultInstance As FormTabelasEstoque

    Public Shared ReadOnly Property [Default]() As FormTabelasEstoque
        Get
            If defaultInstance Is Nothing Then
                ' Created on first access only; later accesses return the same instance until it
                ' is closed.
                defaultInstance = New FormTabelasEstoque()
                ' The handler is attached once per new instance, so each form created here resets
                ' the shared field when it closes.
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If
            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

#Region "Variáveis Públicas"
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Dim SEstoque As New SEstoque.SEstoque
    Dim SControle As New SControle.SControle
    Dim ComboBelvebex As New ComboBelvebex.ComboBelvebex
    ''' <summary>
    ''' Holds the four tables esto_pilha, esto_operacao, esto_prateleira and esto_tipo. Every grid
    ''' and navigator binds to it, and GetChanges and the adapters' Update calls both work on it.
    ''' </summary>
    Dim ds As New System.Data.DataSet
    ''' <summary>
    ''' Created in Load; Preenche uses their select commands to fill, and Gravar uses them to write
    ''' rows back.
    ''' </summary>
    Dim adapterEstoPilha As OracleDataAdapter
    Dim adapterEstoOperacao As OracleDataAdapter
    Dim adapterEstoPrateleira As OracleDataAdapter
    Dim adapterEstoTipo As OracleDataAdapter

    Dim MeuEstilo As Decimal = 1D
    Dim tituloPrograma As String = ""

    Dim c1TDBGridEstoPilha As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim c1TDBGridEstoOperacao As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim c1TDBGridEstoPrateleira As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim c1TDBGridEstoTipo As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    ''' <summary>
    ''' Scratch reference that Load points at each grid's display columns in turn while it sets
    ''' widths and visibility.
    ''' </summary>
    Dim Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection

    ''' <summary>
    ''' Copied from BelvebexConecta in Load. Used as query parameters, as the default values of new
    ''' rows and generated locations, and as arguments to the print calls.
    ''' </summary>
    Dim _empresa As Integer
    Dim _filial As Integer

    ' Função para verificar alterações sem gravar
    Private Sub VerificaGravacao()
        ' Starts as No, so no save happens unless the user answers Yes.
        Dim x1 As DialogResult = DialogResult.No
        Dim ds_changes As System.Data.DataSet = Nothing

        ' Atualiza os dados dos controles para o DataSet
        AtualizarGrade()

        Try
            ' GetChanges returns Nothing when no table has added, modified or deleted rows, so the
            ' question is asked only when something is pending.
            ds_changes = ds.GetChanges()
            If Not ds_changes Is Nothing Then
                ' Here the default button is Yes, while the save button below defaults to No.
                x1 = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button1)
                ' Answering No leaves the pending rows unsaved in the DataSet.
                If x1 = DialogResult.Yes Then Gravar()
            End If
        Catch ex As Exception
            ' An exception raised inside Gravar lands here too; any table whose Update did not
            ' finish keeps its pending changes.
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
#End Region

#Region "Form"
    ''' <summary>
    ''' Order matters: the session must be set before the adapters are built, the parameters must be
    ''' set before Preenche, and Preenche must run before binding so the named columns exist for
    ''' captions and widths.
    ''' </summary>
    Private Sub FormTabelasEstoque_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Every SEstoque adapter call below receives this session.
        Classe.Sessao = BelvebexConecta.Default.Sessao
        Me.painelLancaVariosLocais.Visible = False
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial

        tituloPrograma = Belvebex.Default.DescricaoPrograma
        Me.Text = tituloPrograma

        'LOCAIS DE RECEBIMENTO DE ESTOQUES
        c1TDBGridEstoPilha = Classe.CriaGrade(MeuEstilo)
        ' Each grid is placed inside its own panel on the form.
        Me.c1PainelGradeLocal.Controls.Add(c1TDBGridEstoPilha)
        'OPERAÇÕES QUE INTERFEREM NO ESTOQUE
        c1TDBGridEstoOperacao = Classe.CriaGrade(MeuEstilo)
        Me.c1painelGradeOperacao.Controls.Add(c1TDBGridEstoOperacao)
        'PRATELEIRA DE ESTOQUE
        c1TDBGridEstoPrateleira = Classe.CriaGrade(MeuEstilo)
        Me.c1PainelGradePrateleira.Controls.Add(c1TDBGridEstoPrateleira)
        'TIPO DE ESTOQUE 
        c1TDBGridEstoTipo = Classe.CriaGrade(MeuEstilo)
        Me.c1PainelGradeTipo.Controls.Add(c1TDBGridEstoTipo)




        '/////////////////////////////////////////////////////////////////
        '//////////////////CARREGAR BUFFER HEADER/////////////////////////
        '/////////////////////////////////////////////////////////////////

        'LOCALIZAÇÃO DE ESTOQUE
        Me.adapterEstoPilha = Me.SEstoque.ESTO_PILHA(Classe.Sessao)
        ' Only the location and shelf adapters get company and branch values here; the operation
        ' and type adapters receive no parameter values.
        Me.adapterEstoPilha.SelectCommand.Parameters(":empresa").Value = _empresa
        Me.adapterEstoPilha.SelectCommand.Parameters(":filial").Value = _filial



        'OPERAÇÕES QUE INTERFEREM NO ESTOQUE
        Me.adapterEstoOperacao = Me.SEstoque.ESTO_OPERACAO(Classe.Sessao)

        'PRATELEIRA DE ESTOQUE
        Me.adapterEstoPrateleira = Me.SEstoque.ESTO_PRATELEIRA(Classe.Sessao)
        Me.adapterEstoPrateleira.SelectCommand.Parameters(":empresa").Value = _empresa
        Me.adapterEstoPrateleira.SelectCommand.Parameters(":filial").Value = _filial


        'TIPO DE ESTOQUE
        Me.adapterEstoTipo = Me.SEstoque.ESTO_TIPO(Classe.Sessao)


        '/////////////////////////////////////////////////////////////////
        '//////////////////CARREGAR DATASET E GRIDS///////////////////////
        '/////////////////////////////////////////////////////////////////
        Call Preenche()

        'ATIVAR A FUNÇÃO AUTOINCREMENTADORA DE CÓDIGOS
        AddHandler Me.c1TDBGridEstoPrateleira.OnAddNew, AddressOf c1TDBGridEstoPrateleira_OnAddNew
        ' Attached after the initial fill, so these handlers only react to rows the user starts
        ' adding in a grid.
        AddHandler Me.c1TDBGridEstoPilha.OnAddNew, AddressOf c1TDBGridEstoPilha_OnAddNew
        AddHandler Me.c1TDBGridEstoOperacao.OnAddNew, AddressOf c1TDBGridEstoOperacao_OnAddNew
        AddHandler Me.c1TDBGridEstoTipo.OnAddNew, AddressOf c1TDBGridEstoTipo_OnAddNew

        'TIPO DE ESTOQUE
        With Me.c1TDBGridEstoTipo
            ' The cast gives access to SetDataBinding. The navigator is bound to the same DataSet
            ' and member, so on this form it shares the grid's current-row position.
            CType(c1TDBGridEstoTipo, C1.Win.C1TrueDBGrid.BaseGrid.Frame).SetDataBinding(ds, "esto_tipo")
            Me.NavEsto_tipo.SetDataBinding(ds, "esto_tipo")

            'TÍTULOS DAS COLUNAS
            .Columns("estoque").Caption = "Estoque"
            .Columns("nome").Caption = "Descrição"
            .Columns("permite_movto").Caption = "Permite movimento"

            'TAMANHO DAS COLUNAS
            Cols = .Splits(0).DisplayColumns
            ' Stretches the last visible column to fill whatever width the others leave.
            .ExtendRightColumn = True
            Cols("estoque").Width = 80
            Cols("nome").Width = 300
            Cols("permite_movto").Width = 150


            'CRIAÇÃO DO ITEM LISTADO PARA A COLUNA PERMITE_MOVTO
            With Me.c1TDBGridEstoTipo.Columns("permite_movto").ValueItems
                ' With Translate on, the stored value stays "N" or "S" while the cell shows "Não"
                ' or "Sim". For example, a row holding "S" is displayed as "Sim".
                .Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
                .Values.Clear()
                .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
                .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
                .Translate = True
            End With
            ' Shows the drop-down button on every row, not only while the cell is being edited.
            Me.c1TDBGridEstoTipo.Splits(0).DisplayColumns("permite_movto").ButtonAlways = True


        End With
        '---------------------------------------------------------------
        'OPERAÇÕES QUE INTERFEREM NO ESTOQUE
        With Me.c1TDBGridEstoOperacao
            CType(c1TDBGridEstoOperacao, C1.Win.C1TrueDBGrid.BaseGrid.Frame).SetDataBinding(ds, "esto_operacao")
            Me.NavEsto_operacao.SetDataBinding(ds, "esto_operacao")

            'TÍTULOS DAS COLUNAS
            .Columns("codigo").Caption = "Código"
            .Columns("nome").Caption = "Descrição"
            .Columns("permitir_movto_usuario").Caption = "Permite movimento do Operador"
            .Columns("tipo_movto").Caption = "Tipo movimento"


            'TAMANHO DAS COLUNAS
            Cols = .Splits(0).DisplayColumns
            .ExtendRightColumn = True
            Cols("codigo").Width = 80
            Cols("nome").Width = 300
            Cols("permitir_movto_usuario").Width = 150
            Cols("tipo_movto").Width = 150

            'CRIAÇÃO DO ITEM LISTADO PARA A COLUNA PERMITE_MOVTO
            With Me.c1TDBGridEstoOperacao.Columns("permitir_movto_usuario").ValueItems
                .Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
                .Values.Clear()
                .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
                .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
                .Translate = True
            End With
            Me.c1TDBGridEstoOperacao.Splits(0).DisplayColumns("permitir_movto_usuario").ButtonAlways = True

            'CRIAÇÃO DO ITEM LISTADO PARA A COLUNA TIPO_MOVTO
            With Me.c1TDBGridEstoOperacao.Columns("tipo_movto").ValueItems
                .Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
                .Values.Clear()
                ' The stored codes are "E" and "S", displayed as "Entrada" and "Saída".
                .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("E", "Entrada"))
                .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Saída"))
                .Translate = True
            End With
            Me.c1TDBGridEstoOperacao.Splits(0).DisplayColumns("tipo_movto").ButtonAlways = True

        End With
        '---------------------------------------------------------------
        'LOCALIZAÇÃO DO ESTOQUE
        With Me.c1TDBGridEstoPilha
            CType(c1TDBGridEstoPilha, C1.Win.C1TrueDBGrid.BaseGrid.Frame).SetDataBinding(ds, "esto_pilha")
            Me.NavEsto_pilha.SetDataBinding(ds, "esto_pilha")

            'TÍTULOS DAS COLUNAS
            .Columns("pilha").Caption = "Código"
            .Columns("descricao").Caption = "Descrição"
            .Columns("limite_qtde").Caption = "Limite máximo"
            .Columns("liberada").Caption = "Liberada"
            .Columns("prateleira").Caption = "Prateleira"
            .Columns("rua").Caption = "Rua"

            'TAMANHO DAS COLUNAS
            Cols = .Splits(0).DisplayColumns
            .ExtendRightColumn = True
            Cols("pilha").Width = 80
            Cols("descricao").Width = 300
            Cols("limite_qtde").Width = 100

            Cols("liberada").Width = 100
            Cols("prateleira").Width = 100
            Cols("rua").Width = 100
            ' These four columns are hidden but still bound. Empresa and filial are still filled
            ' by the add-new handler and by the location generator.
            Cols("empresa").Visible = False
            Cols("filial").Visible = False
            Cols("formato").Visible = False
            Cols("grupo").Visible = False

            'CRIAÇÃO DO ITEM LISTADO PARA A COLUNA LIBERADA
            With Me.c1TDBGridEstoPilha.Columns("liberada").ValueItems
                .Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
                .Values.Clear()
                .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
                .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
                .Translate = True
            End With
            Me.c1TDBGridEstoPilha.Splits(0).DisplayColumns("liberada").ButtonAlways = True


        End With
        '--------------------------------------------------------------------------------
        'PRATELEIRA DE ESTOQUE
        With Me.c1TDBGridEstoPrateleira
            CType(c1TDBGridEstoPrateleira, C1.Win.C1TrueDBGrid.BaseGrid.Frame).SetDataBinding(ds, "esto_prateleira")
            Me.NavEsto_prateleira.SetDataBinding(ds, "esto_prateleira")

            'TÍTULOS DAS COLUNAS
            .Columns("descricao").Caption = "Descrição"
            .Columns("prateleira").Caption = "Prateleira"
            .Columns("rua").Caption = "Rua"

            'TAMANHO DAS COLUNAS
            Cols = .Splits(0).DisplayColumns
            .ExtendRightColumn = True
            Cols("descricao").Width = 300
            Cols("prateleira").Width = 100
            Cols("rua").Width = 100
            Cols("empresa").Visible = False
            Cols("filial").Visible = False


        End With

    End Sub
#End Region

#Region "Estoque Tipo e Pilha"
    ''' <summary>
    ''' Each Fill has its own Try, so a failure on one table is reported with that table's name and
    ''' the remaining tables still load.
    ''' </summary>
    Private Sub Preenche()
        'LOCAL DE RECEBIMENTO DE ESTOQUE
        Try
            Me.adapterEstoPilha.Fill(ds, "esto_pilha")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela esto_pilha. " + ex.ToString())
        End Try
        '-----------------------------
        'TIPO DE OPERAÇÃO DO ESTOQUE
        Try
            Me.adapterEstoOperacao.Fill(ds, "esto_operacao")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela esto_operacao. " + ex.ToString())
        End Try
        '-----------------------------
        'PRATELEIRA DO ESTOQUE
        Try
            Me.adapterEstoPrateleira.Fill(ds, "esto_prateleira")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela esto_prateleira. " + ex.ToString())
        End Try
        '-----------------------------
        'TIPO DO ESTOQUE
        Try
            Me.adapterEstoTipo.Fill(ds, "esto_tipo")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela esto_tipo. " + ex.ToString())
        End Try
        '-----------------------------

    End Sub

    ''' <summary>
    ''' The tables are written in the order type, shelf, location, operation. There is no Try here,
    ''' so an exception stops the remaining tables while those already written stay saved, and the
    ''' exception reaches the caller.
    ''' </summary>
    Private Sub Gravar()
        Me.adapterEstoTipo.Update(ds.Tables("esto_tipo"))
        ' Marks this table's rows as unchanged, so GetChanges no longer reports them.
        ds.Tables("esto_tipo").AcceptChanges()
        Me.adapterEstoPrateleira.Update(ds.Tables("esto_prateleira"))
        ds.Tables("esto_prateleira").AcceptChanges()
        Me.adapterEstoPilha.Update(ds.Tables("esto_pilha"))
        ds.Tables("esto_pilha").AcceptChanges()
        Me.adapterEstoOperacao.Update(ds.Tables("esto_operacao"))
        ds.Tables("esto_operacao").AcceptChanges()
    End Sub
    '************************************************************************************************************************************************
    ' FUNCAO AtualizarGrade
    ' Esta rotina passa dados para as grades
    '************************************************************************************************************************************************
    Private Sub AtualizarGrade()
        ' UpdateData commits the cell or row being edited in each grid into its bound DataTable;
        ' without this call, GetChanges and Update would miss that edit.
        Me.c1TDBGridEstoPilha.UpdateData()
        Me.c1TDBGridEstoOperacao.UpdateData()
        Me.c1TDBGridEstoPrateleira.UpdateData()
        Me.c1TDBGridEstoTipo.UpdateData()
    End Sub

#End Region

#Region "Botões"
    ''' <summary>
    ''' Clears every table before Preenche, because a Fill into a table that still holds rows can
    ''' add them again next to the old ones. Unsaved edits are discarded without asking.
    ''' </summary>
    Private Sub BtRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'TIPO DE ESTOQUE
        Me.ds.Tables("esto_tipo").Clear()
        'PRATELEIRA DO ESTOQUE
        Me.ds.Tables("esto_prateleira").Clear()
        'LOCAL DE RECEBIMENTO DE ESTOQUE
        Me.ds.Tables("esto_pilha").Clear()
        'TIPO DE OPERAÇÃO DO ESTOQUE
        Me.ds.Tables("esto_operacao").Clear()
        '----------------------------------------
        'PREENCHER O DATASET
        Call Preenche()
    End Sub

    Private Sub BtGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim x1 As DialogResult = DialogResult.No

            ' The default button is No, so pressing Enter does not save.
            x1 = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button2)
            If x1 = DialogResult.Yes Then
                ' Atualiza os dados dos controles para o DataSet
                AtualizarGrade()
                Call Gravar()
                ' Reloads all four tables from the database after saving, so the grids show what
                ' was stored.
                Call BtRefresh_Click(Nothing, Nothing)
                ' Reached only when Gravar raised no exception.
                MessageBox.Show("Gravado com sucesso")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Código autoincremento"
    ''' <summary>
    ''' Columns are addressed by position, so index 0 must be empresa and index 1 must be filial in
    ''' the adapter's query. UpdateData then commits these values into the new row.
    ''' </summary>
    Private Sub c1TDBGridEstoPrateleira_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)
        'TIPO DE CÓDIGO AUTOINCREMENTADOR ------- EMPRESA
        'TIPO DE CÓDIGO AUTOINCREMENTADOR ------- FILIAL

        With Me.c1TDBGridEstoPrateleira
            .Item(.Row, 0) = Me._empresa
            .Item(.Row, 1) = Me._filial
            .UpdateData()
        End With

    End Sub
    ''' <summary>
    ''' Besides company and branch, column position 6 gets the character "S". Changing the query's
    ''' column order changes which field receives each default.
    ''' </summary>
    Private Sub c1TDBGridEstoPilha_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)
        'TIPO DE CÓDIGO AUTOINCREMENTADOR ------- EMPRESA
        'TIPO DE CÓDIGO AUTOINCREMENTADOR ------- FILIAL

        With Me.c1TDBGridEstoPilha
            .Item(.Row, 0) = Me._empresa
            .Item(.Row, 1) = Me._filial
            .Item(.Row, 6) = CChar("S")
            .UpdateData()
        End With

    End Sub
    ''' <summary>
    ''' Positions 2 and 3 receive "E" and "S" respectively, so these defaults follow the column
    ''' order of the operation query.
    ''' </summary>
    Private Sub c1TDBGridEstoOperacao_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me.c1TDBGridEstoOperacao
            .Item(.Row, 2) = CChar("E")
            .Item(.Row, 3) = CChar("S")
            .UpdateData()
        End With

    End Sub
    ''' <summary>
    ''' Column position 2 receives "S" in every new stock type row.
    ''' </summary>
    Private Sub c1TDBGridEstoTipo_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me.c1TDBGridEstoTipo
            .Item(.Row, 2) = CChar("S")
            .UpdateData()
        End With

    End Sub
#End Region

    ''' <summary>
    ''' Each print button sends its grid, the company, the branch, the form title and True to
    ''' ImprimeGrade.
    ''' </summary>
    Private Sub BtImprimirLocaisEstoque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Classe.ImprimeGrade(Me.c1TDBGridEstoPilha, _empresa, _filial, tituloPrograma, True)
    End Sub

    Private Sub BtImprimirOperacoesEstoque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Classe.ImprimeGrade(Me.c1TDBGridEstoOperacao, _empresa, _filial, tituloPrograma, True)
    End Sub

    Private Sub BtImprimirPrateleira_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Classe.ImprimeGrade(Me.c1TDBGridEstoPrateleira, _empresa, _filial, tituloPrograma, True)
    End Sub

    Private Sub BtImprimirTipoEstoque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Classe.ImprimeGrade(Me.c1TDBGridEstoTipo, _empresa, _filial, tituloPrograma, True)
    End Sub

    ''' <summary>
    ''' Checks that the start, end and description boxes are not empty, then converts the two bounds
    ''' to integers. It then writes one new location row into the grid for every number from start
    ''' to end, inclusive. For example, start 1, end 3 and description "A" produce locations 1, 2
    ''' and 3 described as "A1", "A2" and "A3". If start is greater than end, the loop never runs
    ''' and no message is shown.
    ''' </summary>
    Private Sub btGerarLocais_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim localfinal As Integer = 0, localinicial As Integer = 0

        If Me.TxtLocalInicial.Text.Length = 0 Then
            MessageBox.Show("Favor informar o local inicial")
            Exit Sub
        End If
        If Me.TxtLocalFinal.Text.Length = 0 Then
            MessageBox.Show("Favor informar o local final")
            Exit Sub
        End If
        If Me.TxtDescricaoInicial.Text.Length = 0 Then
            MessageBox.Show("Favor informar a descrição para iniciar o local")
            Exit Sub
        End If

        Try
            ' Convert.ToInt32 throws on text that is not numeric and on values outside the Int32
            ' range; the bare Catch reports both cases the same way.
            localinicial = Convert.ToInt32(Me.TxtLocalInicial.Text)
        Catch
            MessageBox.Show("Por favor, informe apenas números no campo local inicial")
            Exit Sub
        End Try
        Try
            localfinal = Convert.ToInt32(Me.TxtLocalFinal.Text)
        Catch
            MessageBox.Show("Por favor, informe apenas números no campo local final")
            Exit Sub
        End Try

        For i As Integer = localinicial To localfinal
            ' MoveLast followed by Row + 1 targets the position just past the last existing row,
            ' where each new location is typed.
            c1TDBGridEstoPilha.MoveLast()
            c1TDBGridEstoPilha.Row = c1TDBGridEstoPilha.Row + 1
            c1TDBGridEstoPilha.Select()

            ' Atualiza célula modificada
            c1TDBGridEstoPilha.Columns("empresa").Text = _empresa.ToString()
            c1TDBGridEstoPilha.Columns("filial").Text = _filial.ToString()
            c1TDBGridEstoPilha.Columns("pilha").Text = i.ToString()
            ' Every generated location gets this same fixed limit and is marked "S" in liberada.
            c1TDBGridEstoPilha.Columns("limite_qtde").Text = "999999999"
            c1TDBGridEstoPilha.Columns("liberada").Text = "S"
            ' The number is appended with no separator, so description "Rua" with number 5 becomes
            ' "Rua5".
            c1TDBGridEstoPilha.Columns("descricao").Text = Me.TxtDescricaoInicial.Text + i.ToString()

        Next
    End Sub
End Class
