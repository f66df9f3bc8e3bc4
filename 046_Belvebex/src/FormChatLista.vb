Imports System.Data.OracleClient

''' <summary>
''' Contatos do chat: as pessoas com cadastro no chat que não se tornaram invisíveis; duplo clique
''' abre a conversa com o contato escolhido.
''' </summary>
Public Class FormChatLista
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backs Default, rebuilt when missing or disposed.
    ''' </summary>
    Private Shared defaultInstance As FormChatLista
    Private Classe As New ClasseBelvebex.ClasseBelvebex
    Friend ListaContatos As New ListBox

    Public Shared ReadOnly Property [Default]() As FormChatLista
        Get
            If defaultInstance Is Nothing OrElse defaultInstance.IsDisposed Then
                defaultInstance = New FormChatLista
            End If
            Return defaultInstance
        End Get
    End Property

    Public Sub New()
        Me.Text = "Belvebex Chat"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(260, 400)
        ListaContatos.Dock = DockStyle.Fill
        Me.Controls.Add(ListaContatos)
        AddHandler ListaContatos.DoubleClick, AddressOf ListaContatos_DoubleClick
        AddHandler Me.Load, AddressOf FormChatLista_Load
    End Sub

    Private Sub FormChatLista_Load(ByVal sender As Object, ByVal e As EventArgs)
        AlimentaContatos()
    End Sub

    Public Sub AlimentaContatos()
        Classe.Sessao = BelvebexConecta.Default.Sessao
        Dim Conexao As OracleConnection = Classe.ConexaoBanco
        ' Entries without apelido, with privacidade 3 or with the user's own contato are left out;
        ' a null privacidade is tested on its own because null <> 3 is not true in SQL and would
        ' drop those rows.
        Dim Comando As OracleCommand = Classe.ConexaoComando("select contato, apelido from sist_chat_contatos " & _
            " where apelido is not null and (privacidade is null or privacidade <> 3) and contato <> :p_contato " & _
            " order by apelido")
        Comando.Connection = Conexao
        Comando.CommandType = CommandType.Text
        ' When EmailContato is Nothing, an empty string is bound in its place.
        Comando.Parameters.Add("p_contato", OracleType.VarChar).Value = If(BelvebexConecta.Default.EmailContato, "")
        Try
            Conexao.Open()
            Dim Tabela As New DataTable
            Classe.DBDataAdapter(Comando).Fill(Tabela)
            ' DisplayMember and ValueMember are set before DataSource so the list shows apelido at
            ' once and SelectedValue yields contato.
            ListaContatos.DisplayMember = "apelido"
            ListaContatos.ValueMember = "contato"
            ListaContatos.DataSource = Tabela
        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Comando.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        End Try
    End Sub

    Private Sub ListaContatos_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        ' SelectedValue is Nothing when no item is selected, and then no conversation opens.
        If ListaContatos.SelectedValue Is Nothing Then Exit Sub
        ' The chosen contact's contato and its shown apelido go first, then the user's own chat
        ' apelido and EmailContato.
        Belvebex.Default.ChamaFormChat(ListaContatos.SelectedValue.ToString, ListaContatos.Text, _
            BelvebexConecta.Default.ApelidoContatoChat, "", BelvebexConecta.Default.EmailContato, "", "N")
    End Sub
End Class
