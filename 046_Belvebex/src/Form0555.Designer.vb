<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form0555
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form0555))
        Dim Style1 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style2 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style3 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style4 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style5 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style6 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style7 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style8 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style9 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style10 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style11 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style12 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style13 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style14 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style15 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style16 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style17 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style18 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style19 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style20 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style21 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style22 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style23 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style24 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Me.c1TDBGridAgenda = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.c1InputPanel3 = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavV_MARK_EMPRESAS = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtGravar = New C1.Win.C1InputPanel.InputButton
        Me.BtRefresh = New C1.Win.C1InputPanel.InputButton
        Me.c1Painel = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavMARK_EMPRESAS_ATENDIMENTO = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtCadastro = New C1.Win.C1InputPanel.InputButton
        Me.c1TDBGridAtendimento = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.c1TDBDropDownRepres = New C1.Win.C1TrueDBGrid.C1TrueDBDropdown
        Me.c1TDBDropDownRamo = New C1.Win.C1TrueDBGrid.C1TrueDBDropdown
        Me.c1TDBDropDownSituacao = New C1.Win.C1TrueDBGrid.C1TrueDBDropdown
        CType(Me.c1TDBGridAgenda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1InputPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1Painel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1TDBGridAtendimento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1TDBDropDownRepres, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1TDBDropDownRamo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1TDBDropDownSituacao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'c1TDBGridAgenda
        '
        Me.c1TDBGridAgenda.AllowAddNew = True
        Me.c1TDBGridAgenda.AllowDelete = True
        Me.c1TDBGridAgenda.AllowDrag = True
        Me.c1TDBGridAgenda.AllowHorizontalSplit = True
        Me.c1TDBGridAgenda.AlternatingRows = True
        Me.c1TDBGridAgenda.BackColor = System.Drawing.Color.White
        Me.c1TDBGridAgenda.CellTips = C1.Win.C1TrueDBGrid.CellTipEnum.Floating
        Me.c1TDBGridAgenda.CellTipsDelay = 100
        Me.c1TDBGridAgenda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1TDBGridAgenda.FetchRowStyles = True
        Me.c1TDBGridAgenda.FilterBar = True
        Me.c1TDBGridAgenda.GroupByCaption = "Drag a column header here to group by that column"
        Me.c1TDBGridAgenda.Images.Add(CType(resources.GetObject("c1TDBGridAgenda.Images"), System.Drawing.Image))
        Me.c1TDBGridAgenda.Location = New System.Drawing.Point(0, 41)
        Me.c1TDBGridAgenda.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRowRaiseCell
        Me.c1TDBGridAgenda.MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None
        Me.c1TDBGridAgenda.Name = "c1TDBGridAgenda"
        Me.c1TDBGridAgenda.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.c1TDBGridAgenda.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.c1TDBGridAgenda.PreviewInfo.ZoomFactor = 75
        Me.c1TDBGridAgenda.PrintInfo.PageSettings = CType(resources.GetObject("c1TDBGridAgenda.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.c1TDBGridAgenda.Size = New System.Drawing.Size(729, 130)
        Me.c1TDBGridAgenda.TabAcrossSplits = True
        Me.c1TDBGridAgenda.TabAction = C1.Win.C1TrueDBGrid.TabActionEnum.ColumnNavigation
        Me.c1TDBGridAgenda.TabIndex = 9
        Me.c1TDBGridAgenda.TabStop = False
        Me.c1TDBGridAgenda.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2007Blue
        AddHandler Me.c1TDBGridAgenda.FetchCellTips, AddressOf Me.c1TDBGridAgenda_FetchCellTips
        Me.c1TDBGridAgenda.PropBag = resources.GetString("c1TDBGridAgenda.PropBag")
        '
        'c1InputPanel3
        '
        Me.c1InputPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1InputPanel3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1InputPanel3.Items.Add(Me.NavV_MARK_EMPRESAS)
        Me.c1InputPanel3.Items.Add(Me.BtGravar)
        Me.c1InputPanel3.Items.Add(Me.BtRefresh)
        Me.c1InputPanel3.Location = New System.Drawing.Point(0, 0)
        Me.c1InputPanel3.Name = "c1InputPanel3"
        Me.c1InputPanel3.Size = New System.Drawing.Size(729, 41)
        Me.c1InputPanel3.TabIndex = 8
        '
        'NavV_MARK_EMPRESAS
        '
        Me.NavV_MARK_EMPRESAS.AddNewImage = CType(resources.GetObject("NavV_MARK_EMPRESAS.AddNewImage"), System.Drawing.Image)
        Me.NavV_MARK_EMPRESAS.AddNewToolTip = "Novo"
        Me.NavV_MARK_EMPRESAS.ApplyImage = CType(resources.GetObject("NavV_MARK_EMPRESAS.ApplyImage"), System.Drawing.Image)
        Me.NavV_MARK_EMPRESAS.ApplyToolTip = "Aplicar alterações"
        Me.NavV_MARK_EMPRESAS.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavV_MARK_EMPRESAS.CancelImage = CType(resources.GetObject("NavV_MARK_EMPRESAS.CancelImage"), System.Drawing.Image)
        Me.NavV_MARK_EMPRESAS.CancelToolTip = "Cancelar alterações"
        Me.NavV_MARK_EMPRESAS.CountLabelFormat = "de {0}"
        Me.NavV_MARK_EMPRESAS.DeleteImage = CType(resources.GetObject("NavV_MARK_EMPRESAS.DeleteImage"), System.Drawing.Image)
        Me.NavV_MARK_EMPRESAS.DeleteToolTip = "Excluir"
        Me.NavV_MARK_EMPRESAS.Height = 35
        Me.NavV_MARK_EMPRESAS.MoveFirstImage = CType(resources.GetObject("NavV_MARK_EMPRESAS.MoveFirstImage"), System.Drawing.Image)
        Me.NavV_MARK_EMPRESAS.MoveFirstToolTip = "Primeiro"
        Me.NavV_MARK_EMPRESAS.MoveLastImage = CType(resources.GetObject("NavV_MARK_EMPRESAS.MoveLastImage"), System.Drawing.Image)
        Me.NavV_MARK_EMPRESAS.MoveLastToolTip = "Último"
        Me.NavV_MARK_EMPRESAS.MoveNextImage = CType(resources.GetObject("NavV_MARK_EMPRESAS.MoveNextImage"), System.Drawing.Image)
        Me.NavV_MARK_EMPRESAS.MoveNextToolTip = "Próximo"
        Me.NavV_MARK_EMPRESAS.MovePreviousImage = CType(resources.GetObject("NavV_MARK_EMPRESAS.MovePreviousImage"), System.Drawing.Image)
        Me.NavV_MARK_EMPRESAS.MovePreviousToolTip = "Anterior"
        Me.NavV_MARK_EMPRESAS.Name = "NavV_MARK_EMPRESAS"
        Me.NavV_MARK_EMPRESAS.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravar
        '
        Me.BtGravar.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravar.Image = CType(resources.GetObject("BtGravar.Image"), System.Drawing.Image)
        Me.BtGravar.Name = "BtGravar"
        Me.BtGravar.Text = "Gravar"
        AddHandler Me.BtGravar.Click, AddressOf Me.BtGravar_Click
        '
        'BtRefresh
        '
        Me.BtRefresh.Image = CType(resources.GetObject("BtRefresh.Image"), System.Drawing.Image)
        Me.BtRefresh.Name = "BtRefresh"
        Me.BtRefresh.Text = "Refresh"
        AddHandler Me.BtRefresh.Click, AddressOf Me.BtRefresh_Click
        '
        'c1Painel
        '
        Me.c1Painel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.c1Painel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1Painel.Items.Add(Me.NavMARK_EMPRESAS_ATENDIMENTO)
        Me.c1Painel.Items.Add(Me.BtCadastro)
        Me.c1Painel.Location = New System.Drawing.Point(0, 171)
        Me.c1Painel.Name = "c1Painel"
        Me.c1Painel.Size = New System.Drawing.Size(729, 39)
        Me.c1Painel.TabIndex = 10
        '
        'NavMARK_EMPRESAS_ATENDIMENTO
        '
        Me.NavMARK_EMPRESAS_ATENDIMENTO.AddNewImage = CType(resources.GetObject("NavMARK_EMPRESAS_ATENDIMENTO.AddNewImage"), System.Drawing.Image)
        Me.NavMARK_EMPRESAS_ATENDIMENTO.AddNewToolTip = "Novo"
        Me.NavMARK_EMPRESAS_ATENDIMENTO.ApplyImage = CType(resources.GetObject("NavMARK_EMPRESAS_ATENDIMENTO.ApplyImage"), System.Drawing.Image)
        Me.NavMARK_EMPRESAS_ATENDIMENTO.ApplyToolTip = "Aplicar alterações"
        Me.NavMARK_EMPRESAS_ATENDIMENTO.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavMARK_EMPRESAS_ATENDIMENTO.CancelImage = CType(resources.GetObject("NavMARK_EMPRESAS_ATENDIMENTO.CancelImage"), System.Drawing.Image)
        Me.NavMARK_EMPRESAS_ATENDIMENTO.CancelToolTip = "Cancelar alterações"
        Me.NavMARK_EMPRESAS_ATENDIMENTO.CountLabelFormat = "de {0}"
        Me.NavMARK_EMPRESAS_ATENDIMENTO.DeleteImage = CType(resources.GetObject("NavMARK_EMPRESAS_ATENDIMENTO.DeleteImage"), System.Drawing.Image)
        Me.NavMARK_EMPRESAS_ATENDIMENTO.DeleteToolTip = "Excluir"
        Me.NavMARK_EMPRESAS_ATENDIMENTO.Height = 37
        Me.NavMARK_EMPRESAS_ATENDIMENTO.MoveFirstImage = CType(resources.GetObject("NavMARK_EMPRESAS_ATENDIMENTO.MoveFirstImage"), System.Drawing.Image)
        Me.NavMARK_EMPRESAS_ATENDIMENTO.MoveFirstToolTip = "Primeiro"
        Me.NavMARK_EMPRESAS_ATENDIMENTO.MoveLastImage = CType(resources.GetObject("NavMARK_EMPRESAS_ATENDIMENTO.MoveLastImage"), System.Drawing.Image)
        Me.NavMARK_EMPRESAS_ATENDIMENTO.MoveLastToolTip = "Último"
        Me.NavMARK_EMPRESAS_ATENDIMENTO.MoveNextImage = CType(resources.GetObject("NavMARK_EMPRESAS_ATENDIMENTO.MoveNextImage"), System.Drawing.Image)
        Me.NavMARK_EMPRESAS_ATENDIMENTO.MoveNextToolTip = "Próximo"
        Me.NavMARK_EMPRESAS_ATENDIMENTO.MovePreviousImage = CType(resources.GetObject("NavMARK_EMPRESAS_ATENDIMENTO.MovePreviousImage"), System.Drawing.Image)
        Me.NavMARK_EMPRESAS_ATENDIMENTO.MovePreviousToolTip = "Anterior"
        Me.NavMARK_EMPRESAS_ATENDIMENTO.Name = "NavMARK_EMPRESAS_ATENDIMENTO"
        Me.NavMARK_EMPRESAS_ATENDIMENTO.NavigatorItems = CType(63, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavMARK_EMPRESAS_ATENDIMENTO.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtCadastro
        '
        Me.BtCadastro.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtCadastro.Height = 25
        Me.BtCadastro.Name = "BtCadastro"
        Me.BtCadastro.Text = "Cadastro do cliente"
        Me.BtCadastro.Width = 125
        AddHandler Me.BtCadastro.Click, AddressOf Me.BtCadastro_Click
        '
        'c1TDBGridAtendimento
        '
        Me.c1TDBGridAtendimento.AllowAddNew = True
        Me.c1TDBGridAtendimento.AllowColMove = False
        Me.c1TDBGridAtendimento.AllowFilter = False
        Me.c1TDBGridAtendimento.AlternatingRows = True
        Me.c1TDBGridAtendimento.CellTips = C1.Win.C1TrueDBGrid.CellTipEnum.Floating
        Me.c1TDBGridAtendimento.CellTipsDelay = 100
        Me.c1TDBGridAtendimento.CellTipsWidth = 400
        Me.c1TDBGridAtendimento.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.c1TDBGridAtendimento.GroupByCaption = "Drag a column header here to group by that column"
        Me.c1TDBGridAtendimento.Images.Add(CType(resources.GetObject("c1TDBGridAtendimento.Images"), System.Drawing.Image))
        Me.c1TDBGridAtendimento.LinesPerRow = 10
        Me.c1TDBGridAtendimento.Location = New System.Drawing.Point(0, 210)
        Me.c1TDBGridAtendimento.MaintainRowCurrency = True
        Me.c1TDBGridAtendimento.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRowRaiseCell
        Me.c1TDBGridAtendimento.Name = "c1TDBGridAtendimento"
        Me.c1TDBGridAtendimento.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.c1TDBGridAtendimento.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.c1TDBGridAtendimento.PreviewInfo.ZoomFactor = 75
        Me.c1TDBGridAtendimento.PrintInfo.PageSettings = CType(resources.GetObject("c1TDBGridAtendimento.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.c1TDBGridAtendimento.RowHeight = 40
        Me.c1TDBGridAtendimento.Size = New System.Drawing.Size(729, 311)
        Me.c1TDBGridAtendimento.TabIndex = 26
        Me.c1TDBGridAtendimento.Text = "c1TrueDBGrid1"
        Me.c1TDBGridAtendimento.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2007Blue
        AddHandler Me.c1TDBGridAtendimento.BeforeColEdit, AddressOf Me.c1TDBGridAtendimento_BeforeColEdit
        AddHandler Me.c1TDBGridAtendimento.FetchCellTips, AddressOf Me.c1TDBGridAtendimento_FetchCellTips
        AddHandler Me.c1TDBGridAtendimento.OnAddNew, AddressOf Me.c1TDBGridAtendimento_OnAddNew
        Me.c1TDBGridAtendimento.PropBag = resources.GetString("c1TDBGridAtendimento.PropBag")
        '
        'c1TDBDropDownRepres
        '
        Me.c1TDBDropDownRepres.AllowColMove = True
        Me.c1TDBDropDownRepres.AllowColSelect = True
        Me.c1TDBDropDownRepres.AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.AllRows
        Me.c1TDBDropDownRepres.AlternatingRows = True
        Me.c1TDBDropDownRepres.CaptionStyle = Style1
        Me.c1TDBDropDownRepres.ColumnCaptionHeight = 17
        Me.c1TDBDropDownRepres.ColumnFooterHeight = 17
        Me.c1TDBDropDownRepres.EvenRowStyle = Style2
        Me.c1TDBDropDownRepres.FetchRowStyles = False
        Me.c1TDBDropDownRepres.FooterStyle = Style3
        Me.c1TDBDropDownRepres.HeadingStyle = Style4
        Me.c1TDBDropDownRepres.HighLightRowStyle = Style5
        Me.c1TDBDropDownRepres.Images.Add(CType(resources.GetObject("c1TDBDropDownRepres.Images"), System.Drawing.Image))
        Me.c1TDBDropDownRepres.Location = New System.Drawing.Point(367, 57)
        Me.c1TDBDropDownRepres.Name = "c1TDBDropDownRepres"
        Me.c1TDBDropDownRepres.OddRowStyle = Style6
        Me.c1TDBDropDownRepres.RecordSelectorStyle = Style7
        Me.c1TDBDropDownRepres.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.c1TDBDropDownRepres.RowDivider.Style = C1.Win.C1TrueDBGrid.LineStyleEnum.Single
        Me.c1TDBDropDownRepres.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.c1TDBDropDownRepres.ScrollTips = False
        Me.c1TDBDropDownRepres.Size = New System.Drawing.Size(350, 66)
        Me.c1TDBDropDownRepres.Style = Style8
        Me.c1TDBDropDownRepres.TabIndex = 27
        Me.c1TDBDropDownRepres.Text = "c1TrueDBDropdown1"
        Me.c1TDBDropDownRepres.Visible = False
        Me.c1TDBDropDownRepres.PropBag = resources.GetString("c1TDBDropDownRepres.PropBag")
        '
        'c1TDBDropDownRamo
        '
        Me.c1TDBDropDownRamo.AllowColMove = True
        Me.c1TDBDropDownRamo.AllowColSelect = True
        Me.c1TDBDropDownRamo.AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.AllRows
        Me.c1TDBDropDownRamo.AlternatingRows = True
        Me.c1TDBDropDownRamo.CaptionStyle = Style9
        Me.c1TDBDropDownRamo.ColumnCaptionHeight = 17
        Me.c1TDBDropDownRamo.ColumnFooterHeight = 17
        Me.c1TDBDropDownRamo.EvenRowStyle = Style10
        Me.c1TDBDropDownRamo.FetchRowStyles = False
        Me.c1TDBDropDownRamo.FooterStyle = Style11
        Me.c1TDBDropDownRamo.HeadingStyle = Style12
        Me.c1TDBDropDownRamo.HighLightRowStyle = Style13
        Me.c1TDBDropDownRamo.Images.Add(CType(resources.GetObject("c1TDBDropDownRamo.Images"), System.Drawing.Image))
        Me.c1TDBDropDownRamo.Location = New System.Drawing.Point(12, 52)
        Me.c1TDBDropDownRamo.Name = "c1TDBDropDownRamo"
        Me.c1TDBDropDownRamo.OddRowStyle = Style14
        Me.c1TDBDropDownRamo.RecordSelectorStyle = Style15
        Me.c1TDBDropDownRamo.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.c1TDBDropDownRamo.RowDivider.Style = C1.Win.C1TrueDBGrid.LineStyleEnum.Single
        Me.c1TDBDropDownRamo.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.c1TDBDropDownRamo.ScrollTips = False
        Me.c1TDBDropDownRamo.Size = New System.Drawing.Size(350, 89)
        Me.c1TDBDropDownRamo.Style = Style16
        Me.c1TDBDropDownRamo.TabIndex = 28
        Me.c1TDBDropDownRamo.Text = "c1TrueDBDropdown1"
        Me.c1TDBDropDownRamo.Visible = False
        Me.c1TDBDropDownRamo.PropBag = resources.GetString("c1TDBDropDownRamo.PropBag")
        '
        'c1TDBDropDownSituacao
        '
        Me.c1TDBDropDownSituacao.AllowColMove = True
        Me.c1TDBDropDownSituacao.AllowColSelect = True
        Me.c1TDBDropDownSituacao.AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.AllRows
        Me.c1TDBDropDownSituacao.AlternatingRows = True
        Me.c1TDBDropDownSituacao.CaptionStyle = Style17
        Me.c1TDBDropDownSituacao.ColumnCaptionHeight = 17
        Me.c1TDBDropDownSituacao.ColumnFooterHeight = 17
        Me.c1TDBDropDownSituacao.EvenRowStyle = Style18
        Me.c1TDBDropDownSituacao.FetchRowStyles = False
        Me.c1TDBDropDownSituacao.FooterStyle = Style19
        Me.c1TDBDropDownSituacao.HeadingStyle = Style20
        Me.c1TDBDropDownSituacao.HighLightRowStyle = Style21
        Me.c1TDBDropDownSituacao.Images.Add(CType(resources.GetObject("c1TDBDropDownSituacao.Images"), System.Drawing.Image))
        Me.c1TDBDropDownSituacao.Location = New System.Drawing.Point(191, 62)
        Me.c1TDBDropDownSituacao.Name = "c1TDBDropDownSituacao"
        Me.c1TDBDropDownSituacao.OddRowStyle = Style22
        Me.c1TDBDropDownSituacao.RecordSelectorStyle = Style23
        Me.c1TDBDropDownSituacao.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.c1TDBDropDownSituacao.RowDivider.Style = C1.Win.C1TrueDBGrid.LineStyleEnum.Single
        Me.c1TDBDropDownSituacao.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.c1TDBDropDownSituacao.ScrollTips = False
        Me.c1TDBDropDownSituacao.Size = New System.Drawing.Size(350, 89)
        Me.c1TDBDropDownSituacao.Style = Style24
        Me.c1TDBDropDownSituacao.TabIndex = 29
        Me.c1TDBDropDownSituacao.Text = "c1TrueDBDropdown1"
        Me.c1TDBDropDownSituacao.Visible = False
        Me.c1TDBDropDownSituacao.PropBag = resources.GetString("c1TDBDropDownSituacao.PropBag")
        '
        'Form0555
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(729, 521)
        Me.Controls.Add(Me.c1TDBDropDownSituacao)
        Me.Controls.Add(Me.c1TDBDropDownRamo)
        Me.Controls.Add(Me.c1TDBDropDownRepres)
        Me.Controls.Add(Me.c1TDBGridAgenda)
        Me.Controls.Add(Me.c1Painel)
        Me.Controls.Add(Me.c1TDBGridAtendimento)
        Me.Controls.Add(Me.c1InputPanel3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form0555"
        Me.Text = "Agenda pré venda"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.Form0555_Load
        AddHandler Me.FormClosing, AddressOf Me.Form0555_FormClosing
        CType(Me.c1TDBGridAgenda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1InputPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1Painel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1TDBGridAtendimento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1TDBDropDownRepres, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1TDBDropDownRamo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1TDBDropDownSituacao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private c1TDBGridAgenda As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private c1InputPanel3 As C1.Win.C1InputPanel.C1InputPanel
    Private NavV_MARK_EMPRESAS As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravar As C1.Win.C1InputPanel.InputButton
    Private BtRefresh As C1.Win.C1InputPanel.InputButton
    Private c1Painel As C1.Win.C1InputPanel.C1InputPanel
    Private NavMARK_EMPRESAS_ATENDIMENTO As C1.Win.C1InputPanel.InputDataNavigator
    Private c1TDBGridAtendimento As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private BtCadastro As C1.Win.C1InputPanel.InputButton
    Private c1TDBDropDownRepres As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Private c1TDBDropDownRamo As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Private c1TDBDropDownSituacao As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
End Class
