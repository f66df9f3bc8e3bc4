<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormContaBanco
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormContaBanco))
        Me.painelGradePrincipal = New System.Windows.Forms.Panel
        Me.ReprLogin = New C1.Win.C1Input.C1TextBox
        Me.ReprCodigo = New C1.Win.C1Input.C1TextBox
        Me.FornCodigo = New C1.Win.C1Input.C1TextBox
        Me.CbBanco = New C1.Win.C1List.C1Combo
        Me.LblObs = New System.Windows.Forms.Label
        Me.CorrBloqueado = New C1.Win.C1Input.C1TextBox
        Me.CorrOBS = New C1.Win.C1Input.C1TextBox
        Me.LblBanco = New System.Windows.Forms.Label
        Me.ContCodigo = New C1.Win.C1Input.C1TextBox
        Me.CorrAgencia = New C1.Win.C1Input.C1TextBox
        Me.CorrDigitoConta = New C1.Win.C1Input.C1TextBox
        Me.LblAgencia = New System.Windows.Forms.Label
        Me.LblContaDigito = New System.Windows.Forms.Label
        Me.CorrUsuarioCadastro = New C1.Win.C1Input.C1TextBox
        Me.CorrDigitoAgencia = New C1.Win.C1Input.C1TextBox
        Me.CorrTitular = New C1.Win.C1Input.C1TextBox
        Me.CorrLogin = New C1.Win.C1Input.C1TextBox
        Me.LbltitularConta = New System.Windows.Forms.Label
        Me.CorrConta = New C1.Win.C1Input.C1TextBox
        Me.TabGeral = New C1.Win.C1Command.C1DockingTab
        Me.GuiaRemessaRetorno = New C1.Win.C1Command.C1DockingTabPage
        Me.painelEscritural = New System.Windows.Forms.Panel
        Me.GuiaContabilidade = New C1.Win.C1Command.C1DockingTabPage
        Me.painelContabilidade = New System.Windows.Forms.Panel
        Me.GuiaLayout = New C1.Win.C1Command.C1DockingTabPage
        Me.painelLayoutCobranca = New System.Windows.Forms.Panel
        Me.painelNavegaLayoutCobranca = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavContBancoLayout = New C1.Win.C1InputPanel.InputDataNavigator
        Me.GuiaContratos = New C1.Win.C1Command.C1DockingTabPage
        Me.painelContrato = New System.Windows.Forms.Panel
        Me.painelNavegaContratos = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavContContaBancoContratos = New C1.Win.C1InputPanel.InputDataNavigator
        Me.c1InputPanel2 = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavContContaBanco = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtGravar = New C1.Win.C1InputPanel.InputButton
        Me.BtAtualiza = New C1.Win.C1InputPanel.InputButton
        Me.FolderDialogo = New System.Windows.Forms.FolderBrowserDialog
        Me.c1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        CType(Me.ReprLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReprCodigo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FornCodigo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbBanco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrBloqueado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrOBS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContCodigo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrAgencia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrDigitoConta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrUsuarioCadastro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrDigitoAgencia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrTitular, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrConta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabGeral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabGeral.SuspendLayout()
        Me.GuiaRemessaRetorno.SuspendLayout()
        Me.GuiaContabilidade.SuspendLayout()
        Me.GuiaLayout.SuspendLayout()
        CType(Me.painelNavegaLayoutCobranca, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaContratos.SuspendLayout()
        CType(Me.painelNavegaContratos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1InputPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'painelGradePrincipal
        '
        Me.painelGradePrincipal.BackColor = System.Drawing.Color.White
        Me.painelGradePrincipal.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelGradePrincipal.Location = New System.Drawing.Point(0, 39)
        Me.painelGradePrincipal.Name = "painelGradePrincipal"
        Me.painelGradePrincipal.Size = New System.Drawing.Size(936, 308)
        Me.painelGradePrincipal.TabIndex = 26
        '
        'ReprLogin
        '
        Me.ReprLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReprLogin.Location = New System.Drawing.Point(196, 3)
        Me.ReprLogin.Name = "ReprLogin"
        Me.ReprLogin.Size = New System.Drawing.Size(35, 18)
        Me.ReprLogin.TabIndex = 209
        Me.ReprLogin.Tag = Nothing
        Me.ReprLogin.VisualStyle = C1.Win.C1Input.VisualStyle.Office2003
        Me.ReprLogin.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2003
        '
        'ReprCodigo
        '
        Me.ReprCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReprCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ReprCodigo.Location = New System.Drawing.Point(237, 3)
        Me.ReprCodigo.MaxLength = 20
        Me.ReprCodigo.Name = "ReprCodigo"
        Me.ReprCodigo.Size = New System.Drawing.Size(31, 18)
        Me.ReprCodigo.TabIndex = 208
        Me.ReprCodigo.Tag = Nothing
        Me.ReprCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ReprCodigo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2003
        Me.ReprCodigo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2003
        '
        'FornCodigo
        '
        Me.FornCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FornCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FornCodigo.Location = New System.Drawing.Point(159, 3)
        Me.FornCodigo.MaxLength = 20
        Me.FornCodigo.Name = "FornCodigo"
        Me.FornCodigo.Size = New System.Drawing.Size(31, 18)
        Me.FornCodigo.TabIndex = 206
        Me.FornCodigo.Tag = Nothing
        Me.FornCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FornCodigo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2003
        Me.FornCodigo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2003
        '
        'CbBanco
        '
        Me.CbBanco.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.CbBanco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbBanco.AutoSize = False
        Me.CbBanco.Caption = ""
        Me.CbBanco.CaptionHeight = 14
        Me.CbBanco.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.CbBanco.ColumnCaptionHeight = 14
        Me.CbBanco.ColumnFooterHeight = 14
        Me.CbBanco.ContentHeight = 12
        Me.CbBanco.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.CbBanco.EditorBackColor = System.Drawing.SystemColors.Window
        Me.CbBanco.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbBanco.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.CbBanco.EditorHeight = 12
        Me.CbBanco.Images.Add(CType(resources.GetObject("CbBanco.Images"), System.Drawing.Image))
        Me.CbBanco.ItemHeight = 15
        Me.CbBanco.Location = New System.Drawing.Point(90, 27)
        Me.CbBanco.MatchEntryTimeout = CType(2000, Long)
        Me.CbBanco.MaxDropDownItems = CType(5, Short)
        Me.CbBanco.MaxLength = 32767
        Me.CbBanco.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.CbBanco.Name = "CbBanco"
        Me.CbBanco.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.CbBanco.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.CbBanco.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.CbBanco.Size = New System.Drawing.Size(311, 18)
        Me.CbBanco.TabIndex = 28
        Me.CbBanco.VisualStyle = C1.Win.C1List.VisualStyle.Office2003
        Me.CbBanco.PropBag = resources.GetString("CbBanco.PropBag")
        '
        'LblObs
        '
        Me.LblObs.AutoSize = True
        Me.LblObs.Location = New System.Drawing.Point(17, 88)
        Me.LblObs.Name = "LblObs"
        Me.LblObs.Size = New System.Drawing.Size(70, 13)
        Me.LblObs.TabIndex = 191
        Me.LblObs.Text = "Observações"
        '
        'CorrBloqueado
        '
        Me.CorrBloqueado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrBloqueado.Location = New System.Drawing.Point(118, 3)
        Me.CorrBloqueado.Name = "CorrBloqueado"
        Me.CorrBloqueado.Size = New System.Drawing.Size(35, 18)
        Me.CorrBloqueado.TabIndex = 201
        Me.CorrBloqueado.Tag = Nothing
        Me.CorrBloqueado.VisualStyle = C1.Win.C1Input.VisualStyle.Office2003
        Me.CorrBloqueado.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2003
        '
        'CorrOBS
        '
        Me.CorrOBS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CorrOBS.AutoSize = False
        Me.CorrOBS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrOBS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrOBS.Location = New System.Drawing.Point(90, 86)
        Me.CorrOBS.MaxLength = 4000
        Me.CorrOBS.Multiline = True
        Me.CorrOBS.Name = "CorrOBS"
        Me.CorrOBS.NullText = """"""
        Me.CorrOBS.NumericInputKeys = CType(255, C1.Win.C1Input.NumericInputKeyFlags)
        Me.CorrOBS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CorrOBS.Size = New System.Drawing.Size(739, 203)
        Me.CorrOBS.TabIndex = 34
        Me.CorrOBS.Tag = Nothing
        Me.CorrOBS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2003
        Me.CorrOBS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2003
        '
        'LblBanco
        '
        Me.LblBanco.AutoSize = True
        Me.LblBanco.Location = New System.Drawing.Point(49, 29)
        Me.LblBanco.Name = "LblBanco"
        Me.LblBanco.Size = New System.Drawing.Size(38, 13)
        Me.LblBanco.TabIndex = 179
        Me.LblBanco.Text = "Banco"
        '
        'ContCodigo
        '
        Me.ContCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ContCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ContCodigo.Location = New System.Drawing.Point(2, 3)
        Me.ContCodigo.MaxLength = 20
        Me.ContCodigo.Name = "ContCodigo"
        Me.ContCodigo.Size = New System.Drawing.Size(31, 18)
        Me.ContCodigo.TabIndex = 207
        Me.ContCodigo.Tag = Nothing
        Me.ContCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ContCodigo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2003
        Me.ContCodigo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2003
        '
        'CorrAgencia
        '
        Me.CorrAgencia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrAgencia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrAgencia.Location = New System.Drawing.Point(90, 47)
        Me.CorrAgencia.MaxLength = 6
        Me.CorrAgencia.Name = "CorrAgencia"
        Me.CorrAgencia.Size = New System.Drawing.Size(71, 18)
        Me.CorrAgencia.TabIndex = 29
        Me.CorrAgencia.Tag = Nothing
        Me.CorrAgencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrAgencia.VisualStyle = C1.Win.C1Input.VisualStyle.Office2003
        Me.CorrAgencia.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2003
        '
        'CorrDigitoConta
        '
        Me.CorrDigitoConta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrDigitoConta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrDigitoConta.Location = New System.Drawing.Point(373, 47)
        Me.CorrDigitoConta.MaxLength = 20
        Me.CorrDigitoConta.Name = "CorrDigitoConta"
        Me.CorrDigitoConta.Size = New System.Drawing.Size(28, 18)
        Me.CorrDigitoConta.TabIndex = 32
        Me.CorrDigitoConta.Tag = Nothing
        Me.CorrDigitoConta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrDigitoConta.VisualStyle = C1.Win.C1Input.VisualStyle.Office2003
        Me.CorrDigitoConta.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2003
        '
        'LblAgencia
        '
        Me.LblAgencia.AutoSize = True
        Me.LblAgencia.Location = New System.Drawing.Point(7, 49)
        Me.LblAgencia.Name = "LblAgencia"
        Me.LblAgencia.Size = New System.Drawing.Size(80, 13)
        Me.LblAgencia.TabIndex = 181
        Me.LblAgencia.Text = "Agência/Dígito"
        '
        'LblContaDigito
        '
        Me.LblContaDigito.AutoSize = True
        Me.LblContaDigito.Location = New System.Drawing.Point(228, 50)
        Me.LblContaDigito.Name = "LblContaDigito"
        Me.LblContaDigito.Size = New System.Drawing.Size(69, 13)
        Me.LblContaDigito.TabIndex = 184
        Me.LblContaDigito.Text = "Conta/Dígito"
        '
        'CorrUsuarioCadastro
        '
        Me.CorrUsuarioCadastro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrUsuarioCadastro.Location = New System.Drawing.Point(77, 3)
        Me.CorrUsuarioCadastro.Name = "CorrUsuarioCadastro"
        Me.CorrUsuarioCadastro.Size = New System.Drawing.Size(35, 18)
        Me.CorrUsuarioCadastro.TabIndex = 200
        Me.CorrUsuarioCadastro.Tag = Nothing
        Me.CorrUsuarioCadastro.VisualStyle = C1.Win.C1Input.VisualStyle.Office2003
        Me.CorrUsuarioCadastro.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2003
        '
        'CorrDigitoAgencia
        '
        Me.CorrDigitoAgencia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrDigitoAgencia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrDigitoAgencia.Location = New System.Drawing.Point(163, 47)
        Me.CorrDigitoAgencia.MaxLength = 20
        Me.CorrDigitoAgencia.Name = "CorrDigitoAgencia"
        Me.CorrDigitoAgencia.Size = New System.Drawing.Size(28, 18)
        Me.CorrDigitoAgencia.TabIndex = 30
        Me.CorrDigitoAgencia.Tag = Nothing
        Me.CorrDigitoAgencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrDigitoAgencia.VisualStyle = C1.Win.C1Input.VisualStyle.Office2003
        Me.CorrDigitoAgencia.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2003
        '
        'CorrTitular
        '
        Me.CorrTitular.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CorrTitular.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrTitular.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrTitular.Location = New System.Drawing.Point(90, 66)
        Me.CorrTitular.MaxLength = 60
        Me.CorrTitular.Name = "CorrTitular"
        Me.CorrTitular.NullText = """"""
        Me.CorrTitular.NumericInputKeys = CType(255, C1.Win.C1Input.NumericInputKeyFlags)
        Me.CorrTitular.Size = New System.Drawing.Size(311, 18)
        Me.CorrTitular.TabIndex = 33
        Me.CorrTitular.Tag = Nothing
        Me.CorrTitular.VisualStyle = C1.Win.C1Input.VisualStyle.Office2003
        Me.CorrTitular.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2003
        '
        'CorrLogin
        '
        Me.CorrLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrLogin.Location = New System.Drawing.Point(39, 3)
        Me.CorrLogin.Name = "CorrLogin"
        Me.CorrLogin.Size = New System.Drawing.Size(35, 18)
        Me.CorrLogin.TabIndex = 195
        Me.CorrLogin.Tag = Nothing
        Me.CorrLogin.VisualStyle = C1.Win.C1Input.VisualStyle.Office2003
        Me.CorrLogin.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2003
        '
        'LbltitularConta
        '
        Me.LbltitularConta.AutoSize = True
        Me.LbltitularConta.Location = New System.Drawing.Point(6, 68)
        Me.LbltitularConta.Name = "LbltitularConta"
        Me.LbltitularConta.Size = New System.Drawing.Size(81, 13)
        Me.LbltitularConta.TabIndex = 187
        Me.LbltitularConta.Text = "Titular da conta"
        '
        'CorrConta
        '
        Me.CorrConta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CorrConta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CorrConta.Location = New System.Drawing.Point(300, 47)
        Me.CorrConta.MaxLength = 12
        Me.CorrConta.Name = "CorrConta"
        Me.CorrConta.Size = New System.Drawing.Size(71, 18)
        Me.CorrConta.TabIndex = 31
        Me.CorrConta.Tag = Nothing
        Me.CorrConta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CorrConta.VisualStyle = C1.Win.C1Input.VisualStyle.Office2003
        Me.CorrConta.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2003
        '
        'TabGeral
        '
        Me.TabGeral.Controls.Add(Me.GuiaRemessaRetorno)
        Me.TabGeral.Controls.Add(Me.GuiaContabilidade)
        Me.TabGeral.Controls.Add(Me.GuiaLayout)
        Me.TabGeral.Controls.Add(Me.GuiaContratos)
        Me.TabGeral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabGeral.Location = New System.Drawing.Point(0, 347)
        Me.TabGeral.Name = "TabGeral"
        Me.TabGeral.Size = New System.Drawing.Size(936, 246)
        Me.TabGeral.TabIndex = 27
        Me.TabGeral.TabsSpacing = 5
        Me.TabGeral.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2003
        Me.TabGeral.VisualStyle = C1.Win.C1Command.VisualStyle.Office2003
        Me.TabGeral.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2003
        '
        'GuiaRemessaRetorno
        '
        Me.GuiaRemessaRetorno.Controls.Add(Me.painelEscritural)
        Me.GuiaRemessaRetorno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GuiaRemessaRetorno.Location = New System.Drawing.Point(1, 24)
        Me.GuiaRemessaRetorno.Name = "GuiaRemessaRetorno"
        Me.GuiaRemessaRetorno.Size = New System.Drawing.Size(934, 221)
        Me.GuiaRemessaRetorno.TabIndex = 0
        Me.GuiaRemessaRetorno.Text = "Cobrança/pagamento escritural"
        '
        'painelEscritural
        '
        Me.painelEscritural.BackColor = System.Drawing.Color.White
        Me.painelEscritural.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelEscritural.Location = New System.Drawing.Point(0, 0)
        Me.painelEscritural.Name = "painelEscritural"
        Me.painelEscritural.Size = New System.Drawing.Size(934, 221)
        Me.painelEscritural.TabIndex = 0
        '
        'GuiaContabilidade
        '
        Me.GuiaContabilidade.Controls.Add(Me.painelContabilidade)
        Me.GuiaContabilidade.Location = New System.Drawing.Point(1, 24)
        Me.GuiaContabilidade.Name = "GuiaContabilidade"
        Me.GuiaContabilidade.Size = New System.Drawing.Size(934, 221)
        Me.GuiaContabilidade.TabIndex = 1
        Me.GuiaContabilidade.Text = "Contabilização"
        '
        'painelContabilidade
        '
        Me.painelContabilidade.BackColor = System.Drawing.Color.White
        Me.painelContabilidade.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.painelContabilidade.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelContabilidade.Location = New System.Drawing.Point(0, 0)
        Me.painelContabilidade.Name = "painelContabilidade"
        Me.painelContabilidade.Size = New System.Drawing.Size(934, 221)
        Me.painelContabilidade.TabIndex = 0
        '
        'GuiaLayout
        '
        Me.GuiaLayout.Controls.Add(Me.painelLayoutCobranca)
        Me.GuiaLayout.Controls.Add(Me.painelNavegaLayoutCobranca)
        Me.GuiaLayout.Location = New System.Drawing.Point(1, 24)
        Me.GuiaLayout.Name = "GuiaLayout"
        Me.GuiaLayout.Size = New System.Drawing.Size(934, 221)
        Me.GuiaLayout.TabIndex = 3
        Me.GuiaLayout.Text = "Layout cobrança"
        '
        'painelLayoutCobranca
        '
        Me.painelLayoutCobranca.BackColor = System.Drawing.Color.White
        Me.painelLayoutCobranca.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelLayoutCobranca.Location = New System.Drawing.Point(0, 39)
        Me.painelLayoutCobranca.Name = "painelLayoutCobranca"
        Me.painelLayoutCobranca.Size = New System.Drawing.Size(934, 182)
        Me.painelLayoutCobranca.TabIndex = 0
        '
        'painelNavegaLayoutCobranca
        '
        Me.painelNavegaLayoutCobranca.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.painelNavegaLayoutCobranca.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelNavegaLayoutCobranca.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelNavegaLayoutCobranca.Items.Add(Me.NavContBancoLayout)
        Me.painelNavegaLayoutCobranca.Location = New System.Drawing.Point(0, 0)
        Me.painelNavegaLayoutCobranca.Name = "painelNavegaLayoutCobranca"
        Me.painelNavegaLayoutCobranca.Size = New System.Drawing.Size(934, 39)
        Me.painelNavegaLayoutCobranca.TabIndex = 30
        '
        'NavContBancoLayout
        '
        Me.NavContBancoLayout.AddNewImage = CType(resources.GetObject("NavContBancoLayout.AddNewImage"), System.Drawing.Image)
        Me.NavContBancoLayout.AddNewToolTip = "Novo"
        Me.NavContBancoLayout.ApplyImage = CType(resources.GetObject("NavContBancoLayout.ApplyImage"), System.Drawing.Image)
        Me.NavContBancoLayout.ApplyToolTip = "Aplicar alterações"
        Me.NavContBancoLayout.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavContBancoLayout.CancelImage = CType(resources.GetObject("NavContBancoLayout.CancelImage"), System.Drawing.Image)
        Me.NavContBancoLayout.CancelToolTip = "Cancelar alterações"
        Me.NavContBancoLayout.CountLabelFormat = "de {0}"
        Me.NavContBancoLayout.DeleteImage = CType(resources.GetObject("NavContBancoLayout.DeleteImage"), System.Drawing.Image)
        Me.NavContBancoLayout.DeleteToolTip = "Excluir"
        Me.NavContBancoLayout.Height = 35
        Me.NavContBancoLayout.MoveFirstImage = CType(resources.GetObject("NavContBancoLayout.MoveFirstImage"), System.Drawing.Image)
        Me.NavContBancoLayout.MoveFirstToolTip = "Primeiro"
        Me.NavContBancoLayout.MoveLastImage = CType(resources.GetObject("NavContBancoLayout.MoveLastImage"), System.Drawing.Image)
        Me.NavContBancoLayout.MoveLastToolTip = "Último"
        Me.NavContBancoLayout.MoveNextImage = CType(resources.GetObject("NavContBancoLayout.MoveNextImage"), System.Drawing.Image)
        Me.NavContBancoLayout.MoveNextToolTip = "Próximo"
        Me.NavContBancoLayout.MovePreviousImage = CType(resources.GetObject("NavContBancoLayout.MovePreviousImage"), System.Drawing.Image)
        Me.NavContBancoLayout.MovePreviousToolTip = "Anterior"
        Me.NavContBancoLayout.Name = "NavContBancoLayout"
        Me.NavContBancoLayout.NavigatorItems = CType(63, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavContBancoLayout.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'GuiaContratos
        '
        Me.GuiaContratos.Controls.Add(Me.painelContrato)
        Me.GuiaContratos.Controls.Add(Me.painelNavegaContratos)
        Me.GuiaContratos.Location = New System.Drawing.Point(1, 24)
        Me.GuiaContratos.Name = "GuiaContratos"
        Me.GuiaContratos.Size = New System.Drawing.Size(934, 221)
        Me.GuiaContratos.TabIndex = 2
        Me.GuiaContratos.Text = "Contratos"
        '
        'painelContrato
        '
        Me.painelContrato.BackColor = System.Drawing.Color.White
        Me.painelContrato.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelContrato.Location = New System.Drawing.Point(0, 39)
        Me.painelContrato.Name = "painelContrato"
        Me.painelContrato.Size = New System.Drawing.Size(934, 182)
        Me.painelContrato.TabIndex = 0
        '
        'painelNavegaContratos
        '
        Me.painelNavegaContratos.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.painelNavegaContratos.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.painelNavegaContratos.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelNavegaContratos.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelNavegaContratos.Items.Add(Me.NavContContaBancoContratos)
        Me.painelNavegaContratos.Location = New System.Drawing.Point(0, 0)
        Me.painelNavegaContratos.Name = "painelNavegaContratos"
        Me.painelNavegaContratos.Size = New System.Drawing.Size(934, 39)
        Me.painelNavegaContratos.TabIndex = 29
        '
        'NavContContaBancoContratos
        '
        Me.NavContContaBancoContratos.AddNewImage = CType(resources.GetObject("NavContContaBancoContratos.AddNewImage"), System.Drawing.Image)
        Me.NavContContaBancoContratos.AddNewToolTip = "Novo"
        Me.NavContContaBancoContratos.ApplyImage = CType(resources.GetObject("NavContContaBancoContratos.ApplyImage"), System.Drawing.Image)
        Me.NavContContaBancoContratos.ApplyToolTip = "Aplicar alterações"
        Me.NavContContaBancoContratos.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavContContaBancoContratos.CancelImage = CType(resources.GetObject("NavContContaBancoContratos.CancelImage"), System.Drawing.Image)
        Me.NavContContaBancoContratos.CancelToolTip = "Cancelar alterações"
        Me.NavContContaBancoContratos.CountLabelFormat = "de {0}"
        Me.NavContContaBancoContratos.DeleteImage = CType(resources.GetObject("NavContContaBancoContratos.DeleteImage"), System.Drawing.Image)
        Me.NavContContaBancoContratos.DeleteToolTip = "Excluir"
        Me.NavContContaBancoContratos.Height = 35
        Me.NavContContaBancoContratos.MoveFirstImage = CType(resources.GetObject("NavContContaBancoContratos.MoveFirstImage"), System.Drawing.Image)
        Me.NavContContaBancoContratos.MoveFirstToolTip = "Primeiro"
        Me.NavContContaBancoContratos.MoveLastImage = CType(resources.GetObject("NavContContaBancoContratos.MoveLastImage"), System.Drawing.Image)
        Me.NavContContaBancoContratos.MoveLastToolTip = "Último"
        Me.NavContContaBancoContratos.MoveNextImage = CType(resources.GetObject("NavContContaBancoContratos.MoveNextImage"), System.Drawing.Image)
        Me.NavContContaBancoContratos.MoveNextToolTip = "Próximo"
        Me.NavContContaBancoContratos.MovePreviousImage = CType(resources.GetObject("NavContContaBancoContratos.MovePreviousImage"), System.Drawing.Image)
        Me.NavContContaBancoContratos.MovePreviousToolTip = "Anterior"
        Me.NavContContaBancoContratos.Name = "NavContContaBancoContratos"
        Me.NavContContaBancoContratos.NavigatorItems = CType(127, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavContContaBancoContratos.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'c1InputPanel2
        '
        Me.c1InputPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.c1InputPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1InputPanel2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1InputPanel2.Items.Add(Me.NavContContaBanco)
        Me.c1InputPanel2.Items.Add(Me.BtGravar)
        Me.c1InputPanel2.Items.Add(Me.BtAtualiza)
        Me.c1InputPanel2.Location = New System.Drawing.Point(0, 0)
        Me.c1InputPanel2.Name = "c1InputPanel2"
        Me.c1InputPanel2.Size = New System.Drawing.Size(936, 39)
        Me.c1InputPanel2.TabIndex = 28
        Me.c1InputPanel2.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2003
        '
        'NavContContaBanco
        '
        Me.NavContContaBanco.AddNewImage = CType(resources.GetObject("NavContContaBanco.AddNewImage"), System.Drawing.Image)
        Me.NavContContaBanco.AddNewToolTip = "Novo"
        Me.NavContContaBanco.ApplyImage = CType(resources.GetObject("NavContContaBanco.ApplyImage"), System.Drawing.Image)
        Me.NavContContaBanco.ApplyToolTip = "Aplicar alterações"
        Me.NavContContaBanco.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavContContaBanco.CancelImage = CType(resources.GetObject("NavContContaBanco.CancelImage"), System.Drawing.Image)
        Me.NavContContaBanco.CancelToolTip = "Cancelar alterações"
        Me.NavContContaBanco.CountLabelFormat = "de {0}"
        Me.NavContContaBanco.DeleteImage = CType(resources.GetObject("NavContContaBanco.DeleteImage"), System.Drawing.Image)
        Me.NavContContaBanco.DeleteToolTip = "Excluir"
        Me.NavContContaBanco.Height = 35
        Me.NavContContaBanco.MoveFirstImage = CType(resources.GetObject("NavContContaBanco.MoveFirstImage"), System.Drawing.Image)
        Me.NavContContaBanco.MoveFirstToolTip = "Primeiro"
        Me.NavContContaBanco.MoveLastImage = CType(resources.GetObject("NavContContaBanco.MoveLastImage"), System.Drawing.Image)
        Me.NavContContaBanco.MoveLastToolTip = "Último"
        Me.NavContContaBanco.MoveNextImage = CType(resources.GetObject("NavContContaBanco.MoveNextImage"), System.Drawing.Image)
        Me.NavContContaBanco.MoveNextToolTip = "Próximo"
        Me.NavContContaBanco.MovePreviousImage = CType(resources.GetObject("NavContContaBanco.MovePreviousImage"), System.Drawing.Image)
        Me.NavContContaBanco.MovePreviousToolTip = "Anterior"
        Me.NavContContaBanco.Name = "NavContContaBanco"
        Me.NavContContaBanco.NavigatorItems = CType(127, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavContContaBanco.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravar
        '
        Me.BtGravar.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravar.Image = CType(resources.GetObject("BtGravar.Image"), System.Drawing.Image)
        Me.BtGravar.Name = "BtGravar"
        Me.BtGravar.Text = "Gravar"
        '
        'BtAtualiza
        '
        Me.BtAtualiza.Image = CType(resources.GetObject("BtAtualiza.Image"), System.Drawing.Image)
        Me.BtAtualiza.Name = "BtAtualiza"
        Me.BtAtualiza.Text = "Refresh"
        '
        'FolderDialogo
        '
        Me.FolderDialogo.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'c1SuperTooltip1
        '
        Me.c1SuperTooltip1.BackColor = System.Drawing.Color.Moccasin
        Me.c1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        '
        'FormContaBanco
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(936, 593)
        Me.Controls.Add(Me.TabGeral)
        Me.Controls.Add(Me.painelGradePrincipal)
        Me.Controls.Add(Me.c1InputPanel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormContaBanco"
        Me.Text = "Contas bancárias e de caixa"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.ReprLogin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReprCodigo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FornCodigo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbBanco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrBloqueado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrOBS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContCodigo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrAgencia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrDigitoConta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrUsuarioCadastro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrDigitoAgencia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrTitular, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrLogin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrConta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabGeral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabGeral.ResumeLayout(False)
        Me.GuiaRemessaRetorno.ResumeLayout(False)
        Me.GuiaContabilidade.ResumeLayout(False)
        Me.GuiaLayout.ResumeLayout(False)
        CType(Me.painelNavegaLayoutCobranca, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaContratos.ResumeLayout(False)
        CType(Me.painelNavegaContratos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1InputPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents painelGradePrincipal As System.Windows.Forms.Panel
    Friend WithEvents ReprLogin As C1.Win.C1Input.C1TextBox
    Friend WithEvents ReprCodigo As C1.Win.C1Input.C1TextBox
    Friend WithEvents FornCodigo As C1.Win.C1Input.C1TextBox
    Friend WithEvents CbBanco As C1.Win.C1List.C1Combo
    Friend WithEvents LblObs As System.Windows.Forms.Label
    Friend WithEvents CorrBloqueado As C1.Win.C1Input.C1TextBox
    Friend WithEvents CorrOBS As C1.Win.C1Input.C1TextBox
    Friend WithEvents LblBanco As System.Windows.Forms.Label
    Friend WithEvents ContCodigo As C1.Win.C1Input.C1TextBox
    Friend WithEvents CorrAgencia As C1.Win.C1Input.C1TextBox
    Friend WithEvents CorrDigitoConta As C1.Win.C1Input.C1TextBox
    Friend WithEvents LblAgencia As System.Windows.Forms.Label
    Friend WithEvents LblContaDigito As System.Windows.Forms.Label
    Friend WithEvents CorrUsuarioCadastro As C1.Win.C1Input.C1TextBox
    Friend WithEvents CorrDigitoAgencia As C1.Win.C1Input.C1TextBox
    Friend WithEvents CorrTitular As C1.Win.C1Input.C1TextBox
    Friend WithEvents CorrLogin As C1.Win.C1Input.C1TextBox
    Friend WithEvents LbltitularConta As System.Windows.Forms.Label
    Friend WithEvents CorrConta As C1.Win.C1Input.C1TextBox
    Public WithEvents TabGeral As C1.Win.C1Command.C1DockingTab
    Public WithEvents GuiaRemessaRetorno As C1.Win.C1Command.C1DockingTabPage
    Public WithEvents GuiaContratos As C1.Win.C1Command.C1DockingTabPage
    Public WithEvents GuiaContabilidade As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents c1InputPanel2 As C1.Win.C1InputPanel.C1InputPanel
    Friend WithEvents NavContContaBanco As C1.Win.C1InputPanel.InputDataNavigator
    Friend WithEvents BtGravar As C1.Win.C1InputPanel.InputButton
    Friend WithEvents BtAtualiza As C1.Win.C1InputPanel.InputButton
    Public WithEvents painelContabilidade As System.Windows.Forms.Panel
    Public WithEvents GuiaLayout As C1.Win.C1Command.C1DockingTabPage
    Public WithEvents painelEscritural As System.Windows.Forms.Panel
    Friend WithEvents FolderDialogo As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents c1SuperTooltip1 As C1.Win.C1SuperTooltip.C1SuperTooltip
    Public WithEvents painelContrato As System.Windows.Forms.Panel
    Public WithEvents painelNavegaContratos As C1.Win.C1InputPanel.C1InputPanel
    Friend WithEvents NavContContaBancoContratos As C1.Win.C1InputPanel.InputDataNavigator
    Public WithEvents painelLayoutCobranca As System.Windows.Forms.Panel
    Public WithEvents painelNavegaLayoutCobranca As C1.Win.C1InputPanel.C1InputPanel
    Friend WithEvents NavContBancoLayout As C1.Win.C1InputPanel.InputDataNavigator

End Class
