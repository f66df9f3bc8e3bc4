' Holds the state of a tabbed Windows Forms report, declaring grids, docking tab pages and filter
' controls side by side with DataSet/DataTable pairs, collapse-level counters, level limits and
' colour-display flags. Everything except defaultInstance is instance state, so each open form
' keeps its own data and levels. The constructor runs the designer setup first and then
' InicializaFlex, so the second call runs after the designer controls have been created.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports System.Data.SqlClient
Imports ClasseBelvebex
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1List
Imports SEngenharia
Imports SCompras
Imports SEstoque
Imports SControladoria
Imports SMarketing
Imports SFinanceiro
Imports C1.Win.C1Input
Imports C1.Win.C1Schedule.Activesync.HTML

Partial Public Class FormRelatNFArvore
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' fgEmissao is typed as DataTree.C1FlexDataTree, while the grids below it are plain
    ''' C1FlexGrid, so code written against one of them may not carry over to the others unchanged.
    ''' </summary>
    Private fgEmissao As DataTree.C1FlexDataTree
    Private fg As C1.Win.C1FlexGrid.C1FlexGrid
    Private fgProduto As C1.Win.C1FlexGrid.C1FlexGrid
    Private fgCliente As C1.Win.C1FlexGrid.C1FlexGrid
    Private fgRepresentante As C1.Win.C1FlexGrid.C1FlexGrid
    Private fgCurvaProduto As C1.Win.C1FlexGrid.C1FlexGrid
    Private fgCurvaFamiliaProduto As C1.Win.C1FlexGrid.C1FlexGrid
    Private fgCidade As C1.Win.C1FlexGrid.C1FlexGrid
    Private fgEstado As C1.Win.C1FlexGrid.C1FlexGrid
    Private fgSituacao As C1.Win.C1FlexGrid.C1FlexGrid
    Private fgProdutoNFSTIPI As C1.Win.C1FlexGrid.C1FlexGrid
    Private fgCurvaClientes As C1.Win.C1FlexGrid.C1FlexGrid
    Private fgCurvaRepresentante As C1.Win.C1FlexGrid.C1FlexGrid
    Private fgCFOP As C1.Win.C1FlexGrid.C1FlexGrid
    Private fgCidadeProduto As C1.Win.C1FlexGrid.C1FlexGrid

    ''' <summary>
    ''' The adapter is typed for System.Data.OracleClient, not for the SqlClient namespace imported
    ''' above, so it has to be given Oracle connection and command objects.
    ''' </summary>
    Private adapter As System.Data.OracleClient.OracleDataAdapter
    ''' <summary>
    ''' Shared, so a single reference is held for the whole application rather than one per form
    ''' instance.
    ''' </summary>
    Private Shared defaultInstance As FormRelatNFArvore

    ''' <summary>
    ''' These counters have no initializer, so they start at 0, unlike the counters declared further
    ''' down that start at 1 or 2.
    ''' </summary>
    Dim nivelContraidoFamilia, nivelContraidoSituacao As Integer
    Dim nivelContraidoCidade, nivelContraidoEstado As Integer

    ''' <summary>
    ''' Boolean fields without an initializer start as False, so every colour flag begins switched
    ''' off.
    ''' </summary>
    Dim mostraCores As Boolean
    Dim mostraCoresFamilia As Boolean
    Dim mostraCoresEmissao As Boolean
    Dim mostraCoresCliente As Boolean
    Dim mostraCoresSituacao As Boolean
    Dim mostraCoresCidade As Boolean
    Dim mostraCoresEstado As Boolean
    Dim mostraCoresCFOP As Boolean
    Dim mostraCoresNFProdutosSTIPI As Boolean
    Dim mostraCoresRepres As Boolean
    Dim mostraCoresCidadeProduto As Boolean

    ''' <summary>
    ''' Both start at 0 until the form assigns them.
    ''' </summary>
    Private _empresa As Integer
    Private _filial As Integer

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private painelParametros As System.Windows.Forms.Panel
    Private LblFornecedor As System.Windows.Forms.Label
    Private bt_retirarCores As System.Windows.Forms.Button
    Private label1 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Private cbFilial As System.Windows.Forms.ComboBox
    Private data_final As System.Windows.Forms.DateTimePicker
    Private data_inicial As System.Windows.Forms.DateTimePicker
    Private bt_expandir As System.Windows.Forms.Button
    Private bt_contrair As System.Windows.Forms.Button
    Private BtImprimir_1 As System.Windows.Forms.Button
    Private BtExportarExcel_1 As System.Windows.Forms.Button
    Private BtGerarConsulta_1 As System.Windows.Forms.Button
    Private painelGrade As System.Windows.Forms.Panel
    Private cbRepres As System.Windows.Forms.ComboBox
    Private LblTipoPedido As System.Windows.Forms.Label
    Private cbTipoNota As System.Windows.Forms.ComboBox
    Private DialogoBox As System.Windows.Forms.SaveFileDialog
    Private colorDialog1 As System.Windows.Forms.ColorDialog
    Private c1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Private GuiaNotas As C1.Win.C1Command.C1DockingTabPage
    Private GuiaProdutos As C1.Win.C1Command.C1DockingTabPage
    Private painelGradeProdutos As C1.Win.C1InputPanel.C1InputPanel
    Private GuiaCurvaProdutos As C1.Win.C1Command.C1DockingTabPage
    Private painelGradeCurvaProdutos As C1.Win.C1InputPanel.C1InputPanel
    Private GuiaAnaliseFamilia As C1.Win.C1Command.C1DockingTabPage
    Private painelGradeFamilia As C1.Win.C1InputPanel.C1InputPanel
    Private GuiaPedidosEmissao As C1.Win.C1Command.C1DockingTabPage
    Private painelGradeEmissao As System.Windows.Forms.Panel
    Private GuiaPedidosCliente As C1.Win.C1Command.C1DockingTabPage
    Private painelGradeCliente As System.Windows.Forms.Panel
    Private GuiaPedidosCidade As C1.Win.C1Command.C1DockingTabPage
    Private GuiaPedidosEstado As C1.Win.C1Command.C1DockingTabPage
    Private LblFiltroSituacao As System.Windows.Forms.Label
    Private cbSituacao As System.Windows.Forms.ComboBox
    Private LblCliente As System.Windows.Forms.Label
    Private cbCliente As System.Windows.Forms.ComboBox
    Private LblCidade As System.Windows.Forms.Label
    Private cbCidade As System.Windows.Forms.ComboBox
    Private DicaRelatorio As System.Windows.Forms.ToolTip
    Private LblUFCliente As System.Windows.Forms.Label
    Private cbUFCliente As System.Windows.Forms.ComboBox
    Private painelGradeCidade As System.Windows.Forms.Panel
    Private painelGradeEstado As System.Windows.Forms.Panel
    Private GuiaPedidosSituacao As C1.Win.C1Command.C1DockingTabPage
    Private painelGradeSituacao As System.Windows.Forms.Panel
    Private GuiaNFProdutosSTIPI As C1.Win.C1Command.C1DockingTabPage
    Private painelGradeNFProdutosSTIPI As System.Windows.Forms.Panel
    Private cbProduto As System.Windows.Forms.ComboBox
    Private LblProduto As System.Windows.Forms.Label
    Private GuiaCurvaABCClientes As C1.Win.C1Command.C1DockingTabPage
    Private painelGradeCurvaClientes As C1.Win.C1InputPanel.C1InputPanel
    Private GuiaCFOP As C1.Win.C1Command.C1DockingTabPage
    Private painelGradeCFOP As System.Windows.Forms.Panel
    Private GuiaCurvaABCRepresentante As C1.Win.C1Command.C1DockingTabPage
    Private painelGradeCurvaRepres As C1.Win.C1InputPanel.C1InputPanel
    Private GuiaRepresentante As C1.Win.C1Command.C1DockingTabPage
    Private painelGradeRepres As System.Windows.Forms.Panel
    Private LblGrupoEmpresa As System.Windows.Forms.Label
    Private cbGrupoEmpresas As System.Windows.Forms.ComboBox
    Private GuiaCidadeProduto As C1.Win.C1Command.C1DockingTabPage
    Private painelGradeCidadeProduto As System.Windows.Forms.Panel

    ''' <summary>
    ''' Each pair is created with the form, so the tables exist, empty, before the constructor body
    ''' runs and cannot be Nothing when first used.
    ''' </summary>
    Dim ds As New DataSet
    Dim dt As New DataTable
    Dim dsCFOP As New DataSet
    Dim dtCFOP As New DataTable
    Dim dsEmissao As New DataSet()
    Dim dtEmissao As New DataTable()
    Dim dsPedidoCliente As New DataSet
    Dim dtPedidoCliente As New DataTable
    Dim dsRepresentante As New DataSet
    Dim dtRepresentante As New DataTable
    Dim dsProduto As New DataSet
    Dim dtProduto As New DataTable
    Dim dsCurvaProduto As New DataSet
    Dim dtCurvaProduto As New DataTable
    Dim dsCurvaClientes As New DataSet
    Dim dtCurvaClientes As New DataTable
    Dim dsCurvaRepres As New DataSet
    Dim dtCurvaRepres As New DataTable
    Dim dsCurvaFamiliaProduto As New DataSet
    Dim dtCurvaFamiliaProduto As New DataTable
    Dim dsCidade As New DataSet
    Dim dtCidade As New DataTable
    Dim dsEstado As New DataSet
    Dim dtEstado As New DataTable
    Dim dsSituacao As New DataSet
    Dim dtSituacao As New DataTable
    Dim dsNFProdutosSTIPI As New DataSet
    Dim dtNFProdutosSTIPI As New DataTable
    Dim dsTitulos As New DataSet
    Dim dtTitulos As New DataTable
    Dim dsCidadeProduto As New DataSet
    Dim dtCidadeProduto As New DataTable

    ''' <summary>
    ''' Public and created per form instance, so outside code holding the form can reach this
    ''' object.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    ''' <summary>
    ''' Each collapse counter is paired with a maximum below it. For example, nivelContraidoCFOP
    ''' starts at 1 against maxNiveisCFOP of 4, which leaves three deeper levels, while most other
    ''' pairs stop at 2.
    ''' </summary>
    Private nivelContraido As Integer = 1
    Private nivelContraidoEmissao As Integer = 1
    Private nivelContraidoCFOP As Integer = 1
    Private nivelContraidoCliente As Integer = 1
    Private nivelContraidoProduto As Integer = 1
    ''' <summary>
    ''' This limit is 5, higher than the other maximums, so the counter paired with it can move
    ''' through more levels before reaching its cap.
    ''' </summary>
    Private maxNiveis As Integer = 5                    'efetuando a adaptaçao para 5 níveis
    Private maxNiveisFamilia As Integer = 2
    Private maxNiveisEmissao As Integer = 2
    Private maxNiveisCFOP As Integer = 4
    Private maxNiveisCliente As Integer = 2
    Private maxNiveisSituacao As Integer = 2
    Private maxNiveisCidade As Integer = 2
    Private maxNiveisEstado As Integer = 2
    ''' <summary>
    ''' This counter starts at 2, equal to its maximum of 2, so it begins at the cap instead of at 1
    ''' like the other initialized counters.
    ''' </summary>
    Private nivelContraidoNFProdutosSTIPI As Integer = 2
    Private maxNiveisNFProdutosSTIPI As Integer = 2
    Private nivelContraidoRepres As Integer = 1
    Private maxNiveisRepres As Integer = 2
    Private nivelContraidoCidadeProduto As Integer = 1
    Private maxNiveisCidadeProduto As Integer = 2
    ''' <summary>
    ''' Grid columns are indexed from zero, so the starting value of -1 cannot match any real column
    ''' index.
    ''' </summary>
    Private _ultimaColuna As Integer = -1
    ''' <summary>
    ''' The sort direction starts as Descending.
    ''' </summary>
    Private order As SortFlags = SortFlags.Descending

    ''' <summary>
    ''' Visual Basic runs the field initializers above right after MyBase.New and before the
    ''' remaining statements, so the DataSets, DataTables and level values already exist when
    ''' InitializeComponent and InicializaFlex run.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' InicializaFlex is called after InitializeComponent, so it runs once the designer-created
        ' controls exist. Moving it before InitializeComponent would run it while those control
        ' fields are still unset.
        Call InicializaFlex()

    End Sub
End Class
