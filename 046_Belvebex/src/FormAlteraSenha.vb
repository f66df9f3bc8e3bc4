Imports System.Data.OracleClient

''' <summary>
''' Alterar minha senha: confere a senha atual do usuário conectado e grava a nova, guardada como
''' f_senha_user a codifica (a mesma forma que P_NEW_ACESSO confere).
''' </summary>
Public Class FormAlteraSenha
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backs Default; one instance is shared until it is disposed.
    ''' </summary>
    Private Shared defaultInstance As FormAlteraSenha
    Private Classe As New ClasseBelvebex.ClasseBelvebex
    Friend TxtSenhaAtual As New TextBox
    Friend TxtNovaSenha As New TextBox
    Friend TxtConfirmacao As New TextBox
    Friend BtGravar As New Button
    Friend BtCancelar As New Button

    Public Shared ReadOnly Property [Default]() As FormAlteraSenha
        Get
            ' A disposed form cannot be shown again, so a new one, with empty boxes, is built on
            ' the next access.
            If defaultInstance Is Nothing OrElse defaultInstance.IsDisposed Then
                defaultInstance = New FormAlteraSenha
            End If
            Return defaultInstance
        End Get
    End Property

    Public Sub New()
        Me.Text = "Alterar minha senha"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(330, 150)

        ' Labels and boxes are paired by index; row i sits at 18 + i*30 for its label and 15 +
        ' i*30 for its box, so the third row (i = 2) is at 78 and 75.
        Dim Rotulos() As String = {"Senha atual", "Nova senha", "Confirme a nova senha"}
        Dim Caixas() As TextBox = {TxtSenhaAtual, TxtNovaSenha, TxtConfirmacao}
        For i As Integer = 0 To 2
            Dim Rotulo As New Label
            Rotulo.Text = Rotulos(i)
            Rotulo.SetBounds(15, 18 + i * 30, 135, 20)
            Caixas(i).PasswordChar = "*"c
            ' Typed passwords are capped at 20 characters.
            Caixas(i).MaxLength = 20
            Caixas(i).SetBounds(155, 15 + i * 30, 155, 20)
            Me.Controls.Add(Rotulo)
            Me.Controls.Add(Caixas(i))
        Next
        BtGravar.Text = "Gravar"
        BtGravar.SetBounds(145, 112, 80, 25)
        BtCancelar.Text = "Cancelar"
        ' This DialogResult closes a form shown with ShowDialog with no handler; BtGravar sets OK
        ' itself only after a successful change.
        BtCancelar.DialogResult = DialogResult.Cancel
        BtCancelar.SetBounds(230, 112, 80, 25)
        Me.Controls.Add(BtGravar)
        Me.Controls.Add(BtCancelar)
        ' Enter in any box presses Gravar and Escape presses Cancelar.
        Me.AcceptButton = BtGravar
        Me.CancelButton = BtCancelar
        AddHandler BtGravar.Click, AddressOf BtGravar_Click
    End Sub

    ''' <summary>
    ''' Grava a nova senha; devolve a mensagem do que impediu a troca, ou "" quando a senha foi
    ''' trocada.
    ''' </summary>
    Public Function AlteraSenha(ByVal SenhaAtual As String, ByVal NovaSenha As String, ByVal Confirmacao As String) As String
        ' Both checks run before any database work: an empty new password is reported first, then
        ' a confirmation that differs, even only in case.
        If NovaSenha.Length = 0 Then Return "Informe a nova senha"
        If NovaSenha <> Confirmacao Then Return "A confirmação não confere com a nova senha"

        Classe.Sessao = BelvebexConecta.Default.Sessao
        Dim Conexao As OracleConnection = Classe.ConexaoBanco
        ' One UPDATE checks and changes at once: the row matches only when the stored senha equals
        ' the typed current password passed through f_senha_user, so a wrong current password
        ' updates nothing.
        Dim Comando As OracleCommand = Classe.ConexaoComando("update sist_usuario set senha = f_senha_user(:p_nova, 'E') " & _
            " where codigo = :p_codigo and senha = f_senha_user(:p_atual, 'E')")
        Comando.Connection = Conexao
        Comando.CommandType = CommandType.Text
        Comando.Parameters.Add("p_nova", OracleType.VarChar).Value = NovaSenha
        Comando.Parameters.Add("p_codigo", OracleType.Number).Value = BelvebexConecta.Default.CodigoUsuario
        Comando.Parameters.Add("p_atual", OracleType.VarChar).Value = SenhaAtual
        Try
            Conexao.Open()
            ' Zero rows means the current password did not match; the Return still runs Finally,
            ' which disposes the command and closes the connection.
            If Comando.ExecuteNonQuery() = 0 Then Return "A senha atual não confere"
        Finally
            Comando.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        End Try
        Return ""
    End Function

    Private Sub BtGravar_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim Mensagem As String
        Try
            ' Exceptions from AlteraSenha, such as a failed connection, are shown with their
            ' message and the form stays open for another try.
            Mensagem = AlteraSenha(TxtSenhaAtual.Text, TxtNovaSenha.Text, TxtConfirmacao.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' An empty string means success; any other text is the reason the change was refused.
        If Mensagem.Length > 0 Then
            MessageBox.Show(Mensagem)
            Exit Sub
        End If
        MessageBox.Show("Senha alterada")
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
