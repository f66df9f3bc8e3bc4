' Lets the user preview and save one of three visual styles. On load, a fixed query fills the
' combo, which then selects the current MeuEstilo. Closing the drop-down applies the selection at
' once. BtGravar writes MeuEstilo to sist_usuario for the current user through ClasseBelvebex.
' Both the preview and the save read and write the shared BelvebexConecta.Default.MeuEstilo.
Imports System.Windows.Forms

Public Class FormEstilo

#Region " Código gerado pelo Singleton para instância padrão do form "
    Private Shared defaultInstance As FormEstilo

    ''' <summary>
    ''' Cria uma instância (de escopo global)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        If (defaultInstance Is Nothing) Then
            defaultInstance = Me
        End If

    End Sub

    ''' <summary>
    ''' Adicionada propriedade para permitir o uso da instância padrão
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property [Default]() As FormEstilo
        Get
            If (defaultInstance Is Nothing) Then
                defaultInstance = New FormEstilo
                ' The close handler is attached only here, so closing clears the default only when
                ' the instance came from this getter.
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If

            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub
#End Region

    Dim Classe As New ClasseBelvebex.ClasseBelvebex

    Private Sub FormEstilo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Instrucao As String

        ' Builds the three style codes (1 to 3) from dual, sorted by description, so the list
        ' order is not code order.
        Instrucao = "select 1 codigo, 'Belvebex Sky Blue' descricao from dual union all " & _
                    "select 2 codigo, 'Belvebex Dark Forest' descricao from dual union all " & _
                    "select 3 codigo, 'Belvebex Silver Moon' descricao from dual " & _
                    " order by 2 "

        ' The combo shows descricao and uses codigo as its value, which makes SelectedValue a
        ' style code.
        Belvebex.Default.PreencherCbo(Me.comboBox1, "codigo", "descricao", Instrucao)
        ' Preselects the user's current style. AplicaEstilo then paints the preview controls with
        ' it.
        Me.comboBox1.SelectedValue = BelvebexConecta.Default.MeuEstilo
        AplicaEstilo()
    End Sub

    ''' <summary>
    ''' Aplica o estilo definido
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AplicaEstilo()
        ' Every style is read from BelvebexConecta.Default.MeuEstilo, so that value must be set
        ' before this is called.
        Me.c1Label1.VisualStyle = Classe.EstiloLabel(BelvebexConecta.Default.MeuEstilo)
        Me.c1Calendar1.VisualStyle = Classe.EstiloCalendario(BelvebexConecta.Default.MeuEstilo)
        Me.c1Guia.VisualStyle = Classe.EstiloGuia(BelvebexConecta.Default.MeuEstilo)
        Me.c1PainelNavProgramas.VisualStyle = Classe.EstiloPainel(BelvebexConecta.Default.MeuEstilo)
        Me.c1Label1.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo)
        Me.c1Guia1.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo)
        Me.c1Label1.ForeColor = Classe.EstiloCorLetra(BelvebexConecta.Default.MeuEstilo)
        Me.c1Label1.TextDetached = True
        Me.c1Label1.BorderStyle = BorderStyle.None

    End Sub

    ''' <summary>
    ''' Takes the combo's current value into MeuEstilo, when one is selected, and saves MeuEstilo.
    ''' </summary>
    Private Sub BtGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim InstrucaoSql As String
        ' With no selection, MeuEstilo keeps its current value, and that value is still saved
        ' below.
        If Me.comboBox1.SelectedValue IsNot Nothing Then
            BelvebexConecta.Default.MeuEstilo = Convert.ToDecimal(Me.comboBox1.SelectedValue)
            Me.AplicaEstilo()
        End If
        ' Both values are concatenated into the SQL text. The row updated is the one whose codigo
        ' equals the current user's code.
        InstrucaoSql = "update sist_usuario set meuestilo = " & BelvebexConecta.Default.MeuEstilo & _
                       " where codigo = " & BelvebexConecta.Default.CodigoUsuario

        ' The class instance needs the shared session before DBdml can run the update.
        Classe.Sessao = BelvebexConecta.Default.Sessao
        Classe.DBdml(InstrucaoSql)
    End Sub

    ''' <summary>
    ''' Changes the style only for the session and the preview. Nothing is saved until BtGravar is
    ''' clicked. Convert.ToDecimal turns a missing selection (Nothing) into 0.
    ''' </summary>
    Private Sub comboBox1_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        BelvebexConecta.Default.MeuEstilo = Convert.ToDecimal(Me.comboBox1.SelectedValue)
        Me.AplicaEstilo()
    End Sub
End Class
