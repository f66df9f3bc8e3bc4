Partial Class FormBanco
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormBanco))
        Me.painelGradePrincipal = New System.Windows.Forms.Panel
        Me.painelBanco = New System.Windows.Forms.Panel
        Me.painelLogoMarca = New System.Windows.Forms.Panel
        Me.ImgLogomarca = New C1.Win.C1Input.C1PictureBox
        Me.label1 = New System.Windows.Forms.Label
        Me.painelNavegaBanco = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavContBanco = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtGravar = New C1.Win.C1InputPanel.InputButton
        Me.BtAtualiza = New C1.Win.C1InputPanel.InputButton
        Me.painelEscritural = New System.Windows.Forms.Panel
        Me.painelLayoutCobranca = New System.Windows.Forms.Panel
        Me.painelNavegaLayout = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavContBancoLayoutPadrao = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtImprimirLayoutCobranca = New C1.Win.C1InputPanel.InputButton
        Me.TabGeral = New C1.Win.C1Command.C1DockingTab
        Me.GuiaLayoutCobranca = New C1.Win.C1Command.C1DockingTabPage
        Me.GuiaEspecieTitulo = New C1.Win.C1Command.C1DockingTabPage
        Me.painelContabilidade = New System.Windows.Forms.Panel
        Me.painelEspecieTitulo = New System.Windows.Forms.Panel
        Me.painelNavegaEspecie = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavContEspecieTitulo = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtImprimirEspecieTitulos = New C1.Win.C1InputPanel.InputButton
        Me.GuiaMovtoRemessas = New C1.Win.C1Command.C1DockingTabPage
        Me.painelMovtoRemessa = New System.Windows.Forms.Panel
        Me.painelNavegaMovtoRemessas = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavConMovtoRemessa = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtImprimirMovtoRemessa = New C1.Win.C1InputPanel.InputButton
        Me.guiaMovtoRetorno = New C1.Win.C1Command.C1DockingTabPage
        Me.painelMovtoRetorno = New System.Windows.Forms.Panel
        Me.painelNavegaMovtoRetorno = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavCrecTipoMovtoRetorno = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtImprimirMovtoRetornoReceber = New C1.Win.C1InputPanel.InputButton
        Me.guiaOcorrenciasRetorno = New C1.Win.C1Command.C1DockingTabPage
        Me.painelOcorrenciaRetorno = New System.Windows.Forms.Panel
        Me.painelNavegaOcorrenciaRetorno = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavCrecTipoOcorrenciaRetorno = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtImprimirOcorrenciaRetornoReceber = New C1.Win.C1InputPanel.InputButton
        Me.GuiaMotivoRejeicoes = New C1.Win.C1Command.C1DockingTabPage
        Me.painelMotivoRejeicoes = New System.Windows.Forms.Panel
        Me.painelNavegaMotivoRejeicao = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavCrecMotivoRejeicao = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtImprimirMotivoRejeicao = New C1.Win.C1InputPanel.InputButton
        Me.GuiaMovtoRetornoPagar = New C1.Win.C1Command.C1DockingTabPage
        Me.painelGradeCpagBorderoTipoMovto = New System.Windows.Forms.Panel
        Me.painelNavegaMovtoRetornoPagar = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavCpagBorderoTipoMovto = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtImprimirMvtoRetornoPagar = New C1.Win.C1InputPanel.InputButton
        Me.GuiaOcorrenciaRetornoPagar = New C1.Win.C1Command.C1DockingTabPage
        Me.painelGradeCpagTipoOcorrenciaRetorno = New System.Windows.Forms.Panel
        Me.painelNavegaCpagTipoOcorrenciaRetPagar = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavCpagTipoOcorrenciaRetorno = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtImprimirOcorrenciaRetornoPagar = New C1.Win.C1InputPanel.InputButton
        Me.DialogoBox = New System.Windows.Forms.OpenFileDialog
        Me.c1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.painelGradePrincipal.SuspendLayout()
        Me.painelLogoMarca.SuspendLayout()
        CType(Me.ImgLogomarca, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.painelNavegaBanco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.painelEscritural.SuspendLayout()
        CType(Me.painelNavegaLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabGeral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabGeral.SuspendLayout()
        Me.GuiaLayoutCobranca.SuspendLayout()
        Me.GuiaEspecieTitulo.SuspendLayout()
        Me.painelContabilidade.SuspendLayout()
        CType(Me.painelNavegaEspecie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaMovtoRemessas.SuspendLayout()
        CType(Me.painelNavegaMovtoRemessas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.guiaMovtoRetorno.SuspendLayout()
        CType(Me.painelNavegaMovtoRetorno, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.guiaOcorrenciasRetorno.SuspendLayout()
        CType(Me.painelNavegaOcorrenciaRetorno, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaMotivoRejeicoes.SuspendLayout()
        CType(Me.painelNavegaMotivoRejeicao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaMovtoRetornoPagar.SuspendLayout()
        CType(Me.painelNavegaMovtoRetornoPagar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaOcorrenciaRetornoPagar.SuspendLayout()
        CType(Me.painelNavegaCpagTipoOcorrenciaRetPagar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'painelGradePrincipal
        '
        Me.painelGradePrincipal.BackColor = System.Drawing.Color.White
        Me.painelGradePrincipal.Controls.Add(Me.painelBanco)
        Me.painelGradePrincipal.Controls.Add(Me.painelLogoMarca)
        Me.painelGradePrincipal.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelGradePrincipal.Location = New System.Drawing.Point(0, 40)
        Me.painelGradePrincipal.Name = "painelGradePrincipal"
        Me.painelGradePrincipal.Size = New System.Drawing.Size(798, 213)
        Me.painelGradePrincipal.TabIndex = 29
        '
        'painelBanco
        '
        Me.painelBanco.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelBanco.Location = New System.Drawing.Point(0, 0)
        Me.painelBanco.Name = "painelBanco"
        Me.painelBanco.Size = New System.Drawing.Size(656, 213)
        Me.painelBanco.TabIndex = 0
        '
        'painelLogoMarca
        '
        Me.painelLogoMarca.Controls.Add(Me.ImgLogomarca)
        Me.painelLogoMarca.Controls.Add(Me.label1)
        Me.painelLogoMarca.Dock = System.Windows.Forms.DockStyle.Right
        Me.painelLogoMarca.Location = New System.Drawing.Point(656, 0)
        Me.painelLogoMarca.Name = "painelLogoMarca"
        Me.painelLogoMarca.Size = New System.Drawing.Size(142, 213)
        Me.painelLogoMarca.TabIndex = 1
        '
        'ImgLogomarca
        '
        Me.ImgLogomarca.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgLogomarca.Dock = System.Windows.Forms.DockStyle.Top
        Me.ImgLogomarca.Location = New System.Drawing.Point(0, 13)
        Me.ImgLogomarca.Name = "ImgLogomarca"
        Me.ImgLogomarca.Size = New System.Drawing.Size(142, 76)
        Me.ImgLogomarca.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgLogomarca.TabIndex = 140
        Me.ImgLogomarca.TabStop = False
        Me.c1SuperTooltip1.SetToolTip(Me.ImgLogomarca, "Duplo clique para inserir uma logomarca")
        Me.ImgLogomarca.WaitOnLoad = True
        AddHandler Me.ImgLogomarca.DoubleClick, AddressOf Me.ImgLogomarca_DoubleClick
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.label1.Location = New System.Drawing.Point(0, 0)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(63, 13)
        Me.label1.TabIndex = 141
        Me.label1.Text = "Logomarca:"
        '
        'painelNavegaBanco
        '
        Me.painelNavegaBanco.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.painelNavegaBanco.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelNavegaBanco.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelNavegaBanco.Items.Add(Me.NavContBanco)
        Me.painelNavegaBanco.Items.Add(Me.BtGravar)
        Me.painelNavegaBanco.Items.Add(Me.BtAtualiza)
        Me.painelNavegaBanco.Location = New System.Drawing.Point(0, 0)
        Me.painelNavegaBanco.Name = "painelNavegaBanco"
        Me.painelNavegaBanco.Size = New System.Drawing.Size(798, 40)
        Me.painelNavegaBanco.TabIndex = 30
        Me.painelNavegaBanco.VisualStyle = C1.Win.C1InputPanel.VisualStyle.System
        '
        'NavContBanco
        '
        Me.NavContBanco.AddNewImage = CType(resources.GetObject("NavContBanco.AddNewImage"), System.Drawing.Image)
        Me.NavContBanco.AddNewToolTip = "Novo"
        Me.NavContBanco.ApplyImage = CType(resources.GetObject("NavContBanco.ApplyImage"), System.Drawing.Image)
        Me.NavContBanco.ApplyToolTip = "Aplicar alterações"
        Me.NavContBanco.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavContBanco.CancelImage = CType(resources.GetObject("NavContBanco.CancelImage"), System.Drawing.Image)
        Me.NavContBanco.CancelToolTip = "Cancelar alterações"
        Me.NavContBanco.CountLabelFormat = "de {0}"
        Me.NavContBanco.DeleteImage = CType(resources.GetObject("NavContBanco.DeleteImage"), System.Drawing.Image)
        Me.NavContBanco.DeleteToolTip = "Excluir"
        Me.NavContBanco.Height = 35
        Me.NavContBanco.MoveFirstImage = CType(resources.GetObject("NavContBanco.MoveFirstImage"), System.Drawing.Image)
        Me.NavContBanco.MoveFirstToolTip = "Primeiro"
        Me.NavContBanco.MoveLastImage = CType(resources.GetObject("NavContBanco.MoveLastImage"), System.Drawing.Image)
        Me.NavContBanco.MoveLastToolTip = "Último"
        Me.NavContBanco.MoveNextImage = CType(resources.GetObject("NavContBanco.MoveNextImage"), System.Drawing.Image)
        Me.NavContBanco.MoveNextToolTip = "Próximo"
        Me.NavContBanco.MovePreviousImage = CType(resources.GetObject("NavContBanco.MovePreviousImage"), System.Drawing.Image)
        Me.NavContBanco.MovePreviousToolTip = "Anterior"
        Me.NavContBanco.Name = "NavContBanco"
        Me.NavContBanco.NavigatorItems = CType(127, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavContBanco.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravar
        '
        Me.BtGravar.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravar.Image = CType(resources.GetObject("BtGravar.Image"), System.Drawing.Image)
        Me.BtGravar.Name = "BtGravar"
        Me.BtGravar.Text = "Gravar"
        AddHandler Me.BtGravar.Click, AddressOf Me.BtGravar_Click
        '
        'BtAtualiza
        '
        Me.BtAtualiza.Image = CType(resources.GetObject("BtAtualiza.Image"), System.Drawing.Image)
        Me.BtAtualiza.Name = "BtAtualiza"
        Me.BtAtualiza.Text = "Atualizar tela"
        AddHandler Me.BtAtualiza.Click, AddressOf Me.BtAtualiza_Click
        '
        'painelEscritural
        '
        Me.painelEscritural.BackColor = System.Drawing.Color.White
        Me.painelEscritural.Controls.Add(Me.painelLayoutCobranca)
        Me.painelEscritural.Controls.Add(Me.painelNavegaLayout)
        Me.painelEscritural.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelEscritural.Location = New System.Drawing.Point(0, 0)
        Me.painelEscritural.Name = "painelEscritural"
        Me.painelEscritural.Size = New System.Drawing.Size(796, 239)
        Me.painelEscritural.TabIndex = 0
        '
        'painelLayoutCobranca
        '
        Me.painelLayoutCobranca.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.painelLayoutCobranca.BackColor = System.Drawing.Color.White
        Me.painelLayoutCobranca.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelLayoutCobranca.Location = New System.Drawing.Point(0, 39)
        Me.painelLayoutCobranca.Name = "painelLayoutCobranca"
        Me.painelLayoutCobranca.Size = New System.Drawing.Size(796, 200)
        Me.painelLayoutCobranca.TabIndex = 30
        '
        'painelNavegaLayout
        '
        Me.painelNavegaLayout.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.painelNavegaLayout.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.painelNavegaLayout.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelNavegaLayout.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelNavegaLayout.Items.Add(Me.NavContBancoLayoutPadrao)
        Me.painelNavegaLayout.Items.Add(Me.BtImprimirLayoutCobranca)
        Me.painelNavegaLayout.Location = New System.Drawing.Point(0, 0)
        Me.painelNavegaLayout.Name = "painelNavegaLayout"
        Me.painelNavegaLayout.Size = New System.Drawing.Size(796, 39)
        Me.painelNavegaLayout.TabIndex = 31
        '
        'NavContBancoLayoutPadrao
        '
        Me.NavContBancoLayoutPadrao.AddNewImage = CType(resources.GetObject("NavContBancoLayoutPadrao.AddNewImage"), System.Drawing.Image)
        Me.NavContBancoLayoutPadrao.AddNewToolTip = "Novo"
        Me.NavContBancoLayoutPadrao.ApplyImage = CType(resources.GetObject("NavContBancoLayoutPadrao.ApplyImage"), System.Drawing.Image)
        Me.NavContBancoLayoutPadrao.ApplyToolTip = "Aplicar alterações"
        Me.NavContBancoLayoutPadrao.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavContBancoLayoutPadrao.CancelImage = CType(resources.GetObject("NavContBancoLayoutPadrao.CancelImage"), System.Drawing.Image)
        Me.NavContBancoLayoutPadrao.CancelToolTip = "Cancelar alterações"
        Me.NavContBancoLayoutPadrao.CountLabelFormat = "de {0}"
        Me.NavContBancoLayoutPadrao.DeleteImage = CType(resources.GetObject("NavContBancoLayoutPadrao.DeleteImage"), System.Drawing.Image)
        Me.NavContBancoLayoutPadrao.DeleteToolTip = "Excluir"
        Me.NavContBancoLayoutPadrao.Height = 35
        Me.NavContBancoLayoutPadrao.MoveFirstImage = CType(resources.GetObject("NavContBancoLayoutPadrao.MoveFirstImage"), System.Drawing.Image)
        Me.NavContBancoLayoutPadrao.MoveFirstToolTip = "Primeiro"
        Me.NavContBancoLayoutPadrao.MoveLastImage = CType(resources.GetObject("NavContBancoLayoutPadrao.MoveLastImage"), System.Drawing.Image)
        Me.NavContBancoLayoutPadrao.MoveLastToolTip = "Último"
        Me.NavContBancoLayoutPadrao.MoveNextImage = CType(resources.GetObject("NavContBancoLayoutPadrao.MoveNextImage"), System.Drawing.Image)
        Me.NavContBancoLayoutPadrao.MoveNextToolTip = "Próximo"
        Me.NavContBancoLayoutPadrao.MovePreviousImage = CType(resources.GetObject("NavContBancoLayoutPadrao.MovePreviousImage"), System.Drawing.Image)
        Me.NavContBancoLayoutPadrao.MovePreviousToolTip = "Anterior"
        Me.NavContBancoLayoutPadrao.Name = "NavContBancoLayoutPadrao"
        Me.NavContBancoLayoutPadrao.NavigatorItems = CType(255, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavContBancoLayoutPadrao.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        AddHandler Me.NavContBancoLayoutPadrao.ButtonClick, AddressOf Me.NavContBancoLayoutPadrao_ButtonClick
        '
        'BtImprimirLayoutCobranca
        '
        Me.BtImprimirLayoutCobranca.Image = Global.Belvebex.My.Resources.Resources.printer
        Me.BtImprimirLayoutCobranca.Name = "BtImprimirLayoutCobranca"
        Me.BtImprimirLayoutCobranca.Text = "Imprimir"
        AddHandler Me.BtImprimirLayoutCobranca.Click, AddressOf Me.BtImprimirLayoutCobranca_Click
        '
        'TabGeral
        '
        Me.TabGeral.Controls.Add(Me.GuiaLayoutCobranca)
        Me.TabGeral.Controls.Add(Me.GuiaEspecieTitulo)
        Me.TabGeral.Controls.Add(Me.GuiaMovtoRemessas)
        Me.TabGeral.Controls.Add(Me.guiaMovtoRetorno)
        Me.TabGeral.Controls.Add(Me.guiaOcorrenciasRetorno)
        Me.TabGeral.Controls.Add(Me.GuiaMotivoRejeicoes)
        Me.TabGeral.Controls.Add(Me.GuiaMovtoRetornoPagar)
        Me.TabGeral.Controls.Add(Me.GuiaOcorrenciaRetornoPagar)
        Me.TabGeral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabGeral.Location = New System.Drawing.Point(0, 253)
        Me.TabGeral.Name = "TabGeral"
        Me.TabGeral.Size = New System.Drawing.Size(798, 264)
        Me.TabGeral.TabIndex = 31
        Me.TabGeral.TabsSpacing = 5
        Me.TabGeral.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.TabGeral.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.TabGeral.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'GuiaLayoutCobranca
        '
        Me.GuiaLayoutCobranca.Controls.Add(Me.painelEscritural)
        Me.GuiaLayoutCobranca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GuiaLayoutCobranca.Location = New System.Drawing.Point(1, 24)
        Me.GuiaLayoutCobranca.Name = "GuiaLayoutCobranca"
        Me.GuiaLayoutCobranca.Size = New System.Drawing.Size(796, 239)
        Me.GuiaLayoutCobranca.TabIndex = 0
        Me.GuiaLayoutCobranca.Text = "Layout cobrança"
        '
        'GuiaEspecieTitulo
        '
        Me.GuiaEspecieTitulo.Controls.Add(Me.painelContabilidade)
        Me.GuiaEspecieTitulo.Location = New System.Drawing.Point(1, 24)
        Me.GuiaEspecieTitulo.Name = "GuiaEspecieTitulo"
        Me.GuiaEspecieTitulo.Size = New System.Drawing.Size(796, 239)
        Me.GuiaEspecieTitulo.TabIndex = 1
        Me.GuiaEspecieTitulo.Text = "Espécie de títulos"
        '
        'painelContabilidade
        '
        Me.painelContabilidade.BackColor = System.Drawing.Color.White
        Me.painelContabilidade.Controls.Add(Me.painelEspecieTitulo)
        Me.painelContabilidade.Controls.Add(Me.painelNavegaEspecie)
        Me.painelContabilidade.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.painelContabilidade.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelContabilidade.Location = New System.Drawing.Point(0, 0)
        Me.painelContabilidade.Name = "painelContabilidade"
        Me.painelContabilidade.Size = New System.Drawing.Size(796, 239)
        Me.painelContabilidade.TabIndex = 0
        '
        'painelEspecieTitulo
        '
        Me.painelEspecieTitulo.AllowDrop = True
        Me.painelEspecieTitulo.BackColor = System.Drawing.Color.White
        Me.painelEspecieTitulo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelEspecieTitulo.Location = New System.Drawing.Point(0, 39)
        Me.painelEspecieTitulo.Name = "painelEspecieTitulo"
        Me.painelEspecieTitulo.Size = New System.Drawing.Size(796, 200)
        Me.painelEspecieTitulo.TabIndex = 30
        '
        'painelNavegaEspecie
        '
        Me.painelNavegaEspecie.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.painelNavegaEspecie.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.painelNavegaEspecie.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelNavegaEspecie.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelNavegaEspecie.Items.Add(Me.NavContEspecieTitulo)
        Me.painelNavegaEspecie.Items.Add(Me.BtImprimirEspecieTitulos)
        Me.painelNavegaEspecie.Location = New System.Drawing.Point(0, 0)
        Me.painelNavegaEspecie.Name = "painelNavegaEspecie"
        Me.painelNavegaEspecie.Size = New System.Drawing.Size(796, 39)
        Me.painelNavegaEspecie.TabIndex = 31
        '
        'NavContEspecieTitulo
        '
        Me.NavContEspecieTitulo.AddNewImage = CType(resources.GetObject("NavContEspecieTitulo.AddNewImage"), System.Drawing.Image)
        Me.NavContEspecieTitulo.AddNewToolTip = "Novo"
        Me.NavContEspecieTitulo.ApplyImage = CType(resources.GetObject("NavContEspecieTitulo.ApplyImage"), System.Drawing.Image)
        Me.NavContEspecieTitulo.ApplyToolTip = "Aplicar alterações"
        Me.NavContEspecieTitulo.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavContEspecieTitulo.CancelImage = CType(resources.GetObject("NavContEspecieTitulo.CancelImage"), System.Drawing.Image)
        Me.NavContEspecieTitulo.CancelToolTip = "Cancelar alterações"
        Me.NavContEspecieTitulo.CountLabelFormat = "de {0}"
        Me.NavContEspecieTitulo.DeleteImage = CType(resources.GetObject("NavContEspecieTitulo.DeleteImage"), System.Drawing.Image)
        Me.NavContEspecieTitulo.DeleteToolTip = "Excluir"
        Me.NavContEspecieTitulo.Height = 35
        Me.NavContEspecieTitulo.MoveFirstImage = CType(resources.GetObject("NavContEspecieTitulo.MoveFirstImage"), System.Drawing.Image)
        Me.NavContEspecieTitulo.MoveFirstToolTip = "Primeiro"
        Me.NavContEspecieTitulo.MoveLastImage = CType(resources.GetObject("NavContEspecieTitulo.MoveLastImage"), System.Drawing.Image)
        Me.NavContEspecieTitulo.MoveLastToolTip = "Último"
        Me.NavContEspecieTitulo.MoveNextImage = CType(resources.GetObject("NavContEspecieTitulo.MoveNextImage"), System.Drawing.Image)
        Me.NavContEspecieTitulo.MoveNextToolTip = "Próximo"
        Me.NavContEspecieTitulo.MovePreviousImage = CType(resources.GetObject("NavContEspecieTitulo.MovePreviousImage"), System.Drawing.Image)
        Me.NavContEspecieTitulo.MovePreviousToolTip = "Anterior"
        Me.NavContEspecieTitulo.Name = "NavContEspecieTitulo"
        Me.NavContEspecieTitulo.NavigatorItems = CType(255, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavContEspecieTitulo.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtImprimirEspecieTitulos
        '
        Me.BtImprimirEspecieTitulos.Image = Global.Belvebex.My.Resources.Resources.printer
        Me.BtImprimirEspecieTitulos.Name = "BtImprimirEspecieTitulos"
        Me.BtImprimirEspecieTitulos.Text = "Imprimir"
        AddHandler Me.BtImprimirEspecieTitulos.Click, AddressOf Me.BtImprimirEspecieTitulos_Click
        '
        'GuiaMovtoRemessas
        '
        Me.GuiaMovtoRemessas.Controls.Add(Me.painelMovtoRemessa)
        Me.GuiaMovtoRemessas.Controls.Add(Me.painelNavegaMovtoRemessas)
        Me.GuiaMovtoRemessas.Location = New System.Drawing.Point(1, 24)
        Me.GuiaMovtoRemessas.Name = "GuiaMovtoRemessas"
        Me.GuiaMovtoRemessas.Size = New System.Drawing.Size(796, 239)
        Me.GuiaMovtoRemessas.TabIndex = 2
        Me.GuiaMovtoRemessas.Text = "Movimento remessas"
        '
        'painelMovtoRemessa
        '
        Me.painelMovtoRemessa.BackColor = System.Drawing.Color.White
        Me.painelMovtoRemessa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelMovtoRemessa.Location = New System.Drawing.Point(0, 39)
        Me.painelMovtoRemessa.Name = "painelMovtoRemessa"
        Me.painelMovtoRemessa.Size = New System.Drawing.Size(796, 200)
        Me.painelMovtoRemessa.TabIndex = 0
        '
        'painelNavegaMovtoRemessas
        '
        Me.painelNavegaMovtoRemessas.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.painelNavegaMovtoRemessas.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.painelNavegaMovtoRemessas.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelNavegaMovtoRemessas.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelNavegaMovtoRemessas.Items.Add(Me.NavConMovtoRemessa)
        Me.painelNavegaMovtoRemessas.Items.Add(Me.BtImprimirMovtoRemessa)
        Me.painelNavegaMovtoRemessas.Location = New System.Drawing.Point(0, 0)
        Me.painelNavegaMovtoRemessas.Name = "painelNavegaMovtoRemessas"
        Me.painelNavegaMovtoRemessas.Size = New System.Drawing.Size(796, 39)
        Me.painelNavegaMovtoRemessas.TabIndex = 29
        '
        'NavConMovtoRemessa
        '
        Me.NavConMovtoRemessa.AddNewImage = CType(resources.GetObject("NavConMovtoRemessa.AddNewImage"), System.Drawing.Image)
        Me.NavConMovtoRemessa.AddNewToolTip = "Novo"
        Me.NavConMovtoRemessa.ApplyImage = CType(resources.GetObject("NavConMovtoRemessa.ApplyImage"), System.Drawing.Image)
        Me.NavConMovtoRemessa.ApplyToolTip = "Aplicar alterações"
        Me.NavConMovtoRemessa.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavConMovtoRemessa.CancelImage = CType(resources.GetObject("NavConMovtoRemessa.CancelImage"), System.Drawing.Image)
        Me.NavConMovtoRemessa.CancelToolTip = "Cancelar alterações"
        Me.NavConMovtoRemessa.CountLabelFormat = "de {0}"
        Me.NavConMovtoRemessa.DeleteImage = CType(resources.GetObject("NavConMovtoRemessa.DeleteImage"), System.Drawing.Image)
        Me.NavConMovtoRemessa.DeleteToolTip = "Excluir"
        Me.NavConMovtoRemessa.Height = 35
        Me.NavConMovtoRemessa.MoveFirstImage = CType(resources.GetObject("NavConMovtoRemessa.MoveFirstImage"), System.Drawing.Image)
        Me.NavConMovtoRemessa.MoveFirstToolTip = "Primeiro"
        Me.NavConMovtoRemessa.MoveLastImage = CType(resources.GetObject("NavConMovtoRemessa.MoveLastImage"), System.Drawing.Image)
        Me.NavConMovtoRemessa.MoveLastToolTip = "Último"
        Me.NavConMovtoRemessa.MoveNextImage = CType(resources.GetObject("NavConMovtoRemessa.MoveNextImage"), System.Drawing.Image)
        Me.NavConMovtoRemessa.MoveNextToolTip = "Próximo"
        Me.NavConMovtoRemessa.MovePreviousImage = CType(resources.GetObject("NavConMovtoRemessa.MovePreviousImage"), System.Drawing.Image)
        Me.NavConMovtoRemessa.MovePreviousToolTip = "Anterior"
        Me.NavConMovtoRemessa.Name = "NavConMovtoRemessa"
        Me.NavConMovtoRemessa.NavigatorItems = CType(255, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavConMovtoRemessa.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtImprimirMovtoRemessa
        '
        Me.BtImprimirMovtoRemessa.Image = Global.Belvebex.My.Resources.Resources.printer
        Me.BtImprimirMovtoRemessa.Name = "BtImprimirMovtoRemessa"
        Me.BtImprimirMovtoRemessa.Text = "Imprimir"
        AddHandler Me.BtImprimirMovtoRemessa.Click, AddressOf Me.BtImprimirMovtoRemessa_Click
        '
        'guiaMovtoRetorno
        '
        Me.guiaMovtoRetorno.Controls.Add(Me.painelMovtoRetorno)
        Me.guiaMovtoRetorno.Controls.Add(Me.painelNavegaMovtoRetorno)
        Me.guiaMovtoRetorno.Location = New System.Drawing.Point(1, 24)
        Me.guiaMovtoRetorno.Name = "guiaMovtoRetorno"
        Me.guiaMovtoRetorno.Size = New System.Drawing.Size(796, 239)
        Me.guiaMovtoRetorno.TabIndex = 4
        Me.guiaMovtoRetorno.Text = "Movimento retorno Receber"
        '
        'painelMovtoRetorno
        '
        Me.painelMovtoRetorno.BackColor = System.Drawing.Color.White
        Me.painelMovtoRetorno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelMovtoRetorno.Location = New System.Drawing.Point(0, 39)
        Me.painelMovtoRetorno.Name = "painelMovtoRetorno"
        Me.painelMovtoRetorno.Size = New System.Drawing.Size(796, 200)
        Me.painelMovtoRetorno.TabIndex = 30
        '
        'painelNavegaMovtoRetorno
        '
        Me.painelNavegaMovtoRetorno.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.painelNavegaMovtoRetorno.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.painelNavegaMovtoRetorno.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelNavegaMovtoRetorno.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelNavegaMovtoRetorno.Items.Add(Me.NavCrecTipoMovtoRetorno)
        Me.painelNavegaMovtoRetorno.Items.Add(Me.BtImprimirMovtoRetornoReceber)
        Me.painelNavegaMovtoRetorno.Location = New System.Drawing.Point(0, 0)
        Me.painelNavegaMovtoRetorno.Name = "painelNavegaMovtoRetorno"
        Me.painelNavegaMovtoRetorno.Size = New System.Drawing.Size(796, 39)
        Me.painelNavegaMovtoRetorno.TabIndex = 31
        '
        'NavCrecTipoMovtoRetorno
        '
        Me.NavCrecTipoMovtoRetorno.AddNewImage = CType(resources.GetObject("NavCrecTipoMovtoRetorno.AddNewImage"), System.Drawing.Image)
        Me.NavCrecTipoMovtoRetorno.AddNewToolTip = "Novo"
        Me.NavCrecTipoMovtoRetorno.ApplyImage = CType(resources.GetObject("NavCrecTipoMovtoRetorno.ApplyImage"), System.Drawing.Image)
        Me.NavCrecTipoMovtoRetorno.ApplyToolTip = "Aplicar alterações"
        Me.NavCrecTipoMovtoRetorno.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavCrecTipoMovtoRetorno.CancelImage = CType(resources.GetObject("NavCrecTipoMovtoRetorno.CancelImage"), System.Drawing.Image)
        Me.NavCrecTipoMovtoRetorno.CancelToolTip = "Cancelar alterações"
        Me.NavCrecTipoMovtoRetorno.CountLabelFormat = "de {0}"
        Me.NavCrecTipoMovtoRetorno.DeleteImage = CType(resources.GetObject("NavCrecTipoMovtoRetorno.DeleteImage"), System.Drawing.Image)
        Me.NavCrecTipoMovtoRetorno.DeleteToolTip = "Excluir"
        Me.NavCrecTipoMovtoRetorno.Height = 35
        Me.NavCrecTipoMovtoRetorno.MoveFirstImage = CType(resources.GetObject("NavCrecTipoMovtoRetorno.MoveFirstImage"), System.Drawing.Image)
        Me.NavCrecTipoMovtoRetorno.MoveFirstToolTip = "Primeiro"
        Me.NavCrecTipoMovtoRetorno.MoveLastImage = CType(resources.GetObject("NavCrecTipoMovtoRetorno.MoveLastImage"), System.Drawing.Image)
        Me.NavCrecTipoMovtoRetorno.MoveLastToolTip = "Último"
        Me.NavCrecTipoMovtoRetorno.MoveNextImage = CType(resources.GetObject("NavCrecTipoMovtoRetorno.MoveNextImage"), System.Drawing.Image)
        Me.NavCrecTipoMovtoRetorno.MoveNextToolTip = "Próximo"
        Me.NavCrecTipoMovtoRetorno.MovePreviousImage = CType(resources.GetObject("NavCrecTipoMovtoRetorno.MovePreviousImage"), System.Drawing.Image)
        Me.NavCrecTipoMovtoRetorno.MovePreviousToolTip = "Anterior"
        Me.NavCrecTipoMovtoRetorno.Name = "NavCrecTipoMovtoRetorno"
        Me.NavCrecTipoMovtoRetorno.NavigatorItems = CType(255, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavCrecTipoMovtoRetorno.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtImprimirMovtoRetornoReceber
        '
        Me.BtImprimirMovtoRetornoReceber.Image = Global.Belvebex.My.Resources.Resources.printer
        Me.BtImprimirMovtoRetornoReceber.Name = "BtImprimirMovtoRetornoReceber"
        Me.BtImprimirMovtoRetornoReceber.Text = "Imprimir"
        AddHandler Me.BtImprimirMovtoRetornoReceber.Click, AddressOf Me.BtImprimirMovtoRetornoReceber_Click
        '
        'guiaOcorrenciasRetorno
        '
        Me.guiaOcorrenciasRetorno.Controls.Add(Me.painelOcorrenciaRetorno)
        Me.guiaOcorrenciasRetorno.Controls.Add(Me.painelNavegaOcorrenciaRetorno)
        Me.guiaOcorrenciasRetorno.Location = New System.Drawing.Point(1, 24)
        Me.guiaOcorrenciasRetorno.Name = "guiaOcorrenciasRetorno"
        Me.guiaOcorrenciasRetorno.Size = New System.Drawing.Size(796, 239)
        Me.guiaOcorrenciasRetorno.TabIndex = 5
        Me.guiaOcorrenciasRetorno.Text = "Ocorrências retorno Receber"
        '
        'painelOcorrenciaRetorno
        '
        Me.painelOcorrenciaRetorno.BackColor = System.Drawing.Color.White
        Me.painelOcorrenciaRetorno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelOcorrenciaRetorno.Location = New System.Drawing.Point(0, 39)
        Me.painelOcorrenciaRetorno.Name = "painelOcorrenciaRetorno"
        Me.painelOcorrenciaRetorno.Size = New System.Drawing.Size(796, 200)
        Me.painelOcorrenciaRetorno.TabIndex = 30
        '
        'painelNavegaOcorrenciaRetorno
        '
        Me.painelNavegaOcorrenciaRetorno.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.painelNavegaOcorrenciaRetorno.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.painelNavegaOcorrenciaRetorno.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelNavegaOcorrenciaRetorno.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelNavegaOcorrenciaRetorno.Items.Add(Me.NavCrecTipoOcorrenciaRetorno)
        Me.painelNavegaOcorrenciaRetorno.Items.Add(Me.BtImprimirOcorrenciaRetornoReceber)
        Me.painelNavegaOcorrenciaRetorno.Location = New System.Drawing.Point(0, 0)
        Me.painelNavegaOcorrenciaRetorno.Name = "painelNavegaOcorrenciaRetorno"
        Me.painelNavegaOcorrenciaRetorno.Size = New System.Drawing.Size(796, 39)
        Me.painelNavegaOcorrenciaRetorno.TabIndex = 31
        '
        'NavCrecTipoOcorrenciaRetorno
        '
        Me.NavCrecTipoOcorrenciaRetorno.AddNewImage = CType(resources.GetObject("NavCrecTipoOcorrenciaRetorno.AddNewImage"), System.Drawing.Image)
        Me.NavCrecTipoOcorrenciaRetorno.AddNewToolTip = "Novo"
        Me.NavCrecTipoOcorrenciaRetorno.ApplyImage = CType(resources.GetObject("NavCrecTipoOcorrenciaRetorno.ApplyImage"), System.Drawing.Image)
        Me.NavCrecTipoOcorrenciaRetorno.ApplyToolTip = "Aplicar alterações"
        Me.NavCrecTipoOcorrenciaRetorno.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavCrecTipoOcorrenciaRetorno.CancelImage = CType(resources.GetObject("NavCrecTipoOcorrenciaRetorno.CancelImage"), System.Drawing.Image)
        Me.NavCrecTipoOcorrenciaRetorno.CancelToolTip = "Cancelar alterações"
        Me.NavCrecTipoOcorrenciaRetorno.CountLabelFormat = "de {0}"
        Me.NavCrecTipoOcorrenciaRetorno.DeleteImage = CType(resources.GetObject("NavCrecTipoOcorrenciaRetorno.DeleteImage"), System.Drawing.Image)
        Me.NavCrecTipoOcorrenciaRetorno.DeleteToolTip = "Excluir"
        Me.NavCrecTipoOcorrenciaRetorno.Height = 35
        Me.NavCrecTipoOcorrenciaRetorno.MoveFirstImage = CType(resources.GetObject("NavCrecTipoOcorrenciaRetorno.MoveFirstImage"), System.Drawing.Image)
        Me.NavCrecTipoOcorrenciaRetorno.MoveFirstToolTip = "Primeiro"
        Me.NavCrecTipoOcorrenciaRetorno.MoveLastImage = CType(resources.GetObject("NavCrecTipoOcorrenciaRetorno.MoveLastImage"), System.Drawing.Image)
        Me.NavCrecTipoOcorrenciaRetorno.MoveLastToolTip = "Último"
        Me.NavCrecTipoOcorrenciaRetorno.MoveNextImage = CType(resources.GetObject("NavCrecTipoOcorrenciaRetorno.MoveNextImage"), System.Drawing.Image)
        Me.NavCrecTipoOcorrenciaRetorno.MoveNextToolTip = "Próximo"
        Me.NavCrecTipoOcorrenciaRetorno.MovePreviousImage = CType(resources.GetObject("NavCrecTipoOcorrenciaRetorno.MovePreviousImage"), System.Drawing.Image)
        Me.NavCrecTipoOcorrenciaRetorno.MovePreviousToolTip = "Anterior"
        Me.NavCrecTipoOcorrenciaRetorno.Name = "NavCrecTipoOcorrenciaRetorno"
        Me.NavCrecTipoOcorrenciaRetorno.NavigatorItems = CType(255, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavCrecTipoOcorrenciaRetorno.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtImprimirOcorrenciaRetornoReceber
        '
        Me.BtImprimirOcorrenciaRetornoReceber.Image = Global.Belvebex.My.Resources.Resources.printer
        Me.BtImprimirOcorrenciaRetornoReceber.Name = "BtImprimirOcorrenciaRetornoReceber"
        Me.BtImprimirOcorrenciaRetornoReceber.Text = "Imprimir"
        AddHandler Me.BtImprimirOcorrenciaRetornoReceber.Click, AddressOf Me.BtImprimirOcorrenciaRetornoReceber_Click
        '
        'GuiaMotivoRejeicoes
        '
        Me.GuiaMotivoRejeicoes.Controls.Add(Me.painelMotivoRejeicoes)
        Me.GuiaMotivoRejeicoes.Controls.Add(Me.painelNavegaMotivoRejeicao)
        Me.GuiaMotivoRejeicoes.Location = New System.Drawing.Point(1, 24)
        Me.GuiaMotivoRejeicoes.Name = "GuiaMotivoRejeicoes"
        Me.GuiaMotivoRejeicoes.Size = New System.Drawing.Size(796, 239)
        Me.GuiaMotivoRejeicoes.TabIndex = 3
        Me.GuiaMotivoRejeicoes.Text = "Motivos rejeições"
        '
        'painelMotivoRejeicoes
        '
        Me.painelMotivoRejeicoes.BackColor = System.Drawing.Color.White
        Me.painelMotivoRejeicoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelMotivoRejeicoes.Location = New System.Drawing.Point(0, 39)
        Me.painelMotivoRejeicoes.Name = "painelMotivoRejeicoes"
        Me.painelMotivoRejeicoes.Size = New System.Drawing.Size(796, 200)
        Me.painelMotivoRejeicoes.TabIndex = 0
        '
        'painelNavegaMotivoRejeicao
        '
        Me.painelNavegaMotivoRejeicao.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.painelNavegaMotivoRejeicao.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelNavegaMotivoRejeicao.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelNavegaMotivoRejeicao.Items.Add(Me.NavCrecMotivoRejeicao)
        Me.painelNavegaMotivoRejeicao.Items.Add(Me.BtImprimirMotivoRejeicao)
        Me.painelNavegaMotivoRejeicao.Location = New System.Drawing.Point(0, 0)
        Me.painelNavegaMotivoRejeicao.Name = "painelNavegaMotivoRejeicao"
        Me.painelNavegaMotivoRejeicao.Size = New System.Drawing.Size(796, 39)
        Me.painelNavegaMotivoRejeicao.TabIndex = 30
        '
        'NavCrecMotivoRejeicao
        '
        Me.NavCrecMotivoRejeicao.AddNewImage = CType(resources.GetObject("NavCrecMotivoRejeicao.AddNewImage"), System.Drawing.Image)
        Me.NavCrecMotivoRejeicao.AddNewToolTip = "Novo"
        Me.NavCrecMotivoRejeicao.ApplyImage = CType(resources.GetObject("NavCrecMotivoRejeicao.ApplyImage"), System.Drawing.Image)
        Me.NavCrecMotivoRejeicao.ApplyToolTip = "Aplicar alterações"
        Me.NavCrecMotivoRejeicao.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavCrecMotivoRejeicao.CancelImage = CType(resources.GetObject("NavCrecMotivoRejeicao.CancelImage"), System.Drawing.Image)
        Me.NavCrecMotivoRejeicao.CancelToolTip = "Cancelar alterações"
        Me.NavCrecMotivoRejeicao.CountLabelFormat = "de {0}"
        Me.NavCrecMotivoRejeicao.DeleteImage = CType(resources.GetObject("NavCrecMotivoRejeicao.DeleteImage"), System.Drawing.Image)
        Me.NavCrecMotivoRejeicao.DeleteToolTip = "Excluir"
        Me.NavCrecMotivoRejeicao.Height = 35
        Me.NavCrecMotivoRejeicao.MoveFirstImage = CType(resources.GetObject("NavCrecMotivoRejeicao.MoveFirstImage"), System.Drawing.Image)
        Me.NavCrecMotivoRejeicao.MoveFirstToolTip = "Primeiro"
        Me.NavCrecMotivoRejeicao.MoveLastImage = CType(resources.GetObject("NavCrecMotivoRejeicao.MoveLastImage"), System.Drawing.Image)
        Me.NavCrecMotivoRejeicao.MoveLastToolTip = "Último"
        Me.NavCrecMotivoRejeicao.MoveNextImage = CType(resources.GetObject("NavCrecMotivoRejeicao.MoveNextImage"), System.Drawing.Image)
        Me.NavCrecMotivoRejeicao.MoveNextToolTip = "Próximo"
        Me.NavCrecMotivoRejeicao.MovePreviousImage = CType(resources.GetObject("NavCrecMotivoRejeicao.MovePreviousImage"), System.Drawing.Image)
        Me.NavCrecMotivoRejeicao.MovePreviousToolTip = "Anterior"
        Me.NavCrecMotivoRejeicao.Name = "NavCrecMotivoRejeicao"
        Me.NavCrecMotivoRejeicao.NavigatorItems = CType(255, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavCrecMotivoRejeicao.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtImprimirMotivoRejeicao
        '
        Me.BtImprimirMotivoRejeicao.CheckOnClick = True
        Me.BtImprimirMotivoRejeicao.Image = Global.Belvebex.My.Resources.Resources.printer
        Me.BtImprimirMotivoRejeicao.Name = "BtImprimirMotivoRejeicao"
        Me.BtImprimirMotivoRejeicao.Text = "Imprimir"
        AddHandler Me.BtImprimirMotivoRejeicao.Click, AddressOf Me.BtImprimirMotivoRejeicao_Click
        '
        'GuiaMovtoRetornoPagar
        '
        Me.GuiaMovtoRetornoPagar.Controls.Add(Me.painelGradeCpagBorderoTipoMovto)
        Me.GuiaMovtoRetornoPagar.Controls.Add(Me.painelNavegaMovtoRetornoPagar)
        Me.GuiaMovtoRetornoPagar.Location = New System.Drawing.Point(1, 24)
        Me.GuiaMovtoRetornoPagar.Name = "GuiaMovtoRetornoPagar"
        Me.GuiaMovtoRetornoPagar.Size = New System.Drawing.Size(796, 239)
        Me.GuiaMovtoRetornoPagar.TabIndex = 6
        Me.GuiaMovtoRetornoPagar.Text = "Movimento retorno Pagar"
        '
        'painelGradeCpagBorderoTipoMovto
        '
        Me.painelGradeCpagBorderoTipoMovto.BackColor = System.Drawing.Color.White
        Me.painelGradeCpagBorderoTipoMovto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGradeCpagBorderoTipoMovto.Location = New System.Drawing.Point(0, 39)
        Me.painelGradeCpagBorderoTipoMovto.Name = "painelGradeCpagBorderoTipoMovto"
        Me.painelGradeCpagBorderoTipoMovto.Size = New System.Drawing.Size(796, 200)
        Me.painelGradeCpagBorderoTipoMovto.TabIndex = 32
        '
        'painelNavegaMovtoRetornoPagar
        '
        Me.painelNavegaMovtoRetornoPagar.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.painelNavegaMovtoRetornoPagar.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.painelNavegaMovtoRetornoPagar.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelNavegaMovtoRetornoPagar.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelNavegaMovtoRetornoPagar.Items.Add(Me.NavCpagBorderoTipoMovto)
        Me.painelNavegaMovtoRetornoPagar.Items.Add(Me.BtImprimirMvtoRetornoPagar)
        Me.painelNavegaMovtoRetornoPagar.Location = New System.Drawing.Point(0, 0)
        Me.painelNavegaMovtoRetornoPagar.Name = "painelNavegaMovtoRetornoPagar"
        Me.painelNavegaMovtoRetornoPagar.Size = New System.Drawing.Size(796, 39)
        Me.painelNavegaMovtoRetornoPagar.TabIndex = 33
        '
        'NavCpagBorderoTipoMovto
        '
        Me.NavCpagBorderoTipoMovto.AddNewImage = CType(resources.GetObject("NavCpagBorderoTipoMovto.AddNewImage"), System.Drawing.Image)
        Me.NavCpagBorderoTipoMovto.AddNewToolTip = "Novo"
        Me.NavCpagBorderoTipoMovto.ApplyImage = CType(resources.GetObject("NavCpagBorderoTipoMovto.ApplyImage"), System.Drawing.Image)
        Me.NavCpagBorderoTipoMovto.ApplyToolTip = "Aplicar alterações"
        Me.NavCpagBorderoTipoMovto.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavCpagBorderoTipoMovto.CancelImage = CType(resources.GetObject("NavCpagBorderoTipoMovto.CancelImage"), System.Drawing.Image)
        Me.NavCpagBorderoTipoMovto.CancelToolTip = "Cancelar alterações"
        Me.NavCpagBorderoTipoMovto.CountLabelFormat = "de {0}"
        Me.NavCpagBorderoTipoMovto.DeleteImage = CType(resources.GetObject("NavCpagBorderoTipoMovto.DeleteImage"), System.Drawing.Image)
        Me.NavCpagBorderoTipoMovto.DeleteToolTip = "Excluir"
        Me.NavCpagBorderoTipoMovto.Height = 35
        Me.NavCpagBorderoTipoMovto.MoveFirstImage = CType(resources.GetObject("NavCpagBorderoTipoMovto.MoveFirstImage"), System.Drawing.Image)
        Me.NavCpagBorderoTipoMovto.MoveFirstToolTip = "Primeiro"
        Me.NavCpagBorderoTipoMovto.MoveLastImage = CType(resources.GetObject("NavCpagBorderoTipoMovto.MoveLastImage"), System.Drawing.Image)
        Me.NavCpagBorderoTipoMovto.MoveLastToolTip = "Último"
        Me.NavCpagBorderoTipoMovto.MoveNextImage = CType(resources.GetObject("NavCpagBorderoTipoMovto.MoveNextImage"), System.Drawing.Image)
        Me.NavCpagBorderoTipoMovto.MoveNextToolTip = "Próximo"
        Me.NavCpagBorderoTipoMovto.MovePreviousImage = CType(resources.GetObject("NavCpagBorderoTipoMovto.MovePreviousImage"), System.Drawing.Image)
        Me.NavCpagBorderoTipoMovto.MovePreviousToolTip = "Anterior"
        Me.NavCpagBorderoTipoMovto.Name = "NavCpagBorderoTipoMovto"
        Me.NavCpagBorderoTipoMovto.NavigatorItems = CType(255, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavCpagBorderoTipoMovto.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtImprimirMvtoRetornoPagar
        '
        Me.BtImprimirMvtoRetornoPagar.Image = Global.Belvebex.My.Resources.Resources.printer
        Me.BtImprimirMvtoRetornoPagar.Name = "BtImprimirMvtoRetornoPagar"
        Me.BtImprimirMvtoRetornoPagar.Text = "Imprimir"
        AddHandler Me.BtImprimirMvtoRetornoPagar.Click, AddressOf Me.BtImprimirMvtoRetornoPagar_Click
        '
        'GuiaOcorrenciaRetornoPagar
        '
        Me.GuiaOcorrenciaRetornoPagar.Controls.Add(Me.painelGradeCpagTipoOcorrenciaRetorno)
        Me.GuiaOcorrenciaRetornoPagar.Controls.Add(Me.painelNavegaCpagTipoOcorrenciaRetPagar)
        Me.GuiaOcorrenciaRetornoPagar.Location = New System.Drawing.Point(1, 24)
        Me.GuiaOcorrenciaRetornoPagar.Name = "GuiaOcorrenciaRetornoPagar"
        Me.GuiaOcorrenciaRetornoPagar.Size = New System.Drawing.Size(796, 239)
        Me.GuiaOcorrenciaRetornoPagar.TabIndex = 7
        Me.GuiaOcorrenciaRetornoPagar.Text = "Ocorrências retorno Pagar"
        '
        'painelGradeCpagTipoOcorrenciaRetorno
        '
        Me.painelGradeCpagTipoOcorrenciaRetorno.BackColor = System.Drawing.Color.White
        Me.painelGradeCpagTipoOcorrenciaRetorno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelGradeCpagTipoOcorrenciaRetorno.Location = New System.Drawing.Point(0, 39)
        Me.painelGradeCpagTipoOcorrenciaRetorno.Name = "painelGradeCpagTipoOcorrenciaRetorno"
        Me.painelGradeCpagTipoOcorrenciaRetorno.Size = New System.Drawing.Size(796, 200)
        Me.painelGradeCpagTipoOcorrenciaRetorno.TabIndex = 32
        '
        'painelNavegaCpagTipoOcorrenciaRetPagar
        '
        Me.painelNavegaCpagTipoOcorrenciaRetPagar.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.painelNavegaCpagTipoOcorrenciaRetPagar.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.painelNavegaCpagTipoOcorrenciaRetPagar.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelNavegaCpagTipoOcorrenciaRetPagar.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelNavegaCpagTipoOcorrenciaRetPagar.Items.Add(Me.NavCpagTipoOcorrenciaRetorno)
        Me.painelNavegaCpagTipoOcorrenciaRetPagar.Items.Add(Me.BtImprimirOcorrenciaRetornoPagar)
        Me.painelNavegaCpagTipoOcorrenciaRetPagar.Location = New System.Drawing.Point(0, 0)
        Me.painelNavegaCpagTipoOcorrenciaRetPagar.Name = "painelNavegaCpagTipoOcorrenciaRetPagar"
        Me.painelNavegaCpagTipoOcorrenciaRetPagar.Size = New System.Drawing.Size(796, 39)
        Me.painelNavegaCpagTipoOcorrenciaRetPagar.TabIndex = 33
        '
        'NavCpagTipoOcorrenciaRetorno
        '
        Me.NavCpagTipoOcorrenciaRetorno.AddNewImage = CType(resources.GetObject("NavCpagTipoOcorrenciaRetorno.AddNewImage"), System.Drawing.Image)
        Me.NavCpagTipoOcorrenciaRetorno.AddNewToolTip = "Novo"
        Me.NavCpagTipoOcorrenciaRetorno.ApplyImage = CType(resources.GetObject("NavCpagTipoOcorrenciaRetorno.ApplyImage"), System.Drawing.Image)
        Me.NavCpagTipoOcorrenciaRetorno.ApplyToolTip = "Aplicar alterações"
        Me.NavCpagTipoOcorrenciaRetorno.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavCpagTipoOcorrenciaRetorno.CancelImage = CType(resources.GetObject("NavCpagTipoOcorrenciaRetorno.CancelImage"), System.Drawing.Image)
        Me.NavCpagTipoOcorrenciaRetorno.CancelToolTip = "Cancelar alterações"
        Me.NavCpagTipoOcorrenciaRetorno.CountLabelFormat = "de {0}"
        Me.NavCpagTipoOcorrenciaRetorno.DeleteImage = CType(resources.GetObject("NavCpagTipoOcorrenciaRetorno.DeleteImage"), System.Drawing.Image)
        Me.NavCpagTipoOcorrenciaRetorno.DeleteToolTip = "Excluir"
        Me.NavCpagTipoOcorrenciaRetorno.Height = 35
        Me.NavCpagTipoOcorrenciaRetorno.MoveFirstImage = CType(resources.GetObject("NavCpagTipoOcorrenciaRetorno.MoveFirstImage"), System.Drawing.Image)
        Me.NavCpagTipoOcorrenciaRetorno.MoveFirstToolTip = "Primeiro"
        Me.NavCpagTipoOcorrenciaRetorno.MoveLastImage = CType(resources.GetObject("NavCpagTipoOcorrenciaRetorno.MoveLastImage"), System.Drawing.Image)
        Me.NavCpagTipoOcorrenciaRetorno.MoveLastToolTip = "Último"
        Me.NavCpagTipoOcorrenciaRetorno.MoveNextImage = CType(resources.GetObject("NavCpagTipoOcorrenciaRetorno.MoveNextImage"), System.Drawing.Image)
        Me.NavCpagTipoOcorrenciaRetorno.MoveNextToolTip = "Próximo"
        Me.NavCpagTipoOcorrenciaRetorno.MovePreviousImage = CType(resources.GetObject("NavCpagTipoOcorrenciaRetorno.MovePreviousImage"), System.Drawing.Image)
        Me.NavCpagTipoOcorrenciaRetorno.MovePreviousToolTip = "Anterior"
        Me.NavCpagTipoOcorrenciaRetorno.Name = "NavCpagTipoOcorrenciaRetorno"
        Me.NavCpagTipoOcorrenciaRetorno.NavigatorItems = CType(255, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavCpagTipoOcorrenciaRetorno.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtImprimirOcorrenciaRetornoPagar
        '
        Me.BtImprimirOcorrenciaRetornoPagar.Image = Global.Belvebex.My.Resources.Resources.printer
        Me.BtImprimirOcorrenciaRetornoPagar.Name = "BtImprimirOcorrenciaRetornoPagar"
        Me.BtImprimirOcorrenciaRetornoPagar.Text = "Imprimir"
        AddHandler Me.BtImprimirOcorrenciaRetornoPagar.Click, AddressOf Me.BtImprimirOcorrenciaRetornoPagar_Click
        '
        'DialogoBox
        '
        Me.DialogoBox.FileName = "openFileDialog1"
        '
        'c1SuperTooltip1
        '
        Me.c1SuperTooltip1.BackColor = System.Drawing.Color.Moccasin
        Me.c1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        '
        'FormBanco
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(798, 517)
        Me.Controls.Add(Me.TabGeral)
        Me.Controls.Add(Me.painelGradePrincipal)
        Me.Controls.Add(Me.painelNavegaBanco)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormBanco"
        Me.Text = "Cadastro de bancos"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.FormBanco_Load
        AddHandler Me.FormClosed, AddressOf Me.FormBanco_FormClosed
        AddHandler Me.FormClosing, AddressOf Me.FormBanco_FormClosing
        Me.painelGradePrincipal.ResumeLayout(False)
        Me.painelLogoMarca.ResumeLayout(False)
        Me.painelLogoMarca.PerformLayout()
        CType(Me.ImgLogomarca, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.painelNavegaBanco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.painelEscritural.ResumeLayout(False)
        CType(Me.painelNavegaLayout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabGeral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabGeral.ResumeLayout(False)
        Me.GuiaLayoutCobranca.ResumeLayout(False)
        Me.GuiaEspecieTitulo.ResumeLayout(False)
        Me.painelContabilidade.ResumeLayout(False)
        CType(Me.painelNavegaEspecie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaMovtoRemessas.ResumeLayout(False)
        CType(Me.painelNavegaMovtoRemessas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.guiaMovtoRetorno.ResumeLayout(False)
        CType(Me.painelNavegaMovtoRetorno, System.ComponentModel.ISupportInitialize).EndInit()
        Me.guiaOcorrenciasRetorno.ResumeLayout(False)
        CType(Me.painelNavegaOcorrenciaRetorno, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaMotivoRejeicoes.ResumeLayout(False)
        CType(Me.painelNavegaMotivoRejeicao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaMovtoRetornoPagar.ResumeLayout(False)
        CType(Me.painelNavegaMovtoRetornoPagar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaOcorrenciaRetornoPagar.ResumeLayout(False)
        CType(Me.painelNavegaCpagTipoOcorrenciaRetPagar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private painelGradePrincipal As System.Windows.Forms.Panel
    Private painelNavegaBanco As C1.Win.C1InputPanel.C1InputPanel
    Private NavContBanco As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravar As C1.Win.C1InputPanel.InputButton
    Private BtAtualiza As C1.Win.C1InputPanel.InputButton
    Private painelEscritural As System.Windows.Forms.Panel
    Private TabGeral As C1.Win.C1Command.C1DockingTab
    Private GuiaLayoutCobranca As C1.Win.C1Command.C1DockingTabPage
    Private GuiaEspecieTitulo As C1.Win.C1Command.C1DockingTabPage
    Private painelContabilidade As System.Windows.Forms.Panel
    Private GuiaMotivoRejeicoes As C1.Win.C1Command.C1DockingTabPage
    Private painelMotivoRejeicoes As System.Windows.Forms.Panel
    Private painelNavegaMotivoRejeicao As C1.Win.C1InputPanel.C1InputPanel
    Private NavCrecMotivoRejeicao As C1.Win.C1InputPanel.InputDataNavigator
    Private GuiaMovtoRemessas As C1.Win.C1Command.C1DockingTabPage
    Private painelMovtoRemessa As System.Windows.Forms.Panel
    Private painelNavegaMovtoRemessas As C1.Win.C1InputPanel.C1InputPanel
    Private NavConMovtoRemessa As C1.Win.C1InputPanel.InputDataNavigator
    Private painelLogoMarca As System.Windows.Forms.Panel

    Private painelBanco As System.Windows.Forms.Panel
    Private guiaMovtoRetorno As C1.Win.C1Command.C1DockingTabPage
    Private guiaOcorrenciasRetorno As C1.Win.C1Command.C1DockingTabPage
    Private painelLayoutCobranca As System.Windows.Forms.Panel
    Private painelNavegaLayout As C1.Win.C1InputPanel.C1InputPanel
    Private NavContBancoLayoutPadrao As C1.Win.C1InputPanel.InputDataNavigator
    Private painelEspecieTitulo As System.Windows.Forms.Panel
    Private painelNavegaEspecie As C1.Win.C1InputPanel.C1InputPanel
    Private NavContEspecieTitulo As C1.Win.C1InputPanel.InputDataNavigator
    Private painelMovtoRetorno As System.Windows.Forms.Panel
    Private painelNavegaMovtoRetorno As C1.Win.C1InputPanel.C1InputPanel
    Private NavCrecTipoMovtoRetorno As C1.Win.C1InputPanel.InputDataNavigator
    Private painelOcorrenciaRetorno As System.Windows.Forms.Panel
    Private painelNavegaOcorrenciaRetorno As C1.Win.C1InputPanel.C1InputPanel
    Private NavCrecTipoOcorrenciaRetorno As C1.Win.C1InputPanel.InputDataNavigator
    Private DialogoBox As System.Windows.Forms.OpenFileDialog
    Private ImgLogomarca As C1.Win.C1Input.C1PictureBox
    Private label1 As System.Windows.Forms.Label
    Private c1SuperTooltip1 As C1.Win.C1SuperTooltip.C1SuperTooltip
    Private GuiaMovtoRetornoPagar As C1.Win.C1Command.C1DockingTabPage
    Private GuiaOcorrenciaRetornoPagar As C1.Win.C1Command.C1DockingTabPage
    Private painelGradeCpagBorderoTipoMovto As System.Windows.Forms.Panel
    Private painelNavegaMovtoRetornoPagar As C1.Win.C1InputPanel.C1InputPanel
    Private NavCpagBorderoTipoMovto As C1.Win.C1InputPanel.InputDataNavigator
    Private painelGradeCpagTipoOcorrenciaRetorno As System.Windows.Forms.Panel
    Private painelNavegaCpagTipoOcorrenciaRetPagar As C1.Win.C1InputPanel.C1InputPanel
    Private NavCpagTipoOcorrenciaRetorno As C1.Win.C1InputPanel.InputDataNavigator
    Private BtImprimirLayoutCobranca As C1.Win.C1InputPanel.InputButton
    Private BtImprimirEspecieTitulos As C1.Win.C1InputPanel.InputButton
    Private BtImprimirMovtoRemessa As C1.Win.C1InputPanel.InputButton
    Private BtImprimirMovtoRetornoReceber As C1.Win.C1InputPanel.InputButton
    Private BtImprimirOcorrenciaRetornoReceber As C1.Win.C1InputPanel.InputButton
    Private BtImprimirMotivoRejeicao As C1.Win.C1InputPanel.InputButton
    Private BtImprimirMvtoRetornoPagar As C1.Win.C1InputPanel.InputButton
    Private BtImprimirOcorrenciaRetornoPagar As C1.Win.C1InputPanel.InputButton

End Class
