<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEstilo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEstilo))
        Me.c1PainelNavProgramas = New C1.Win.C1InputPanel.C1InputPanel
        Me.NavSIST_PROGRAMAS = New C1.Win.C1InputPanel.InputDataNavigator
        Me.BtGravar = New C1.Win.C1InputPanel.InputButton
        Me.c1Guia = New C1.Win.C1Command.C1DockingTab
        Me.c1Guia1 = New C1.Win.C1Command.C1DockingTabPage
        Me.c1Calendar1 = New C1.Win.C1Schedule.C1Calendar
        Me.comboBox1 = New System.Windows.Forms.ComboBox
        Me.c1Label1 = New C1.Win.C1Input.C1Label
        CType(Me.c1PainelNavProgramas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1Guia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1Guia.SuspendLayout()
        Me.c1Guia1.SuspendLayout()
        CType(Me.c1Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'c1PainelNavProgramas
        '
        Me.c1PainelNavProgramas.Dock = System.Windows.Forms.DockStyle.Top
        Me.c1PainelNavProgramas.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.c1PainelNavProgramas.Items.Add(Me.NavSIST_PROGRAMAS)
        Me.c1PainelNavProgramas.Items.Add(Me.BtGravar)
        Me.c1PainelNavProgramas.Location = New System.Drawing.Point(0, 0)
        Me.c1PainelNavProgramas.Name = "c1PainelNavProgramas"
        Me.c1PainelNavProgramas.Size = New System.Drawing.Size(582, 39)
        Me.c1PainelNavProgramas.TabIndex = 102
        Me.c1PainelNavProgramas.VisualStyle = CType(1, C1.Win.C1InputPanel.VisualStyle)
        '
        'NavSIST_PROGRAMAS
        '
        Me.NavSIST_PROGRAMAS.AddNewImage = CType(resources.GetObject("NavSIST_PROGRAMAS.AddNewImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS.AddNewToolTip = "Novo"
        Me.NavSIST_PROGRAMAS.ApplyImage = CType(resources.GetObject("NavSIST_PROGRAMAS.ApplyImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS.ApplyToolTip = "Aplicar alterações"
        Me.NavSIST_PROGRAMAS.Break = C1.Win.C1InputPanel.BreakType.None
        Me.NavSIST_PROGRAMAS.CancelImage = CType(resources.GetObject("NavSIST_PROGRAMAS.CancelImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS.CancelToolTip = "Cancelar alterações"
        Me.NavSIST_PROGRAMAS.CountLabelFormat = "de {0}"
        Me.NavSIST_PROGRAMAS.DeleteImage = CType(resources.GetObject("NavSIST_PROGRAMAS.DeleteImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS.DeleteToolTip = "Excluir"
        Me.NavSIST_PROGRAMAS.Height = 35
        Me.NavSIST_PROGRAMAS.MoveFirstImage = CType(resources.GetObject("NavSIST_PROGRAMAS.MoveFirstImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS.MoveFirstToolTip = "Primeiro"
        Me.NavSIST_PROGRAMAS.MoveLastImage = CType(resources.GetObject("NavSIST_PROGRAMAS.MoveLastImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS.MoveLastToolTip = "Último"
        Me.NavSIST_PROGRAMAS.MoveNextImage = CType(resources.GetObject("NavSIST_PROGRAMAS.MoveNextImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS.MoveNextToolTip = "Próximo"
        Me.NavSIST_PROGRAMAS.MovePreviousImage = CType(resources.GetObject("NavSIST_PROGRAMAS.MovePreviousImage"), System.Drawing.Image)
        Me.NavSIST_PROGRAMAS.MovePreviousToolTip = "Anterior"
        Me.NavSIST_PROGRAMAS.Name = "NavSIST_PROGRAMAS"
        Me.NavSIST_PROGRAMAS.NavigatorItems = CType(63, C1.Win.C1InputPanel.InputNavigatorItems)
        Me.NavSIST_PROGRAMAS.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        '
        'BtGravar
        '
        Me.BtGravar.Break = C1.Win.C1InputPanel.BreakType.None
        Me.BtGravar.Image = CType(resources.GetObject("BtGravar.Image"), System.Drawing.Image)
        Me.BtGravar.Name = "BtGravar"
        Me.BtGravar.Text = "Gravar"
        AddHandler Me.BtGravar.Click, AddressOf Me.BtGravar_Click
        '
        'c1Guia
        '
        Me.c1Guia.Controls.Add(Me.c1Guia1)
        Me.c1Guia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1Guia.Location = New System.Drawing.Point(0, 39)
        Me.c1Guia.Name = "c1Guia"
        Me.c1Guia.SelectedTabBold = True
        Me.c1Guia.Size = New System.Drawing.Size(582, 225)
        Me.c1Guia.TabIndex = 103
        Me.c1Guia.TabsSpacing = 5
        Me.c1Guia.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.c1Guia.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.c1Guia.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'c1Guia1
        '
        Me.c1Guia1.BackColor = System.Drawing.Color.White
        Me.c1Guia1.Controls.Add(Me.c1Calendar1)
        Me.c1Guia1.Controls.Add(Me.comboBox1)
        Me.c1Guia1.Controls.Add(Me.c1Label1)
        Me.c1Guia1.Location = New System.Drawing.Point(1, 24)
        Me.c1Guia1.Name = "c1Guia1"
        Me.c1Guia1.Size = New System.Drawing.Size(580, 200)
        Me.c1Guia1.TabIndex = 0
        Me.c1Guia1.Text = "Estilos"
        '
        'c1Calendar1
        '
        Me.c1Calendar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c1Calendar1.BoldedDates = New Date(-1) {}
        Me.c1Calendar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c1Calendar1.CalendarInfo.CultureInfo = New System.Globalization.CultureInfo("pt-BR")
        Me.c1Calendar1.CalendarInfo.DateFormatString = "d/M/yyyy"
        Me.c1Calendar1.CalendarInfo.EndDayTime = System.TimeSpan.Parse("19:00:00")
        Me.c1Calendar1.CalendarInfo.FirstDate = New Date(2008, 2, 16, 0, 0, 0, 0)
        Me.c1Calendar1.CalendarInfo.LastDate = New Date(2010, 2, 16, 0, 0, 0, 0)
        Me.c1Calendar1.CalendarInfo.StartDayTime = System.TimeSpan.Parse("07:00:00")
        Me.c1Calendar1.CalendarInfo.TimeScale = System.TimeSpan.Parse("00:30:00")
        Me.c1Calendar1.CalendarInfo.WeekStart = System.DayOfWeek.Sunday
        Me.c1Calendar1.CalendarInfo.WorkDays.AddRange(New System.DayOfWeek() {System.DayOfWeek.Monday, System.DayOfWeek.Tuesday, System.DayOfWeek.Wednesday, System.DayOfWeek.Thursday, System.DayOfWeek.Friday})
        Me.c1Calendar1.Location = New System.Drawing.Point(380, 0)
        Me.c1Calendar1.Name = "c1Calendar1"
        Me.c1Calendar1.Size = New System.Drawing.Size(200, 200)
        Me.c1Calendar1.TabIndex = 108
        '
        'comboBox1
        '
        Me.comboBox1.FormattingEnabled = True
        Me.comboBox1.Location = New System.Drawing.Point(113, 71)
        Me.comboBox1.Name = "comboBox1"
        Me.comboBox1.Size = New System.Drawing.Size(220, 21)
        Me.comboBox1.TabIndex = 106
        AddHandler Me.comboBox1.DropDownClosed, AddressOf Me.comboBox1_DropDownClosed
        '
        'c1Label1
        '
        Me.c1Label1.AutoSize = True
        Me.c1Label1.BackColor = System.Drawing.Color.Transparent
        Me.c1Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c1Label1.ForeColor = System.Drawing.Color.Black
        Me.c1Label1.Location = New System.Drawing.Point(44, 73)
        Me.c1Label1.Name = "c1Label1"
        Me.c1Label1.Size = New System.Drawing.Size(65, 13)
        Me.c1Label1.TabIndex = 107
        Me.c1Label1.Tag = Nothing
        Me.c1Label1.Text = "Meu estilo"
        Me.c1Label1.TextDetached = True
        Me.c1Label1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'FormEstilo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 264)
        Me.Controls.Add(Me.c1Guia)
        Me.Controls.Add(Me.c1PainelNavProgramas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormEstilo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Estilos"
        AddHandler Me.Load, AddressOf Me.FormEstilo_Load
        CType(Me.c1PainelNavProgramas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1Guia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1Guia.ResumeLayout(False)
        Me.c1Guia1.ResumeLayout(False)
        Me.c1Guia1.PerformLayout()
        CType(Me.c1Label1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private c1PainelNavProgramas As C1.Win.C1InputPanel.C1InputPanel
    Private NavSIST_PROGRAMAS As C1.Win.C1InputPanel.InputDataNavigator
    Private BtGravar As C1.Win.C1InputPanel.InputButton
    Private c1Guia As C1.Win.C1Command.C1DockingTab
    Private c1Guia1 As C1.Win.C1Command.C1DockingTabPage
    Private comboBox1 As System.Windows.Forms.ComboBox
    Private c1Label1 As C1.Win.C1Input.C1Label
    Private c1Calendar1 As C1.Win.C1Schedule.C1Calendar
End Class
