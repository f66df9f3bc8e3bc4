Imports System.Data.OracleClient
Imports MySql.Data.MySqlClient

''' <summary>
''' The connections of the synchronisation: the ERP's Oracle database and the web shop's MySQL
''' database, both named in the settings. A reader keeps its connection until the next reader of
''' the same database is asked for, since the callers leave readers open once they have what they
''' need.
''' </summary>
Module banco

    Private ora_leitura As OracleConnection
    Private mysql_leitura As MySqlConnection

    Public Function ora_getDataTable(ByVal sql As String) As DataTable
        Dim dt As New DataTable
        Using conn As New OracleConnection(My.Settings.oracle)
            Dim da As New OracleDataAdapter(sql, conn)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Public Function ora_getDataReader(ByVal sql As String) As OracleDataReader
        If ora_leitura IsNot Nothing Then ora_leitura.Close()
        ora_leitura = New OracleConnection(My.Settings.oracle)
        ora_leitura.Open()
        Return New OracleCommand(sql, ora_leitura).ExecuteReader()
    End Function

    Public Sub ora_executeQuery(ByVal sql As String)
        Using conn As New OracleConnection(My.Settings.oracle)
            conn.Open()
            Dim cmd As New OracleCommand(sql, conn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' The web shop's statements are written for MySQL's own rules (backslash escapes, empty
    ' strings), not for the Oracle mode that the ERP's database server runs in.
    Private Function mysql_abre() As MySqlConnection
        Dim conn As New MySqlConnection(My.Settings.lojaweb)
        conn.Open()
        Dim cmd As New MySqlCommand("SET SESSION sql_mode = 'NO_ENGINE_SUBSTITUTION'", conn)
        cmd.ExecuteNonQuery()
        Return conn
    End Function

    Public Function mysql_getDataTable(ByVal sql As String) As DataTable
        Dim dt As New DataTable
        Using conn = mysql_abre()
            Dim da As New MySqlDataAdapter(sql, conn)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Public Function mysql_getDataReader(ByVal sql As String) As MySqlDataReader
        If mysql_leitura IsNot Nothing Then mysql_leitura.Close()
        mysql_leitura = mysql_abre()
        Return New MySqlCommand(sql, mysql_leitura).ExecuteReader()
    End Function

    Public Sub mysql_executeQuery(ByVal sql As String)
        Using conn = mysql_abre()
            Dim cmd As New MySqlCommand(sql, conn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Module
