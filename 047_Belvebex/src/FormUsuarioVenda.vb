''' <summary>
''' Vendedor: the users with a sales profile (a representative tied to their login) to pick who
''' makes the sale. CodigoVendedor is the picked user's code, "" when the dialog is cancelled.
''' </summary>
Public Class FormUsuarioVenda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled only by BtOk_Click. It stays "" when the dialog is closed with Cancelar or Esc, so a
    ''' caller can treat "" as no seller chosen.
    ''' </summary>
    Private Classe As New ClasseBelvebex.ClasseBelvebex
    Friend CbUsuario As New ComboBox
    Friend BtOk As New Button
    Friend BtCancelar As New Button
    Public CodigoVendedor As String = ""

    Public Sub New()
        Me.Text = "Vendedor"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(330, 90)

        Dim Rotulo As New Label
        Rotulo.Text = "Vendedor"
        Rotulo.SetBounds(15, 18, 70, 20)
        ' DropDownList lets the user pick only a listed user, never type free text, so
        ' SelectedValue always comes from the query below.
        CbUsuario.DropDownStyle = ComboBoxStyle.DropDownList
        CbUsuario.SetBounds(90, 15, 225, 20)
        BtOk.Text = "OK"
        BtOk.SetBounds(150, 52, 80, 25)
        BtCancelar.Text = "Cancelar"
        ' With a Cancel DialogResult the button closes the dialog without running BtOk_Click,
        ' which leaves CodigoVendedor at "".
        BtCancelar.DialogResult = DialogResult.Cancel
        BtCancelar.SetBounds(235, 52, 80, 25)
        Me.Controls.Add(Rotulo)
        Me.Controls.Add(CbUsuario)
        Me.Controls.Add(BtOk)
        Me.Controls.Add(BtCancelar)
        Me.AcceptButton = BtOk
        Me.CancelButton = BtCancelar
        AddHandler BtOk.Click, AddressOf BtOk_Click
        AddHandler Me.Load, AddressOf FormUsuarioVenda_Load
    End Sub

    Private Sub FormUsuarioVenda_Load(ByVal sender As Object, ByVal e As EventArgs)
        ' Only active users (ativo = 'S') with a non-null repres are listed. The code is sent as
        ' text to be the value, and the shown name falls back to the login when nome_usuario is
        ' null. The list is sorted by that shown name, column 2.
        Belvebex.Default.PreencherCbo(CbUsuario, "codigo", "nome", _
            "select to_char(codigo) codigo, nvl(nome_usuario, login) nome from sist_usuario where repres is not null and ativo = 'S' order by 2")
    End Sub

    Private Sub BtOk_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' With no users listed there is no SelectedValue, so OK also yields "", the same as
        ' cancelling.
        CodigoVendedor = If(CbUsuario.SelectedValue Is Nothing, "", CbUsuario.SelectedValue.ToString)
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
