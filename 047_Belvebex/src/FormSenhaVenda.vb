''' <summary>
''' Asks the card's password for a sale: FormCaption is the title, FormPrompt the text above the
''' box, DefaultValue the character the typed password shows as. InputResponse is what was typed,
''' "" when the dialog is cancelled.
''' </summary>
Public Class FormSenhaVenda
    Inherits System.Windows.Forms.Form

    Friend LblPrompt As New Label
    Friend TxtResposta As New TextBox
    Friend BtOk As New Button
    Friend BtCancelar As New Button
    Public FormPrompt As String = ""
    Public FormCaption As String = ""
    Public DefaultValue As String = ""
    Public InputResponse As String = ""

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(330, 150)

        LblPrompt.SetBounds(15, 12, 300, 65)
        TxtResposta.SetBounds(15, 82, 300, 20)
        BtOk.Text = "OK"
        BtOk.SetBounds(150, 115, 80, 25)
        BtCancelar.Text = "Cancelar"
        BtCancelar.DialogResult = DialogResult.Cancel
        BtCancelar.SetBounds(235, 115, 80, 25)
        Me.Controls.Add(LblPrompt)
        Me.Controls.Add(TxtResposta)
        Me.Controls.Add(BtOk)
        Me.Controls.Add(BtCancelar)
        Me.AcceptButton = BtOk
        Me.CancelButton = BtCancelar
        AddHandler BtOk.Click, AddressOf BtOk_Click
        AddHandler Me.Load, AddressOf FormSenhaVenda_Load
    End Sub

    Private Sub FormSenhaVenda_Load(ByVal sender As Object, ByVal e As EventArgs)
        Me.Text = FormCaption
        LblPrompt.Text = FormPrompt
        If DefaultValue.Length > 0 Then TxtResposta.PasswordChar = DefaultValue.Chars(0)
    End Sub

    Private Sub BtOk_Click(ByVal sender As Object, ByVal e As EventArgs)
        InputResponse = TxtResposta.Text
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
