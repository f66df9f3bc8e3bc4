Partial Class FormRelatPedidoArvore
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ten report grids, each created by InicializaFlex and placed alone in its own panel: fg in
    ''' painelGrade, fgProduto in painelGradeProdutos, fgCurvaProduto in painelGradeCurvaProdutos,
    ''' fgCurvaClientes in painelGradeCurvaClientes, fgCurvaFamiliaProduto in painelGradeFamilia,
    ''' and fgEmissao, fgCliente, fgCidade, fgEstado and fgSituacao in their like-named panels. They
    ''' stay Nothing until that method runs, so code that reads them earlier gets a
    ''' NullReferenceException.
    ''' </summary>
    Dim fg As C1.Win.C1FlexGrid.C1FlexGrid
    Dim fgProduto As C1.Win.C1FlexGrid.C1FlexGrid
    Dim fgEmissao As C1.Win.C1FlexGrid.C1FlexGrid
    Dim fgCliente As C1.Win.C1FlexGrid.C1FlexGrid
    Dim fgCurvaProduto As C1.Win.C1FlexGrid.C1FlexGrid
    Dim fgCurvaClientes As C1.Win.C1FlexGrid.C1FlexGrid
    Dim fgCurvaFamiliaProduto As C1.Win.C1FlexGrid.C1FlexGrid
    Dim fgCidade As C1.Win.C1FlexGrid.C1FlexGrid
    Dim fgEstado As C1.Win.C1FlexGrid.C1FlexGrid
    Dim fgSituacao As C1.Win.C1FlexGrid.C1FlexGrid

    ''' <summary>
    ''' Holds the instance handed out by the Default property. It holds at most one form at a time,
    ''' and defaultInstance_FormClosed resets it to Nothing when that form closes.
    ''' </summary>
    Private Shared defaultInstance As FormRelatPedidoArvore

    ''' <summary>
    ''' Host containers for the grids. None of them is created in this file, yet InicializaFlex
    ''' calls Controls.Add on each one. Every panel must therefore already exist before that method
    ''' runs, or the call throws.
    ''' </summary>
    Dim painelGrade As System.Windows.Forms.Panel
    ''' <summary>
    ''' This panel, the next two and painelGradeCurvaClientes are C1InputPanel rather than a plain
    ''' WinForms Panel. InicializaFlex adds its grid to the Controls collection the same way for
    ''' both kinds.
    ''' </summary>
    Dim painelGradeProdutos As C1.Win.C1InputPanel.C1InputPanel
    Dim painelGradeCurvaProdutos As C1.Win.C1InputPanel.C1InputPanel
    Dim painelGradeFamilia As C1.Win.C1InputPanel.C1InputPanel
    Dim painelGradeEmissao As System.Windows.Forms.Panel
    Dim painelGradeCliente As System.Windows.Forms.Panel
    Dim painelGradeCidade As System.Windows.Forms.Panel
    Dim painelGradeEstado As System.Windows.Forms.Panel
    Dim painelGradeSituacao As System.Windows.Forms.Panel
    Dim painelGradeCurvaClientes As C1.Win.C1InputPanel.C1InputPanel


#Region " InicializaFlex() "

    ''' <summary>
    ''' Builds all ten grids with one identical recipe: create the grid, open an ISupportInitialize
    ''' batch, set anchoring, colors, column layout, bounds, style table, dock and theme, add it to
    ''' its host panel, then close the batch. No grid depends on another, so the order of the blocks
    ''' only decides creation order. A second call would build a new set of grids and add them
    ''' beside the first set in the same panels, because nothing here removes existing controls.
    ''' </summary>
    Private Sub InicializaFlex()
        fg = New C1.Win.C1FlexGrid.C1FlexGrid
        ' BeginInit makes the grid defer its internal refresh while the many properties below are
        ' assigned. Each grid's BeginInit is paired with an EndInit at the end of its block, after
        ' the grid has been parented.
        CType(fg, System.ComponentModel.ISupportInitialize).BeginInit()
        ' Suspends layout of the form itself for the whole method. The matching
        ' ResumeLayout(False) is the last statement, so an exception thrown in between leaves the
        ' form's layout suspended.
        Me.SuspendLayout()
        '
        'fg
        '
        fg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ' SystemColors.Window follows the user's Windows color scheme instead of a fixed color.
        fg.BackColor = System.Drawing.SystemColors.Window
        ' Every one of the ten grids receives this exact column layout string, so they all start
        ' with the same column setup. Nothing in this method gives any grid report-specific
        ' columns.
        fg.ColumnInfo = "10,1,0,0,0,75,Columns:"
        ' Location, Size and Anchor only describe the grid before docking takes effect. Once Dock
        ' is set to Fill below, the grid's bounds come from its host panel instead.
        fg.Location = New System.Drawing.Point(8, 32)
        ' Each grid's Name equals its field name, which keeps the ten otherwise identical grids
        ' distinguishable inside their panels' Controls collections.
        fg.Name = "fg"
        fg.Size = New System.Drawing.Size(536, 280)
        ' A single string defines the named cell styles, separated by tab characters (ChrW(9)):
        ' Fixed, Highlight, Search, Frozen, EmptyArea, GrandTotal and Subtotal0 through Subtotal5.
        ' The grid uses the Subtotal styles for subtotal rows at each outline level and GrandTotal
        ' for the grand-total row. Each grid gets its own New collection, so editing one grid's
        ' styles leaves the others untouched.
        fg.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:" & _
                "Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTot" & _
                "al{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subt" & _
                "otal2{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtot" & _
                "al5{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        ' Each grid is the only control in its panel, so giving all of them TabIndex 0 creates no
        ' clash in tab order.
        fg.TabIndex = 0
        ' Fill makes the grid take the whole client area of its panel and resize with it. This is
        ' what actually sizes the grid, not the Location and Size set above.
        fg.Dock = System.Windows.Forms.DockStyle.Fill
        ' All ten grids share the Office2007Blue theme, so they look alike whichever panel is
        ' shown.
        fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' fg goes into painelGrade. If that panel is Nothing here, the call throws before EndInit
        ' runs, leaving fg inside its BeginInit batch.
        Me.painelGrade.Controls.Add(fg)

        ' Closes fg's initialization batch only after the grid has a parent, so the settings above
        ' are applied in one pass.
        CType(fg, System.ComponentModel.ISupportInitialize).EndInit()

        '
        ' Flexgrid Emissão
        '
        fgEmissao = New C1.Win.C1FlexGrid.C1FlexGrid
        ' fgEmissao repeats fg's recipe exactly, apart from its Name and host panel. Any change to
        ' the shared appearance has to be repeated in every block of this method to keep the grids
        ' consistent.
        CType(fgEmissao, System.ComponentModel.ISupportInitialize).BeginInit()
        fgEmissao.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        fgEmissao.BackColor = System.Drawing.SystemColors.Window
        fgEmissao.ColumnInfo = "10,1,0,0,0,75,Columns:"
        fgEmissao.Location = New System.Drawing.Point(8, 32)
        fgEmissao.Name = "fgEmissao"
        fgEmissao.Size = New System.Drawing.Size(536, 280)
        fgEmissao.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:" & _
                "Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTot" & _
                "al{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subt" & _
                "otal2{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtot" & _
                "al5{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        fgEmissao.TabIndex = 0
        fgEmissao.Dock = System.Windows.Forms.DockStyle.Fill
        fgEmissao.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' The emission grid is hosted by painelGradeEmissao, a plain WinForms Panel.
        painelGradeEmissao.Controls.Add(fgEmissao)
        CType(fgEmissao, System.ComponentModel.ISupportInitialize).EndInit()

        '
        ' Flexgrid Cliente
        '
        fgCliente = New C1.Win.C1FlexGrid.C1FlexGrid
        ' Same settings as the grids above; only the Name and host panel differ.
        CType(fgCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        fgCliente.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        fgCliente.BackColor = System.Drawing.SystemColors.Window
        fgCliente.ColumnInfo = "10,1,0,0,0,75,Columns:"
        fgCliente.Location = New System.Drawing.Point(8, 32)
        fgCliente.Name = "fgCliente"
        fgCliente.Size = New System.Drawing.Size(536, 280)
        fgCliente.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:" & _
                "Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTot" & _
                "al{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subt" & _
                "otal2{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtot" & _
                "al5{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        fgCliente.TabIndex = 0
        fgCliente.Dock = System.Windows.Forms.DockStyle.Fill
        fgCliente.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' fgCliente is the only control added to painelGradeCliente here.
        painelGradeCliente.Controls.Add(fgCliente)
        CType(fgCliente, System.ComponentModel.ISupportInitialize).EndInit()

        '
        ' Flexgrid de Cidade
        ''
        fgCidade = New C1.Win.C1FlexGrid.C1FlexGrid
        ' The city grid follows the same recipe.
        CType(fgCidade, System.ComponentModel.ISupportInitialize).BeginInit()
        fgCidade.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        fgCidade.BackColor = System.Drawing.SystemColors.Window
        fgCidade.ColumnInfo = "10,1,0,0,0,75,Columns:"
        fgCidade.Location = New System.Drawing.Point(8, 32)
        fgCidade.Name = "fgCidade"
        fgCidade.Size = New System.Drawing.Size(536, 280)
        fgCidade.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:" & _
                "Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTot" & _
                "al{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subt" & _
                "otal2{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtot" & _
                "al5{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        fgCidade.TabIndex = 0
        fgCidade.Dock = System.Windows.Forms.DockStyle.Fill
        fgCidade.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' Me.fgCidade and fgCidade refer to the same field; the Me qualifier makes no difference
        ' to the result.
        painelGradeCidade.Controls.Add(Me.fgCidade)
        CType(fgCidade, System.ComponentModel.ISupportInitialize).EndInit()

        '
        ' Flexgrid de Estado
        ''
        fgEstado = New C1.Win.C1FlexGrid.C1FlexGrid
        ' The state grid follows the same recipe.
        CType(fgEstado, System.ComponentModel.ISupportInitialize).BeginInit()
        fgEstado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        fgEstado.BackColor = System.Drawing.SystemColors.Window
        fgEstado.ColumnInfo = "10,1,0,0,0,75,Columns:"
        fgEstado.Location = New System.Drawing.Point(8, 32)
        fgEstado.Name = "fgEstado"
        fgEstado.Size = New System.Drawing.Size(536, 280)
        fgEstado.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:" & _
                "Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTot" & _
                "al{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subt" & _
                "otal2{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtot" & _
                "al5{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        fgEstado.TabIndex = 0
        fgEstado.Dock = System.Windows.Forms.DockStyle.Fill
        fgEstado.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' fgEstado is hosted by painelGradeEstado, a plain Panel.
        painelGradeEstado.Controls.Add(Me.fgEstado)
        CType(fgEstado, System.ComponentModel.ISupportInitialize).EndInit()

        '
        ' Flexgrid dos produtos
        '
        fgProduto = New C1.Win.C1FlexGrid.C1FlexGrid
        ' The product grid follows the same recipe but is hosted in a C1InputPanel rather than a
        ' plain Panel.
        CType(fgProduto, System.ComponentModel.ISupportInitialize).BeginInit()
        fgProduto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        fgProduto.BackColor = System.Drawing.SystemColors.Window
        fgProduto.ColumnInfo = "10,1,0,0,0,75,Columns:"
        fgProduto.Location = New System.Drawing.Point(8, 32)
        fgProduto.Name = "fgProduto"
        fgProduto.Size = New System.Drawing.Size(536, 280)
        fgProduto.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:" & _
                "Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTot" & _
                "al{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subt" & _
                "otal2{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtot" & _
                "al5{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        fgProduto.TabIndex = 0
        fgProduto.Dock = System.Windows.Forms.DockStyle.Fill
        fgProduto.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' painelGradeProdutos must already exist when this line runs, like every other host panel.
        Me.painelGradeProdutos.Controls.Add(fgProduto)
        CType(fgProduto, System.ComponentModel.ISupportInitialize).EndInit()

        '
        ' Flexgrid da curva dos produtos
        '
        fgCurvaProduto = New C1.Win.C1FlexGrid.C1FlexGrid
        ' Same recipe for the product curve grid.
        CType(fgCurvaProduto, System.ComponentModel.ISupportInitialize).BeginInit()
        fgCurvaProduto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        fgCurvaProduto.BackColor = System.Drawing.SystemColors.Window
        fgCurvaProduto.ColumnInfo = "10,1,0,0,0,75,Columns:"
        fgCurvaProduto.Location = New System.Drawing.Point(8, 32)
        fgCurvaProduto.Name = "fgCurvaProduto"
        fgCurvaProduto.Size = New System.Drawing.Size(536, 280)
        fgCurvaProduto.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:" & _
                "Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTot" & _
                "al{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subt" & _
                "otal2{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtot" & _
                "al5{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        fgCurvaProduto.TabIndex = 0
        fgCurvaProduto.Dock = System.Windows.Forms.DockStyle.Fill
        fgCurvaProduto.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' Hosted in painelGradeCurvaProdutos, a C1InputPanel.
        Me.painelGradeCurvaProdutos.Controls.Add(fgCurvaProduto)
        CType(fgCurvaProduto, System.ComponentModel.ISupportInitialize).EndInit()

        '
        ' Flexgrid da curva dos clientes
        '
        fgCurvaClientes = New C1.Win.C1FlexGrid.C1FlexGrid
        ' Same recipe for the client curve grid.
        CType(fgCurvaClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        fgCurvaClientes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        fgCurvaClientes.BackColor = System.Drawing.SystemColors.Window
        fgCurvaClientes.ColumnInfo = "10,1,0,0,0,75,Columns:"
        fgCurvaClientes.Location = New System.Drawing.Point(8, 32)
        fgCurvaClientes.Name = "fgCurvaClientes"
        fgCurvaClientes.Size = New System.Drawing.Size(536, 280)
        fgCurvaClientes.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:" & _
                "Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTot" & _
                "al{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subt" & _
                "otal2{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtot" & _
                "al5{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        fgCurvaClientes.TabIndex = 0
        fgCurvaClientes.Dock = System.Windows.Forms.DockStyle.Fill
        fgCurvaClientes.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' Hosted in painelGradeCurvaClientes, a C1InputPanel declared separately from the other
        ' three input panels.
        Me.painelGradeCurvaClientes.Controls.Add(fgCurvaClientes)
        CType(fgCurvaClientes, System.ComponentModel.ISupportInitialize).EndInit()

        '
        ' Flexgrid da curva das famílias de produtos
        '
        fgCurvaFamiliaProduto = New C1.Win.C1FlexGrid.C1FlexGrid
        ' Same recipe for the product family curve grid.
        CType(fgCurvaFamiliaProduto, System.ComponentModel.ISupportInitialize).BeginInit()
        fgCurvaFamiliaProduto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        fgCurvaFamiliaProduto.BackColor = System.Drawing.SystemColors.Window
        fgCurvaFamiliaProduto.ColumnInfo = "10,1,0,0,0,75,Columns:"
        fgCurvaFamiliaProduto.Location = New System.Drawing.Point(8, 32)
        fgCurvaFamiliaProduto.Name = "fgCurvaFamiliaProduto"
        fgCurvaFamiliaProduto.Size = New System.Drawing.Size(536, 280)
        fgCurvaFamiliaProduto.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:" & _
                "Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTot" & _
                "al{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subt" & _
                "otal2{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtot" & _
                "al5{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        fgCurvaFamiliaProduto.TabIndex = 0
        fgCurvaFamiliaProduto.Dock = System.Windows.Forms.DockStyle.Fill
        fgCurvaFamiliaProduto.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' The host panel's name is painelGradeFamilia, which does not follow the field-name
        ' pattern of the other pairs. Look it up by this name when tracing where the family grid
        ' is shown.
        Me.painelGradeFamilia.Controls.Add(Me.fgCurvaFamiliaProduto)
        CType(fgCurvaFamiliaProduto, System.ComponentModel.ISupportInitialize).EndInit()

        ''
        'Flexgrid de situacao
        ''
        fgSituacao = New C1.Win.C1FlexGrid.C1FlexGrid
        ' The last grid follows the same recipe.
        CType(fgSituacao, System.ComponentModel.ISupportInitialize).BeginInit()
        fgSituacao.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        fgSituacao.BackColor = System.Drawing.SystemColors.Window
        fgSituacao.ColumnInfo = "10,1,0,0,0,75,Columns:"
        fgSituacao.Location = New System.Drawing.Point(8, 32)
        fgSituacao.Name = "fgSituacao"
        fgSituacao.Size = New System.Drawing.Size(536, 280)
        fgSituacao.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:" & _
                "Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTot" & _
                "al{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subt" & _
                "otal2{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtot" & _
                "al5{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        fgSituacao.TabIndex = 0
        fgSituacao.Dock = System.Windows.Forms.DockStyle.Fill
        fgSituacao.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' fgSituacao is hosted by painelGradeSituacao, a plain Panel.
        painelGradeSituacao.Controls.Add(Me.fgSituacao)
        CType(fgSituacao, System.ComponentModel.ISupportInitialize).EndInit()

        ' Ends the suspension begun at the top of the method. Passing False means no layout pass
        ' is forced right away; the form lays itself out on its next normal layout event.
        Me.ResumeLayout(False)

    End Sub

#End Region

    ''' <summary>
    ''' Lazily creates one form instance and caches it, so every caller gets the same window while
    ''' it is open; for example, two separate calls both return the same form object. After that
    ''' form closes, the FormClosed handler clears the cache, and the next call constructs a new
    ''' form. Forms created directly with New are never stored here.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormRelatPedidoArvore
        Get
            ' Nothing here means either the first use or that the previously cached form has
            ' already closed.
            If defaultInstance Is Nothing Then
                defaultInstance = New FormRelatPedidoArvore()
                ' In the code shown, the handler is attached only to forms created here. It is
                ' what resets the cache on close; without it, Default would keep returning the
                ' closed form.
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If
            ' Returns the same reference on every call until the cached form closes.
            Return defaultInstance
        End Get
    End Property

    ''' <summary>
    ''' A shared handler that ignores sender and e and simply drops the cached reference. In the
    ''' code shown, the only place that attaches it is the Default property, so the form raising the
    ''' event is the one held in defaultInstance.
    ''' </summary>
    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        ' After this, nothing here refers to the closed form, and the next access to Default
        ' builds a fresh instance.
        defaultInstance = Nothing
    End Sub

End Class
