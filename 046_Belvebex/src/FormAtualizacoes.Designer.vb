Partial Public Class FormAtualizacoes
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Private painelContratos As System.Windows.Forms.Panel
    Private BtDadosBasicos As C1.Win.C1Input.C1Button
    Private c1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Private GuiaPermissoes As C1.Win.C1Command.C1DockingTabPage
    Private GuiaAtualizacoes As C1.Win.C1Command.C1DockingTabPage
    Private c1PainelContratos As C1.Win.C1InputPanel.C1InputPanel
    Private NavComlContrato As C1.Win.C1InputPanel.InputDataNavigator
    Private BtRefresh As C1.Win.C1InputPanel.InputButton
    Private painelPermissoes As System.Windows.Forms.Panel
    Private painelAtualizacoes As System.Windows.Forms.Panel
    Private painelNavPermissoes As C1.Win.C1InputPanel.C1InputPanel
    Private NavMaquinas As C1.Win.C1InputPanel.InputDataNavigator
    Private painelNavAtualizacoes As C1.Win.C1InputPanel.C1InputPanel
    Private NavLogAtualizacoesClientes As C1.Win.C1InputPanel.InputDataNavigator
    Private painelContratoDados As System.Windows.Forms.Panel
    Private TxtDias As C1.Win.C1Input.C1TextBox
    Private LblDiasConsultar As C1.Win.C1InputPanel.InputLabel

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAtualizacoes))
        Me.painelContratos = New System.Windows.Forms.Panel()
        Me.painelContratoDados = New System.Windows.Forms.Panel()
        Me.BtDadosBasicos = New C1.Win.C1Input.C1Button()
        Me.c1DockingTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.GuiaPermissoes = New C1.Win.C1Command.C1DockingTabPage()
        Me.painelPermissoes = New System.Windows.Forms.Panel()
        Me.painelNavPermissoes = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavMaquinas = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.GuiaAtualizacoes = New C1.Win.C1Command.C1DockingTabPage()
        Me.painelAtualizacoes = New System.Windows.Forms.Panel()
        Me.painelNavAtualizacoes = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavLogAtualizacoesClientes = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.c1PainelContratos = New C1.Win.C1InputPanel.C1InputPanel()
        Me.NavComlContrato = New C1.Win.C1InputPanel.InputDataNavigator()
        Me.BtRefresh = New C1.Win.C1InputPanel.InputButton()
        Me.TxtDias = New C1.Win.C1Input.C1TextBox()
        Me.LblDiasConsultar = New C1.Win.C1InputPanel.InputLabel()
        Me.painelContratos.SuspendLayout()
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1DockingTab1.SuspendLayout()
        Me.GuiaPermissoes.SuspendLayout()
        CType(Me.painelNavPermissoes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiaAtualizacoes.SuspendLayout()
        CType(Me.painelNavAtualizacoes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1PainelContratos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'painelContratos
        '
        Me.painelContratos.BackColor = System.Drawing.Color.White
        Me.painelContratos.Controls.Add(Me.painelContratoDados)
        Me.painelContratos.Controls.Add(Me.BtDadosBasicos)
        Me.painelContratos.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelContratos.Location = New System.Drawing.Point(0, 41)
        Me.painelContratos.Name = "painelContratos"
        Me.painelContratos.Size = New System.Drawing.Size(880, 221)
        Me.painelContratos.TabIndex = 159
        '
        'painelContratoDados
        '
        Me.painelContratoDados.BackColor = System.Drawing.Color.White
        Me.painelContratoDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelContratoDados.Location = New System.Drawing.Point(0, 20)
        Me.painelContratoDados.Name = "painelContratoDados"
        Me.painelContratoDados.Size = New System.Drawing.Size(880, 201)
        Me.painelContratoDados.TabIndex = 161
        '
        'BtDadosBasicos
        '
        Me.BtDadosBasicos.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtDadosBasicos.Enabled = False
        Me.BtDadosBasicos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtDadosBasicos.Location = New System.Drawing.Point(0, 0)
        Me.BtDadosBasicos.Name = "BtDadosBasicos"
        Me.BtDadosBasicos.Size = New System.Drawing.Size(880, 20)
        Me.BtDadosBasicos.TabIndex = 137
        Me.BtDadosBasicos.Text = "Tabela de contratos"
        Me.BtDadosBasicos.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.BtDadosBasicos.UseVisualStyleBackColor = False
        Me.BtDadosBasicos.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'c1DockingTab1
        '
        Me.c1DockingTab1.Controls.Add(Me.GuiaPermissoes)
        Me.c1DockingTab1.Controls.Add(Me.GuiaAtualizacoes)
        Me.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1DockingTab1.HotTrack = True
        Me.c1DockingTab1.Location = New System.Drawing.Point(0, 262)
        Me.c1DockingTab1.Name = "c1DockingTab1"
        Me.c1DockingTab1.Size = New System.Drawing.Size(880, 327)
        Me.c1DockingTab1.TabIndex = 160
        Me.c1DockingTab1.TabsSpacing = 5
        Me.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.VS2008
        Me.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'GuiaPermissoes
        '
        Me.GuiaPermissoes.BackColor = System.Drawing.Color.White
        Me.GuiaPermissoes.Controls.Add(Me.painelPermissoes)
        Me.GuiaPermissoes.Controls.Add(Me.painelNavPermissoes)
        Me.GuiaPermissoes.Location = New System.Drawing.Point(1, 24)
        Me.GuiaPermissoes.Name = "GuiaPermissoes"
        Me.GuiaPermissoes.Size = New System.Drawing.Size(878, 302)
        Me.GuiaPermissoes.TabIndex = 14
        Me.GuiaPermissoes.Text = "Computadores do cliente"
        '
        'painelPermissoes
        '
        Me.painelPermissoes.BackColor = System.Drawing.Color.White
        Me.painelPermissoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelPermissoes.Location = New System.Drawing.Point(0, 41)
        Me.painelPermissoes.Name = "painelPermissoes"
        Me.painelPermissoes.Size = New System.Drawing.Size(878, 261)
        Me.painelPermissoes.TabIndex = 160
        '
        'painelNavPermissoes
        '
        Me.painelNavPermissoes.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelNavPermissoes.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelNavPermissoes.Items.Add(Me.NavMaquinas)
        Me.painelNavPermissoes.Location = New System.Drawing.Point(0, 0)
        Me.painelNavPermissoes.Name = "painelNavPermissoes"
        Me.painelNavPermissoes.Size = New System.Drawing.Size(878, 41)
        Me.painelNavPermissoes.TabIndex = 162
        Me.painelNavPermissoes.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Blue
        '
        'NavMaquinas
        '
        Me.NavMaquinas.AddNewImage = CType(resources.GetObject("NavMaquinas.AddNewImage"), System.Drawing.Image)
        Me.NavMaquinas.AddNewToolTip = "Novo"
        Me.NavMaquinas.ApplyImage = CType(resources.GetObject("NavMaquinas.ApplyImage"), System.Drawing.Image)
        Me.NavMaquinas.ApplyToolTip = "Aplicar alterações"
        Me.NavMaquinas.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavMaquinas.CancelImage = CType(resources.GetObject("NavMaquinas.CancelImage"), System.Drawing.Image)
        Me.NavMaquinas.CancelToolTip = "Cancelar alterações"
        Me.NavMaquinas.CountLabelFormat = "de {0}"
        Me.NavMaquinas.DeleteImage = CType(resources.GetObject("NavMaquinas.DeleteImage"), System.Drawing.Image)
        Me.NavMaquinas.DeleteToolTip = "Excluir"
        Me.NavMaquinas.Height = 35
        Me.NavMaquinas.MoveFirstImage = CType(resources.GetObject("NavMaquinas.MoveFirstImage"), System.Drawing.Image)
        Me.NavMaquinas.MoveFirstToolTip = "Primeiro"
        Me.NavMaquinas.MoveLastImage = CType(resources.GetObject("NavMaquinas.MoveLastImage"), System.Drawing.Image)
        Me.NavMaquinas.MoveLastToolTip = "Último"
        Me.NavMaquinas.MoveNextImage = CType(resources.GetObject("NavMaquinas.MoveNextImage"), System.Drawing.Image)
        Me.NavMaquinas.MoveNextToolTip = "Próximo"
        Me.NavMaquinas.MovePreviousImage = CType(resources.GetObject("NavMaquinas.MovePreviousImage"), System.Drawing.Image)
        Me.NavMaquinas.MovePreviousToolTip = "Anterior"
        Me.NavMaquinas.Name = "NavMaquinas"
        Me.NavMaquinas.NavigatorItems = CType((((((C1.Win.C1InputPanel.InputNavigatorItems.First Or C1.Win.C1InputPanel.InputNavigatorItems.Previous) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.Position) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.CountLabel) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.Next) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.Last), C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavMaquinas.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'GuiaAtualizacoes
        '
        Me.GuiaAtualizacoes.BackColor = System.Drawing.Color.White
        Me.GuiaAtualizacoes.Controls.Add(Me.painelAtualizacoes)
        Me.GuiaAtualizacoes.Controls.Add(Me.painelNavAtualizacoes)
        Me.GuiaAtualizacoes.Location = New System.Drawing.Point(1, 24)
        Me.GuiaAtualizacoes.Name = "GuiaAtualizacoes"
        Me.GuiaAtualizacoes.Size = New System.Drawing.Size(878, 302)
        Me.GuiaAtualizacoes.TabIndex = 12
        Me.GuiaAtualizacoes.Text = "Atualizações realizadas"
        '
        'painelAtualizacoes
        '
        Me.painelAtualizacoes.BackColor = System.Drawing.Color.White
        Me.painelAtualizacoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.painelAtualizacoes.Location = New System.Drawing.Point(0, 41)
        Me.painelAtualizacoes.Name = "painelAtualizacoes"
        Me.painelAtualizacoes.Size = New System.Drawing.Size(878, 261)
        Me.painelAtualizacoes.TabIndex = 161
        '
        'painelNavAtualizacoes
        '
        Me.painelNavAtualizacoes.Dock = System.Windows.Forms.DockStyle.Top
        Me.painelNavAtualizacoes.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.painelNavAtualizacoes.Items.Add(Me.NavLogAtualizacoesClientes)
        Me.painelNavAtualizacoes.Location = New System.Drawing.Point(0, 0)
        Me.painelNavAtualizacoes.Name = "painelNavAtualizacoes"
        Me.painelNavAtualizacoes.Size = New System.Drawing.Size(878, 41)
        Me.painelNavAtualizacoes.TabIndex = 163
        Me.painelNavAtualizacoes.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Blue
        '
        'NavLogAtualizacoesClientes
        '
        Me.NavLogAtualizacoesClientes.AddNewImage = CType(resources.GetObject("NavLogAtualizacoesClientes.AddNewImage"), System.Drawing.Image)
        Me.NavLogAtualizacoesClientes.AddNewToolTip = "Novo"
        Me.NavLogAtualizacoesClientes.ApplyImage = CType(resources.GetObject("NavLogAtualizacoesClientes.ApplyImage"), System.Drawing.Image)
        Me.NavLogAtualizacoesClientes.ApplyToolTip = "Aplicar alterações"
        Me.NavLogAtualizacoesClientes.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavLogAtualizacoesClientes.CancelImage = CType(resources.GetObject("NavLogAtualizacoesClientes.CancelImage"), System.Drawing.Image)
        Me.NavLogAtualizacoesClientes.CancelToolTip = "Cancelar alterações"
        Me.NavLogAtualizacoesClientes.CountLabelFormat = "de {0}"
        Me.NavLogAtualizacoesClientes.DeleteImage = CType(resources.GetObject("NavLogAtualizacoesClientes.DeleteImage"), System.Drawing.Image)
        Me.NavLogAtualizacoesClientes.DeleteToolTip = "Excluir"
        Me.NavLogAtualizacoesClientes.Height = 35
        Me.NavLogAtualizacoesClientes.MoveFirstImage = CType(resources.GetObject("NavLogAtualizacoesClientes.MoveFirstImage"), System.Drawing.Image)
        Me.NavLogAtualizacoesClientes.MoveFirstToolTip = "Primeiro"
        Me.NavLogAtualizacoesClientes.MoveLastImage = CType(resources.GetObject("NavLogAtualizacoesClientes.MoveLastImage"), System.Drawing.Image)
        Me.NavLogAtualizacoesClientes.MoveLastToolTip = "Último"
        Me.NavLogAtualizacoesClientes.MoveNextImage = CType(resources.GetObject("NavLogAtualizacoesClientes.MoveNextImage"), System.Drawing.Image)
        Me.NavLogAtualizacoesClientes.MoveNextToolTip = "Próximo"
        Me.NavLogAtualizacoesClientes.MovePreviousImage = CType(resources.GetObject("NavLogAtualizacoesClientes.MovePreviousImage"), System.Drawing.Image)
        Me.NavLogAtualizacoesClientes.MovePreviousToolTip = "Anterior"
        Me.NavLogAtualizacoesClientes.Name = "NavLogAtualizacoesClientes"
        Me.NavLogAtualizacoesClientes.NavigatorItems = CType((((((C1.Win.C1InputPanel.InputNavigatorItems.First Or C1.Win.C1InputPanel.InputNavigatorItems.Previous) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.Position) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.CountLabel) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.Next) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.Last), C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavLogAtualizacoesClientes.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'c1PainelContratos
        '
        Me.c1PainelContratos.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelContratos.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelContratos.Items.Add(Me.NavComlContrato)
        Me.c1PainelContratos.Items.Add(Me.BtRefresh)
        Me.c1PainelContratos.Items.Add(Me.LblDiasConsultar)
        Me.c1PainelContratos.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelContratos.Name = "c1PainelContratos"
        Me.c1PainelContratos.Size = New System.Drawing.Size(880, 41)
        Me.c1PainelContratos.TabIndex = 161
        Me.c1PainelContratos.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Blue
        '
        'NavComlContrato
        '
        Me.NavComlContrato.AddNewImage = CType(resources.GetObject("NavComlContrato.AddNewImage"), System.Drawing.Image)
        Me.NavComlContrato.AddNewToolTip = "Novo"
        Me.NavComlContrato.ApplyImage = CType(resources.GetObject("NavComlContrato.ApplyImage"), System.Drawing.Image)
        Me.NavComlContrato.ApplyToolTip = "Aplicar alterações"
        Me.NavComlContrato.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavComlContrato.CancelImage = CType(resources.GetObject("NavComlContrato.CancelImage"), System.Drawing.Image)
        Me.NavComlContrato.CancelToolTip = "Cancelar alterações"
        Me.NavComlContrato.CountLabelFormat = "de {0}"
        Me.NavComlContrato.DeleteImage = CType(resources.GetObject("NavComlContrato.DeleteImage"), System.Drawing.Image)
        Me.NavComlContrato.DeleteToolTip = "Excluir"
        Me.NavComlContrato.Height = 35
        Me.NavComlContrato.MoveFirstImage = CType(resources.GetObject("NavComlContrato.MoveFirstImage"), System.Drawing.Image)
        Me.NavComlContrato.MoveFirstToolTip = "Primeiro"
        Me.NavComlContrato.MoveLastImage = CType(resources.GetObject("NavComlContrato.MoveLastImage"), System.Drawing.Image)
        Me.NavComlContrato.MoveLastToolTip = "Último"
        Me.NavComlContrato.MoveNextImage = CType(resources.GetObject("NavComlContrato.MoveNextImage"), System.Drawing.Image)
        Me.NavComlContrato.MoveNextToolTip = "Próximo"
        Me.NavComlContrato.MovePreviousImage = CType(resources.GetObject("NavComlContrato.MovePreviousImage"), System.Drawing.Image)
        Me.NavComlContrato.MovePreviousToolTip = "Anterior"
        Me.NavComlContrato.Name = "NavComlContrato"
        Me.NavComlContrato.NavigatorItems = CType((((((C1.Win.C1InputPanel.InputNavigatorItems.First Or C1.Win.C1InputPanel.InputNavigatorItems.Previous) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.Position) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.CountLabel) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.Next) _
                    Or C1.Win.C1InputPanel.InputNavigatorItems.Last), C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavComlContrato.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtRefresh
        '
        Me.BtRefresh.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtRefresh.Image = CType(resources.GetObject("BtRefresh.Image"), System.Drawing.Image)
        Me.BtRefresh.Name = "BtRefresh"
        Me.BtRefresh.Text = "Atualizar"
        AddHandler Me.BtRefresh.Click, AddressOf Me.BtRefresh_Click
        '
        'TxtDias
        '
        Me.TxtDias.Location = New System.Drawing.Point(408, 9)
        Me.TxtDias.Name = "TxtDias"
        Me.TxtDias.Size = New System.Drawing.Size(53, 20)
        Me.TxtDias.TabIndex = 162
        Me.TxtDias.Tag = Nothing
        Me.TxtDias.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblDiasConsultar
        '
        Me.LblDiasConsultar.HorizontalAlignment = C1.Win.C1InputPanel.ContentAlignment.MiddleRight
        Me.LblDiasConsultar.Name = "LblDiasConsultar"
        Me.LblDiasConsultar.Text = "    Nº dias a consultar"
        Me.LblDiasConsultar.Width = 121
        '
        'FormAtualizacoes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(880, 589)
        Me.Controls.Add(Me.TxtDias)
        Me.Controls.Add(Me.c1DockingTab1)
        Me.Controls.Add(Me.painelContratos)
        Me.Controls.Add(Me.c1PainelContratos)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormAtualizacoes"
        Me.Text = "Controle de atualizações"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Load, AddressOf Me.FormAtualizacoes_Load
        Me.painelContratos.ResumeLayout(False)
        CType(Me.c1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1DockingTab1.ResumeLayout(False)
        Me.GuiaPermissoes.ResumeLayout(False)
        CType(Me.painelNavPermissoes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiaAtualizacoes.ResumeLayout(False)
        CType(Me.painelNavAtualizacoes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1PainelContratos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
