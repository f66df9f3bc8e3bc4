Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' The forms of the program live on one thread, as in the program: every test runs its steps
''' there. The message boxes a step shows are closed and their texts returned.
''' </summary>
Friend Module Tela

    Private ReadOnly Fila As New BlockingCollection(Of Action)
    Private ReadOnly Linha As Thread = IniciaLinha()
    Public ReadOnly Classe As New ClasseBelvebex.ClasseBelvebex With {.Sessao = "BELVEBEX"}

    Private Function IniciaLinha() As Thread
        Dim t As New Thread(Sub()
                                For Each acao As Action In Fila.GetConsumingEnumerable()
                                    acao()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Public Sub Executa(ByVal acao As Action)
        Dim erro As Exception = Nothing
        Dim feito As New ManualResetEventSlim()
        Fila.Add(Sub()
                     Try
                         acao()
                     Catch ex As Exception
                         erro = ex
                     Finally
                         feito.Set()
                     End Try
                 End Sub)
        feito.Wait()
        If erro IsNot Nothing Then ExceptionDispatchInfo.Capture(erro).Throw()
    End Sub

    ''' <summary>Runs the step (on the forms' thread) and returns the texts of the message boxes it showed,
    ''' answering each with the given button where it has one.</summary>
    Public Function Mensagens(ByVal acao As Action, Optional ByVal resposta As DialogResult = DialogResult.Cancel) As List(Of String)
        Dim vistas As New List(Of String)
        Dim relogio As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler relogio.Tick, Sub()
                                     For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                         If f.GetType().Name = "MessageBoxForm" Then
                                             Dim texto As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                             vistas.Add(If(texto Is Nothing, f.Text, CStr(texto.GetValue(f))))
                                             If resposta = DialogResult.Cancel Then f.Close() Else f.DialogResult = resposta
                                         ElseIf TypeOf f Is ThreadExceptionDialog Then
                                             ' An error the program did not catch: its text, and the dialog closed.
                                             vistas.Add(String.Join(" ", f.Controls.OfType(Of TextBox)().Select(Function(t) t.Text)))
                                             f.Close()
                                         End If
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

    ''' <summary>Logs in through the login form as a user types it; returns the messages shown.</summary>
    Public Function Entra(ByVal usuario As String, ByVal senha As String) As List(Of String)
        Dim vistas As List(Of String) = Nothing
        Executa(Sub()
                    Dim conecta As BelvebexConecta = BelvebexConecta.Default
                    If Not conecta.Visible Then conecta.Show()
                    conecta.CbSessao.SelectedValue = "BELVEBEX"
                    conecta.TxtUsuario.Text = usuario
                    conecta.TxtSenha.Text = senha
                    vistas = Mensagens(Sub() conecta.OK_Button.PerformClick())
                    Application.DoEvents()
                End Sub)
        Return vistas
    End Function

    Public Function Valor(ByVal sql As String) As String
        Return Classe.DBRetornaValor(sql)
    End Function

    Public Sub Grava(ByVal sql As String)
        If Not Classe.DBdml(sql) Then Throw New Exception(Classe.DBErro)
    End Sub

    ''' <summary>Closes the main form, which brings the login back (a new user gets a new main form).</summary>
    Public Sub Sai()
        Executa(Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If TypeOf f Is Global.Belvebex.Belvebex Then f.Close()
                    Next
                    Application.DoEvents()
                End Sub)
    End Sub

    ''' <summary>The texts of a menu and of all the items beneath it.</summary>
    Public Function Itens(ByVal menu As ToolStripItemCollection) As List(Of String)
        Dim textos As New List(Of String)
        For Each item As ToolStripItem In menu
            textos.Add(item.Text)
            If TypeOf item Is ToolStripMenuItem Then textos.AddRange(Itens(DirectCast(item, ToolStripMenuItem).DropDownItems))
        Next
        Return textos
    End Function

    Public Function Aberto(ByVal nome As String) As Form
        Return Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = nome)
    End Function

    ''' <summary>Opens a program by its number as the program box does, with no message, and gives its form.</summary>
    Public Function Abre(ByVal programa As String, ByVal nome As String) As Form
        Assert.Empty(Mensagens(Sub() Global.Belvebex.Belvebex.Default.ExecutaPrograma(programa)))
        Dim tela As Form = Aberto(nome)
        Assert.NotNull(tela)
        Return tela
    End Function

    ''' <summary>A control or field of a form by its name (a WithEvents one is a property).</summary>
    Public Function Campo(Of T)(ByVal tela As Object, ByVal nome As String) As T
        Dim membros As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim membro As FieldInfo = tela.GetType().GetField(nome, membros)
        If membro Is Nothing Then Return DirectCast(tela.GetType().GetProperty(nome, membros).GetValue(tela), T)
        Return DirectCast(membro.GetValue(tela), T)
    End Function

    ''' <summary>Runs the step and answers the file dialog it opens with the given file; a print
    ''' preview it opens is closed and its document's name kept after the step's messages.</summary>
    Public Function ComArquivo(ByVal tela As Form, ByVal arquivo As String, ByVal acao As Action) As List(Of String)
        Dim membros As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim previas As New List(Of String)
        Dim relogio As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler relogio.Tick, Sub()
                                     For Each previa As PrintPreviewDialog In Application.OpenForms.OfType(Of PrintPreviewDialog)().ToList()
                                         previas.Add(previa.Document.DocumentName)
                                         previa.Close()
                                     Next
                                     For Each campo As FieldInfo In tela.GetType().GetFields(membros)
                                         Dim dialogo As FileDialog = TryCast(campo.GetValue(tela), FileDialog)
                                         If dialogo Is Nothing Then Continue For
                                         Dim janela As Form = TryCast(GetType(FileDialog).GetField("form", membros).GetValue(dialogo), Form)
                                         If janela Is Nothing OrElse Not janela.Visible Then Continue For
                                         DirectCast(GetType(FileDialog).GetField("fileNameComboBox", membros).GetValue(dialogo), ComboBox).Text = arquivo
                                         GetType(FileDialog).GetMethod("OnClickOpenSaveButton", membros).Invoke(dialogo, {dialogo, EventArgs.Empty})
                                     Next
                                 End Sub
        relogio.Start()
        Try
            Return Mensagens(acao).Concat(previas).ToList()
        Finally
            relogio.Stop()
            relogio.Dispose()
        End Try
    End Function

    ''' <summary>The text of the log file a stand-in Oracle runtime writes beside itself, once it holds the text looked for.</summary>
    Public Function Registro(ByVal programa As String, ByVal procurado As String) As String
        Dim arquivo As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, programa & ".log")
        Dim texto As String = ""
        For i As Integer = 1 To 100
            If File.Exists(arquivo) Then
                texto = File.ReadAllText(arquivo)
                If texto.Contains(procurado) Then Exit For
            End If
            Thread.Sleep(100)
        Next
        Return texto
    End Function
End Module
