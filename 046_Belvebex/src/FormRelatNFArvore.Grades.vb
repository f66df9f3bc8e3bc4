' Builds the form's fifteen report grids at run time and puts each one inside its own panel.
' InicializaFlex runs the same sequence for every grid: create it, call
' ISupportInitialize.BeginInit, assign anchoring, colours, column settings, a named cell-style
' collection and the Office2007Blue visual style, dock it to fill its panel, add it to that
' panel's Controls, then call EndInit. Fourteen grids are C1FlexGrid instances; fgEmissao alone is
' a DataTree.C1FlexDataTree that receives the same settings. The form's layout is suspended before
' the first grid and resumed after the last. Every target panel must already exist when the method
' runs.
Imports System.Data.OleDb
Imports DataTree
Imports C1.Win.C1FlexGrid

Partial Public Class FormRelatNFArvore
    Inherits System.Windows.Forms.Form

#Region "Componentes Designer"

    ''' <summary>
    ''' Assigns the fifteen grid fields and parents each grid to a panel whose field must already
    ''' hold a created panel; a Nothing panel makes its Controls.Add call throw
    ''' NullReferenceException. The grids before that point are then already placed, and the grids
    ''' after it are never created. Each call builds fresh instances and overwrites the fields.
    ''' Nothing here removes grids that an earlier call added to the panels.
    ''' </summary>
    Private Sub InicializaFlex()

        ' fg goes into painelGrade. Its block is the pattern for every later grid: construct,
        ' BeginInit, set properties, add to the panel, EndInit. Because all fifteen blocks are
        ' written out separately, a change to the shared appearance has to be made in each of
        ' them.
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        ' BeginInit tells the grid that a batch of property assignments follows, so it can defer
        ' work until the matching EndInit after the panel add. The cast is needed because the grid
        ' field is typed as the grid class, not as the interface.
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        ' SuspendLayout is called once, on the form only, before any grid exists. It is paired
        ' with the single ResumeLayout(False) at the end of the method. The panels that receive
        ' the grids are not suspended by this call.
        Me.SuspendLayout()
        '
        'fg
        '
        Me.fg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        ' Every grid uses SystemColors.Window as its background, so it follows the system colour
        ' scheme rather than a fixed colour.
        Me.fg.BackColor = System.Drawing.SystemColors.Window
        ' All fifteen grids receive this same ColumnInfo string, so each starts with identical
        ' column settings. The string's fields are read by the grid component in its own format
        ' and are left as written.
        Me.fg.ColumnInfo = "10,1,0,0,0,75,Columns:"
        ' Location and Size are assigned for every grid, but Dock is set to Fill a few lines
        ' later, so once the grid has a parent its bounds are the panel's client area. These two
        ' values only matter before docking takes effect.
        Me.fg.Location = New System.Drawing.Point(8, 32)
        ' Name matches the field name. WinForms uses a control's Name as its key in
        ' ControlCollection lookups such as Controls.Find or the string indexer, so renaming it
        ' changes how the grid is found by name.
        Me.fg.Name = "fg"
        Me.fg.Size = New System.Drawing.Size(536, 280)
        ' The style string lists named styles separated by tab characters, each written as
        ' Name{Property:Value;...}. The names are Fixed, Highlight, Search, Frozen, EmptyArea,
        ' GrandTotal and Subtotal0 through Subtotal5. Subtotal levels 0 to 5 share a
        ' ControlDarkDark background with black text, and GrandTotal uses a black background with
        ' white text. The literal is split with & _, so an edit must keep the braces, semicolons
        ' and tabs intact.
        Me.fg.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & _
                "	Highlight{BackColor:Highlight;ForeColor:HighlightText;}	Search{BackColor:Highlight;Fo" & _
                "reColor:HighlightText;}	Frozen{BackColor:Beige;}	EmptyArea{BackColor:AppWorkspace" & _
                ";Border:Flat,1,ControlDarkDark,Both;}	GrandTotal{BackColor:Black;ForeC" & _
                "olor:White;}	Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}	Subt" & _
                "otal1{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal2{BackColor:ControlDark" & _
                "Dark;ForeColor:Black;}	Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}	S" & _
                "ubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal5{BackColor:ControlD" & _
                "arkDark;ForeColor:Black;}	")
        ' Every grid is given TabIndex 0. Tab order is ranked among controls that share a parent,
        ' and each grid here is added to a different panel.
        Me.fg.TabIndex = 0
        ' Dock Fill takes precedence over the Anchor flags set above: the grid is stretched to the
        ' whole client area of its panel and resized with it. The Anchor value stays on the
        ' control but does not drive the layout while docked.
        Me.fg.Dock = DockStyle.Fill
        ' VisualStyle is assigned after the Styles collection, and this order is the same for
        ' every grid in the method.
        Me.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' The grid is parented before EndInit, so it joins the panel while still in its
        ' initialization batch and finishes initialising already docked inside the panel.
        Me.painelGrade.Controls.Add(fg)
        ' EndInit closes the batch opened by BeginInit for fg. Every BeginInit in this method has
        ' exactly one matching EndInit after the panel add.
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()

        ' fgCFOP is placed in painelGradeCFOP with property values identical to fg's. The repeated
        ' Location (8, 32) does not cause overlap because each grid sits in a different panel and
        ' is docked to fill it.
        Me.fgCFOP = New C1.Win.C1FlexGrid.C1FlexGrid()
        ' This BeginInit pairs only with the EndInit after painelGradeCFOP.Controls.Add. Removing
        ' either half would leave the grid's initialization batch unbalanced.
        CType(Me.fgCFOP, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'fgCFOP
        '
        Me.fgCFOP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        ' Window and the other SystemColors values are read at paint time, so the grid tracks
        ' changes to the system palette.
        Me.fgCFOP.BackColor = System.Drawing.SystemColors.Window
        Me.fgCFOP.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgCFOP.Location = New System.Drawing.Point(8, 32)
        Me.fgCFOP.Name = "fgCFOP"
        Me.fgCFOP.Size = New System.Drawing.Size(536, 280)
        Me.fgCFOP.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & _
                "	Highlight{BackColor:Highlight;ForeColor:HighlightText;}	Search{BackColor:Highlight;Fo" & _
                "reColor:HighlightText;}	Frozen{BackColor:Beige;}	EmptyArea{BackColor:AppWorkspace" & _
                ";Border:Flat,1,ControlDarkDark,Both;}	GrandTotal{BackColor:Black;ForeC" & _
                "olor:White;}	Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}	Subt" & _
                "otal1{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal2{BackColor:ControlDark" & _
                "Dark;ForeColor:Black;}	Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}	S" & _
                "ubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal5{BackColor:ControlD" & _
                "arkDark;ForeColor:Black;}	")
        Me.fgCFOP.TabIndex = 0
        Me.fgCFOP.Dock = DockStyle.Fill
        Me.fgCFOP.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' fgCFOP becomes a child of painelGradeCFOP. Anything that shows or hides this panel also
        ' shows or hides the grid.
        Me.painelGradeCFOP.Controls.Add(fgCFOP)
        CType(Me.fgCFOP, System.ComponentModel.ISupportInitialize).EndInit()

        ' fgEmissao is created as DataTree.C1FlexDataTree instead of C1FlexGrid. It is the only
        ' grid in this method of that type. It is constructed with New and no argument list, which
        ' VB accepts for a parameterless constructor.
        Me.fgEmissao = New DataTree.C1FlexDataTree
        ' fgEmissao is cast to ISupportInitialize just like the C1FlexGrid instances, so the
        ' DataTree type must implement that interface for the cast to succeed at run time.
        CType(Me.fgEmissao, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'fgEmissao
        '
        Me.fgEmissao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fgEmissao.BackColor = System.Drawing.SystemColors.Window
        Me.fgEmissao.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgEmissao.Location = New System.Drawing.Point(8, 32)
        Me.fgEmissao.Name = "fgEmissao"
        Me.fgEmissao.Size = New System.Drawing.Size(536, 280)
        ' The tree grid receives the same C1FlexGrid CellStyleCollection as the others, including
        ' the Subtotal and GrandTotal entries, so its fixed, highlight and total rows are coloured
        ' like the plain grids.
        Me.fgEmissao.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & _
                "	Highlight{BackColor:Highlight;ForeColor:HighlightText;}	Search{BackColor:Highlight;Fo" & _
                "reColor:HighlightText;}	Frozen{BackColor:Beige;}	EmptyArea{BackColor:AppWorkspace" & _
                ";Border:Flat,1,ControlDarkDark,Both;}	GrandTotal{BackColor:Black;ForeC" & _
                "olor:White;}	Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}	Subt" & _
                "otal1{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal2{BackColor:ControlDark" & _
                "Dark;ForeColor:Black;}	Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}	S" & _
                "ubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal5{BackColor:ControlD" & _
                "arkDark;ForeColor:Black;}	")
        Me.fgEmissao.TabIndex = 0
        Me.fgEmissao.Dock = DockStyle.Fill
        Me.fgEmissao.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' The tree grid is docked into painelGradeEmissao. It is parented before EndInit,
        ' following the same order as the plain grids.
        Me.painelGradeEmissao.Controls.Add(fgEmissao)
        CType(Me.fgEmissao, System.ComponentModel.ISupportInitialize).EndInit()

        ' fgProdutoNFSTIPI goes into painelGradeNFProdutosSTIPI. Here the panel name does not
        ' follow the grid name word for word, so searching for one name will not find the other.
        Me.fgProdutoNFSTIPI = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgProdutoNFSTIPI, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'fgProdutoNFSTIPI
        '
        Me.fgProdutoNFSTIPI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fgProdutoNFSTIPI.BackColor = System.Drawing.SystemColors.Window
        Me.fgProdutoNFSTIPI.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgProdutoNFSTIPI.Location = New System.Drawing.Point(8, 32)
        Me.fgProdutoNFSTIPI.Name = "fgProdutoNFSTIPI"
        Me.fgProdutoNFSTIPI.Size = New System.Drawing.Size(536, 280)
        Me.fgProdutoNFSTIPI.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & _
                "	Highlight{BackColor:Highlight;ForeColor:HighlightText;}	Search{BackColor:Highlight;Fo" & _
                "reColor:HighlightText;}	Frozen{BackColor:Beige;}	EmptyArea{BackColor:AppWorkspace" & _
                ";Border:Flat,1,ControlDarkDark,Both;}	GrandTotal{BackColor:Black;ForeC" & _
                "olor:White;}	Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}	Subt" & _
                "otal1{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal2{BackColor:ControlDark" & _
                "Dark;ForeColor:Black;}	Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}	S" & _
                "ubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal5{BackColor:ControlD" & _
                "arkDark;ForeColor:Black;}	")
        Me.fgProdutoNFSTIPI.TabIndex = 0
        Me.fgProdutoNFSTIPI.Dock = DockStyle.Fill
        Me.fgProdutoNFSTIPI.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' This parents fgProdutoNFSTIPI to painelGradeNFProdutosSTIPI; that panel field must be
        ' created before InicializaFlex runs.
        Me.painelGradeNFProdutosSTIPI.Controls.Add(fgProdutoNFSTIPI)
        CType(Me.fgProdutoNFSTIPI, System.ComponentModel.ISupportInitialize).EndInit()


        ' fgCliente is placed in painelGradeCliente with the shared settings, including the same
        ' TabIndex, ColumnInfo and Styles as the other grids.
        Me.fgCliente = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'fgCliente
        '
        Me.fgCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fgCliente.BackColor = System.Drawing.SystemColors.Window
        Me.fgCliente.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgCliente.Location = New System.Drawing.Point(8, 32)
        Me.fgCliente.Name = "fgCliente"
        Me.fgCliente.Size = New System.Drawing.Size(536, 280)
        Me.fgCliente.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & _
                "	Highlight{BackColor:Highlight;ForeColor:HighlightText;}	Search{BackColor:Highlight;Fo" & _
                "reColor:HighlightText;}	Frozen{BackColor:Beige;}	EmptyArea{BackColor:AppWorkspace" & _
                ";Border:Flat,1,ControlDarkDark,Both;}	GrandTotal{BackColor:Black;ForeC" & _
                "olor:White;}	Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}	Subt" & _
                "otal1{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal2{BackColor:ControlDark" & _
                "Dark;ForeColor:Black;}	Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}	S" & _
                "ubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal5{BackColor:ControlD" & _
                "arkDark;ForeColor:Black;}	")
        Me.fgCliente.TabIndex = 0
        Me.fgCliente.Dock = DockStyle.Fill
        Me.fgCliente.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' Adding fgCliente to painelGradeCliente.Controls gives it that panel as its parent; its
        ' docked size then follows that panel.
        Me.painelGradeCliente.Controls.Add(fgCliente)
        CType(Me.fgCliente, System.ComponentModel.ISupportInitialize).EndInit()

        ' fgRepresentante goes into painelGradeRepres, whose name is a shortened form of the
        ' grid's name.
        Me.fgRepresentante = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgRepresentante, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'fgRepresentante
        '
        Me.fgRepresentante.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fgRepresentante.BackColor = System.Drawing.SystemColors.Window
        Me.fgRepresentante.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgRepresentante.Location = New System.Drawing.Point(8, 32)
        Me.fgRepresentante.Name = "fgRepresentante"
        Me.fgRepresentante.Size = New System.Drawing.Size(536, 280)
        Me.fgRepresentante.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & _
                "	Highlight{BackColor:Highlight;ForeColor:HighlightText;}	Search{BackColor:Highlight;Fo" & _
                "reColor:HighlightText;}	Frozen{BackColor:Beige;}	EmptyArea{BackColor:AppWorkspace" & _
                ";Border:Flat,1,ControlDarkDark,Both;}	GrandTotal{BackColor:Black;ForeC" & _
                "olor:White;}	Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}	Subt" & _
                "otal1{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal2{BackColor:ControlDark" & _
                "Dark;ForeColor:Black;}	Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}	S" & _
                "ubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal5{BackColor:ControlD" & _
                "arkDark;ForeColor:Black;}	")
        Me.fgRepresentante.TabIndex = 0
        Me.fgRepresentante.Dock = DockStyle.Fill
        Me.fgRepresentante.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' Because Dock is Fill, fgRepresentante takes the entire client area of painelGradeRepres
        ' as soon as it is added.
        Me.painelGradeRepres.Controls.Add(fgRepresentante)
        CType(Me.fgRepresentante, System.ComponentModel.ISupportInitialize).EndInit()

        ' fgCidade is placed in painelGradeCidade. It is a separate grid from fgCidadeProduto,
        ' which follows with its own panel.
        Me.fgCidade = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgCidade, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'fgCidade
        '
        Me.fgCidade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fgCidade.BackColor = System.Drawing.SystemColors.Window
        Me.fgCidade.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgCidade.Location = New System.Drawing.Point(8, 32)
        Me.fgCidade.Name = "fgCidade"
        Me.fgCidade.Size = New System.Drawing.Size(536, 280)
        Me.fgCidade.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & _
                "	Highlight{BackColor:Highlight;ForeColor:HighlightText;}	Search{BackColor:Highlight;Fo" & _
                "reColor:HighlightText;}	Frozen{BackColor:Beige;}	EmptyArea{BackColor:AppWorkspace" & _
                ";Border:Flat,1,ControlDarkDark,Both;}	GrandTotal{BackColor:Black;ForeC" & _
                "olor:White;}	Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}	Subt" & _
                "otal1{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal2{BackColor:ControlDark" & _
                "Dark;ForeColor:Black;}	Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}	S" & _
                "ubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal5{BackColor:ControlD" & _
                "arkDark;ForeColor:Black;}	")
        Me.fgCidade.TabIndex = 0
        Me.fgCidade.Dock = DockStyle.Fill
        Me.fgCidade.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' The parent panel for fgCidade is painelGradeCidade; moving the grid to another container
        ' means changing this line and the panel's layout together.
        Me.painelGradeCidade.Controls.Add(fgCidade)
        CType(Me.fgCidade, System.ComponentModel.ISupportInitialize).EndInit()

        ' fgCidadeProduto gets its own instance and panel, painelGradeCidadeProduto, rather than
        ' sharing fgCidade.
        Me.fgCidadeProduto = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgCidadeProduto, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'fgCidadeProduto
        '
        Me.fgCidadeProduto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fgCidadeProduto.BackColor = System.Drawing.SystemColors.Window
        Me.fgCidadeProduto.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgCidadeProduto.Location = New System.Drawing.Point(8, 32)
        Me.fgCidadeProduto.Name = "fgCidadeProduto"
        Me.fgCidadeProduto.Size = New System.Drawing.Size(536, 280)
        Me.fgCidadeProduto.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & _
                "	Highlight{BackColor:Highlight;ForeColor:HighlightText;}	Search{BackColor:Highlight;Fo" & _
                "reColor:HighlightText;}	Frozen{BackColor:Beige;}	EmptyArea{BackColor:AppWorkspace" & _
                ";Border:Flat,1,ControlDarkDark,Both;}	GrandTotal{BackColor:Black;ForeC" & _
                "olor:White;}	Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}	Subt" & _
                "otal1{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal2{BackColor:ControlDark" & _
                "Dark;ForeColor:Black;}	Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}	S" & _
                "ubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal5{BackColor:ControlD" & _
                "arkDark;ForeColor:Black;}	")
        Me.fgCidadeProduto.TabIndex = 0
        Me.fgCidadeProduto.Dock = DockStyle.Fill
        Me.fgCidadeProduto.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' fgCidadeProduto joins painelGradeCidadeProduto before its EndInit call, matching the
        ' order used for every grid.
        Me.painelGradeCidadeProduto.Controls.Add(fgCidadeProduto)
        CType(Me.fgCidadeProduto, System.ComponentModel.ISupportInitialize).EndInit()

        ' fgEstado is placed in painelGradeEstado with the same shared appearance as the previous
        ' grids.
        Me.fgEstado = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgEstado, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'fgEstado
        '
        Me.fgEstado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fgEstado.BackColor = System.Drawing.SystemColors.Window
        Me.fgEstado.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgEstado.Location = New System.Drawing.Point(8, 32)
        Me.fgEstado.Name = "fgEstado"
        Me.fgEstado.Size = New System.Drawing.Size(536, 280)
        Me.fgEstado.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & _
                "	Highlight{BackColor:Highlight;ForeColor:HighlightText;}	Search{BackColor:Highlight;Fo" & _
                "reColor:HighlightText;}	Frozen{BackColor:Beige;}	EmptyArea{BackColor:AppWorkspace" & _
                ";Border:Flat,1,ControlDarkDark,Both;}	GrandTotal{BackColor:Black;ForeC" & _
                "olor:White;}	Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}	Subt" & _
                "otal1{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal2{BackColor:ControlDark" & _
                "Dark;ForeColor:Black;}	Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}	S" & _
                "ubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal5{BackColor:ControlD" & _
                "arkDark;ForeColor:Black;}	")
        Me.fgEstado.TabIndex = 0
        Me.fgEstado.Dock = DockStyle.Fill
        Me.fgEstado.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' This adds fgEstado to painelGradeEstado. The form layout is still suspended at this
        ' point and resumes only after the last grid.
        Me.painelGradeEstado.Controls.Add(fgEstado)
        CType(Me.fgEstado, System.ComponentModel.ISupportInitialize).EndInit()

        ' fgProduto goes into painelGradeProdutos. The panel name is plural while the grid name is
        ' singular.
        Me.fgProduto = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgProduto, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'fgProduto
        '
        Me.fgProduto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fgProduto.BackColor = System.Drawing.SystemColors.Window
        Me.fgProduto.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgProduto.Location = New System.Drawing.Point(8, 32)
        Me.fgProduto.Name = "fgProduto"
        Me.fgProduto.Size = New System.Drawing.Size(536, 280)
        Me.fgProduto.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & _
                "	Highlight{BackColor:Highlight;ForeColor:HighlightText;}	Search{BackColor:Highlight;Fo" & _
                "reColor:HighlightText;}	Frozen{BackColor:Beige;}	EmptyArea{BackColor:AppWorkspace" & _
                ";Border:Flat,1,ControlDarkDark,Both;}	GrandTotal{BackColor:Black;ForeC" & _
                "olor:White;}	Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}	Subt" & _
                "otal1{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal2{BackColor:ControlDark" & _
                "Dark;ForeColor:Black;}	Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}	S" & _
                "ubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal5{BackColor:ControlD" & _
                "arkDark;ForeColor:Black;}	")
        Me.fgProduto.TabIndex = 0
        Me.fgProduto.Dock = DockStyle.Fill
        Me.fgProduto.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' The parent of fgProduto is painelGradeProdutos, not painelGradeCurvaProdutos, which
        ' receives fgCurvaProduto next.
        Me.painelGradeProdutos.Controls.Add(fgProduto)
        CType(Me.fgProduto, System.ComponentModel.ISupportInitialize).EndInit()

        ' fgCurvaProduto is a distinct grid from fgProduto, placed in painelGradeCurvaProdutos
        ' with identical settings.
        Me.fgCurvaProduto = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgCurvaProduto, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'fgCurvaProduto
        '
        Me.fgCurvaProduto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fgCurvaProduto.BackColor = System.Drawing.SystemColors.Window
        Me.fgCurvaProduto.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgCurvaProduto.Location = New System.Drawing.Point(8, 32)
        Me.fgCurvaProduto.Name = "fgCurvaProduto"
        Me.fgCurvaProduto.Size = New System.Drawing.Size(536, 280)
        Me.fgCurvaProduto.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & _
                "	Highlight{BackColor:Highlight;ForeColor:HighlightText;}	Search{BackColor:Highlight;Fo" & _
                "reColor:HighlightText;}	Frozen{BackColor:Beige;}	EmptyArea{BackColor:AppWorkspace" & _
                ";Border:Flat,1,ControlDarkDark,Both;}	GrandTotal{BackColor:Black;ForeC" & _
                "olor:White;}	Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}	Subt" & _
                "otal1{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal2{BackColor:ControlDark" & _
                "Dark;ForeColor:Black;}	Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}	S" & _
                "ubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal5{BackColor:ControlD" & _
                "arkDark;ForeColor:Black;}	")
        Me.fgCurvaProduto.TabIndex = 0
        Me.fgCurvaProduto.Dock = DockStyle.Fill
        Me.fgCurvaProduto.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' This adds fgCurvaProduto to painelGradeCurvaProdutos.
        Me.painelGradeCurvaProdutos.Controls.Add(fgCurvaProduto)
        CType(Me.fgCurvaProduto, System.ComponentModel.ISupportInitialize).EndInit()

        ' fgCurvaClientes is placed in painelGradeCurvaClientes, separate from fgCliente and its
        ' panel.
        Me.fgCurvaClientes = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgCurvaClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'fgCurvaClientes
        '
        Me.fgCurvaClientes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fgCurvaClientes.BackColor = System.Drawing.SystemColors.Window
        Me.fgCurvaClientes.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgCurvaClientes.Location = New System.Drawing.Point(8, 32)
        Me.fgCurvaClientes.Name = "fgCurvaClientes"
        Me.fgCurvaClientes.Size = New System.Drawing.Size(536, 280)
        Me.fgCurvaClientes.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & _
                "	Highlight{BackColor:Highlight;ForeColor:HighlightText;}	Search{BackColor:Highlight;Fo" & _
                "reColor:HighlightText;}	Frozen{BackColor:Beige;}	EmptyArea{BackColor:AppWorkspace" & _
                ";Border:Flat,1,ControlDarkDark,Both;}	GrandTotal{BackColor:Black;ForeC" & _
                "olor:White;}	Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}	Subt" & _
                "otal1{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal2{BackColor:ControlDark" & _
                "Dark;ForeColor:Black;}	Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}	S" & _
                "ubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal5{BackColor:ControlD" & _
                "arkDark;ForeColor:Black;}	")
        Me.fgCurvaClientes.TabIndex = 0
        Me.fgCurvaClientes.Dock = DockStyle.Fill
        Me.fgCurvaClientes.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' The same Controls.Add-before-EndInit order is kept for fgCurvaClientes.
        Me.painelGradeCurvaClientes.Controls.Add(fgCurvaClientes)
        CType(Me.fgCurvaClientes, System.ComponentModel.ISupportInitialize).EndInit()

        ' fgCurvaRepresentante goes into painelGradeCurvaRepres, separate from fgRepresentante in
        ' painelGradeRepres.
        Me.fgCurvaRepresentante = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgCurvaRepresentante, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'fgCurvaRepresentante
        '
        Me.fgCurvaRepresentante.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fgCurvaRepresentante.BackColor = System.Drawing.SystemColors.Window
        Me.fgCurvaRepresentante.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgCurvaRepresentante.Location = New System.Drawing.Point(8, 32)
        Me.fgCurvaRepresentante.Name = "fgCurvaRepresentante"
        Me.fgCurvaRepresentante.Size = New System.Drawing.Size(536, 280)
        Me.fgCurvaRepresentante.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & _
                "	Highlight{BackColor:Highlight;ForeColor:HighlightText;}	Search{BackColor:Highlight;Fo" & _
                "reColor:HighlightText;}	Frozen{BackColor:Beige;}	EmptyArea{BackColor:AppWorkspace" & _
                ";Border:Flat,1,ControlDarkDark,Both;}	GrandTotal{BackColor:Black;ForeC" & _
                "olor:White;}	Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}	Subt" & _
                "otal1{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal2{BackColor:ControlDark" & _
                "Dark;ForeColor:Black;}	Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}	S" & _
                "ubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal5{BackColor:ControlD" & _
                "arkDark;ForeColor:Black;}	")
        Me.fgCurvaRepresentante.TabIndex = 0
        Me.fgCurvaRepresentante.Dock = DockStyle.Fill
        Me.fgCurvaRepresentante.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' This parents fgCurvaRepresentante to painelGradeCurvaRepres, where it fills the panel
        ' through Dock Fill.
        Me.painelGradeCurvaRepres.Controls.Add(fgCurvaRepresentante)
        CType(Me.fgCurvaRepresentante, System.ComponentModel.ISupportInitialize).EndInit()

        ' fgCurvaFamiliaProduto is placed in painelGradeFamilia, whose name leaves out the Curva
        ' and Produto parts of the grid name.
        Me.fgCurvaFamiliaProduto = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgCurvaFamiliaProduto, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'fgCurvaFamiliaProduto
        '
        Me.fgCurvaFamiliaProduto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fgCurvaFamiliaProduto.BackColor = System.Drawing.SystemColors.Window
        Me.fgCurvaFamiliaProduto.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgCurvaFamiliaProduto.Location = New System.Drawing.Point(8, 32)
        Me.fgCurvaFamiliaProduto.Name = "fgCurvaFamiliaProduto"
        Me.fgCurvaFamiliaProduto.Size = New System.Drawing.Size(536, 280)
        Me.fgCurvaFamiliaProduto.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & _
                "	Highlight{BackColor:Highlight;ForeColor:HighlightText;}	Search{BackColor:Highlight;Fo" & _
                "reColor:HighlightText;}	Frozen{BackColor:Beige;}	EmptyArea{BackColor:AppWorkspace" & _
                ";Border:Flat,1,ControlDarkDark,Both;}	GrandTotal{BackColor:Black;ForeC" & _
                "olor:White;}	Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}	Subt" & _
                "otal1{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal2{BackColor:ControlDark" & _
                "Dark;ForeColor:Black;}	Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}	S" & _
                "ubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal5{BackColor:ControlD" & _
                "arkDark;ForeColor:Black;}	")
        Me.fgCurvaFamiliaProduto.TabIndex = 0
        Me.fgCurvaFamiliaProduto.Dock = DockStyle.Fill
        Me.fgCurvaFamiliaProduto.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' The panel for fgCurvaFamiliaProduto is painelGradeFamilia; it must already exist, like
        ' every other target panel.
        Me.painelGradeFamilia.Controls.Add(fgCurvaFamiliaProduto)
        CType(Me.fgCurvaFamiliaProduto, System.ComponentModel.ISupportInitialize).EndInit()

        ' fgSituacao is the last grid built. Only its indentation differs from the other blocks;
        ' its values are the same.
        Me.fgSituacao = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgSituacao, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'fgSituacao
        '
        Me.fgSituacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                                        Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fgSituacao.BackColor = System.Drawing.SystemColors.Window
        Me.fgSituacao.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgSituacao.Location = New System.Drawing.Point(8, 32)
        Me.fgSituacao.Name = "fgSituacao"
        Me.fgSituacao.Size = New System.Drawing.Size(536, 280)
        Me.fgSituacao.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & _
                                "	Highlight{BackColor:Highlight;ForeColor:HighlightText;}	Search{BackColor:Highlight;Fo" & _
                                "reColor:HighlightText;}	Frozen{BackColor:Beige;}	EmptyArea{BackColor:AppWorkspace" & _
                                ";Border:Flat,1,ControlDarkDark,Both;}	GrandTotal{BackColor:Black;ForeC" & _
                                "olor:White;}	Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}	Subt" & _
                                "otal1{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal2{BackColor:ControlDark" & _
                                "Dark;ForeColor:Black;}	Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}	S" & _
                                "ubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}	Subtotal5{BackColor:ControlD" & _
                                "arkDark;ForeColor:Black;}	")
        Me.fgSituacao.TabIndex = 0
        Me.fgSituacao.Dock = DockStyle.Fill
        Me.fgSituacao.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        ' After fgSituacao joins painelGradeSituacao and its EndInit runs, all fifteen grids are
        ' parented and initialised.
        Me.painelGradeSituacao.Controls.Add(fgSituacao)
        CType(Me.fgSituacao, System.ComponentModel.ISupportInitialize).EndInit()




        ' ResumeLayout(False) ends the suspension started before fg without forcing an immediate
        ' layout pass. Pending layout is applied at the next normal layout of the form; passing
        ' True would lay out at once.
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
