' Windows Forms report window that keeps, for each analysis view (orders, issue date, customer,
' product, product and customer ABC curves, product family, city, state and status), a DataSet
' with a DataTable, plus a per-view expand level, colour-level limit and colour switch. Filter
' controls (branch, date range, representative, order type, status, customer, city, state, company
' group, conveniada) and action buttons sit beside C1 docking tab pages named for those views. The
' constructor builds the controls first and only then calls InicializaFlex.
Imports ClasseBelvebex
Imports System.Data.OracleClient
Imports System.Net.Mail
Imports System.Drawing.Printing

Partial Public Class FormRelatPedidoArvore
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each view gets its own DataSet and DataTable instances, all created empty with the form, so
    ''' no two views share a table.
    ''' </summary>
    Private ds As New DataSet
    Private dt As New DataTable
    Private dsEmissao As New DataSet
    Private dtEmissao As New DataTable
    Private dsPedidoCliente As New DataSet
    Private dtPedidoCliente As New DataTable
    Private dsProduto As New DataSet
    Private dtProduto As New DataTable
    Private dsCurvaProduto As New DataSet
    Private dtCurvaProduto As New DataTable
    Private dsCurvaClientes As New DataSet
    Private dtCurvaClientes As New DataTable
    Private dsCurvaFamiliaProduto As New DataSet
    Private dtCurvaFamiliaProduto As New DataTable
    Private dsCidade As New DataSet
    Private dtCidade As New DataTable
    Private dsEstado As New DataSet
    Private dtEstado As New DataTable
    Private dsSituacao As New DataSet
    Private dtSituacao As New DataTable
    Public Classe As New ClasseBelvebex.ClasseBelvebex

    ''' <summary>
    ''' Declared without an instance, so it holds Nothing until assigned; its type comes from the
    ''' System.Data.OracleClient provider imported above.
    ''' </summary>
    Private adapter As OracleDataAdapter
    ''' <summary>
    ''' The main, issue-date, customer and product levels start at 1, while the family, status, city
    ''' and state levels below have no initializer, so VB starts them at 0.
    ''' </summary>
    Dim nivelContraido As Integer = 1
    Dim nivelContraidoEmissao As Integer = 1
    Dim nivelContraidoCliente As Integer = 1
    Dim nivelContraidoFamilia As Integer
    Dim nivelContraidoProduto As Integer = 1
    Dim nivelContraidoSituacao As Integer
    Dim nivelContraidoCidade As Integer
    Dim nivelContraidoEstado As Integer

    ''' <summary>
    ''' The colour-level limit is 5 for the main view and 2 for every other view.
    ''' </summary>
    Dim maxNiveis As Integer = 5 'máximo da cor
    Dim maxNiveisFamilia As Integer = 2 'máximo da cor
    Dim maxNiveisEmissao As Integer = 2 'máximo da cor
    Dim maxNiveisCliente As Integer = 2 'máximo da cor
    Dim maxNiveisSituacao As Integer = 2 'máximo da cor
    Dim maxNiveisCidade As Integer = 2 'máximo da cor
    Dim maxNiveisEstado As Integer = 2 'máximo da cor
    ''' <summary>
    ''' None of these switches has an initializer, so every one starts as False.
    ''' </summary>
    Dim mostraCores As Boolean
    Dim mostraCoresFamilia As Boolean
    Dim mostraCoresEmissao As Boolean
    Dim mostraCoresCliente As Boolean
    Dim mostraCoresSituacao As Boolean
    Dim mostraCoresCidade As Boolean
    Dim mostraCoresEstado As Boolean

    ''' <summary>
    ''' Both codes start at 0 because neither field has an initializer.
    ''' </summary>
    Private _empresa As Integer
    Private _filial As Integer

    ''' <summary>
    ''' The value -1 matches no grid column index, and order starts as the C1FlexGrid Descending
    ''' sort flag.
    ''' </summary>
    Private _ultimaColuna As Integer = -1
    Private order As C1.Win.C1FlexGrid.SortFlags = C1.Win.C1FlexGrid.SortFlags.Descending

    'Requerido pelo Windows Form Designer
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
    Private cbRepres As System.Windows.Forms.ComboBox
    Private LblTipoPedido As System.Windows.Forms.Label
    Private cbTipoPedido As System.Windows.Forms.ComboBox
    Private DialogoBox As System.Windows.Forms.SaveFileDialog
    Private colorDialog1 As System.Windows.Forms.ColorDialog
    Private c1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Private GuiaPedidos As C1.Win.C1Command.C1DockingTabPage
    Private GuiaProdutos As C1.Win.C1Command.C1DockingTabPage
    Private GuiaCurvaProdutos As C1.Win.C1Command.C1DockingTabPage
    Private GuiaAnaliseFamilia As C1.Win.C1Command.C1DockingTabPage
    Private GuiaPedidosEmissao As C1.Win.C1Command.C1DockingTabPage
    Private GuiaPedidosCliente As C1.Win.C1Command.C1DockingTabPage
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
    Private GuiaPedidosSituacao As C1.Win.C1Command.C1DockingTabPage
    Private GuiaCurvaABCCliente As C1.Win.C1Command.C1DockingTabPage
    Private LblGrupoEmpresa As System.Windows.Forms.Label
    Private cbGrupoEmpresas As System.Windows.Forms.ComboBox
    Private label4 As System.Windows.Forms.Label
    Private cbConveniada As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' InitializeComponent runs first so that the controls declared above already exist when
    ''' InicializaFlex is called.
    ''' </summary>
    Sub New()
        InitializeComponent()
        InicializaFlex()
    End Sub


End Class
