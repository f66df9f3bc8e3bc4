''' <summary>
''' Sobre o Belvebex: o nome, a versão e o suporte do programa (Esc na caixa de programas).
''' </summary>
Public Class FormSobre
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared instance handed out by Default, so repeated openings reuse one About form until it is
    ''' disposed.
    ''' </summary>
    Private Shared defaultInstance As FormSobre
    Friend LblProduto As New Label
    Friend LblVersao As New Label
    Friend BtOk As New Button

    Public Shared ReadOnly Property [Default]() As FormSobre
        Get
            ' A form closed after Show is disposed, so a disposed instance is replaced instead of
            ' being returned and failing when shown again.
            If defaultInstance Is Nothing OrElse defaultInstance.IsDisposed Then
                defaultInstance = New FormSobre
            End If
            Return defaultInstance
        End Get
    End Property

    Public Sub New()
        Me.Text = "Sobre o Belvebex"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(320, 130)

        ' The product name and version come from the assembly attributes read by Application.
        LblProduto.Text = Application.ProductName
        LblProduto.Font = New Font("Tahoma", 12.0!, FontStyle.Bold)
        LblProduto.SetBounds(20, 15, 280, 25)
        LblVersao.Text = "Versão " & Application.ProductVersion
        LblVersao.SetBounds(20, 45, 280, 20)
        BtOk.Text = "OK"
        ' With DialogResult set, a click closes a form opened by ShowDialog and returns OK.
        BtOk.DialogResult = DialogResult.OK
        BtOk.SetBounds(120, 90, 80, 25)

        Me.Controls.Add(LblProduto)
        Me.Controls.Add(LblVersao)
        Me.Controls.Add(BtOk)
        Me.AcceptButton = BtOk
        ' BtOk is both accept and cancel button, so Enter and Esc both close the dialog.
        Me.CancelButton = BtOk
    End Sub
End Class
