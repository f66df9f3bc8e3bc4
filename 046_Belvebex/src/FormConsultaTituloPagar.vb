' Hosts an Oracle-backed query screen whose grids, dropdowns and filter controls work from one
' shared DataSet, ds, filled through OracleDataAdapter objects. The form keeps one shared default
' instance: the Default property creates it on demand, and it is cleared when that instance
' closes. Before changes are saved, edits in the bound controls are committed into ds through the
' CurrencyManager cm. VerificaGravacao checks the whole DataSet and VerificaAlteracaoCustos checks
' only the cost table. Each offers to save through Gravar when rows are pending. Both need cm to
' be assigned first, because they call EndCurrentEdit outside any Try block.
Imports System.Drawing.Imaging
Imports System.Data.OracleClient

Partial Public Class FormConsultaTituloPagar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds at most one form at a time for the whole application. The constructor or Default sets
    ''' it, and defaultinstance_FormClosed resets it to Nothing so the next Default call builds a
    ''' new form instead of returning a closed one.
    ''' </summary>
    Private Shared defaultInstance As FormConsultaTituloPagar

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        ' The first form built by any means becomes the default instance, even one created with
        ' New. It gets the FormClosed handler here, so the field is cleared when it closes.
        If defaultInstance Is Nothing Then
            defaultInstance = Me
            AddHandler Me.FormClosed, AddressOf defaultinstance_FormClosed
        End If
    End Sub

    ''' <summary>
    ''' Creates the form lazily. The New call already stores the instance through the constructor,
    ''' so the assignment below stores the same object again. Later calls return that object until
    ''' it closes.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormConsultaTituloPagar
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New FormConsultaTituloPagar
            End If
            Return defaultInstance
        End Get
    End Property

    ''' <summary>
    ''' Only the instance registered in the constructor is hooked to this handler, so closing any
    ''' other instance of the form leaves the field unchanged.
    ''' </summary>
    Private Shared Sub defaultinstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

    Private adapterTitulos As System.Data.OracleClient.OracleDataAdapter
    Private adapterPagto As System.Data.OracleClient.OracleDataAdapter
    Private adapterContaCusto As System.Data.OracleClient.OracleDataAdapter
    Private c1TDBGridTitulos As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private c1TDBGridTitulosPagto As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private c1TDBGridTitulosMovto As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private c1TDBGridTitulosCheque As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private c1TDBGridTitulosRateioContabil As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private c1TDBGridTitulosCusto As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private ComboFornecedor As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Private ComboBanco As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Private ComboCobranca As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Private ComboMoeda As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Private ComboCondicaoPagto As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Private ComboContaBanco As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Private ComboContaCusto As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Public Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection

    Dim sqlTitulo As String

    Public CodigoEmpresa As Integer
    Public CodigoFilial As Integer
    Dim percentual, valorCusto As Double
    Dim valorTitulo As Double
    Dim totalFornecedores As Decimal
    Dim alimentouDropDown As Boolean
    Dim fornecedorCombo As Integer
    ''' <summary>
    ''' Bound to the current row of the grid data. EndCurrentEdit on it moves the row still being
    ''' edited into its DataTable. If it is still Nothing, both save checks throw a
    ''' NullReferenceException before reaching their Try blocks.
    ''' </summary>
    Dim cm As CurrencyManager
    Private components As System.ComponentModel.IContainer
    Private painelForm As System.Windows.Forms.Panel
    Private painelFiltro As System.Windows.Forms.Panel
    Private grupoFiltro As System.Windows.Forms.GroupBox
    Private painelGuias As System.Windows.Forms.Panel
    Private c1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Private GuiaCustos As C1.Win.C1Command.C1DockingTabPage
    Private GuiaPagamentos As C1.Win.C1Command.C1DockingTabPage
    Private GuiaMovimentacao As C1.Win.C1Command.C1DockingTabPage
    Private GuiaCheques As C1.Win.C1Command.C1DockingTabPage
    Private LblFilial As System.Windows.Forms.Label
    Private LblNotaSerie As System.Windows.Forms.Label
    Private LblSituacao As System.Windows.Forms.Label
    Private cbSituacao As C1.Win.C1List.C1Combo
    Private TxtFiltroSerie As C1.Win.C1Input.C1TextBox
    Private TxtFiltroNota As C1.Win.C1Input.C1TextBox
    Private LblVencto As System.Windows.Forms.Label
    Private VenctoFinal As System.Windows.Forms.DateTimePicker
    Private VenctoInicial As System.Windows.Forms.DateTimePicker
    Private LblFiltroVenctoFinal As System.Windows.Forms.Label
    Private label1 As System.Windows.Forms.Label
    Private LblFiltroBaixa As System.Windows.Forms.Label
    Private BaixaFinal As System.Windows.Forms.DateTimePicker
    Private BaixaInicial As System.Windows.Forms.DateTimePicker
    Private LblFornecedor As System.Windows.Forms.Label
    Private cbFornecedor As C1.Win.C1List.C1Combo
    Private BtConsultar As C1.Win.C1Input.C1Button
    Private LblFiltroCondicao As System.Windows.Forms.Label
    Private cbCondicao As C1.Win.C1List.C1Combo
    Private TxtFiltroTitulo As C1.Win.C1Input.C1TextBox
    Private LblTitulo As System.Windows.Forms.Label
    Private painelObs As System.Windows.Forms.Panel
    Private LblObs As System.Windows.Forms.Label
    Private TxtObs As System.Windows.Forms.TextBox
    Private TxtMotivoCancto As System.Windows.Forms.TextBox
    Private TxtDataCancto As System.Windows.Forms.TextBox
    Private LblDataCancto As System.Windows.Forms.Label
    Private LblMotivoCancto As System.Windows.Forms.Label
    Private painelPagtos As System.Windows.Forms.Panel
    Private BtCancelar As C1.Win.C1Input.C1Button
    Private painelTitulosNavega As System.Windows.Forms.Panel
    Private painelTitulos As System.Windows.Forms.Panel
    Private painelNavegacaoTitulos As C1.Win.C1InputPanel.C1InputPanel
    Private NavTitulos As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravar As C1.Win.C1InputPanel.InputButton
    Private BtReativar As C1.Win.C1Input.C1Button
    Friend Dica As System.Windows.Forms.ToolTip
    Private PainelMovimentacao As System.Windows.Forms.Panel
    Private painelCheque As System.Windows.Forms.Panel
    Private cbFilial As C1.Win.C1List.C1Combo
    Private painelCustos As System.Windows.Forms.Panel
    Private GuiaContabeis As C1.Win.C1Command.C1DockingTabPage
    Private painelInformacoesContabeis As System.Windows.Forms.Panel
    Private grupoTributario As System.Windows.Forms.GroupBox
    Private cbCalculaPIS As C1.Win.C1List.C1Combo
    Private LblPis As System.Windows.Forms.Label
    Private TxtBaseImpostos As C1.Win.C1Input.C1TextBox
    Private LblBaseImpostos As System.Windows.Forms.Label
    Private cbCalculaIR As C1.Win.C1List.C1Combo
    Private LblIR As System.Windows.Forms.Label
    Private cbCalculaCSLL As C1.Win.C1List.C1Combo
    Private LblCSLL As System.Windows.Forms.Label
    Private cbCalculaCOFINS As C1.Win.C1List.C1Combo
    Private LblCofins As System.Windows.Forms.Label
    Private TxtCCustoCSLL As C1.Win.C1Input.C1TextBox
    Private LblCcustoCSLL As System.Windows.Forms.Label
    Private TxtCCustoCOFINS As C1.Win.C1Input.C1TextBox
    Private LblCcustoCofins As System.Windows.Forms.Label
    Private TxtCCustoPIS As C1.Win.C1Input.C1TextBox
    Private LblCcustoPIS As System.Windows.Forms.Label
    Private TxtCCustoISS As C1.Win.C1Input.C1TextBox
    Private LblCcustoISS As System.Windows.Forms.Label
    Private TxtCCustoIRRF As C1.Win.C1Input.C1TextBox
    Private LblCcustoIRRF As System.Windows.Forms.Label
    Private TxtCCustoINSS As C1.Win.C1Input.C1TextBox
    Private LblCcustoINSS As System.Windows.Forms.Label
    Private TxtCContabilCSLL As C1.Win.C1Input.C1TextBox
    Private LblCcontabilCSLL As System.Windows.Forms.Label
    Private TxtCContabilCOFINS As C1.Win.C1Input.C1TextBox
    Private LblCcontabilCofins As System.Windows.Forms.Label
    Private TxtCContabilPIS As C1.Win.C1Input.C1TextBox
    Private LblCcontabilPIS As System.Windows.Forms.Label
    Private TxtCContabilISS As C1.Win.C1Input.C1TextBox
    Private LblCcontabilISS As System.Windows.Forms.Label
    Private TxtCContabilIRRF As C1.Win.C1Input.C1TextBox
    Private LblCContabilIRRF As System.Windows.Forms.Label
    Private TxtCContabilINSS As C1.Win.C1Input.C1TextBox
    Private LblCContabilINSS As System.Windows.Forms.Label
    Private GrupoRateioCustosContabeis As System.Windows.Forms.GroupBox
    Private grupoAreaFuncional As System.Windows.Forms.GroupBox
    Private LblLoteContabil As System.Windows.Forms.Label
    Private TxtLoteAreaFuncional As C1.Win.C1Input.C1TextBox
    Private TxtDescContaAreaFuncional As C1.Win.C1Input.C1TextBox
    Private TxtContaAreaFuncional As C1.Win.C1Input.C1TextBox
    Private LblContaAreaFuncional As System.Windows.Forms.Label
    Private TxtDescAreaFuncional As C1.Win.C1Input.C1TextBox
    Private TxtAreaFuncional As C1.Win.C1Input.C1TextBox
    Private LblAreaFuncional As System.Windows.Forms.Label
    Private painelRateioContabil As System.Windows.Forms.Panel
    Private painelRateioCusto As System.Windows.Forms.Panel
    Private cbRateioCusto As C1.Win.C1List.C1Combo
    Private LblRateioCusto As System.Windows.Forms.Label
    Private PainelTotalCustos As System.Windows.Forms.Panel
    Private LblSomaPercentual As System.Windows.Forms.Label
    Private LblSomaValor As System.Windows.Forms.Label
    Private BtInserirContas As C1.Win.C1Input.C1Button
    Private c1PainelUsuario As C1.Win.C1InputPanel.C1InputPanel
    Private NavContaCustos As C1.Win.C1InputPanel.InputDataNavigator
    Friend TxtSomaValorCusto As System.Windows.Forms.TextBox
    Friend TxtSomaPercentualCusto As System.Windows.Forms.TextBox
    Private LblPartedoNome As System.Windows.Forms.Label
    Private TxtParteNome As C1.Win.C1Input.C1TextBox
    Private c1InputPanel1 As C1.Win.C1InputPanel.C1InputPanel
    Private TxtTotValor As C1.Win.C1Input.C1TextBox
    Private TxtTotNota As C1.Win.C1Input.C1TextBox
    Private TxtTotSaldo As C1.Win.C1Input.C1TextBox
    Private LblTotValor As System.Windows.Forms.Label
    Private LblTotalizadores As System.Windows.Forms.Label
    Private LblTotNota As System.Windows.Forms.Label
    Private LblTotSaldo As System.Windows.Forms.Label
    Private TxtCodigoFornecedor As C1.Win.C1Input.C1TextBox
    Private label2 As System.Windows.Forms.Label
    Private LblEmissao As System.Windows.Forms.Label
    Private EmissaoFinal As System.Windows.Forms.DateTimePicker
    Private EmissaoInicial As System.Windows.Forms.DateTimePicker
    Private EscolhaEmissao As System.Windows.Forms.RadioButton
    Private EscolhaVencto As System.Windows.Forms.RadioButton
    Private EscolhaBaixa As System.Windows.Forms.RadioButton
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Dim SControle As New SControle.SControle
    Dim ComboBelvebex As New ComboBelvebex.ComboBelvebex
    ''' <summary>
    ''' Single DataSet shared by the adapters and grids. GetChanges on it, or on one of its tables,
    ''' decides whether the user is asked to save.
    ''' </summary>
    Dim ds As New DataSet
    Dim adapterCombo As New OracleDataAdapter
    Public MeuEstilo As Decimal = 1
    Public Combo As New C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Dim Sessao As String = ""
    Public tituloConsultar As String = ""
    Dim tituloConsultado As String = ""
    ''' <summary>
    ''' Starts as No and is never changed by the code here, so a caller reads No unless other code
    ''' sets it.
    ''' </summary>
    Public retornoDialogo As DialogResult = DialogResult.No

    ''' <summary>
    ''' Takes the date and time at which the form object is built, not the moment the value is read.
    ''' </summary>
    Public dataEstornar As Date = Date.Now

    ''' <summary>
    ''' Set by VerificaGravacao when saving on close is refused or fails, so FormClosing keeps the
    ''' form open.
    ''' </summary>
    Dim cancelaFechamento As Boolean

    ''' <summary>
    ''' Asks to save only when ds.GetChanges returns a DataSet, which means at least one added,
    ''' modified or deleted row exists in some table. With no changes, or when the user answers No,
    ''' cancelaFechamento is not touched, so a True left by an earlier failed attempt is kept.
    ''' </summary>
    Private Sub VerificaGravacao()
        Dim dr As System.Windows.Forms.DialogResult = Windows.Forms.DialogResult.No
        Dim tabela As DataSet = Nothing
        ' Order matters here. After AtualizarGrade, EndCurrentEdit pushes the pending row into the
        ' DataTable. Without it, a cell still in edit would not appear in GetChanges and the
        ' prompt would be skipped.
        Me.AtualizarGrade()
        Me.cm.EndCurrentEdit()
        Try
            tabela = Me.ds.GetChanges
            If Not tabela Is Nothing Then
                dr = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If dr = Windows.Forms.DialogResult.Yes Then
                    ' Gravar returns True on success. Negating it sets the flag only when the save
                    ' reports failure, for example False gives cancelaFechamento = True.
                    cancelaFechamento = Not Me.Gravar()
                End If
            End If
        Catch ex As Exception
            ' Errors from GetChanges or Gravar are only shown, not rethrown. On closing, the form
            ' stays open so the edits are not lost.
            cancelaFechamento = True
            ' ex.ToString shows the exception type, message and stack trace, not just the message.
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Runs the same check as VerificaGravacao but limits it to the cpag_titulo_conta_custo table.
    ''' It never sets cancelaFechamento, so its outcome cannot keep the form open.
    ''' </summary>
    Private Sub VerificaAlteracaoCustos()
        Dim dr As System.Windows.Forms.DialogResult = Windows.Forms.DialogResult.No
        Dim resultado As Integer = 0
        Me.AtualizarGrade()
        Me.cm.EndCurrentEdit()
        Try
            ' DataTable.GetChanges returns Nothing when the table has no changes, and a missing
            ' table also gives Nothing from Tables. Both lead to an exception that the Catch turns
            ' into 0, so no prompt appears. For example, two edited cost rows give 2, and the
            ' question is asked.
            resultado = Me.ds.Tables("cpag_titulo_conta_custo").GetChanges.Rows.Count
        Catch
            resultado = 0
        End Try
        Try
            If resultado > 0 Then
                dr = MessageBox.Show("Deseja gravar as alterações? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If dr = Windows.Forms.DialogResult.Yes Then
                    ' The Boolean Gravar returns is discarded here. Only an exception thrown by it
                    ' reaches the message in the Catch below.
                    Me.Gravar()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
