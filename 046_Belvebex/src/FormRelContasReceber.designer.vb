Partial Class FormRelContasReceber
    Inherits System.Windows.Forms.Form


    Dim fgEmissao As DataTree.C1FlexDataTree
    Dim fgVencto As DataTree.C1FlexDataTree
    Dim fgContaBanco As DataTree.C1FlexDataTree
    Dim fgCliente As DataTree.C1FlexDataTree
    Dim fgRepresentante As DataTree.C1FlexDataTree
    Dim fgCidade As DataTree.C1FlexDataTree
    Dim fgCobranca As DataTree.C1FlexDataTree
    Dim fgContaCusto As DataTree.C1FlexDataTree

    Dim adapter As System.Data.OracleClient.OracleDataAdapter
    Dim adapterGrafico As System.Data.OracleClient.OracleDataAdapter
    Private Shared defaultInstance As FormRelContasReceber
    Private mostraCoresEmissao, mostraCoresVencto, mostraCoresContaBanco, mostraCoresCliente, mostraCoresRepresentante, mostraCoresCidade, mostraCoresCobranca, mostraCoresContaCusto As Boolean
    Private _empresa As Int32
    Private _filial As Int32

    Public Sub New()
        InitializeComponent()
        InicializaFlex()
    End Sub

    Private Sub InicializaFlex()

        Me.fgVencto = New DataTree.C1FlexDataTree
        CType(Me.fgVencto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fgVencto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), _
                    System.Windows.Forms.AnchorStyles)
        Me.fgVencto.BackColor = System.Drawing.SystemColors.Window
        Me.fgVencto.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgVencto.Location = New System.Drawing.Point(8, 32)
        Me.fgVencto.Name = "fgVencto"
        Me.fgVencto.Size = New System.Drawing.Size(536, 280)
        Me.fgVencto.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
            "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & _
            "Frozen{BackColor:Beige;}" & vbTab & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab & _
            "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & "Subtotal2{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal5{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab)
        Me.fgVencto.TabIndex = 0
        Me.fgVencto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgVencto.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        Me.painelVencto.Controls.Add(Me.fgVencto)
        CType(Me.fgVencto, System.ComponentModel.ISupportInitialize).EndInit()

        Me.fgEmissao = New DataTree.C1FlexDataTree
        CType(Me.fgEmissao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fgEmissao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), _
                    System.Windows.Forms.AnchorStyles)
        Me.fgEmissao.BackColor = System.Drawing.SystemColors.Window
        Me.fgEmissao.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgEmissao.Location = New System.Drawing.Point(8, 32)
        Me.fgEmissao.Name = "fgEmissao"
        Me.fgEmissao.Size = New System.Drawing.Size(536, 280)
        Me.fgEmissao.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
            "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & _
            "Frozen{BackColor:Beige;}" & vbTab & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab & _
            "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & "Subtotal2{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal5{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab)
        Me.fgEmissao.TabIndex = 0
        Me.fgEmissao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgEmissao.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        Me.painelEmissao.Controls.Add(Me.fgEmissao)
        CType(Me.fgEmissao, System.ComponentModel.ISupportInitialize).EndInit()

        Me.fgContaBanco = New DataTree.C1FlexDataTree
        CType(Me.fgContaBanco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fgContaBanco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), _
                    System.Windows.Forms.AnchorStyles)
        Me.fgContaBanco.BackColor = System.Drawing.SystemColors.Window
        Me.fgContaBanco.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgContaBanco.Location = New System.Drawing.Point(8, 32)
        Me.fgContaBanco.Name = "fgContaBanco"
        Me.fgContaBanco.Size = New System.Drawing.Size(536, 280)
        Me.fgContaBanco.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
            "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & _
            "Frozen{BackColor:Beige;}" & vbTab & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab & _
            "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & "Subtotal2{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal5{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab)
        Me.fgContaBanco.TabIndex = 0
        Me.fgContaBanco.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgContaBanco.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        Me.painelContaBanco.Controls.Add(Me.fgContaBanco)
        CType(Me.fgContaBanco, System.ComponentModel.ISupportInitialize).EndInit()

        Me.fgCliente = New DataTree.C1FlexDataTree
        CType(Me.fgCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fgCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), _
                    System.Windows.Forms.AnchorStyles)
        Me.fgCliente.BackColor = System.Drawing.SystemColors.Window
        Me.fgCliente.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgCliente.Location = New System.Drawing.Point(8, 32)
        Me.fgCliente.Name = "fgCliente"
        Me.fgCliente.Size = New System.Drawing.Size(536, 280)
        Me.fgCliente.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
            "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & _
            "Frozen{BackColor:Beige;}" & vbTab & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab & _
            "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & "Subtotal2{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal5{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab)
        Me.fgCliente.TabIndex = 0
        Me.fgCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCliente.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        Me.painelCliente.Controls.Add(Me.fgCliente)
        CType(Me.fgCliente, System.ComponentModel.ISupportInitialize).EndInit()

        Me.fgRepresentante = New DataTree.C1FlexDataTree
        CType(Me.fgRepresentante, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fgRepresentante.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), _
                    System.Windows.Forms.AnchorStyles)
        Me.fgRepresentante.BackColor = System.Drawing.SystemColors.Window
        Me.fgRepresentante.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgRepresentante.Location = New System.Drawing.Point(8, 32)
        Me.fgRepresentante.Name = "fgRepresentante"
        Me.fgRepresentante.Size = New System.Drawing.Size(536, 280)
        Me.fgRepresentante.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
            "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & _
            "Frozen{BackColor:Beige;}" & vbTab & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab & _
            "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & "Subtotal2{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal5{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab)
        Me.fgRepresentante.TabIndex = 0
        Me.fgRepresentante.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgRepresentante.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        Me.painelRepresentante.Controls.Add(Me.fgRepresentante)
        CType(Me.fgRepresentante, System.ComponentModel.ISupportInitialize).EndInit()

        Me.fgCobranca = New DataTree.C1FlexDataTree
        CType(Me.fgCobranca, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fgCobranca.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), _
                    System.Windows.Forms.AnchorStyles)
        Me.fgCobranca.BackColor = System.Drawing.SystemColors.Window
        Me.fgCobranca.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgCobranca.Location = New System.Drawing.Point(8, 32)
        Me.fgCobranca.Name = "fgCobranca"
        Me.fgCobranca.Size = New System.Drawing.Size(536, 280)
        Me.fgCobranca.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
            "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & _
            "Frozen{BackColor:Beige;}" & vbTab & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab & _
            "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & "Subtotal2{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal5{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab)
        Me.fgCobranca.TabIndex = 0
        Me.fgCobranca.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCobranca.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        Me.painelCobranca.Controls.Add(Me.fgCobranca)
        CType(Me.fgCobranca, System.ComponentModel.ISupportInitialize).EndInit()

        Me.fgCidade = New DataTree.C1FlexDataTree
        CType(Me.fgCidade, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fgCidade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), _
                    System.Windows.Forms.AnchorStyles)
        Me.fgCidade.BackColor = System.Drawing.SystemColors.Window
        Me.fgCidade.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgCidade.Location = New System.Drawing.Point(8, 32)
        Me.fgCidade.Name = "fgCidade"
        Me.fgCidade.Size = New System.Drawing.Size(536, 280)
        Me.fgCidade.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
            "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & _
            "Frozen{BackColor:Beige;}" & vbTab & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab & _
            "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & "Subtotal2{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal5{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab)
        Me.fgCidade.TabIndex = 0
        Me.fgCidade.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCidade.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        Me.painelCidade.Controls.Add(Me.fgCidade)
        CType(Me.fgCidade, System.ComponentModel.ISupportInitialize).EndInit()

        Me.fgContaCusto = New DataTree.C1FlexDataTree
        CType(Me.fgContaCusto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fgContaCusto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), _
                    System.Windows.Forms.AnchorStyles)
        Me.fgContaCusto.BackColor = System.Drawing.SystemColors.Window
        Me.fgContaCusto.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgContaCusto.Location = New System.Drawing.Point(8, 32)
        Me.fgContaCusto.Name = "fgContaCusto"
        Me.fgContaCusto.Size = New System.Drawing.Size(536, 280)
        Me.fgContaCusto.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
            "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & _
            "Frozen{BackColor:Beige;}" & vbTab & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab & _
            "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & "Subtotal2{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab & _
            "Subtotal5{BackColor:ControlDarkDark;ForeColor:Black;}" & vbTab)
        Me.fgContaCusto.TabIndex = 0
        Me.fgContaCusto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgContaCusto.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        Me.painelContaReceita.Controls.Add(Me.fgContaCusto)
        CType(Me.fgContaCusto, System.ComponentModel.ISupportInitialize).EndInit()

        Me.ResumeLayout(False)

    End Sub

    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

    ''' <summary>
    ''' Default instance for the Form.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormRelContasReceber
        Get
            If (defaultInstance Is Nothing) Then
                defaultInstance = New FormRelContasReceber
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If
            Return defaultInstance
        End Get
    End Property

    Public Classe As New ClasseBelvebex.ClasseBelvebex

    ' Varaveis Arvore Data Emissao

    Private nivelContraidoEmissao As Integer = 1
    Private maxNiveisEmissao As Integer = 2

    Dim dsEmissao As New DataSet
    Dim dtEmissao As New DataTable
    Dim dtEmissaoGrafico As New DataTable

    ' Varaveis Arvore Data Vencimento

    Private nivelContraidoVencto As Integer = 1
    Private maxNiveisVencto As Integer = 2

    Dim dsVencto As New DataSet
    Dim dtVencto As New DataTable
    Dim dtVenctoGrafico As New DataTable

    ' Varaveis Arvore Conta Banco

    Private nivelContraidoContaBanco As Integer = 1
    Private maxNiveisContaBanco As Integer = 2

    Dim dsContaBanco As New DataSet
    Dim dtContaBanco As New DataTable
    Dim dtContaBancoGrafico As New DataTable

    ' Varaveis Arvore Cliente

    Private nivelContraidoCliente As Integer = 1
    Private maxNiveisCliente As Integer = 2

    Dim dsCliente As New DataSet
    Dim dtCliente As New DataTable
    Dim dtClienteGrafico As New DataTable

    ' Varaveis Arvore Representante

    Private nivelContraidoRepresentante As Integer = 1
    Private maxNiveisRepresentante As Integer = 2

    Dim dsRepresentante As New DataSet
    Dim dtRepresentante As New DataTable
    Dim dtRepresentanteGrafico As New DataTable

    ' Varaveis Arvore Cidade

    Private nivelContraidoCidade As Integer = 1
    Private maxNiveisCidade As Integer = 2

    Dim dsCidade As New DataSet
    Dim dtCidade As New DataTable
    Dim dtCidadeGrafico As New DataTable

    ' Varaveis Arvore Cobranca

    Private nivelContraidoCobranca As Integer = 1
    Private maxNiveisCobranca As Integer = 2

    Dim dsCobranca As New DataSet
    Dim dtCobranca As New DataTable
    Dim dtCobrancaGrafico As New DataTable

    ' Varaveis Arvore Conta Custo

    Private nivelContraidoContaCusto As Integer = 1
    Private maxNiveisContaCusto As Integer = 2

    Dim dsContaCusto As New DataSet
    Dim dtContaCusto As New DataTable
    Dim dtContaCustoGrafico As New DataTable


    ' Controls

    Private components As System.ComponentModel.IContainer
    Private c1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Private GuiaEmissao As C1.Win.C1Command.C1DockingTabPage
    Private painelEmissao As C1.Win.C1InputPanel.C1InputPanel
    Private GuiaContaBanco As C1.Win.C1Command.C1DockingTabPage
    Private painelContaBanco As C1.Win.C1InputPanel.C1InputPanel
    Private GuiaContaReceita As C1.Win.C1Command.C1DockingTabPage
    Private painelContaReceita As C1.Win.C1InputPanel.C1InputPanel
    Private GuiaCliente As C1.Win.C1Command.C1DockingTabPage
    Private painelCliente As System.Windows.Forms.Panel
    Private GuiaRepresentante As C1.Win.C1Command.C1DockingTabPage
    Private painelRepresentante As System.Windows.Forms.Panel
    Private GuiaCidade As C1.Win.C1Command.C1DockingTabPage
    Private painelCidade As System.Windows.Forms.Panel
    Private GuiaCobranca As C1.Win.C1Command.C1DockingTabPage
    Private painelCobranca As System.Windows.Forms.Panel
    Private painelParametros As System.Windows.Forms.Panel
    Private LblGrupoEmpresa As System.Windows.Forms.Label
    Private cbGrupoEmpresas As System.Windows.Forms.ComboBox
    Private LblCliente As System.Windows.Forms.Label
    Private cbCliente As System.Windows.Forms.ComboBox
    Private LblConta As System.Windows.Forms.Label
    Private cbContaBanco As System.Windows.Forms.ComboBox
    Private LblCobranca As System.Windows.Forms.Label
    Private cbCobranca As System.Windows.Forms.ComboBox
    Private LblContaReceita As System.Windows.Forms.Label
    Private cbContaReceita As System.Windows.Forms.ComboBox
    Private cbRepres As System.Windows.Forms.ComboBox
    Private LblFornecedor As System.Windows.Forms.Label
    Private bt_retirarCores As System.Windows.Forms.Button
    Private label1 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private LblFiltroData As System.Windows.Forms.Label
    Private cbFilial As System.Windows.Forms.ComboBox
    Private data_final As System.Windows.Forms.DateTimePicker
    Private data_inicial As System.Windows.Forms.DateTimePicker
    Private bt_expandir As System.Windows.Forms.Button
    Private bt_contrair As System.Windows.Forms.Button
    Private BtImprimir_1 As System.Windows.Forms.Button
    Private BtExportarExcel_1 As System.Windows.Forms.Button
    Private BtGerarConsulta_1 As System.Windows.Forms.Button
    Private LblTipoData As System.Windows.Forms.Label
    Private TxtSerie As System.Windows.Forms.TextBox
    Private LblNotaFiscal As System.Windows.Forms.Label
    Private TxtNotaFiscal As System.Windows.Forms.TextBox
    Private LblCidade As System.Windows.Forms.Label
    Private cbCidade As System.Windows.Forms.ComboBox

    Private tituloPrograma As String = ""
    Private GuiaVencto As C1.Win.C1Command.C1DockingTabPage
    Private RBVencto As System.Windows.Forms.RadioButton
    Private RBEmissao As System.Windows.Forms.RadioButton
    Private painelVencto As C1.Win.C1InputPanel.C1InputPanel
    Private LblTaxaJuros As System.Windows.Forms.Label
    Private TxtJuros As System.Windows.Forms.TextBox
    Private DicaRelatorio As C1.Win.C1SuperTooltip.C1SuperTooltip
    Private LblPercent As System.Windows.Forms.Label
    Private DialogoBox As System.Windows.Forms.SaveFileDialog
    Private BtGrafico As System.Windows.Forms.Button
End Class
