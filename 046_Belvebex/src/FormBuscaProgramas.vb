Imports System.Data.OracleClient

''' <summary>
''' Busca de programas: lista, pelo título, os programas que o perfil do usuário conectado pode
''' abrir; Enter ou duplo clique na lista abre o programa escolhido.
''' </summary>
Public Class FormBuscaProgramas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backs Default, which builds a new form when this one is missing or disposed.
    ''' </summary>
    Private Shared defaultInstance As FormBuscaProgramas
    Private Classe As New ClasseBelvebex.ClasseBelvebex
    Friend TxtTitulo As New TextBox
    Friend GradeProgramas As New DataGridView

    Public Shared ReadOnly Property [Default]() As FormBuscaProgramas
        Get
            If defaultInstance Is Nothing OrElse defaultInstance.IsDisposed Then
                defaultInstance = New FormBuscaProgramas
            End If
            Return defaultInstance
        End Get
    End Property

    Public Sub New()
        Me.Text = "Buscar programas"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(480, 360)
        ' KeyPreview lets the form's KeyDown see Enter and Escape while focus is in the text box
        ' or the grid.
        Me.KeyPreview = True

        Dim Rotulo As New Label
        Rotulo.Text = "Título"
        Rotulo.SetBounds(10, 13, 50, 20)
        TxtTitulo.SetBounds(60, 10, 410, 20)
        GradeProgramas.SetBounds(10, 40, 460, 310)
        GradeProgramas.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        GradeProgramas.ReadOnly = True
        GradeProgramas.AllowUserToAddRows = False
        GradeProgramas.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        GradeProgramas.RowHeadersVisible = False
        GradeProgramas.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.Controls.Add(Rotulo)
        Me.Controls.Add(TxtTitulo)
        Me.Controls.Add(GradeProgramas)

        ' Every keystroke reruns the query, each time on a new connection.
        AddHandler TxtTitulo.TextChanged, AddressOf TxtTitulo_TextChanged
        AddHandler GradeProgramas.CellDoubleClick, AddressOf GradeProgramas_CellDoubleClick
        AddHandler Me.KeyDown, AddressOf FormBuscaProgramas_KeyDown
        AddHandler Me.Load, AddressOf FormBuscaProgramas_Load
    End Sub

    ''' <summary>
    ''' The first search has no filter text, so the list opens with every active program the profile
    ''' allows.
    ''' </summary>
    Private Sub FormBuscaProgramas_Load(ByVal sender As Object, ByVal e As EventArgs)
        BuscaProgramas("")
    End Sub

    ''' <summary>
    ''' Os programas ativos do perfil do usuário cujo título contém o texto dado.
    ''' </summary>
    Public Sub BuscaProgramas(ByVal Titulo As String)
        Classe.Sessao = BelvebexConecta.Default.Sessao
        Dim Conexao As OracleConnection = Classe.ConexaoBanco
        ' The user's perfil_acesso leads to the profile's programs; codigo is padded to four
        ' digits, so 7 becomes "0007", and both sides are upper-cased, making the filter a
        ' case-insensitive substring match in which a typed % or _ acts as a LIKE wildcard.
        Dim Comando As OracleCommand = Classe.ConexaoComando("select lpad(to_char(b.codigo),4,'0') codigo, ltrim(b.titulo) titulo " & _
            " from sist_programas b, sist_perfil_programas f, sist_usuario e " & _
            " where e.codigo = :p_usuario and e.perfil_acesso = f.perfil and b.codigo = f.programa " & _
            " and b.ativo = 'S' and upper(b.titulo) like '%' || upper(:p_titulo) || '%' " & _
            " order by ltrim(b.titulo)")
        Comando.Connection = Conexao
        Comando.CommandType = CommandType.Text
        Comando.Parameters.Add("p_usuario", OracleType.Number).Value = BelvebexConecta.Default.CodigoUsuario
        Comando.Parameters.Add("p_titulo", OracleType.VarChar).Value = Titulo
        Try
            Conexao.Open()
            Dim Tabela As New DataTable
            Classe.DBDataAdapter(Comando).Fill(Tabela)
            ' Each search replaces the grid's data source with a new table.
            GradeProgramas.DataSource = Tabela
        Catch ex As Exception
            ' On error the full exception text is shown and the grid keeps the previous results.
            MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Comando.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        End Try
    End Sub

    Private Sub TxtTitulo_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        BuscaProgramas(TxtTitulo.Text)
    End Sub

    Private Sub AbrePrograma()
        If GradeProgramas.CurrentRow Is Nothing Then Exit Sub
        ' The codigo cell holds the padded text, such as "0007", and that text is what
        ' ExecutaPrograma receives.
        Belvebex.Default.ExecutaPrograma(Convert.ToString(GradeProgramas.CurrentRow.Cells("codigo").Value))
    End Sub

    Private Sub GradeProgramas_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        ' A double click on the column header gives RowIndex -1 and opens nothing.
        If e.RowIndex >= 0 Then AbrePrograma()
    End Sub

    Private Sub FormBuscaProgramas_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            AbrePrograma()
            ' Handled keeps Enter from also reaching the focused control.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
