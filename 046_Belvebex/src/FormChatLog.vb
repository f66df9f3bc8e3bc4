''' <summary>
''' Shows and deletes the chat history between the logged-in contact and a contact picked in
''' CBUsuario. On load, the form copies the session from BelvebexConecta.Default into Classe, fills
''' the combo box and sets the date boxes to the first and last day of the month. It also hides the
''' delete button when the user's exclui_chat flag is "N". Consultar clears the text box and calls
''' MostraLog, which reads matching sist_chat_log rows oldest first and appends each message below a
''' coloured header. One shared instance is handed out by Default until that form closes.
''' </summary>
Public Class FormChatLog
    ''' <summary>
    ''' Each form gets its own Classe, whose Sessao is assigned in Load before any query runs
    ''' through it.
    ''' </summary>
    Public Classe As ClasseBelvebex.ClasseBelvebex = New ClasseBelvebex.ClasseBelvebex
    Shared defaultInstance As FormChatLog

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The first form built, whether through Default or directly with New, becomes the shared
        ' instance.
        If defaultInstance Is Nothing Then defaultInstance = Me
    End Sub


    ''' <summary>
    ''' Creates the form lazily and hooks FormClosed so that a closed form is not handed out again.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormChatLog
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New FormChatLog
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If

            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.FormClosedEventArgs)

        ' Clearing the reference makes the next Default call build a new form.
        defaultInstance = Nothing
    End Sub


    Private Sub FormChatLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The session has to be copied before DBRetornaValor below queries through Classe.
        Classe.Sessao = BelvebexConecta.Default.Sessao
        AlimentaUsuarios()

        txtDataInicial.Text = Convert.ToString(classe.PrimeiroDiadoMes)
        txtDataFinal.Text = Convert.ToString(classe.UltimoDiadoMEs)
        Try
            Dim STRSQL As String
            Dim exclui_chat As String
            STRSQL = "select exclui_chat from sist_usuario where codigo = " & BelvebexConecta.Default.CodigoUsuario
            exclui_chat = classe.DBRetornaValor(strSql)
            ' Only the value "N" hides the button, so any other value keeps it visible, as does a
            ' failed query, whose error the empty Catch ignores.
            If exclui_chat = "N" Then
                btExcluirChat.Visible = False
            End If
        Catch

        End Try


    End Sub

    Private Sub AlimentaUsuarios()

        ' Displays the nickname, or the contact when there is none, followed by the local name in
        ' parentheses, and uses the contact email as the value; contacts with privacidade 3 are
        ' left out.
        BelvebexConecta.Default.strSQL = "select decode(b.apelido, null,b.contato, b.apelido)||' ('||a.nome||' )' apelido, b.contato  from sist_chat_local a, sist_chat_contatos b, sist_usuario c" & _
     " where(b.privacidade Is null Or b.privacidade <> 3) and a.local = b.local_destino(+) " & _
     " and b.contato = c.email" & _
     " order by 1,2 "

        Belvebex.Default.PreencherCbo(Me.CBUsuario, "contato", "apelido", BelvebexConecta.Default.strSQL)

    End Sub

    Private Sub MostraLog()
        Dim conexao As OracleClient.OracleConnection
        Dim comando As OracleClient.OracleCommand
        Dim resultado As OracleClient.OracleDataReader

        ' Matches messages in both directions between EmailContato and the selected contact, with
        ' single quotes doubled so each value stays inside its literal; the date boxes are
        ' compared as text against the truncated send date.
        BelvebexConecta.Default.strSQL = "select a.usuario_envio, a.usuario_receb, a.mensagem, " & _
            " a.data_hora_envio, nvl(b.apelido, b.contato) apelido_envio, nvl(c.apelido, c.contato) apelido_receb " & _
            " from sist_chat_log a, sist_chat_contatos b, sist_chat_contatos c " & _
            " where a.usuario_envio = b.contato " & _
            " and a.usuario_receb = c.contato " & _
            " and ((a.usuario_envio = '" & Replace(BelvebexConecta.Default.EmailContato, "'", "''") & "' and a.usuario_receb = '" & Replace(Me.CBUsuario.SelectedValue.ToString, "'", "''") & "') or " & _
            " (a.usuario_envio = '" & Replace(Me.CBUsuario.SelectedValue.ToString, "'", "''") & "' and a.usuario_receb = '" & Replace(BelvebexConecta.Default.EmailContato, "'", "''") & "'))" & _
            " and trunc(a.data_hora_envio) between '" & Me.TxtDataInicial.Text & "' and '" & Me.TxtDataFinal.Text & "' order by a.data_hora_envio"


        conexao = Classe.ConexaoBanco()
        comando = Classe.ConexaoComando(BelvebexConecta.Default.strSQL)
        comando.Connection = conexao
        comando.CommandType = CommandType.Text

        Try
            conexao.Open()
            resultado = Classe.DBReader
            resultado = comando.ExecuteReader

            While resultado.Read

                ' Column 0 is the sender: blue marks messages the current contact sent and red
                ' marks received ones, and the colour is set before AppendText so the new text
                ' takes it.
                If resultado.GetString(0) = BelvebexConecta.Default.EmailContato Then
                    Me.RTBCaixaGeral.SelectionColor = Color.Blue
                Else
                    Me.RTBCaixaGeral.SelectionColor = Color.Red
                End If
                ' Header built from sender nickname, send time and recipient nickname, for example
                ' "Ana em 01/03 10:00 falou para Rui", then the message text.
                RTBCaixaGeral.AppendText(vbLf & resultado.GetString(4) & " em " & resultado.GetDateTime(3).ToString & " falou para " & resultado.GetString(5) & vbLf)
                RTBCaixaGeral.AppendText(resultado.GetString(2))


            End While

        Catch ex As Exception
            comando.Dispose()
            conexao.Close()
            conexao.Dispose()
            ' Shows the full exception text and leaves without appending further rows.
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            comando.Dispose()
            conexao.Close()
            conexao.Dispose()
        End Try

        comando.Dispose()
        conexao.Close()
        conexao.Dispose()

    End Sub

    Private Sub BtExcluirChat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtExcluirChat.Click
        Dim decisao As System.Windows.Forms.DialogResult
        ' Button2 makes No the default, so pressing Enter does not delete.
        decisao = MessageBox.Show("Confirma a exclusão do histórico de " & CBUsuario.Text, "Excluir Histórico", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If decisao = Windows.Forms.DialogResult.Yes Then
            ' Removes every message of the pair in both directions, whatever dates are typed in
            ' the boxes.
            BelvebexConecta.Default.StrSql = "delete from sist_chat_log " & _
                " where ((usuario_envio = '" & Replace(BelvebexConecta.Default.EmailContato, "'", "''") & "' and usuario_receb = '" & Replace(Me.CBUsuario.SelectedValue.ToString, "'", "''") & "') or " & _
                " (usuario_envio = '" & Replace(Me.CBUsuario.SelectedValue.ToString, "'", "''") & "' and usuario_receb = '" & Replace(BelvebexConecta.Default.EmailContato, "'", "''") & "'))"
            ' DBdml returns False on failure and leaves the message in DBErro.
            If Classe.DBdml(BelvebexConecta.Default.StrSql) = False Then
                MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Histórico de " & CBUsuario.Text & " excluído")
            End If

        End If
    End Sub

    Private Sub btConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConsultar.Click
        ' Clearing first keeps a new query from appending to the previous result.
        RTBCaixaGeral.Clear()
        RTBCaixaGeral.Text = ""
        MostraLog()
    End Sub
End Class
