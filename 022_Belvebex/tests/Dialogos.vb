Imports System.Reflection

''' <summary>
''' Answers the dialogs a step opens, as the user would: the seller (FormUsuarioVenda), the card's
''' password (FormSenhaVenda) and the message boxes, Yes where a box asks and Sim is set. Returns the
''' texts of the message boxes.
''' </summary>
Friend Module Dialogos

    Public Vendedor As String = "4701"
    Public Senha As String = ""
    Public Sim As Boolean = True

    Public Function Responde(ByVal acao As Action) As List(Of String)
        Dim vistas As New List(Of String)
        Dim relogio As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler relogio.Tick, Sub()
                                     For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                         Select Case f.GetType().Name
                                             Case "MessageBoxForm"
                                                 Dim texto As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                                 vistas.Add(If(texto Is Nothing, f.Text, CStr(texto.GetValue(f))))
                                                 If Sim Then f.DialogResult = DialogResult.Yes Else f.Close()
                                             Case "FormUsuarioVenda"
                                                 CType(Membro(f, "CbUsuario"), ComboBox).SelectedValue = Vendedor
                                                 CType(Membro(f, "BtOk"), Button).PerformClick()
                                             Case "FormSenhaVenda"
                                                 CType(Membro(f, "TxtResposta"), TextBox).Text = Senha
                                                 CType(Membro(f, "BtOk"), Button).PerformClick()
                                         End Select
                                     Next
                                 End Sub
        relogio.Start()
        Try
            acao()
        Finally
            relogio.Stop()
            relogio.Dispose()
        End Try
        Return vistas
    End Function

    ''' <summary>A field or property of an object, of any visibility (the controls of a form).</summary>
    Public Function Membro(ByVal objeto As Object, ByVal nome As String) As Object
        Dim todos As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
        Dim campo As FieldInfo = objeto.GetType().GetField(nome, todos)
        If campo IsNot Nothing Then Return campo.GetValue(objeto)
        Return objeto.GetType().GetProperty(nome, todos).GetValue(objeto, Nothing)
    End Function

    ''' <summary>Runs a form's event handler (a private Sub of the form) as its control's event does.</summary>
    Public Sub Dispara(ByVal objeto As Object, ByVal metodo As String)
        objeto.GetType().GetMethod(metodo, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(objeto, New Object() {Nothing, EventArgs.Empty})
    End Sub
End Module
