''' <summary>
''' Modal dialog that confirms a payment reversal. After it closes, the caller reads retornoDialogo,
''' and on confirm also retornodataEstorno.
''' </summary>
Public Class FormTelaConfirmaEstornoPagto

    Public retornoDialogo As Boolean
    Public retornodataEstorno As Date

    Private Sub BtConfirmar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtConfirmar.Click
        Me.retornoDialogo = True
        Me.retornodataEstorno = Me.dataEstornar.Value
        Me.Close()
    End Sub

    Private Sub BtCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtCancelar.Click
        Me.retornoDialogo = False
        Me.Close()
    End Sub
End Class
