' Declares the state and controls of a Windows Forms form and, at construction, builds a
' C1FlexGrid in code and places it inside painelGrid. The constructor runs InitializeComponent
' first and InicializaFlex second, and the second step reads painelGrid, so it relies on that
' panel already holding an instance. Private fields keep values between calls on the same form:
' Oracle data adapters, TrueDBGrid references, datasets and many string and numeric holders that
' start empty or zero. Grid setup sits inside BeginInit/EndInit and SuspendLayout/ResumeLayout, so
' the grid and form apply the new settings together once configuration ends.
Imports ClasseBelvebex.ClasseBelvebex
Imports SControle.SControle
Imports ComboBelvebex.ComboBelvebex
Imports System.data.OracleClient
Imports System.Math
Imports C1.Win.C1TrueDBGrid

Partial Public Class FormPedidoLoja
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These helper objects are created eagerly with the form; Classe and SControle are Public, so
    ''' code outside the form can use the same instances.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Dim ComboBelvebex As New ComboBelvebex.ComboBelvebex
    Public SControle As New SControle.SControle
    ''' <summary>
    ''' String holders start as "" rather than Nothing, so string operations on them before their
    ''' first assignment do not throw a NullReferenceException.
    ''' </summary>
    Private Sessao As String = ""
    ''' <summary>
    ''' Numeric fields without an initializer, such as this Decimal and the Double values below,
    ''' start at zero.
    ''' </summary>
    Private pdSituacao As Decimal
    Dim cidadeEmpresa As String = ""
    ''' <summary>
    ''' This instance is replaced in InicializaFlex; the grid that is actually shown is the one
    ''' created there.
    ''' </summary>
    Dim fg As New C1.Win.C1FlexGrid.C1FlexGrid
    Dim qtdePedido As Double
    Dim valorCusto As Double
    Dim valorOrigem As Double
    Dim estoqueAtual As Double
    Private descProduto As String = ""
    Private codigoProduto As String = ""
    ''' <summary>
    ''' Unlike the other Boolean fields, which default to False, this one starts as True.
    ''' </summary>
    Private ValidaDesconto As Boolean = True
    Private UnidadeProduto As String = ""
    Private QtdeProduto As String = ""
    Private PrecoUnitarioProduto As String = ""
    Private ValorItemProduto As String = ""
    Private PercDescontoProduto As String = ""
    Private PercICMSProduto As String = ""
    Private PercIPIProduto As String = ""
    Private PercDescontoPedido As String = ""
    Private descricaoPrograma As String = ""
    Private ProgramaExecutar As String = ""
    Private sequenciaItem As Integer
    Private permiteVendaSemEstoque As String = ""
    Private parametroFatura As String = ""
    Private parametroChama3000 As String = ""
    Private ConsultouCliente As Boolean
    ''' <summary>
    ''' This is the only string holder that starts with a non-empty value, "N".
    ''' </summary>
    Private GravarItem As String = "N"
    Private _tituloPadrao As String = ""
    Private _loteProduto As String = ""
    Private _loteFabricacao As String = ""
    Private _loteValidade As String = ""
    Private _loteQtde As Double
    Private _qtdeLoteUsado As Double
    Private _mostraLote As String = ""
    ''' <summary>
    ''' The DataSets and the DataTable are created empty with the form; dtLote is a separate table
    ''' and is not added to dsLote here.
    ''' </summary>
    Dim ds As New DataSet
    Dim dsLote As New DataSet
    Dim dtLote As New DataTable
    Private _representantePrincipal As String = ""
    Private _cpfCnpj As String = ""
    ''' <summary>
    ''' The adapters and TrueDBGrid references are declared without instances, so they hold Nothing
    ''' until they are assigned, and any use before then throws.
    ''' </summary>
    Private adapterComboPedido As OracleDataAdapter
    Private adapterComboCliente As OracleDataAdapter
    Private adapterComboProduto As OracleDataAdapter
    Private adapterComboCFOP As OracleDataAdapter
    Private c1TDBGridConsultaProduto As C1TrueDBGrid
    Private c1TDBGridConsultaCliente As C1TrueDBGrid
    Private c1TDBGridConsultaPedido As C1TrueDBGrid
    Private c1TDBGridConsultaCFOP As C1TrueDBGrid
    Private adapter As OracleDataAdapter
    Private Cols As C1DisplayColumnCollection
    Private inserirClicado As Boolean
    Private codigoCFOP As Integer
    Private codigoCFOPSeq As Integer
    Private _tipoPedido As Integer
    Private _empresa As Integer
    Private _filial As Integer
    Private _filialPedido As Decimal
    Private _filialEstoque As Integer
    Private _filialTabelaPreco As Integer

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These control fields are only declared here; InicializaFlex uses painelGrid and no other
    ''' control among them.
    ''' </summary>
    Private painelPedido As System.Windows.Forms.Panel
    Private LblCPFCnpj As System.Windows.Forms.Label
    Private LblPedido As System.Windows.Forms.Label
    Private pdCPFCNPJ As C1.Win.C1Input.C1TextBox
    Private gpTipoPedido As System.Windows.Forms.GroupBox
    Private RBOrcamento As System.Windows.Forms.RadioButton
    Private RBConsignado As System.Windows.Forms.RadioButton
    Private RBBonificado As System.Windows.Forms.RadioButton
    Private RBVenda As System.Windows.Forms.RadioButton
    Private gpCliente As System.Windows.Forms.GroupBox
    Private LblNome As System.Windows.Forms.Label
    Private pdNomeCliente As C1.Win.C1Input.C1TextBox
    Private pdEndereco As C1.Win.C1Input.C1TextBox
    Private LblEndereco As System.Windows.Forms.Label
    Private pdNumeroEndereco As C1.Win.C1Input.C1TextBox
    Private LblNumero As System.Windows.Forms.Label
    Private pdBairro As C1.Win.C1Input.C1TextBox
    Private LblBairro As System.Windows.Forms.Label
    Private CbCidade As C1.Win.C1List.C1Combo
    Private LblCidade As System.Windows.Forms.Label
    Private pdCEP As C1.Win.C1Input.C1TextBox
    Private LblCep As System.Windows.Forms.Label
    Private LblInscEstadual As System.Windows.Forms.Label
    Private LblEmail As System.Windows.Forms.Label
    Private pdInscEstadual As C1.Win.C1Input.C1TextBox
    Private pdEmail As C1.Win.C1Input.C1TextBox
    Private pdDDDFone As C1.Win.C1Input.C1TextBox
    Private pdFone As C1.Win.C1Input.C1TextBox
    Private LblTelefone As System.Windows.Forms.Label
    Private LblCodigoCliente As System.Windows.Forms.Label
    Private gpItens As System.Windows.Forms.GroupBox
    Private gpProdutos As System.Windows.Forms.GroupBox
    Public LblClassifFiscal As System.Windows.Forms.Label
    Public LblValorItem As System.Windows.Forms.Label
    Public label2 As System.Windows.Forms.Label
    Private pdPrecoUnitario As C1.Win.C1Input.C1TextBox
    Public LblQtde As System.Windows.Forms.Label
    Private pdQtde As C1.Win.C1Input.C1TextBox
    Public LblUnidade As System.Windows.Forms.Label
    Public LblDescricao As System.Windows.Forms.Label
    Private pdProduto As C1.Win.C1Input.C1TextBox
    Public label4 As System.Windows.Forms.Label
    Private pdPercIPI As C1.Win.C1Input.C1TextBox
    Public label3 As System.Windows.Forms.Label
    Private pdPercICMS As C1.Win.C1Input.C1TextBox
    Private btAddProduto As System.Windows.Forms.Button
    Private btGravar As System.Windows.Forms.Button
    Private c1PainelAplicacao As C1.Win.C1InputPanel.C1InputPanel
    Private btCancelar As System.Windows.Forms.Button
    Private btNovoPedido As System.Windows.Forms.Button
    Private btImprimir As System.Windows.Forms.Button
    Private btConsultaPedido As System.Windows.Forms.Button
    ''' <summary>
    ''' This panel hosts the code-built grid; if it is Nothing when InicializaFlex runs, reading its
    ''' Controls collection throws a NullReferenceException.
    ''' </summary>
    Private painelGrid As System.Windows.Forms.Panel
    Private panel1 As System.Windows.Forms.Panel
    Private pdPercDesconto As C1.Win.C1Input.C1TextBox
    Private pdDesconto As C1.Win.C1Input.C1TextBox
    Private LblObs As System.Windows.Forms.Label
    Private CorrOBS As C1.Win.C1Input.C1TextBox
    Private pdOBS As C1.Win.C1Input.C1TextBox
    Public label9 As System.Windows.Forms.Label
    Private pdDescontoItem As C1.Win.C1Input.C1TextBox
    Private pdEmissao As System.Windows.Forms.DateTimePicker
    Private gpFatura As System.Windows.Forms.GroupBox
    Private pdVencto As System.Windows.Forms.DateTimePicker
    Private label12 As System.Windows.Forms.Label
    Private label11 As System.Windows.Forms.Label
    Private pdParcelas As C1.Win.C1Input.C1TextBox
    Private label1 As System.Windows.Forms.Label
    Private cbFormaPagto As C1.Win.C1List.C1Combo
    Private pdPlacaTransp As C1.Win.C1Input.C1TextBox
    Private LblTransportador As System.Windows.Forms.Label
    Private cbTransp As C1.Win.C1List.C1Combo
    Private LblRepresentante As System.Windows.Forms.Label
    Private cbRepres As C1.Win.C1List.C1Combo
    Private cbFaturar As C1.Win.C1List.C1Combo
    Private LblFaturar As System.Windows.Forms.Label
    Private pdDescSituacao As System.Windows.Forms.Label
    Private pdCodigoCliente As System.Windows.Forms.Label
    Private pdUnidade As System.Windows.Forms.Label
    Private pdValorItem As System.Windows.Forms.Label
    Private pdValorComDesconto As System.Windows.Forms.Label
    Private pdTotal As System.Windows.Forms.Label
    Private cbFrete As C1.Win.C1List.C1Combo
    Private LblFrete As System.Windows.Forms.Label
    Private pdNumero As C1.Win.C1Input.C1TextBox
    Private btConsultarCliente As System.Windows.Forms.Button
    Private painelOBS As System.Windows.Forms.Panel
    Private painelCabecalho As System.Windows.Forms.Panel
    Private painelItens As System.Windows.Forms.Panel
    Private btConsultaProduto As System.Windows.Forms.Button
    Private pdDescProduto As C1.Win.C1Input.C1TextBox
    Private btFinalizar As System.Windows.Forms.Button
    Private LblControleCFOP As System.Windows.Forms.Label
    Private TxtPedidoGravar As System.Windows.Forms.Label
    Private LblPedidoGravar As System.Windows.Forms.Label
    Private TxtQtdeItens As System.Windows.Forms.Label
    Private LblVendedorExterno As System.Windows.Forms.Label
    Private cbVendedorExterno As C1.Win.C1List.C1Combo
    Private bt_reabrir As System.Windows.Forms.Button
    Private cbTabelaPreco As C1.Win.C1List.C1Combo
    Private LblTabelaPreco As System.Windows.Forms.Label
    Private RBFidelidade As System.Windows.Forms.RadioButton
    Public LblEstoque As System.Windows.Forms.Label
    Private pdEstoqueAtual As System.Windows.Forms.Label
    Private btBoleto As System.Windows.Forms.Button

    ''' <summary>
    ''' The order of the two calls matters, because InicializaFlex adds the grid to painelGrid and
    ''' so must run after InitializeComponent.
    ''' </summary>
    Public Sub New()

        ' Essa chamada é necessária para o Windows Form Designer.
        InitializeComponent()
        InicializaFlex()

        ' Inclua qualquer inicialização após a chamada InitializeComponent().
    End Sub

    ''' <summary>
    ''' Builds the grid entirely in code and attaches it to painelGrid. Every property is set
    ''' between BeginInit and EndInit, so the grid applies the settings as one batch.
    ''' </summary>
    Private Sub InicializaFlex()
        ' A new grid is created on each call, so calling this method again would add a second grid
        ' to painelGrid.
        fg = New C1.Win.C1FlexGrid.C1FlexGrid
        ' Starts batch initialization; it is paired with EndInit at the end of the method.
        CType(fg, System.ComponentModel. _
        ISupportInitialize).BeginInit()
        ' Suspends the form's layout logic while the child control is configured and added.
        Me.SuspendLayout()
        '
        'fg
        '
        fg.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or _
                   System.Windows.Forms.AnchorStyles.Left Or _
                   System.Windows.Forms.AnchorStyles.Right Or _
                   System.Windows.Forms.AnchorStyles.Top
        fg.BackColor = System.Drawing.SystemColors.Window
        ' The column layout string is passed to the grid unchanged, in the format the grid itself
        ' defines.
        fg.ColumnInfo = "10,1,0,0,0,75,Columns:"
        fg.Location = New System.Drawing.Point(8, 32)
        fg.Name = "fg"
        fg.Size = New System.Drawing.Size(536, 280)
        ' Each tab-separated entry names a built-in cell style and lists its attributes in braces;
        ' the trailing vbTab closes the last entry, Subtotal5.
        fg.Styles = New C1.Win.C1FlexGrid.CellStyleCollection( _
            "Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
            "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & _
            "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & _
            "Frozen{BackColor:Beige;}" & vbTab & _
            "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab & _
            "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab & _
            "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal2{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal5{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab)
        fg.TabIndex = 0
        ' Fill docking sizes the grid to painelGrid's client area, so the Location, Size and
        ' Anchor set above do not govern its bounds while it stays docked.
        fg.Dock = System.Windows.Forms.DockStyle.Fill
        ' The Office2007Blue visual style sets the grid's overall look, alongside the named cell
        ' styles above.
        fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' Adding the grid to painelGrid, rather than to the form, confines the Fill docking to
        ' that panel.
        Me.painelGrid.Controls.Add(fg)
        ' Ends batch initialization, so the grid applies all of the settings above at once.
        CType(fg, System.ComponentModel. _
        ISupportInitialize).EndInit()
        ' Passing False resumes layout without forcing an immediate layout pass; the next normal
        ' layout then positions the docked grid.
        Me.ResumeLayout(False)
    End Sub
End Class
