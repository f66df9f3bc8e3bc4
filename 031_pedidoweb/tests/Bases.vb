Imports System.Data.OracleClient
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

''' <summary>
''' The two databases as the settings of pedidoweb name them, and a watch on the message boxes in
''' which the routines report their errors: each box is closed and its text kept.
''' </summary>
Public Class Bases
    Implements IDisposable

    ''' <summary>
    ''' Texts of the boxes the timer has closed, in the order it found them; SemErros fails the test
    ''' when any are present.
    ''' </summary>
    Public ReadOnly Mensagens As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the thread that pumps messages, and MessageBox.Show
    ''' runs its own message loop, so the tick still fires while a routine under test is blocked on
    ''' a box; every 100 ms the open forms are checked.
    ''' </summary>
    Private ReadOnly relogio As New Timer With {.Interval = 100}

    Public Sub New()
        AddHandler relogio.Tick, Sub()
                                     ' The open forms are copied to a list first because f.Close()
                                     ' takes the form out of Application.OpenForms, which would
                                     ' change the collection while it is being enumerated.
                                     For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                         If f.GetType().Name.Contains("MessageBox") Then
                                             ' The text is read from the private instance field
                                             ' msgbox_text when the box's type has that field;
                                             ' otherwise only the caption in f.Text is kept.
                                             Dim texto = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                             Mensagens.Add(If(texto Is Nothing, f.Text, CStr(texto.GetValue(f))))
                                             ' Closing the box lets the blocked routine carry on,
                                             ' so a test ends instead of waiting for a click.
                                             f.Close()
                                         End If
                                     Next
                                 End Sub
        relogio.Start()
    End Sub

    ''' <summary>
    ''' The assertion message joins every kept text with " | ", so boxes "a" and "b" fail with "a |
    ''' b".
    ''' </summary>
    Public Sub SemErros()
        Xunit.Assert.True(Mensagens.Count = 0, String.Join(" | ", Mensagens))
    End Sub

    ''' <summary>
    ''' After Dispose no more boxes are closed or collected, which is why tests check the databases
    ''' after their Using block.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        relogio.Stop()
        relogio.Dispose()
    End Sub

    ''' <summary>
    ''' Each call opens and closes its own connection from the oracle setting and begins no
    ''' transaction; values bind by position, the first as :p0, the second as :p1, and so on.
    ''' </summary>
    Public Shared Sub Erp(ByVal sql As String, ByVal ParamArray valores() As Object)
        Using conn As New OracleConnection(Global.pedidoweb.My.MySettings.Default.oracle)
            conn.Open()
            Dim cmd As New OracleCommand(sql, conn)
            For i = 0 To valores.Length - 1
                ' One value may be referenced more than once; Cliente uses :p0 as the state, city
                ' and client code from a single argument.
                cmd.Parameters.AddWithValue("p" & i, valores(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row as text; no row or a null gives an empty string,
    ''' and numbers follow the current culture, which is why tests parse them with CDec.
    ''' </summary>
    Public Shared Function ErpValor(ByVal sql As String, ByVal ParamArray valores() As Object) As String
        Using conn As New OracleConnection(Global.pedidoweb.My.MySettings.Default.oracle)
            conn.Open()
            Dim cmd As New OracleCommand(sql, conn)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("p" & i, valores(i))
            Next
            Return Convert.ToString(cmd.ExecuteScalar())
        End Using
    End Function

    Public Shared Sub Web(ByVal sql As String, ByVal ParamArray valores() As Object)
        Using conn As New MySqlConnection(Global.pedidoweb.My.MySettings.Default.lojaweb)
            conn.Open()
            Dim cmd As New MySqlCommand(sql, conn)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function WebValor(ByVal sql As String, ByVal ParamArray valores() As Object) As String
        Using conn As New MySqlConnection(Global.pedidoweb.My.MySettings.Default.lojaweb)
            conn.Open()
            Dim cmd As New MySqlCommand(sql, conn)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Return Convert.ToString(cmd.ExecuteScalar())
        End Using
    End Function

    ' A state, a city of it, and a client of company 1 living there, with the code given to all.
    Public Shared Sub Cliente(ByVal codigo As Integer, ByVal nome As String, ByVal repres As Object)
        ' Every insert is preceded by a delete on the same code, so the helper can run again with
        ' a code already used.
        Erp("delete from sist_estado where codigo = :p0", codigo)
        Erp("insert into sist_estado (codigo, descricao, sigla) values (:p0, :p1, 'TS')", codigo, "Estado " & codigo)
        Erp("delete from sist_cidade where codigo = :p0", codigo)
        ' The city's estado is :p0 as well, tying it to the state inserted just before; the
        ' correntista and the client then point at that city.
        Erp("insert into sist_cidade (codigo, descricao, estado) values (:p0, :p1, :p0)", codigo, "Cidade " & codigo)
        Erp("delete from sist_correntista where codigo = :p0", codigo)
        Erp("insert into sist_correntista (codigo, nome, cpf_cnpj, endereco, numero, bairro, cidade, cep, e_mail) " &
            "values (:p0, :p1, '00000000191', 'Rua A', '10', 'Centro', :p0, '80000000', 'cliente@cliente.example')", codigo, nome)
        Erp("delete from coml_cliente where codigo = :p0", codigo)
        ' repres is passed through untouched, so DBNull.Value leaves the client without a
        ' representative and a number links one.
        Erp("insert into coml_cliente (empresa, codigo, tipo_cliente, repres, ende_cob, numero_cob, bairro_cob, cidade_cob, cep_cob) " &
            "values (1, :p0, 'J', :p1, 'Rua B', '20', 'Batel', :p0, '80000001')", codigo, repres)
    End Sub

End Class
