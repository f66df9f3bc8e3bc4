' A chat window for one contact. Pressing Enter stores the typed message in sist_chat through
' Classe.DBdml and echoes it in the conversation box in blue. The public MostraMsgChat appends a
' header and a body, in blue for TipoEnvioRecibo "E" and in red otherwise, then flashes the
' window. Closing the window clears the name of its slot in Belvebex.Default.FormNovo, chosen by
' NumeroFormChat, and disposes that slot.
Partial Public Class FormChat
    Private Classe As New ClasseBelvebex.ClasseBelvebex
    ''' <summary>
    ''' The timestamp shown in each header. The Enter handler refreshes it before each sent message,
    ''' and MostraMsgChat fills it only while it is still empty, so otherwise the last value set is
    ''' reused.
    ''' </summary>
    Public DataHoraChat As String = ""
    Public PessoaContato As String
    Public PessoaNome As String
    Public NumeroFormChat As Decimal

    ''' <summary>
    ''' Called with bInvert 1 to toggle the window's flash state and draw the user's attention.
    ''' </summary>
    Private Declare Function FlashWindow Lib "user32" (ByVal hwnd As IntPtr, ByVal bInvert As Integer) As Integer

    Private Sub FormChat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Classe.Sessao = BelvebexConecta.Default.Sessao

        RTBCaixaGeral.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo)
        RTBCaixaGeral.ForeColor = Color.Black

        RTBMensagem.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo)
        RTBMensagem.ForeColor = Classe.EstiloCorLetra(BelvebexConecta.Default.MeuEstilo)

    End Sub

    Public Sub MostraMsgChat(ByVal ApelidoRemetente As String, ByVal ApelidoDestinatario As String, ByVal EnviaMensagem As String, ByVal TipoEnvioRecibo As String)

        If DataHoraChat.Length = 0 Then DataHoraChat = DateTime.Now.ToString

        ' The colour is set before each append so the header and the body both show in the
        ' sender's colour.
        If TipoEnvioRecibo = "E" Then
            RTBCaixaGeral.SelectionColor = Color.Blue
        Else
            RTBCaixaGeral.SelectionColor = Color.Red
        End If

        RTBCaixaGeral.AppendText(ApelidoRemetente + " em " + Me.DataHoraChat + " fala para " + ApelidoDestinatario + vbLf)

        If TipoEnvioRecibo = "E" Then
            RTBCaixaGeral.SelectionColor = Color.Blue
        Else
            RTBCaixaGeral.SelectionColor = Color.Red
        End If

        RTBCaixaGeral.AppendText(EnviaMensagem + vbLf)

        RTBCaixaGeral.ScrollToCaret()

        FlashWindow(Me.Handle, 1)
    End Sub

    Private Sub EnviaChat(ByVal EnviaUsuarioEnvio As String, ByVal EnviaUsuarioReceb As String, ByVal EnviaMensagem As String)
        ' An empty message writes nothing to the database.
        If EnviaMensagem.Length = 0 Then
            Exit Sub
        End If

        BelvebexConecta.Default.strSQL = "insert into sist_chat (usuario_envio, usuario_Receb, mensagem, " & _
                                       "data_hora_envio) values('" + EnviaUsuarioEnvio.Replace("'", "''") + "', '" + EnviaUsuarioReceb.Replace("'", "''") + "', " & _
                                       "'" + EnviaMensagem.Replace("'", "''") + "', sysdate)"

        If Classe.DBdml(BelvebexConecta.Default.strSQL) = False Then
            MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
    End Sub

    Private Sub RTBMensagem_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RTBMensagem.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' KeyUp fires after the Enter key has already added a line break, so trailing CR and
            ' LF are trimmed: a lone Enter sends nothing, but the box is cleared either way.
            Dim TextoMensagem As String = RTBMensagem.Text.TrimEnd(ControlChars.Cr, ControlChars.Lf)
            If TextoMensagem.Length > 0 Then
                DataHoraChat = DateTime.Now.ToString
                EnviaChat(BelvebexConecta.Default.EmailContato, Me.PessoaContato, TextoMensagem)
                MostraMsgChat(BelvebexConecta.Default.ApelidoContatoChat, _
                      Me.PessoaNome, TextoMensagem, "E")
            End If
            RTBMensagem.Clear()
        End If
    End Sub

    Private Sub FormChat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' NumeroFormChat is truncated to an integer to index this window's slot in FormNovo.
        Belvebex.Default.FormNovo(CInt(Fix(Me.NumeroFormChat))).Name = ""
        Belvebex.Default.FormNovo(CInt(Fix(Me.NumeroFormChat))).Dispose()
        Me.Dispose()
    End Sub

    Private Sub FormChat_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class
