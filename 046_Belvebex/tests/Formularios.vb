''' <summary>
''' The business forms of the program as a user reaches them: each one opens from the main form by
''' its program number, and its jobs run against the database of db/.
''' </summary>
Public Class Formularios

    ' The forms that open today; the others of issue 13 wait for their tables, views and
    ' procedures (see the README).
    Private Shared ReadOnly Programas As String() = {
        "31", "273", "4602", "4603", "4604", "4607", "4609", "4614", "4616", "4620", "4621"}

    <Fact>
    Public Sub CadaFormularioAbrePeloNumeroDoPrograma()
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Dim falhas As New List(Of String)
        For Each programa As String In Programas
            Dim nome As String = Valor("select path from sist_programas where codigo = " & programa)
            Executa(Sub()
                        Try
                            Dim vistas As List(Of String) = Mensagens(Sub() Global.Belvebex.Belvebex.Default.ExecutaPrograma(programa))
                            Application.DoEvents()
                            Dim janela As Form = Aberto(nome)
                            If janela Is Nothing Then
                                falhas.Add(programa & " " & nome & ": não abriu " & String.Join(" | ", vistas))
                            Else
                                If vistas.Count > 0 Then falhas.Add(programa & " " & nome & ": " & String.Join(" | ", vistas))
                                janela.Close()
                            End If
                        Catch ex As Exception
                            falhas.Add(programa & " " & nome & ": " & ex.ToString())
                        End Try
                    End Sub)
        Next
        Assert.True(falhas.Count = 0, String.Join(vbLf & vbLf, falhas))
    End Sub
End Class
