<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BelvebexConecta
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BelvebexConecta))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.OK_Button = New System.Windows.Forms.Button
        Me.LblSenha = New System.Windows.Forms.Label
        Me.TxtSenha = New System.Windows.Forms.TextBox
        Me.LblUsuario = New System.Windows.Forms.Label
        Me.TxtUsuario = New System.Windows.Forms.TextBox
        Me.CbSessao = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolTipSessao = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(82, 119)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(295, 49)
        Me.TableLayoutPanel1.TabIndex = 10
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel_Button.ForeColor = System.Drawing.Color.SteelBlue
        Me.Cancel_Button.Location = New System.Drawing.Point(176, 13)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(90, 23)
        Me.Cancel_Button.TabIndex = 3
        Me.Cancel_Button.Text = "Cancelar"
        AddHandler Me.Cancel_Button.Click, AddressOf Me.Cancel_Button_Click
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.ForeColor = System.Drawing.Color.SteelBlue
        Me.OK_Button.Location = New System.Drawing.Point(28, 13)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(90, 23)
        Me.OK_Button.TabIndex = 2
        Me.OK_Button.Text = "Conectar"
        AddHandler Me.OK_Button.Click, AddressOf Me.OK_Button_Click
        '
        'LblSenha
        '
        Me.LblSenha.AutoSize = True
        Me.LblSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSenha.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblSenha.Location = New System.Drawing.Point(78, 85)
        Me.LblSenha.Name = "LblSenha"
        Me.LblSenha.Size = New System.Drawing.Size(43, 13)
        Me.LblSenha.TabIndex = 23
        Me.LblSenha.Text = "Senha"
        '
        'TxtSenha
        '
        Me.TxtSenha.ForeColor = System.Drawing.Color.SteelBlue
        Me.TxtSenha.Location = New System.Drawing.Point(125, 83)
        Me.TxtSenha.MaxLength = 20
        Me.TxtSenha.Name = "TxtSenha"
        Me.TxtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtSenha.Size = New System.Drawing.Size(211, 20)
        Me.TxtSenha.TabIndex = 1
        '
        'LblUsuario
        '
        Me.LblUsuario.AutoSize = True
        Me.LblUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUsuario.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblUsuario.Location = New System.Drawing.Point(72, 60)
        Me.LblUsuario.Name = "LblUsuario"
        Me.LblUsuario.Size = New System.Drawing.Size(50, 13)
        Me.LblUsuario.TabIndex = 21
        Me.LblUsuario.Text = "Usuário"
        '
        'TxtUsuario
        '
        Me.TxtUsuario.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.TxtUsuario.ForeColor = System.Drawing.Color.SteelBlue
        Me.TxtUsuario.Location = New System.Drawing.Point(125, 57)
        Me.TxtUsuario.MaxLength = 20
        Me.TxtUsuario.Name = "TxtUsuario"
        Me.TxtUsuario.Size = New System.Drawing.Size(211, 20)
        Me.TxtUsuario.TabIndex = 0
        AddHandler Me.TxtUsuario.KeyDown, AddressOf Me.TxtUsuario_KeyDown
        '
        'CbSessao
        '
        Me.CbSessao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbSessao.ForeColor = System.Drawing.Color.SteelBlue
        Me.CbSessao.FormattingEnabled = True
        Me.CbSessao.Location = New System.Drawing.Point(125, 29)
        Me.CbSessao.Name = "CbSessao"
        Me.CbSessao.Size = New System.Drawing.Size(211, 21)
        Me.CbSessao.TabIndex = 24
        Me.ToolTipSessao.SetToolTip(Me.CbSessao, "Escolha qual a sessão de banco de dados você irá trabalhar. A sessão define se vo" & _
                "cê está conectado dentro da empresa ou remotamente")
        AddHandler Me.CbSessao.DropDownClosed, AddressOf Me.CbSessao_DropDownClosed
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(74, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Sessão"
        '
        'ToolTipSessao
        '
        Me.ToolTipSessao.AutomaticDelay = 1000
        Me.ToolTipSessao.ShowAlways = True
        '
        'BelvebexConecta
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.Color.Lavender
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(422, 192)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CbSessao)
        Me.Controls.Add(Me.LblSenha)
        Me.Controls.Add(Me.TxtSenha)
        Me.Controls.Add(Me.LblUsuario)
        Me.Controls.Add(Me.TxtUsuario)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BelvebexConecta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Belvebex"
        AddHandler Me.Load, AddressOf Me.BelvebexConecta_Load
        AddHandler Me.FormClosed, AddressOf Me.BelvebexConecta_FormClosed
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend OK_Button As System.Windows.Forms.Button
    Friend Cancel_Button As System.Windows.Forms.Button
    Friend LblSenha As System.Windows.Forms.Label
    Friend TxtSenha As System.Windows.Forms.TextBox
    Friend LblUsuario As System.Windows.Forms.Label
    Friend TxtUsuario As System.Windows.Forms.TextBox
    Friend Label1 As System.Windows.Forms.Label
    Friend ToolTipSessao As System.Windows.Forms.ToolTip
    Public CbSessao As System.Windows.Forms.ComboBox
End Class
